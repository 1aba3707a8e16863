' Shows and edits print settings: it reads them from AppCore.Settings2, lists the installed
' printers, and writes changes to an INI file under the application's startup folder. On load,
' settings are reloaded and the printer list is filled before the stored values are copied into
' the controls. The save button writes six values to one INI section, then reloads Settings2 from
' them.
Imports InputControls.CustomTextBox
Imports Localization.ResourceStrings

Namespace PrinterSetup
Friend Class PrinterSettingsForm

    Private Sub PrinterSettingsForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        AppCore.Settings2.LoadSettings()

        LoadPrint()

        MyTextBox1.Text = AppCore.Settings2.Values.PrintText1
        MyTextBox2.Text = AppCore.Settings2.Values.PrintText2
        MyTextBox3.Text = AppCore.Settings2.Values.PrintText3
        MyTextBox4.Text = AppCore.Settings2.Values.PrintText4
        MyTextBox5.Text = AppCore.Settings2.Values.PrintText5
        MyComboBox1.Text = AppCore.Settings2.Values.PrinterName
        ' Assigning this text raises MyTextBox6_TextChanged whenever the value differs, so opening
        ' the form also rewrites the config-path INI entry and may show a status message.
        MyTextBox6.Text = AppCore.Settings2.ConfigPath
    End Sub


    Private Sub LoadPrint()
        Try
            Dim str As String = ""
            ' Keeps the current combo text so it can be put back after the list is refilled.
            str = MyComboBox1.Text

            MyComboBox1.Items.Clear()

            ' Any exception while listing printers is caught, which can leave the list empty or
            ' partly filled.
            For Each item As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                MyComboBox1.Items.Add(item)
            Next

            MyComboBox1.Text = str
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 保存打印设置
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CrystalButton1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        Interop.IniFileApi.WriteValue(Application.StartupPath & GetString(3934), GetString(7678), GetString(7692), MyTextBox1.Text)
        Interop.IniFileApi.WriteValue(Application.StartupPath & GetString(3934), GetString(7678), GetString(7704), MyTextBox2.Text)
        Interop.IniFileApi.WriteValue(Application.StartupPath & GetString(3934), GetString(7678), GetString(7726), MyTextBox3.Text)
        Interop.IniFileApi.WriteValue(Application.StartupPath & GetString(3934), GetString(7678), GetString(7756), MyTextBox4.Text)
        Interop.IniFileApi.WriteValue(Application.StartupPath & GetString(3934), GetString(7678), GetString(7770), MyTextBox5.Text)
        Interop.IniFileApi.WriteValue(Application.StartupPath & GetString(3934), GetString(7678), GetString(7786), MyComboBox1.Text)

        ' Runs after all six writes so that Settings2.Values picks up the values just saved.
        AppCore.Settings2.LoadSettings()

        Using msgForm As New Dialogs.TitleDragForm(GetString(20634), GetString(4188))
            msgForm.ShowDialog()
        End Using
    End Sub

    Private Sub MyTextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextBox6.TextChanged
        Interop.IniFileApi.WriteValue(Application.StartupPath & GetString(3934), GetString(3960), GetString(7658), MyTextBox6.Text)
        ' The INI receives the untrimmed text, while ConfigPath stores the trimmed text.
        AppCore.Settings2.ConfigPath = MyTextBox6.Text.Trim
        If MyTextBox6.Text.Trim <> "" Then
            d.AppContext.Current.BSForm.ShowStatus(AppCore.Settings2.ConfigPath)
        End If
    End Sub

End Class
End Namespace
