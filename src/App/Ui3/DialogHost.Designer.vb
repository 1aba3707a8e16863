Namespace App.Ui3
    Partial Class DialogHost
        Inherits System.Windows.Forms.UserControl

        Private components As Object = Nothing

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                CType(components, IDisposable).Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Sub InitializeComponent()
            Me.SuspendLayout()
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
            Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(53170), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
            Me.Margin = New System.Windows.Forms.Padding(0)
            Me.Name = Localization.ResourceStrings.GetString(53186)
            Me.Padding = New System.Windows.Forms.Padding(9)
            Me.Size = New System.Drawing.Size(40, 32)
            Me.ResumeLayout(False)
        End Sub

    End Class
End Namespace
