' Backs up and compacts a database file kept in the application folder. A click picks a dated
' backup name and, when CheckBox2 is ticked, copies the data file there before compacting;
' unticked, it only compacts. CompactDatabase has Server write a compacted copy to a temp file,
' then swaps that copy in for the source. Both paths check the connection through Slot12 first,
' disable the button while working and call TryConnect again at the end.
Namespace du
Class ImageList2
    ''' <summary>
    ''' One repair instance per form; CompactDatabase calls its CompactJetDatabase.
    ''' </summary>
    Private Server As New WC_DatabaseRepair.WC_DatabaseRepair

    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick

        Dim Pwd As String
        Dim IniValue As String
        Dim Shop As String
        Dim savefile As String
        Dim Num As Long
        Dim YYY As Boolean

        Pwd = ho.ResourceStrings.agff(51710)
        IniValue = Interop.IniFileApi.dpy(Application.StartupPath & ho.ResourceStrings.agff(3934), ho.ResourceStrings.agff(51726), ho.ResourceStrings.agff(51742), "")
        Shop = Application.StartupPath & "\\DATA"
        savefile = ""
        Num = 0
        Dim NowDate As Date = Now()
        savefile = Application.StartupPath & "\BACKUP " & Format(NowDate.Year, "0000") & Format(NowDate.Month, "00") & Format(NowDate.Day, "00") & ".bk"
        ' Appends a counter while a non-empty file holds the name; the digits follow the day
        ' directly, so a taken "...DD.bk" becomes "...DD1.bk", then "...DD2.bk".
        Do While AppCore.Settings2.IsFileNonEmpty(savefile)
            Num += 1
            savefile = Application.StartupPath & "\BACKUP " & Format(NowDate.Year, "0000") & Format(NowDate.Month, "00") & Format(NowDate.Day, "00") & Num.ToString() & ".bk"
        Loop

        YYY = CheckBox2.Checked

        If YYY = True Then
            ' The connection is checked before any file is touched; on failure only an error
            ' dialog shows.
            If AppCore.Settings2.Slot12.TryConnect(Shop, Pwd) = False Then
                Dim Boxerr As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(51856), "Error")
                Boxerr.ShowDialog()
                Exit Sub
            End If
            AppCore.Settings2.Slot12.IsConnected()
            CrystalButton1.Enabled = False
            CrystalButton1.Text = ho.ResourceStrings.agff(51818)

            Try
                ' Clears whatever sits at the chosen name, such as an empty file the loop
                ' accepted; errors are ignored.
                Kill(savefile)
            Catch ex As Exception

            End Try

            Try
                ' If the copy fails, the button is restored and the connection reopened, and
                ' compaction is skipped.
                AppCore.Settings2.CopyFileSafely(Shop, savefile)
            Catch ex As Exception
                Dim Boxexp As New Dialogs.TitleDragForm("การสำรองข้อมูลผิดพลาด !", "Error")
                Boxexp.ShowDialog()
                CrystalButton1.Enabled = True
                CrystalButton1.Text = "เริ่มต้นการสำรองฐานข้อมูล"
                AppCore.Settings2.Slot12.TryConnect(Shop, Pwd)
                Exit Sub
            End Try
            CrystalButton1.Text = "สำรองข้อมูลสำเร็จแล้ว"
            AppCore.Settings2.Slot12.IsConnected()
            ' Runs after the copy, so the backup holds the data as it was before compaction.
            CompactDatabase(Shop, False, Pwd)
            CrystalButton1.Enabled = True
            CrystalButton1.Text = "เริ่มต้นการสำรองฐานข้อมูล"
            AppCore.Settings2.Slot12.TryConnect(Shop, Pwd)
        Else
            If AppCore.Settings2.Slot12.TryConnect(Shop, Pwd) = False Then
                Dim Boxerr As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(51856), "Error")
                Boxerr.ShowDialog()
                Exit Sub
            End If
            AppCore.Settings2.Slot12.IsConnected()
            CrystalButton1.Enabled = False
            CrystalButton1.Text = "สำรองข้อมูลสำเร็จแล้ว"
            CompactDatabase(Shop, False, Pwd)
            CrystalButton1.Enabled = True
            CrystalButton1.Text = "เริ่มต้นการสำรองฐานข้อมูล"
            AppCore.Settings2.Slot12.TryConnect(Shop, Pwd)
        End If

    End Sub

    ''' <summary>
    ''' Does nothing to the files when Dir finds no SourceFile; with KeepCopy, a fixed-name copy is
    ''' made first, replacing any earlier one.
    ''' </summary>
    Public Sub CompactDatabase(ByVal SourceFile As String, ByVal KeepCopy As Boolean, ByVal Password As String)
        Dim CopyFile As String
        Dim TempFile As String

        Try
            AppCore.Settings2.Slot12.IsConnected()
            If Len(Dir(SourceFile, FileAttribute.Normal)) <> 0 Then
                If KeepCopy Then
                    CopyFile = Application.StartupPath & ho.ResourceStrings.agff(51892)
                    If Len(Dir(CopyFile, FileAttribute.Normal)) <> 0 Then
                        Kill(CopyFile)
                    End If
                    FileCopy(SourceFile, CopyFile)
                End If

                ' Any leftover temp file is deleted first so the compactor writes to a free path.
                TempFile = Application.StartupPath & ho.ResourceStrings.agff(51918)
                If Len(Dir(TempFile, FileAttribute.Normal)) <> 0 Then
                    Kill(TempFile)
                End If

                ' Only on success is the source deleted and replaced by the temp copy; on failure
                ' the source stays and the method exits.
                If Server.CompactJetDatabase(SourceFile, TempFile, Password) Then
                    Kill(SourceFile)
                    FileCopy(TempFile, SourceFile)
                    Kill(TempFile)
                Else
                    Dim Boxfail As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(51940), "Error")
                    Boxfail.ShowDialog()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Any exception shows its full text, and the closing dialog is skipped.
            Dim Boxexp As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(51954) & ex.ToString(), "Error")
            Boxexp.ShowDialog()
            Exit Sub
        End Try

        ' Also reached when SourceFile did not exist, since the Dir check skips all work.
        Dim Boxok As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(51974), "Error")
        Boxok.ShowDialog()
    End Sub

    Private Sub SYS_BackupData_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub

End Class
End Namespace
