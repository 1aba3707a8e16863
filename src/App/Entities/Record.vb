Namespace App.Entities
Partial Friend Class Record
    Public Code As Long

    Public Title
    Public Description
    Public Notes


    ''' <summary>
    ''' Runs the dependency setup and idq first, then sets Code to 0 and the three untyped fields to
    ''' empty strings.
    ''' </summary>
    Sub New()

        InitializeRecordDependencies()

        idq(Me)

        Code = 0

        Title = ""

        Description = ""

        Notes = ""

    End Sub


    Friend Shared Sub InitializeRecordDependencies()
        AppHost2.StartupHelper.aghp()
    End Sub


End Class


End Namespace
