Imports System.IO
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports AppCore
Imports AppHost2
Imports Bootstrap
Imports DataAccess7
Imports DataAccess9
Imports Dialogs
Imports Localization

Namespace App.Updater
Partial Class UpdateForm
    Private data As DatabaseConnector = New DatabaseConnector(DataAccess9.DatabaseConnector.ConnectionMode.Mysql)
    Dim trbool As Boolean = False
    Dim trdibu As Long = 1
    Dim trflag As Boolean = False
    Dim trimageData(100) As DataChunk
    Dim trimgcount As Long = 0
    Dim trup As PackageInfo
    Private trshuju As StartupState

    Friend Structure PackageInfo
        Dim Name As String
        Dim Files As FileEntry()
    End Structure
    Friend Structure FileEntry
        Dim Size As Long
        Dim Name As String
        Dim Version As String
        Dim Content() As Byte
    End Structure
    Friend Structure DataChunk
        Dim Bytes() As Byte
    End Structure

    <DllImport("user32.dll", EntryPoint:="ReleaseCapture")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    Public Sub New()
        StartupHelper.Initialize()
        RegisterForm(Me)
        InitializeComponent()
    End Sub

    Private Sub DragArea_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left And Not (Me.WindowState = FormWindowState.Maximized) Then
            DragForm()
        End If
    End Sub

    Private Sub DragForm()
        ReleaseCapture()
        SendMessage(Me.Handle, 161, 2, 0)
    End Sub

    Private Sub PngButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PngButton1.Click
        Me.Close()
    End Sub

    Private Sub CommandLink1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandLink1.Click
        BackgroundWorker2.WorkerReportsProgress = True
        BackgroundWorker2.WorkerSupportsCancellation = True
        If Not BackgroundWorker2.IsBusy Then
            BackgroundWorker2.RunWorkerAsync()
        End If
        Label1.Text = ResourceStrings.GetString(52774)
        CommandLink1.Enabled = False
    End Sub

    Private Sub UpdateForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Timer3.Enabled = False
        Timer1.Enabled = False
        Timer2.Enabled = False
    End Sub

    Private Sub UpdateForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ReDim trup.Files(0)
        data._mySqlSession.ApplyInfo(Settings2.Slot13)
        BackgroundWorker3.WorkerReportsProgress = True
        BackgroundWorker3.WorkerSupportsCancellation = True
        If Not BackgroundWorker3.IsBusy Then
            BackgroundWorker3.RunWorkerAsync()
        End If
        Label1.Text = ResourceStrings.GetString(52774)
        CommandLink1.Enabled = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        trshuju = New StartupState()
        trshuju = FetchPackage(ResourceStrings.GetString(4256), CStr(trdibu))
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim fileBytes() As Byte
        Dim offset As Long
        If trshuju.Prefix <> "" Then
            trimageData(CInt(trdibu)).Bytes = CType(trshuju.Label, Byte())
            trimgcount = trimgcount + trimageData(CInt(trdibu)).Bytes.Length
            Label1.Text = ResourceStrings.GetString(52798) & trdibu.ToString() & ResourceStrings.GetString(52812)
            ProgressBar1.Value = CInt(trdibu)
            trdibu = trdibu + 1
            If trdibu > 100 Then
                Label1.Text = ResourceStrings.GetString(52820)
                ReDim fileBytes(CInt(trimgcount - 1))
                offset = 0
                For i As Integer = 1 To 100
                    Array.Copy(trimageData(i).Bytes, 0L, fileBytes, offset, trimageData(i).Bytes.Length)
                    offset = offset + trimageData(i).Bytes.Length
                Next
                Try
                    Dim path As String = Application.StartupPath & ResourceStrings.GetString(52832) & ResourceStrings.GetString(4256).ToString() & ResourceStrings.GetString(52852)
                    Dim fs As FileStream
                    Try
                        Kill(path)
                    Catch ex As Exception
                    End Try
                    CreateFolders(path)
                    fs = File.Create(path, fileBytes.Length - 1)
                    fs.Write(fileBytes, 0, fileBytes.Length)
                    fs.Close()
                    Label1.Text = ResourceStrings.GetString(52864)
                    Timer2.Enabled = True
                    Timer2.Interval = 1000
                Catch ex As Exception
                    Dim errorDialog As New TitleDragForm(ResourceStrings.GetString(52886), ResourceStrings.GetString(4188))
                    Me.Focus()
                    errorDialog.ShowDialog()
                End Try
            Else
                Timer1.Enabled = True
            End If
        Else
            Dim messageDialog As New TitleDragForm(ResourceStrings.GetString(52904), ResourceStrings.GetString(4188))
            Me.Focus()
            messageDialog.ShowDialog()
        End If
    End Sub

    Public Function FetchPackage(ByVal packageName As String, ByVal chunkKey As String) As StartupState
        Dim result As StartupState
        Dim state As StartupState
        Dim conn As MySqlConnection
        Dim sql As String
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        state = New StartupState()
        If data.IsOpen() Then
            conn = CType(data.GetMySqlConnection(), MySqlConnection)
            sql = ResourceStrings.GetString(52922) & packageName & ResourceStrings.GetString(53024) & chunkKey & ResourceStrings.GetString(7972)
            cmd = New MySqlCommand(sql, conn)
            reader = cmd.ExecuteReader()
            If reader.Read() Then
                state.StartTicks = CLng(reader.GetValue(0))
                state.Prefix = CStr(reader.GetValue(1))
                state.ElapsedTicks = CLng(reader.GetValue(2))
                state.Suffix = CStr(reader.GetValue(3))
                state.Label = CType(reader.GetValue(4), Byte())
                state.Name = CStr(reader.GetValue(5))
                reader.Close()
                result = state
            Else
                reader.Close()
                result = state
            End If
        Else
            result = state
        End If
        Return result
    End Function

    Private Function IsFileValid(ByVal path As String) As Boolean
        Dim result As Boolean
        Dim info As FileInfo
        Try
            If File.Exists(path) Then
                info = New FileInfo(path)
                If info.Length <= 0 Then
                    result = False
                Else
                    result = True
                End If
                info = Nothing
            Else
                result = False
            End If
        Catch ex As ApplicationException
            result = False
        End Try
        System.GC.Collect()
        Return result
    End Function

    Private Sub CreateFolders(ByVal path As String)
        Dim parts() As String
        Dim folder As String
        Try
            If Not File.Exists(path) Then
                parts = path.Split(New Char() {"\"c})
                folder = String.Empty
                For i As Integer = 0 To parts.Length - 2
                    folder = folder & parts(i).Trim() & ResourceStrings.GetString(7984)
                    If Not Directory.Exists(folder) Then
                        Directory.CreateDirectory(folder)
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        data.IsConnected()
        Try
            Shell(Application.StartupPath & ResourceStrings.GetString(53048) & ResourceStrings.GetString(4256).ToString() & ResourceStrings.GetString(52852), AppWinStyle.NormalFocus, False, -1)
        Catch ex As Exception
        End Try
        End
    End Sub

    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer3.Tick
        Dim info As StartupState
        Timer3.Enabled = False
        info = New StartupState()
        info = FetchPackage(ResourceStrings.GetString(4256), ResourceStrings.GetString(53076))
        MyTextBox1.Text = info.Name
        Timer1.Enabled = True
        Timer1.Interval = 100
    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        If data.TryOpen() Then
            trflag = True
            Try
                Dim found As Boolean = QueryRunner.RecordExists(ResourceStrings.GetString(4256), data.GetMySqlConnection())
                If found Then
                    trbool = False
                Else
                    trbool = True
                End If
            Catch ex As Exception
                trflag = False
            End Try
        End If
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If trflag Then
            If trbool Then
                Label1.Text = ResourceStrings.GetString(53086)
            Else
                Timer3.Enabled = True
                Timer3.Interval = 100
            End If
        Else
            Label1.Text = ResourceStrings.GetString(53104)
        End If
    End Sub

    Private Sub BackgroundWorker3_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        If data.TryOpen() Then
            trflag = True
            Try
                Dim found As Boolean = QueryRunner.RecordExists(ResourceStrings.GetString(4256), data.GetMySqlConnection())
                If found Then
                    trbool = False
                Else
                    trbool = True
                End If
            Catch ex As Exception
                trflag = False
            End Try
        End If
    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        Dim info As StartupState
        If trflag Then
            If trbool Then
                Label1.Text = ResourceStrings.GetString(53086)
            Else
                Label1.Text = ResourceStrings.GetString(53126)
                info = New StartupState()
                info = FetchPackage(ResourceStrings.GetString(4256), ResourceStrings.GetString(53076))
                MyTextBox1.Text = info.Name
                CommandLink1.Enabled = True
                data.IsConnected()
            End If
        Else
            Label1.Text = ResourceStrings.GetString(53104)
        End If
    End Sub
End Class
End Namespace
