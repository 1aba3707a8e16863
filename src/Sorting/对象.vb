' Two row records used for sorting, each holding a key, a grid column, a sort mode and a row
' height, and showing these as display text. The base record compares the text of its key with
' another object's text. The letter variant stores only the upper-cased first character of any key
' set through Key, and compares against the first character of the other object. Clone copies each
' field into a new instance of the same class.
Namespace Sorting
Class 对象
    Inherits ek.RowRecord
    Protected _key, _value As Object '键值，数据
    Protected _visible As Boolean
    Protected _column As DataGridViewColumn
    Protected _mode, _height As Integer

    Sub New()
        MyBase.New()
        _key = Nothing
        _column = Nothing
        ' The default row height is 34.
        _height = 34
    End Sub

    Overrides Property Text() As String
        Get
            If _column Is Nothing Then
                ' Mode 1 shows a down arrow; any other mode shows its number and then an up arrow,
                ' so mode 2 gives "2↑". Key must not be Nothing here, because ToString is called
                ' on it.
                Return String.Format("{0},{1}", Key.ToString(), If(_mode = 1, "↓", _mode.ToString() & "↑"))
            Else
                Return String.Format("{0},{1}={2}", _column.HeaderText(), Key.ToString(), If(_mode = 1, "↓", _mode.ToString() & "↑"))
            End If

        End Get
        Set(ByVal value As String)
            _value = value
        End Set
    End Property
    Overridable Property Key() As Object
        Get
            Return _key
        End Get
        Set(ByVal value As Object)
            _key = value
        End Set
    End Property
    Overrides Property Visible() As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal value As Boolean)
            _visible = value
        End Set
    End Property
    Overridable Property Column() As DataGridViewColumn
        Get
            Return _column
        End Get
        Set(ByVal value As DataGridViewColumn)
            _column = value
        End Set
    End Property
    Overridable Property Mode() As Integer
        Get
            Return _mode
        End Get
        Set(ByVal value As Integer)
            _mode = value
        End Set
    End Property
    Overridable Property Height() As Integer
        Get
            Return _height
        End Get
        Set(ByVal value As Integer)
            _height = value
        End Set
    End Property
    Overridable Function Clone() As Object
        Dim g As New 对象
        g.Column = _column
        ' This sets the field directly and skips the Key setter, so a subclass setter's change is
        ' not applied a second time to a key that was already changed.
        g._key = _key
        g.Visible = _visible
        g.Text = _value
        g.Mode = _mode
        g.Height = _height
        Return g

    End Function
    Overridable Function CompareTo(ByVal obj As Object) As Integer
        ' obj is not cast, so a record passed in here is compared by its ToString text.
        Return String.Compare(_key.ToString(), obj.ToString())
    End Function


End Class
End Namespace

Namespace LetterSorting
Class 资源
    Inherits Sorting.对象


    Sub New()
        MyBase.New()

    End Sub

    Overrides Property Text() As String
        Get
            ' Unlike the base class, this always reads the column header, so Column must be set
            ' before Text is read.
            Return String.Format("{0},{1}={2}", Column.HeaderText(), Key.ToString(), If(Mode = 1, "↓", Mode.ToString() & "↑"))
        End Get
        Set(ByVal value As String)
            _value = value
        End Set
    End Property
    Overrides Property Key() As Object
        Get
            Return _key
        End Get
        Set(ByVal value As Object)
            ' A key "apple" is stored as "A". An empty string or Nothing throws here.
            _key = value.ToString().Substring(0, 1).ToUpper()
        End Set
    End Property
    Overrides Function Clone() As Object
        Dim 新 As New 资源
        新.Column = Column
        新._key = _key
        新.Visible = Visible
        新.Text = _value
        新.Mode = Mode
        新.Height = Height
        Return 新
    End Function
    Overrides Function CompareTo(ByVal obj As Object) As Integer
        ' Only the first character of obj's text, upper-cased, is compared, so "banana" compares
        ' as "B" against the stored key.
        Return String.Compare(_key.ToString(), obj.ToString().Substring(0, 1).ToUpper())
    End Function

End Class
End Namespace
