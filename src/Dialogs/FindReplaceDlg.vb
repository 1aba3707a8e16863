Namespace Dialogs
    ''' <summary>
    ''' TextEditor.RichTextEditor's find dialog: the text to look for and how (match case, whole
    ''' word, upwards), given in and read back when it closes with OK.
    ''' </summary>
    Friend Class FindReplaceDlg
        Inherits Form

        Friend FindBox As New TextBox With {.Location = New Point(12, 12), .Width = 260}
        Friend MatchCaseBox As New CheckBox With {.Text = "区分大小写", .Location = New Point(12, 42), .AutoSize = True}
        Friend WholeWordBox As New CheckBox With {.Text = "全字匹配", .Location = New Point(12, 66), .AutoSize = True}
        Friend UpBox As New CheckBox With {.Text = "向上查找", .Location = New Point(12, 90), .AutoSize = True}
        Friend OkButton As New Button With {.Text = "查找", .Location = New Point(116, 120), .DialogResult = DialogResult.OK}
        Friend CloseButton As New Button With {.Text = "取消", .Location = New Point(197, 120), .DialogResult = DialogResult.Cancel}

        Public Sub New(ByVal text As String, ByVal finds As RichTextBoxFinds)
            Me.Text = "查找"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(284, 155)
            Controls.AddRange(New Control() {FindBox, MatchCaseBox, WholeWordBox, UpBox, OkButton, CloseButton})
            AcceptButton = OkButton
            CancelButton = CloseButton
            FindBox.Text = text
            MatchCaseBox.Checked = (finds And RichTextBoxFinds.MatchCase) <> 0
            WholeWordBox.Checked = (finds And RichTextBoxFinds.WholeWord) <> 0
            UpBox.Checked = (finds And RichTextBoxFinds.Reverse) <> 0
        End Sub

        Public ReadOnly Property FindText As String
            Get
                Return FindBox.Text
            End Get
        End Property

        Public ReadOnly Property Finds As RichTextBoxFinds
            Get
                Return If(MatchCaseBox.Checked, RichTextBoxFinds.MatchCase, 0) Or If(WholeWordBox.Checked, RichTextBoxFinds.WholeWord, 0) Or If(UpBox.Checked, RichTextBoxFinds.Reverse, 0)
            End Get
        End Property
    End Class
End Namespace
