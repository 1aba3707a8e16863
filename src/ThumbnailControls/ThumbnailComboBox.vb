' A drop-down-list combo box that draws each thumbnail entry itself. Each entry is a square image
' the height of an item followed by the entry's value as text, or just the text when OwnerDraw is
' False. CreateControlsInstance builds the thumbnail collection and points it at the base item
' list, so Items and MyBase.Items hold the same entries. The constructor fixes the style and draw
' mode and hooks the draw and measure handlers.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel.Design
Imports Thumbnails
Imports ThumbnailCollections

Namespace ThumbnailControls
Partial Friend Class ThumbnailComboBox
    Inherits ComboBox

#Region " 新属性 "
    ''' <summary>
    ''' Stays Nothing until CreateControlsInstance assigns it.
    ''' </summary>
    Private _Items As ThumbnailCollection(Of Thumbnail)    '列表

    ''' <summary>
    ''' Hidden from designer serialization, so designer-generated code does not write out the
    ''' entries. Overloads hides the base Items, so the plain list is reached only through MyBase.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overloads Property Items() As ThumbnailCollection(Of Thumbnail)
        Get
            ' Mono makes the controls collection before the combo box's own list exists, so the
            ' list is joined on first use.
            If _Items.ItemList Is Nothing Then _Items.ItemList = MyBase.Items
            Return _Items
        End Get
        Set(ByVal value As ThumbnailCollection(Of Thumbnail))
            _Items = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Defaults to True, so images are drawn unless turned off. It is read on every draw, so a
    ''' change shows at the next repaint.
    ''' </summary>
    Private _OwnerDraw As Boolean = True
    Public Property OwnerDraw() As Boolean
        Get
            Return _OwnerDraw
        End Get
        Set(ByVal value As Boolean)
            _OwnerDraw = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        RegisterInstance(Me)
        ' DropDownList keeps the edit area closed to typing, so only listed entries can be chosen.
        ' OwnerDrawVariable makes the control raise DrawItem and MeasureItem for the entries.
        Me.DropDownStyle = ComboBoxStyle.DropDownList
        Me.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable

        AddHandler Me.DrawItem, AddressOf DrawThumbnailItem
        AddHandler Me.MeasureItem, AddressOf MeasureThumbnailItem
    End Sub

    ''' <summary>
    ''' Whenever a control collection is created, builds a fresh thumbnail collection tied to the
    ''' base item list and subscribes to its change event. It then returns the normal control
    ''' collection unchanged.
    ''' </summary>
    Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
        _Items = New ThumbnailCollection(Of Thumbnail)()

        '关联
        _Items.ItemList = MyBase.Items
        '绑定事件
        AddHandler _Items.ItemsChanged, AddressOf ThumbnailItemsChanged

        CreateControlsInstance = MyBase.CreateControlsInstance
    End Function

    Private Sub ThumbnailItemsChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' 测量
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MeasureThumbnailItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim g As Graphics = CreateGraphics
        Dim i As Integer = 0
        g.Dispose()
    End Sub

    ''' <summary>
    ''' 绘制
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DrawThumbnailItem(ByVal sender As Object, ByVal eb As System.Windows.Forms.DrawItemEventArgs)
        '绘制背景
        eb.DrawBackground()

        ' Index is -1 when there is no entry to draw, for example a closed box with nothing
        ' selected. In that case only the background and focus rectangle are painted.
        Dim hasItem As Boolean = Not (eb.Index = -1)
        If hasItem Then
            ' Read through the thumbnail indexer, so a non-Thumbnail entry throws here.
            Dim item As Thumbnail = Items(eb.Index)
            Dim re As Boolean = _OwnerDraw
            ' With images on, the picture is scaled to an ItemHeight square at the left edge and
            ' the text starts ItemHeight pixels to the right. For example, ItemHeight 16 at X 0
            ' puts the text at X 16. The text rectangle is DropDownWidth wide, which cuts off
            ' longer text.
            If re Then
                '显示图像
                eb.Graphics.DrawImage(item.Preview, eb.Bounds.X, eb.Bounds.Y, Me.ItemHeight, Me.ItemHeight)
                '绘制文字
                eb.Graphics.DrawString(Items(eb.Index).Value.ToString, Me.Font, Brushes.Black, New RectangleF(eb.Bounds.X + Me.ItemHeight, eb.Bounds.Y, Me.DropDownWidth, Me.ItemHeight))
            Else
                '隐藏图像
                '绘制文字
                eb.Graphics.DrawString(Items(eb.Index).Value.ToString, Me.Font, Brushes.Black, New RectangleF(eb.Bounds.X, eb.Bounds.Y, Me.DropDownWidth, Me.ItemHeight))
            End If
        End If

        '绘制焦点
        eb.DrawFocusRectangle()
    End Sub

End Class
End Namespace
