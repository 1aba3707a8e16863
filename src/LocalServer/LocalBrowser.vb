' Shows HTML in a WebBrowser control by serving it from a local HTTP listener instead of assigning
' it to the control directly. ShowPage creates one FileServer the first time it runs, hands it the
' page text and a root folder, then navigates the browser to the server's address. FileServer
' binds an HttpListener to a random high port when it is built and answers requests
' asynchronously. One fixed path returns the stored page as UTF-8. Every other path is mapped to a
' file under the root folder, with a content type chosen by its extension. Configure only swaps
' the text and folder that later requests read, so the listener and port stay the same across
' calls.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports AppHost2
Imports Localization

Namespace LocalServer
  ''' <summary>
  ''' 将网页打印整合到软件中.
  ''' </summary>
  Partial Friend Class LocalBrowser : Inherits WebBrowser
    Private pageContents As String
    Private pageRootPath As String
    Private syncContext As SynchronizationContext
    Private serverCreated As Boolean
    Private server As FileServer

    Public Sub ShowPage(ByVal contents As String, ByVal rootPath As String)
      ''这一段是必须的，不然直接用Me.DocumentText写面程，打印发票的时候会一直乱码，中什也找不到是什么原因.
      PrepareServer()
      Me.pageContents = contents
      Me.pageRootPath = rootPath
      ' The server is Nothing only when the FileServer constructor threw on an earlier call; later
      ' calls then return without navigating.
      If Me.server Is Nothing Then
        Return
      End If
      ' Configure must run before Navigate so the request the browser makes sees the new page and
      ' folder.
      Me.server.Configure(contents, rootPath)
      Me.Navigate(Me.server.BuildAddress)
    End Sub

    Public Sub New()
      StartupHelper.EnsureStarted()
      InitializeBrowser(Me)
      Me.pageContents = String.Empty
      Me.pageRootPath = String.Empty
      Me.syncContext = SynchronizationContext.Current
    End Sub

    Private Sub PrepareServer()
      If Not Me.serverCreated Then
        ' The flag is set before construction, so a constructor that throws is not retried on
        ' later ShowPage calls.
        Me.serverCreated = True
        Me.server = New FileServer()
      End If
    End Sub

    Partial Friend Class FileServer
      Private contents As String
      Private rootPath As String
      Private listener As HttpListener
      Private port As Integer

      Public Sub Configure(ByVal contents As String, ByVal rootPath As String)
        Me.contents = contents
        Me.rootPath = rootPath
      End Sub

      ''' <summary>
      ''' Built from the same prefix and suffix strings as the listener prefix, so the address
      ''' targets the path that HandleRequest answers with the page text.
      ''' </summary>
      Public ReadOnly Property BuildAddress As Uri
        Get
          Return New Uri(ResourceStrings.GetString(82414) & Me.port.ToString() & ResourceStrings.GetString(82452))
        End Get
      End Property

      Public Sub New()
        StartupHelper.EnsureStarted()
        InitializeServer(Me)
        Me.contents = String.Empty
        Me.rootPath = String.Empty
        Me.listener = Nothing
        ' Stays -1 until a listener has started; the constructor throws instead of leaving it
        ' unset.
        Me.port = -1
        Dim portGenerator As Random = New Random()
        Dim attempts As Integer = 0
        Dim candidatePort As Integer
        Do
          ' The upper bound of Next is exclusive, so candidates range from 48888 to 65535.
          candidatePort = portGenerator.Next(48888, 65536)
          Try
            Me.listener = New HttpListener()
            Me.listener.Prefixes.Add(ResourceStrings.GetString(82414) & candidatePort.ToString() & ResourceStrings.GetString(82452))
            Me.listener.Start()
            Me.port = candidatePort
            ' Starts the first asynchronous wait; HandleRequest starts each later one.
            Me.listener.BeginGetContext(AddressOf HandleRequest, Nothing)
            Return
          Catch ex As Exception
            ' Each attempt uses a new listener, so the failed one is closed before the next port
            ' is tried.
            Me.listener.Close()
            Debug.WriteLine(ResourceStrings.GetString(82458) & ex.ToString())
          End Try
          attempts += 1
        Loop While attempts <= 99
        Throw New ApplicationException(ResourceStrings.GetString(82502))
      End Sub

      Public Sub HandleRequest(ByVal result As IAsyncResult)
        ' Waiting for the next request before finishing this one lets requests overlap, so this
        ' method can run on several thread-pool threads at once.
        Me.listener.BeginGetContext(AddressOf HandleRequest, Nothing)
        Dim context As HttpListenerContext = Me.listener.EndGetContext(result)
        Dim request As HttpListenerRequest = context.Request
        Dim response As HttpListenerResponse = context.Response
        Debug.WriteLine(ResourceStrings.GetString(82562) & Me.rootPath.ToString() & ResourceStrings.GetString(7978) & request.Url.ToString())
        response.AddHeader(ResourceStrings.GetString(82582), ResourceStrings.GetString(82612))
        Try
          'Do logic here to determine what page to send back.
          If request.Url.AbsolutePath = ResourceStrings.GetString(82452) Then
            response.ContentType = ResourceStrings.GetString(82632)
            response.ContentEncoding = Encoding.UTF8
            Dim pageBytes As Byte() = Encoding.UTF8.GetBytes(Me.contents)
            response.ContentLength64 = pageBytes.Length
            Using output As Stream = response.OutputStream
              output.Write(pageBytes, 0, pageBytes.Length)
            End Using
            Return
          End If

          ' The leading slash is dropped and escapes are decoded before combining, so
          ' "/img/a%20b.png" becomes "img/a b.png" under the root folder.
          Dim filePath As String = Path.Combine(Me.rootPath, Uri.UnescapeDataString(request.Url.AbsolutePath.Substring(1)))
          Debug.WriteLine(ResourceStrings.GetString(82654) & filePath)
          ' Paths that resolve outside the root, such as ones using "..", get the same 404 as
          ' missing files.
          If Not IsInsideRoot(Me.rootPath, filePath) OrElse Not File.Exists(filePath) Then
            response.StatusCode = 404
            ' The description is the numeric code followed by a resource string.
            response.StatusDescription = response.StatusCode & ResourceStrings.GetString(82674)
            response.ContentType = ResourceStrings.GetString(82632)
            response.ContentEncoding = Encoding.UTF8
            Dim notFoundBytes As Byte() = Encoding.UTF8.GetBytes(ResourceStrings.GetString(82698))
            response.ContentLength64 = notFoundBytes.Length
            Using output As Stream = response.OutputStream
              output.Write(notFoundBytes, 0, notFoundBytes.Length)
            End Using
            Return
          End If

          ' A failed read is caught here so it returns a 500 body instead of reaching the outer
          ' handler, which would abort the connection.
          Dim fileBytes As Byte() = Nothing
          Try
            fileBytes = File.ReadAllBytes(filePath)
          Catch ex As Exception
            Debug.WriteLine(ResourceStrings.GetString(82780) & filePath & ResourceStrings.GetString(82832) & ex.ToString())
            response.StatusCode = 500
            response.StatusDescription = response.StatusCode & ResourceStrings.GetString(82838)
            response.ContentType = ResourceStrings.GetString(82632)
            response.ContentEncoding = Encoding.UTF8
            Dim errorBytes As Byte() = Encoding.UTF8.GetBytes(ResourceStrings.GetString(82886))
            response.ContentLength64 = errorBytes.Length
            Using output As Stream = response.OutputStream
              output.Write(errorBytes, 0, errorBytes.Length)
            End Using
            Return
          End Try

          ' The length is set before the body is written, as the response requires.
          response.ContentLength64 = fileBytes.Length

          ' Lowercasing makes ".PNG" and ".png" take the same branch.
          Dim extension As String = Path.GetExtension(filePath).ToLowerInvariant()
          Select Case extension
            Case ResourceStrings.GetString(82992)
              response.ContentType = ResourceStrings.GetString(83130)
            Case ResourceStrings.GetString(83004), ResourceStrings.GetString(83016)
              response.ContentType = ResourceStrings.GetString(83152)
            Case ResourceStrings.GetString(83030)
              response.ContentType = ResourceStrings.GetString(83176)
            Case ResourceStrings.GetString(83044)
              response.ContentType = ResourceStrings.GetString(83200)
            Case ResourceStrings.GetString(83056)
              response.ContentType = ResourceStrings.GetString(83222)
            Case ResourceStrings.GetString(83068)
              response.ContentType = ResourceStrings.GetString(83256)
            Case ResourceStrings.GetString(83080), ResourceStrings.GetString(83092)
              response.ContentType = ResourceStrings.GetString(82632)
            Case ResourceStrings.GetString(83106)
              response.ContentType = ResourceStrings.GetString(83290)
            Case ResourceStrings.GetString(83118)
              response.ContentType = ResourceStrings.GetString(83314)
            ' Extensions not listed above get this default type.
            Case Else
              response.ContentType = ResourceStrings.GetString(83334)
          End Select

          Using output As Stream = response.OutputStream
            output.Write(fileBytes, 0, fileBytes.Length)
          End Using
        Catch ex As Exception
          Debug.WriteLine(ResourceStrings.GetString(83386) & ex.ToString())
          ' For any other error, the connection is dropped rather than given a status.
          response.Abort()
        End Try
      End Sub

      Private Shared Function IsInsideRoot(ByVal rootPath As String, ByVal filePath As String) As Boolean
        ' An empty root resolves against the current working directory.
        Dim baseFull As String = Path.GetFullPath(If(String.IsNullOrEmpty(rootPath), ".", rootPath))
        ' A trailing separator stops a root of "C:\a" from accepting "C:\ab\x".
        If Not baseFull.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
          baseFull &= Path.DirectorySeparatorChar
        End If
        Dim fileFull As String = Path.GetFullPath(filePath)
        ' The comparison ignores case, so "C:\A\f" counts as inside "C:\a\".
        Return fileFull.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
      End Function
    End Class
  End Class
End Namespace
