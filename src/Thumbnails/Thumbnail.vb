' Pairs an arbitrary value with a preview image; the combo box draws both, and ToString returns
' the value's text so the plain list shows it too. Every constructor calls RegisterInstance.
' Constructors without an image store a 1×1 bitmap, so Preview is Nothing only when Nothing is
' passed in or assigned.
Imports System
Imports System.Drawing

Namespace Thumbnails
    <Serializable()> _
    Partial Friend Class Thumbnail

        Private _Value As Object
        ''' <summary>
        ''' Kept as Object and cast back in the getter; the setter accepts only an Image, so the
        ''' cast holds.
        ''' </summary>
        Private _Preview As Object

        Public Property Value() As Object
            Get
                Return _Value
            End Get
            Set(ByVal value As Object)
                _Value = value
            End Set
        End Property

        Public Property Preview() As Image
            Get
                Return CType(_Preview, Image)
            End Get
            Set(ByVal value As Image)
                _Preview = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
            RegisterInstance(Me)
            _Value = String.Empty
            _Preview = New Bitmap(1, 1)
        End Sub

        Public Sub New(ByVal value As Object)
            MyBase.New()
            RegisterInstance(Me)
            _Value = value
            _Preview = New Bitmap(1, 1)
        End Sub

        Public Sub New(ByVal value As Object, ByVal preview As Image)
            MyBase.New()
            RegisterInstance(Me)
            _Value = value
            _Preview = preview
        End Sub

        ''' <summary>
        ''' Throws when Value is Nothing, because ToString is called on it. The parameterless
        ''' constructor starts Value as an empty string instead.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _Value.ToString
        End Function

    End Class
End Namespace
