Namespace AppHost2
    ''' <summary>
    ''' The start-up hooks that the renamer left calls to: the runtime initialiser and the hooks
    ''' each class calls with Me. They have nothing left to do.
    ''' </summary>
    Public Module StartupHelper
        Sub aghp()
        End Sub
        Sub Initialize()
        End Sub
        Sub Prepare()
        End Sub
        Sub EnsureStarted()
        End Sub
        Sub ClearCache()
        End Sub
        Sub Reset()
        End Sub
        Sub Run()
        End Sub
        Sub Register(ByVal instance As Object)
        End Sub
        Sub RegisterInstance(ByVal instance As Object)
        End Sub
        Sub icn(ByVal instance As Object)
        End Sub
        Sub acyw(ByVal instance As Object)
        End Sub
        Sub InitializeGateway(ByVal instance As Object)
        End Sub
        Sub RegisterForm(ByVal instance As Object)
        End Sub
        Sub PrepareInstance(ByVal instance As Object)
        End Sub
        Sub ApplyDefaults(ByVal instance As Object)
        End Sub
        Sub InitializeSettings(ByVal instance As Object)
        End Sub
        Sub InitializeRecord(ByVal instance As Object)
        End Sub
        Sub InitializeBrowser(ByVal instance As Object)
        End Sub
        Sub InitializeServer(ByVal instance As Object)
        End Sub
        Sub Initialize(ByVal instance As Object)
        End Sub
        Sub Prepare(ByVal instance As Object)
        End Sub
        Sub ezw(ByVal instance As Object)
        End Sub
        Sub adfn(ByVal instance As Object)
        End Sub
        Sub ybc(ByVal instance As Object)
        End Sub
        Sub sfi(ByVal instance As Object)
        End Sub
        Sub idq(ByVal instance As Object)
        End Sub
        Sub ofb(ByVal instance As Object)
        End Sub
        Sub mec(ByVal instance As Object)
        End Sub
        Sub PrepareControl(ByVal instance As Object)
        End Sub
        Sub InitializeHandlers(ByVal instance As Object)
        End Sub
        Sub InitializeInstance(ByVal instance As Object)
        End Sub
        Sub InitializeControl(ByVal instance As Object)
        End Sub
    End Module
End Namespace
