' Supplies colours and brushes for custom-drawn tool strips and menus. CreateGradientBrush turns a
' plain two-colour vertical gradient into a four-stop banded blend by drawing it once into a
' scratch bitmap and sampling pixels from it. The nested ProfessionalColorTable maps a
' ToolStripRenderMode plus a fallback colour to one colour per strip element. System picks
' SystemColors or Transparent, Professional picks ProfessionalColors or a fixed colour, and every
' other mode returns the fallback. One table lives in the module's shared field, and each
' construction passes the new table to RegisterInstance.
Imports System.Drawing.Drawing2D

Namespace ToolStripRendering
    Friend Module ToolStripRenderHelpers
#Region " 用自定义颜色美化菜单 "
        ''' <summary>
        ''' Declared as Object, so callers must cast it to the nested ProfessionalColorTable before
        ''' calling any Resolve method. Inside this module that name binds to the nested class, not
        ''' the Windows Forms class of the same name.
        ''' </summary>
        Friend ColorTableInstance As Object = New ProfessionalColorTable()

        ''' <summary>
        ''' Returns a brush the caller owns and must dispose, while the scratch bitmap and Graphics
        ''' are released before returning. The rect needs a nonzero height, because GDI+ can build
        ''' neither the brush nor the bitmap without one. Only rect.Y and rect.Height shape the
        ''' sampling.
        ''' </summary>
        Friend Function CreateGradientBrush(ByVal rect As Rectangle, ByVal beginColor As Color, ByVal endColor As Color) As LinearGradientBrush
            Dim lgb As New LinearGradientBrush(rect, beginColor, endColor, LinearGradientMode.Vertical)
            ' One pixel of width is enough because the gradient is vertical, so every pixel in a
            ' row has the same colour.
            Dim bmp As Bitmap = New Bitmap(1, rect.Height)
            Dim g As Graphics = Graphics.FromImage(bmp)
            ' Shifting up by rect.Y makes the fill below land on bitmap row 0. Without it, a rect
            ' at Y=10 would paint from row 10 and leave the top rows empty when they are sampled.
            g.TranslateTransform(0, -rect.Y)
            g.FillRectangle(lgb, New Rectangle(0, rect.Y, 1, rect.Height))
            ' Four stops are sampled from the drawn gradient. For Height 30, rows 0, CInt(30/3)=10
            ' and 29 are read. The top third fades from the begin colour to the row-10 colour,
            ' then jumps to the end colour and fades back to the row-10 colour at the bottom.
            ' Height 10 reads row 3, and Height 1 reads row 0 three times.
            Dim blend As New ColorBlend(4)
            blend.Colors(0) = bmp.GetPixel(0, 0)
            blend.Colors(1) = bmp.GetPixel(0, CInt(bmp.Height / 3))
            blend.Colors(2) = bmp.GetPixel(0, bmp.Height - 1)
            blend.Colors(3) = bmp.GetPixel(0, CInt(bmp.Height / 3))
            blend.Positions(0) = 0.0F
            ' Positions 1 and 2 share 0.335, giving a hard edge just past one third instead of a
            ' smooth transition. GDI+ requires the first position to be 0 and the last to be 1.
            blend.Positions(1) = 0.335F
            blend.Positions(2) = 0.335F
            blend.Positions(3) = 1.0F
            ' This replaces the simple begin-to-end blend set by the constructor, while the brush
            ' keeps its rectangle and vertical direction.
            lgb.InterpolationColors = blend
            ' The sampled colours are Color values already stored in the ColorBlend, so the bitmap
            ' and Graphics can be freed before the brush is returned.
            g.Dispose()
            bmp.Dispose()
            Return lgb
        End Function

        Partial Friend Class ProfessionalColorTable

            ''' <summary>
            ''' Every new table, including the one in the module's shared field, goes to
            ''' RegisterInstance as soon as it is built.
            ''' </summary>
            Public Sub New()
                RegisterInstance(Me)
            End Sub

            ''' <summary>
            ''' All Resolve methods follow this shape: System and Professional each return their own
            ''' colour and ignore defaultColor, and any other mode, such as ManagerRenderMode or
            ''' Custom, returns defaultColor. Passing Professional with Color.Black yields
            ''' ProfessionalColors.ToolStripGradientEnd, while ManagerRenderMode with Color.Black
            ''' yields Black.
            ''' </summary>
            Public Function ResolveToolStripBackColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return Color.Transparent
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return ProfessionalColors.ToolStripGradientEnd
                Else
                    Return defaultColor
                End If
            End Function

            ''' <summary>
            ''' Professional takes the start of the same gradient whose end serves as the back
            ''' colour above, and System draws no border.
            ''' </summary>
            Public Function ResolveMenuBorderColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return Color.Transparent
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return ProfessionalColors.ToolStripGradientBegin
                Else
                    Return defaultColor
                End If
            End Function

            ''' <summary>
            ''' In System mode the drop-down background follows the Windows theme's darkest control
            ''' shade instead of a fixed value.
            ''' </summary>
            Public Function ResolveDropDownBackColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.ControlDarkDark
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return ProfessionalColors.GripDark
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveImageMarginColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.ControlDark
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return ProfessionalColors.SeparatorDark
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveSeparatorColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.ButtonHighlight
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return ProfessionalColors.ButtonSelectedGradientBegin
                Else
                    Return defaultColor
                End If
            End Function

            ''' <summary>
            ''' Shares ButtonHighlight in System mode with the separator, text and arrow resolvers.
            ''' In Professional mode it uses the end of the selected-button gradient whose start the
            ''' separator uses.
            ''' </summary>
            Public Function ResolveGripColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.ButtonHighlight
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return ProfessionalColors.ButtonSelectedGradientEnd
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveOverflowButtonColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.HotTrack
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return ProfessionalColors.ButtonPressedBorder
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveStatusStripColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.Control
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return ProfessionalColors.MenuItemPressedGradientBegin
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveMenuItemHighlightColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.Control
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return ProfessionalColors.MenuItemPressedGradientEnd
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveCheckedColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.Control
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return ProfessionalColors.ToolStripDropDownBackground
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveMenuItemBorderColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.Control
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return ProfessionalColors.ToolStripGradientMiddle
                Else
                    Return defaultColor
                End If
            End Function

            ''' <summary>
            ''' The pressed, selected, menu-item-selected and separator-dark resolvers return
            ''' Transparent for both named modes. Only a fallback mode lets the caller's colour
            ''' through.
            ''' </summary>
            Public Function ResolvePressedColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return Color.Transparent
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return Color.Transparent
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveSelectedColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return Color.Transparent
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return Color.Transparent
                Else
                    Return defaultColor
                End If
            End Function

            ''' <summary>
            ''' Professional text is the fixed WhiteSmoke, not a ProfessionalColors entry, so it
            ''' ignores the system theme.
            ''' </summary>
            Public Function ResolveTextColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.ButtonHighlight
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return Color.WhiteSmoke
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveMenuItemSelectedColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return Color.Transparent
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return Color.Transparent
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveSeparatorDarkColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return Color.Transparent
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return Color.Transparent
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveArrowColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.ButtonHighlight
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return Color.LightGray
                Else
                    Return defaultColor
                End If
            End Function

            ''' <summary>
            ''' Unlike the plain grip colour, Professional makes this Transparent, so only System
            ''' mode draws it, in ControlDark.
            ''' </summary>
            Public Function ResolveGripDarkColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.ControlDark
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return Color.Transparent
                Else
                    Return defaultColor
                End If
            End Function

            ''' <summary>
            ''' In System mode pressed buttons get GrayText, the same colour ResolveDisabledColor
            ''' gives, so the two states look alike there.
            ''' </summary>
            Public Function ResolveButtonPressedColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.GrayText
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return Color.Transparent
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveButtonCheckedColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.HotTrack
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return Color.Gray
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveOverflowBorderColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.ControlText
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return Color.Gray
                Else
                    Return defaultColor
                End If
            End Function

            Public Function ResolveDisabledColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.GrayText
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return Color.Gray
                Else
                    Return defaultColor
                End If
            End Function

            ''' <summary>
            ''' Professional returns the fixed Firebrick and System returns ControlText, so neither
            ''' mode takes this colour from ProfessionalColors.
            ''' </summary>
            Public Function ResolveMenuBackColor(ByVal mode As ToolStripRenderMode, ByVal defaultColor As Color) As Color
                If mode = ToolStripRenderMode.System Then
                    Return SystemColors.ControlText
                ElseIf mode = ToolStripRenderMode.Professional Then
                    Return Color.Firebrick
                Else
                    Return defaultColor
                End If
            End Function

        End Class
#End Region
    End Module
End Namespace
