' Saves the text box entry as a lookup record's caption, fills that box with the next code on
' load, and keeps the checkbox in step with an INI setting. Load reads the settings through
' Settings2, and toggling the checkbox writes one of two values to the INI file before reloading
' them.
Imports AppCore
Imports App.Data6
Imports Dialogs
Imports Interop
Imports Localization
Imports Storage

Namespace App.Forms2
Class MainForm

    Private Sub CrystalButton2_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton2.MouseClick
        Dim o As New LookupState
        With o
            .Title = ResourceStrings.GetString(27592)
            .Caption = MyTextBox1.Text
        End With
        ' A blank or whitespace-only entry is skipped, with no update and no dialog.
        If o.Caption.Trim() <> "" Then
            If DataAccess12.UpdateRecord(o) Then
                ' The confirmation shows only when UpdateRecord returns True.
                Dim dlg As New TitleDragForm(ResourceStrings.GetString(37798), ResourceStrings.GetString(4188))
                dlg.ShowDialog()
            End If
        End If
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        MyTextBox1.Text = DataAccess12.NextCode()
        Settings2.LoadSettings()
        ' Val returns 0 for non-numeric text, so only a numeric 1 checks the box, and setting
        ' Checked raises CheckedChanged, which rewrites the INI entry.
        If Val(Settings2.Values.AutoNumber) = 1 Then
            CheckBox1.Checked = True
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            IniFileApi.WriteValue(Application.StartupPath & ResourceStrings.GetString(3934), ResourceStrings.GetString(7678), ResourceStrings.GetString(7804), ResourceStrings.GetString(4224))
        Else
            IniFileApi.WriteValue(Application.StartupPath & ResourceStrings.GetString(3934), ResourceStrings.GetString(7678), ResourceStrings.GetString(7804), ResourceStrings.GetString(7612))
        End If
        ' Reloading makes Settings2.Values reflect the value just written.
        Settings2.LoadSettings()
    End Sub
End Class
End Namespace
