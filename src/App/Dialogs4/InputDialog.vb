' Shows an amount due beside an editable amount and keeps a third box holding their difference,
' which is recomputed on each edit of the second box. Enter in that box and the button share one
' check that sets OK only when the difference is not negative, and Escape closes the dialog with
' No.
Imports System.Windows.Forms
Imports Dialogs
Imports Localization

Namespace App.Dialogs4
Partial Class InputDialog

    Private amount As Double

    ''' <summary>
    ''' The amount due, shown in the first box.
    ''' </summary>
    Public Sub New(ByVal due As Double)
        InitializeComponent()
        amount = due
    End Sub

    ''' <summary>窗体加载时显示金额并计算差额</summary>
    Private Sub InputDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.HiddenBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' Lets the form's KeyDown handler see Escape before the focused box does.
        Me.KeyPreview = True
        MyTextBox1.Text = Format(amount, "0.00")
        MyTextBox2.Text = Format(amount, "0.00")
        MyTextBox3.Text = Format(Val(MyTextBox2.Text) - Val(MyTextBox1.Text), "0.00")
        MyTextBox2.Focus()
    End Sub

    ''' Util <summary>回车确定</summary>
    Private Sub MyTextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox2.KeyPress
        Dim gg As Boolean
        gg = (e.KeyChar = Chr(13))
        If gg Then
            e.Handled = True
            button3_mouseclick()
        End If
    End Sub


    ''' Util <summary>
    ''' 文本框值改变时,计算差额
    ''' </summary>
    Private Sub MyTextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTextBox2.TextChanged
        ' Val reads a leading number and gives 0 for text without one, so a due of 12.5 with an
        ' entry of 20 gives 7.50, and an entry of "abc" gives -12.50.
        MyTextBox3.Text = Format(Val(MyTextBox2.Text) - Val(MyTextBox1.Text), "0.00")
    End Sub

    'Util 
    ''' <summary>
    ''' 点击确定按钮
    ''' </summary>
    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        button3_mouseclick()
    End Sub

    'Util 
    ''' <summary>
    ''' 点击确定结算时的判断
    ''' </summary>
    Private Sub button3_mouseclick()
        ' The check reads the rounded text in the third box, so an entry of 10 against 12.5
        ' (-2.50) shows the message and leaves the dialog open.
        If (Val(MyTextBox3.Text) < 0.0#) Then
            Using msgForm As New TitleDragForm("应收金额不能小于0", ResourceStrings.GetString(4188))
                msgForm.ShowDialog()
            End Using
        Else
            ' Setting DialogResult on a form shown with ShowDialog closes it.
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' Util <summary>
    ''' ESC键盘事件的功能实现
    ''' </summary>
    ''' <remarks>
    ''' ESC是取消操作（关闭窗体）
    ''' </remarks>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = System.Windows.Forms.DialogResult.No
            Me.Close()
        End If
    End Sub

End Class
End Namespace
