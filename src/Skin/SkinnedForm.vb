' Provides a shaped form that paints itself, clips its window to a rounded region, and can be
' dragged by pressing anywhere on it. The region is rebuilt when the control is created and again
' on every size change. When the form is shown outside design mode, it changes a window class
' value and opens one companion App.Windows.BorderlessForm. Hiding or closing sets the class value
' back, and closing also closes the companion.
Imports System.ComponentModel

Namespace Skin
    Friend Class SkinnedForm
        Inherits Form

        '必需的构造函数
        Public Sub New()
            MyBase.New()
            InitializeComponent()
            InitializeStyles()
        End Sub

        Private Sub InitializeStyles()
            ' User painting with double buffering removes flicker, and ResizeRedraw repaints the
            ' whole form on each resize.
            Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.DoubleBuffer, True)
            Me.UpdateStyles()
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        End Sub
#Region "属性"
        ''' <summary>
        ''' The property is hidden from the designer, editor and serialization. The getter returns
        ''' the base border style, while the setter always writes None and ignores Value.
        ''' </summary>
        <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)>
        Public Property HiddenBorderStyle As Windows.Forms.FormBorderStyle
            Get
                Return MyBase.FormBorderStyle
            End Get
            Set(ByVal Value As Windows.Forms.FormBorderStyle)
                MyBase.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            End Set
        End Property
        Private _Moveable As Boolean = True
        <Category("Skin"), DefaultValue(True), Description("窗体是否可以移动")>
        Public Property Movable As Boolean
            '根据需求增加是否可以移动窗体的代码
            Get
                Return _Moveable
            End Get
            Set(ByVal Value As Boolean)
                Dim _IsChanged As Boolean = Not (_Moveable = Value)
                If _IsChanged Then _Moveable = Value
            End Set
        End Property
#End Region

#Region "Event"
        Private tmprocFrmClose As App.Windows.BorderlessForm
        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            Dim lVisible As Boolean = Me.Visible
            If lVisible Then
                ' When showing, the class value is changed before base handlers run; when hiding,
                ' the other value is set only after they run.
                If Not Me.DesignMode Then
                    Interop.NativeMethods.SetClassLong(Me.Handle, 150, 655360)
                End If
                ' The companion is created only once, owned through Show(Me), and kept for later
                ' shows.
                If Not Me.DesignMode And tmprocFrmClose Is Nothing Then
                    tmprocFrmClose = New App.Windows.BorderlessForm(Me)
                    tmprocFrmClose.Show(Me)
                End If
                MyBase.OnVisibleChanged(e)
            Else
                MyBase.OnVisibleChanged(e)
                Interop.NativeMethods.SetClassLong(Me.Handle, 150, 589824)
            End If
        End Sub
        Protected Overrides Sub OnClosing(e As CancelEventArgs)
            MyBase.OnClosing(e)
            If tmprocFrmClose IsNot Nothing Then tmprocFrmClose.Close()
            Interop.NativeMethods.SetClassLong(Me.Handle, 150, 589824)
        End Sub
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            BaseNewSubmethoed()
        End Sub
        Private Sub BaseNewSubmethoed()
            Dim tPath As Drawing2D.GraphicsPath
            Dim _Region As Region
            tPath = New Drawing2D.GraphicsPath
            tPath.Dispose()
            ' A radius-6 rounded rectangle covers the whole form. Widening it by a pen and
            ' unioning the result keeps the pixels along the outline inside the region.
            tPath = CType(Rendering.RoundedRectangleBuilder.CreateRoundedRectanglePath(New Rectangle(Point.Empty, Me.Size), 6, 0, True), Drawing2D.GraphicsPath)
            _Region = New Region(tPath)
            tPath.Widen(Pens.White)
            _Region.Union(tPath)
            ' The new region is assigned before the old one is disposed, so the form never holds a
            ' disposed region.
            Dim oldRegion As Region = Me.Region
            Me.Region = _Region
            If oldRegion IsNot Nothing Then oldRegion.Dispose()
            tPath.Dispose()
        End Sub
        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            BaseNewSubmethoed()
        End Sub
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Movable Then
                ' Capture is released so WM_SYSCOMMAND (&H112) can start the system move loop.
                ' SendMessage returns when the drag ends, and MouseUp is then raised directly.
                Interop.NativeMethods.ReleaseCapture()
                Interop.NativeMethods.SendMessage(Me.Handle, &H112, &HF011, 0)
                MyBase.OnMouseUp(e)
            End If
        End Sub

        Private Sub BaseNeW_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        End Sub
        Protected Overrides ReadOnly Property CreateParams() As Windows.Forms.CreateParams
            Get
                Dim c As Windows.Forms.CreateParams
                c = MyBase.CreateParams
                ' An extra style bit is ORed into the base window style.
                c.Style = c.Style Or &H20000
                Return c
            End Get
        End Property
#End Region
    End Class
End Namespace
