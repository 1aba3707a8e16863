' Clicking the button replaces a database file under the application's startup folder with a file
' the user picks. If CheckBox2 is checked, the current file is first copied to a dated backup path
' that no existing non-empty file occupies. Both branches go ahead only when
' Settings2.Slot12.TryConnect returns True; otherwise a message form is shown and nothing is
' touched. While the work runs, the button is disabled and its text changes by stage; afterwards
' it is re-enabled and TryConnect is called again.
Imports Dialogs
Imports DataAccess9
Imports AppCore
Imports Interop
Imports Localization

Namespace ExportTools
Partial Friend Class ExportForm

    Public Sub New()
        ' Both calls run before InitializeComponent, so sfi receives the form before any of its
        ' controls exist.
        AppHost2.StartupHelper.aghp()
        sfi(Me)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        Dim dbKey As String = ResourceStrings.agff(51710)
        Dim setting As String = IniFileApi.dpy(Application.StartupPath & ResourceStrings.agff(3934), ResourceStrings.agff(51726), ResourceStrings.agff(51742), "")
        Dim dbPath As String = Application.StartupPath & ResourceStrings.agff(7618)
        Dim backupPath As String = ""
        Dim index As Long = 0
        Dim today As Date = Now

        ' The first candidate is the startup path, a prefix, then the year, month and day (each
        ' formatted with a resource format string) and a suffix, with no index. It is built even
        ' when CheckBox2 is unchecked, though only the backup branch uses it.
        backupPath = Application.StartupPath & ResourceStrings.agff(52524) & Format(today.Year, ResourceStrings.agff(51794)) & Format(today.Month, ResourceStrings.agff(43774)) & Format(today.Day, ResourceStrings.agff(43774)) & ResourceStrings.agff(51806)

        ' This counts upward until Settings2.IsFileNonEmpty returns False. For example, if the
        ' plain name and the name with index 1 both report True, the loop stops with index 2
        ' appended after the day.
        Do While Settings2.IsFileNonEmpty(backupPath)
            index += 1
            backupPath = Application.StartupPath & ResourceStrings.agff(52524) & Format(today.Year, ResourceStrings.agff(51794)) & Format(today.Month, ResourceStrings.agff(43774)) & Format(today.Day, ResourceStrings.agff(43774)) & index.ToString() & ResourceStrings.agff(51806)
        Loop

        If CheckBox2.Checked Then
            If Settings2.Slot12.TryConnect(dbPath, dbKey) Then
                Settings2.Slot12.IsConnected()
                CrystalButton1.Enabled = False
                CrystalButton1.Text = ResourceStrings.agff(51818)

                Try
                    ' A failed backup restores the button, calls TryConnect again and exits before
                    ' the file dialog, so the database file is left in place.
                    Settings2.CopyFileSafely(dbPath, backupPath)
                Catch ex As Exception
                    Dim errorForm As New TitleDragForm(ResourceStrings.agff(51830), ResourceStrings.agff(4188))
                    errorForm.ShowDialog()
                    CrystalButton1.Enabled = True
                    CrystalButton1.Text = ResourceStrings.agff(52328)
                    Settings2.Slot12.TryConnect(dbPath, dbKey)
                    Exit Sub
                End Try

                CrystalButton1.Text = ResourceStrings.agff(52558)

                Dim openDialog As New OpenFileDialog()
                openDialog.Filter = ResourceStrings.agff(52570)
                ' FilterIndex is 1-based, so this preselects the second pattern pair in the filter
                ' string.
                openDialog.FilterIndex = 2
                openDialog.RestoreDirectory = True
                openDialog.InitialDirectory = Application.StartupPath & ResourceStrings.agff(52288)

                If openDialog.ShowDialog() = DialogResult.OK Then

                    Try
                        Kill(dbPath)
                    Catch ex As Exception
                        Dim retries As Long = 0
                        ' This makes up to 100 more delete attempts, calling IsConnected and
                        ' DoEvents before each one. If every attempt fails, the loop simply ends
                        ' and the copy below still runs; any exception from that copy is reported
                        ' by failForm.
                        Do While retries < 100
                            Settings2.Slot12.IsConnected()
                            Application.DoEvents()
                            Try
                                Kill(dbPath)
                                Exit Do
                            Catch ex2 As Exception
                                retries += 1
                            End Try
                        Loop
                    End Try

                    Try
                        Settings2.CopyFileSafely(openDialog.FileName, dbPath)
                        Me.Focus()
                        Dim doneForm As New TitleDragForm(ResourceStrings.agff(52612), ResourceStrings.agff(4188))
                        doneForm.ShowDialog()
                    Catch ex As Exception
                        Me.Focus()
                        Dim failForm As New TitleDragForm(ResourceStrings.agff(52626), ResourceStrings.agff(4188))
                        failForm.ShowDialog()
                    End Try

                End If

                ' This runs whether the dialog was confirmed or cancelled, so the button is always
                ' restored and TryConnect is retried.
                CrystalButton1.Enabled = True
                CrystalButton1.Text = ResourceStrings.agff(52328)
                Settings2.Slot12.TryConnect(dbPath, dbKey)
            Else
                Dim msgForm As New TitleDragForm(ResourceStrings.agff(51856), ResourceStrings.agff(4188))
                msgForm.ShowDialog()
            End If
        Else
            If Settings2.Slot12.TryConnect(dbPath, dbKey) Then
                Settings2.Slot12.IsConnected()
                CrystalButton1.Enabled = False
                CrystalButton1.Text = ResourceStrings.agff(52558)

                Dim openDialog As New OpenFileDialog()
                openDialog.Filter = ResourceStrings.agff(52570)
                openDialog.FilterIndex = 2
                openDialog.RestoreDirectory = True
                openDialog.InitialDirectory = Application.StartupPath & ResourceStrings.agff(52288)

                If openDialog.ShowDialog() = DialogResult.OK Then

                    Try
                        ' Without the backup option there is one delete attempt, and its failure
                        ' is ignored. The copy that follows decides whether the done or fail form
                        ' is shown.
                        Kill(dbPath)
                    Catch ex As Exception
                    End Try

                    Try
                        Settings2.CopyFileSafely(openDialog.FileName, dbPath)
                        Me.Focus()
                        Dim doneForm As New TitleDragForm(ResourceStrings.agff(52612), ResourceStrings.agff(4188))
                        doneForm.ShowDialog()
                    Catch ex As Exception
                        Me.Focus()
                        Dim failForm As New TitleDragForm(ResourceStrings.agff(52626), ResourceStrings.agff(4188))
                        failForm.ShowDialog()
                    End Try

                End If

                CrystalButton1.Enabled = True
                CrystalButton1.Text = ResourceStrings.agff(52328)
                Settings2.Slot12.TryConnect(dbPath, dbKey)
            Else
                Dim msgForm As New TitleDragForm(ResourceStrings.agff(51856), ResourceStrings.agff(4188))
                msgForm.ShowDialog()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The handler is empty; all setup happens in the constructor.
    ''' </summary>
    Private Sub ExportForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
