Namespace Dropdowns
	Partial Friend Class ControlHostDropDown
		Private components As System.ComponentModel.IContainer = Nothing

		#Region "清理所用资源"
		Protected Overrides Sub Dispose(ByVal disposing As Boolean)
			Dim myControl As Control
			Dim bHasComponents As Boolean
			Dim bHasControl As Boolean

			If disposing Then
				bHasComponents = Me.components IsNot Nothing
				If bHasComponents Then
					Me.components.Dispose()
				End If

				bHasControl = Me.hostedControl IsNot Nothing
				If bHasControl Then
					myControl = Me.hostedControl
					Me.hostedControl = Nothing
					myControl.Dispose()
				End If
			End If

			MyBase.Dispose(disposing)
		End Sub
		#End Region
		#Region "初始化组件"
		Private Sub InitializeComponent()
			Me.components = New System.ComponentModel.Container()
		End Sub
		#End Region

	End Class
End Namespace
