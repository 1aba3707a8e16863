' Lets a user edit one ReportHeader's quantities in a dialog and publishes the edited record to a
' shared settings slot. On load the fields fill the text boxes, and four TextChanged handlers keep
' boxes 5, 6 and 7 consistent with boxes 4 and 9. A shared flag stops each recalculation from
' re-triggering the others. OK copies the boxes back into the record before closing.
Imports App.Reporting

Namespace App.Calculator
Class CalculatorForm

    ''' <summary>
    ''' The sales line to edit; the dialog shows it and on OK hands it back in Slot27.
    ''' </summary>
    Public Sub New(ByVal record As ReportHeader)
        InitializeComponent()
        sfxx = record
    End Sub

    Private Sub BindData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.HiddenBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MyTextBox1.Text = sfxx.acyd
        Me.MyTextBox2.Text = sfxx.acyg
        Me.MyTextBox3.Text = sfxx.Status
        Me.MyTextBox9.Text = sfxx.acyl
        Me.MyTextBox4.Text = sfxx.acyo
        ' Box 5 starts as acyl times acyn, so acyl 10 and acyn 3 show 30.
        Me.MyTextBox5.Text = CDbl(sfxx.acyl * sfxx.acyn)
        Me.MyTextBox6.Text = sfxx.acyn
        Me.MyTextBox7.Text = sfxx.acyr
        Me.MyTextBox8.Text = sfxx.acyp
    End Sub

    ''' <summary>
    ''' Set while a handler rewrites other boxes, because each Text assignment raises that box's
    ''' TextChanged event; the nested handlers see it and skip.
    ''' </summary>
    Private 标志 As Boolean

    Private Sub 折扣(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextBox4.TextChanged
        If Not 标志 Then
            标志 = True
            MyTextBox7.Text = CDbl(Val(MyTextBox4.Text) * Val(MyTextBox5.Text))
            标志 = False
        End If
    End Sub

    Private Sub 单价(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextBox5.TextChanged
        If Not 标志 Then
            标志 = True
            ' Val turns empty or non-numeric text into 0, so an empty box 9 makes this Double
            ' division give Infinity or NaN instead of throwing.
            MyTextBox6.Text = Format(Val(MyTextBox5.Text) / Val(MyTextBox9.Text), "")
            MyTextBox7.Text = CDbl(Val(MyTextBox4.Text) * Val(MyTextBox5.Text))
            标志 = False
        End If
    End Sub

    Private Sub 配码_数据填充(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextBox6.TextChanged
        If Not 标志 Then
            标志 = True
            ' With box 9 at 10 and box 6 at 3, box 5 becomes 30, and box 4 at 0.8 then gives box 7
            ' = 24.
            MyTextBox5.Text = CDbl(Val(MyTextBox9.Text) * Val(MyTextBox6.Text))
            MyTextBox7.Text = CDbl(Val(MyTextBox4.Text) * Val(MyTextBox5.Text))
            标志 = False
        End If
    End Sub

    Private Sub 优惠_数据填充(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextBox7.TextChanged
        If Not 标志 Then
            标志 = True
            ' This is the reverse of box 7 = box 4 × box 5, so a zero in box 4 divides by zero.
            MyTextBox5.Text = CDbl(Val(MyTextBox7.Text) / Val(MyTextBox4.Text))
            MyTextBox6.Text = Format(Val(MyTextBox5.Text) / Val(MyTextBox9.Text), "")
            标志 = False
        End If
    End Sub

    Private Sub 关闭(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton2.MouseClick
        Close()
    End Sub

    Private Sub 确定_关闭(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        ' acyl and the values from boxes 1 to 3 are not copied back.
        sfxx.acyo = Val(Me.MyTextBox4.Text)
        sfxx.Ratio = Val(Me.MyTextBox5.Text)
        sfxx.acyn = Val(Me.MyTextBox6.Text)
        sfxx.acyr = Val(Me.MyTextBox7.Text)
        sfxx.acyp = Me.MyTextBox8.Text
        AppCore.Settings2.Slot27 = sfxx
        Close()
    End Sub

#Region "属性"
    Private sfxx As ReportHeader = New ReportHeader
#End Region
End Class
End Namespace
