' Hosts any control inside a tool strip drop-down popup and shows it under a target area, keeping
' it inside the screen's working area. Padding and margins are cleared so the content fills the
' popup. It fades in only when the system has menu fade enabled. Disposing the hosted control also
' disposes the popup. Opening is cancelled if the content is already disposed, and once the popup
' opens, focus moves to the content.
Imports System.ComponentModel

Namespace Dropdowns
	Partial Friend Class ControlHostDropDown
		Inherits ToolStripDropDown
		#Region "内部属性"
		Private userControlHost As ToolStripControlHost
		Private hostedControl As Control
		''' <summary>
		''' The constructor overwrites this default from the system menu settings.
		''' </summary>
		Private fade As Boolean = True
		#End Region
		#Region "构造"
		Public Sub New(ByVal content As Control)
			MyBase.New()

			InitializeComponent()

			If content Is Nothing Then
				Throw New ArgumentNullException("control")
			End If

			Me.hostedControl = content
			' Fading needs both menu animation and menu fade turned on in the system.
			Me.fade = SystemInformation.IsMenuAnimationEnabled AndAlso SystemInformation.IsMenuFadeEnabled
			Me.userControlHost = New ToolStripControlHost(content)
			Me.userControlHost.AutoSize = False
			' The nested helper calls set the host margin, host padding, drop-down margin and
			' drop-down padding to Padding.Empty, so there is no gap around the content.
			Me.Padding = InlineAssignHelper(Me.Margin, InlineAssignHelper(Me.userControlHost.Padding, InlineAssignHelper(Me.userControlHost.Margin, Padding.Empty)))

			content.Location = Point.Empty

			Me.Items.Add(Me.userControlHost)

			' Ties the popup's lifetime to the content. OnOpening also checks for a disposed
			' content in case the popup is opened after that.
			AddHandler content.Disposed, Sub(sender As Object, args As EventArgs)
											 content = Nothing
											 Me.Dispose(True)
										 End Sub
		End Sub
		#End Region
		#Region "验证子控件上的矢量键是否是一条对话键"
		Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
			Dim bPDKval As Boolean
			Dim bIsAlt As Boolean

			' Any Alt combination returns False so the drop-down does not treat it as a dialog
			' key. All other keys go through the base handling.
			bIsAlt = (keyData And Keys.Alt) = Keys.Alt
			If bIsAlt Then
				bPDKval = False
			Else
				bPDKval = MyBase.ProcessDialogKey(keyData)
			End If
			Return bPDKval
		End Function
		#End Region
		#Region "显示控件"
		Public Sub ShowRelativeTo(ByVal target As Control)
			If target Is Nothing Then
				Throw New ArgumentNullException("control")
			End If
			ShowInArea(target, target.ClientRectangle)
		End Sub
		Public Sub ShowAtPoint(ByVal ownerForm As Form, ByVal position As Point)
			ShowInArea(ownerForm, New Rectangle(position, New Size(0, 0)))
		End Sub
		Private Sub ShowInArea(ByVal target As Control, ByVal area As Rectangle)
			Dim myloc As Point
			Dim rect As Rectangle
			Dim bIsRight As Boolean
			Dim bIsAbove As Boolean

			If target Is Nothing Then
				Throw New ArgumentNullException("control")
			End If
			' Takes the bottom-left corner of the area in screen coordinates. For ShowAtPoint the
			' area has zero size, so this is the point itself.
			myloc = target.PointToScreen(New Point(area.Left, area.Top + area.Height))
			rect = Screen.FromControl(target).WorkingArea

			' Example: the right edge is 1920, the width is 300 and X is 1800. Since 2100 > 1920,
			' X moves to 1620.
			bIsRight = myloc.X + Me.Size.Width > rect.Left + rect.Width
			If bIsRight Then
				myloc.X = rect.Left + rect.Width - Me.Size.Width
			End If

			' If the popup would run below the screen, it is moved above the area. Example: the
			' area top is 500 and its height is 20, so Y is 520. With a height of 200, Y becomes
			' 300 and the popup ends at 500.
			bIsAbove = myloc.Y + Me.Size.Height > rect.Top + rect.Height
			If bIsAbove Then
				myloc.Y = myloc.Y - (Me.Size.Height + area.Height)
			End If

			' Show with a control expects coordinates relative to that control.
			myloc = target.PointToClient(myloc)

			Me.Show(target, myloc, ToolStripDropDownDirection.BelowRight)
		End Sub
		#End Region
		#Region "设置控件的可见性"
		Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
			Dim intOpacity As Double
			Dim intStep As Integer
			Dim bLast As Boolean

			' Saves the current opacity so the fade ramps toward it and then restores it exactly.
			intOpacity = Me.Opacity
			If value AndAlso Me.fade Then
				' The popup starts fully transparent so it never appears at full opacity before
				' the fade.
				Me.Opacity = 0.0
			End If

			MyBase.SetVisibleCore(value)

			If Not value OrElse Not Me.fade Then
				Return
			End If

			' Five steps with a 20 ms sleep between each. With a saved opacity of 1.0 this gives
			' 0.2, 0.4 and so on up to 1.0. The UI thread is blocked for about 80 ms.
			intStep = 1
			Do While intStep <= 5
				bLast = intStep > 1
				If bLast Then
					Threading.Thread.Sleep(20)
				End If

				Me.Opacity = intOpacity * intStep / 5
				intStep += 1
			Loop

			Me.Opacity = intOpacity
		End Sub
		#End Region
		#Region "打开前检查宿主控件是否已释放"
		Protected Overrides Sub OnOpening(ByVal e As CancelEventArgs)
			If (Me.hostedControl.IsDisposed OrElse Me.hostedControl.Disposing) Then
				e.Cancel = True
				Return
			End If

			MyBase.OnOpening(e)
		End Sub
		#End Region
		#Region "引发 Opened 事件"
		Protected Overrides Sub OnOpened(ByVal e As EventArgs)
			' Gives keyboard input to the hosted content as soon as the popup is shown.
			Me.hostedControl.Focus()

			MyBase.OnOpened(e)
		End Sub
		#End Region
		''' <summary>
		''' Assigns the value and returns it, so several assignments can be chained in one
		''' expression.
		''' </summary>
		Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
			target = value
			Return value
		End Function

	End Class
End Namespace
