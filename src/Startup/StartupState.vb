' Holds startup values: a tick count, text slots typed as Object, and Double sizes. The
' constructor runs FlushPending, then ApplyDefaults on the new instance, and only then assigns
' starting values to every field here. Because of that order, these assignments replace whatever
' ApplyDefaults puts in the same fields.
Imports System.Runtime.CompilerServices

Namespace Startup
    Partial Friend Class StartupState
        Public Ticks As Long
        Public Title As Object
        Public Subtitle As Object
        Public Summary As Object
        Public Notes As Object
        Public Footer As Object
        Public Prefix As Object
        Public Suffix As Object
        Public Separator As Object
        Public Header As Object
        Public Caption As Object
        Public Tooltip As Object
        Public Hint As Object
        Public Width As Double
        Public Height As Double
        Public Depth As Double
        Public Scale As Double
        Public Offset As Double
        Public Source As Object
        Public Target As Object
        Public [Alias] As Object
        Public Tag As Object
        Public Key As Object

        ''' <summary>
        ''' NoInlining stops the JIT from inlining this constructor, so it always runs in its own
        ''' call frame.
        ''' </summary>
        <MethodImpl(MethodImplOptions.NoInlining)>
        Public Sub New()
            FlushPending()
            ' Any of the fields below that ApplyDefaults sets are overwritten by the assignments
            ' that follow.
            ApplyDefaults(Me)
            Ticks = 0L
            Title = ""
            Subtitle = ""
            Summary = ""
            Notes = ""
            Footer = ""
            Prefix = ""
            Suffix = ""
            Separator = ""
            Header = ""
            Caption = ""
            Tooltip = ""
            Hint = ""
            Width = 0.0
            Height = 0.0
            Depth = 0.0
            Scale = 0.0
            Offset = 0.0
            ' Source and Target are the only text fields that do not start as an empty string;
            ' both take the same resource lookup, so they start equal.
            Source = Localization.ResourceStrings.agff(20648)
            Target = Localization.ResourceStrings.agff(20648)
            [Alias] = ""
            Tag = ""
            Key = ""
        End Sub

        ''' <summary>
        ''' FlushPending is Shared, so it needs no instance, and the constructor calls it before
        ''' anything else.
        ''' </summary>
        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Sub FlushPending()
            AppHost2.StartupHelper.aghp()
        End Sub
    End Class
End Namespace
