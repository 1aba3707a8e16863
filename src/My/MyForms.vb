Namespace My
    Partial Friend Module MyProject
        ''' <summary>
        ''' The main window, App.Forms4.MainForm, under the names the code gives it: BSForm, and
        ''' MainForm for the flags that screens set on it. Both are its one default instance, which
        ''' My.Forms names App_Forms4_MainForm because many classes are called MainForm.
        ''' </summary>
        Partial Friend NotInheritable Class MyForms
            Public ReadOnly Property BSForm As Global.App.Forms4.MainForm
                Get
                    Return App_Forms4_MainForm
                End Get
            End Property

            Public ReadOnly Property MainForm As Global.App.Forms4.MainForm
                Get
                    Return BSForm
                End Get
            End Property
        End Class
    End Module
End Namespace
