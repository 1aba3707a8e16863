' Shows a borderless message box with a gradient-painted body, a draggable header strip, an
' optional system icon, and the same button sets, default-button choices and DialogResult values
' as MessageBox. All five public overloads forward to ShowDialogInternal. It measures the header
' and message text, sizes the form, builds the header, icon, message label and buttons, picks the
' default button, and blocks in ShowDialog. A click maps the pressed button's caption back to a
' DialogResult, stores it in Btn_Return and disposes the form, which ends the modal loop. Every
' control, size and result is a Shared field rebuilt on each call, so the handlers read whatever
' the latest call set up.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports Localization

Namespace App.Dialogs
    Friend Class MessageDialog

        ''' <summary>
        ''' Assigned a fresh object at the start of every call; its constructor's only effect is to
        ''' create the WinMsg form that the measuring and layout steps draw on.
        ''' </summary>
        Private Shared Instance As MessageDialog
        ''' <summary>
        ''' Assigning a new Button to any of these WithEvents fields attaches the click, hover and
        ''' focus handlers below through their Handles clauses. On a given call, only the buttons
        ''' that ApplyButtons creates for the chosen set are reassigned.
        ''' </summary>
        Private Shared WithEvents CmdOk As Button
        Private Shared WithEvents CmdYes As Button
        Private Shared WithEvents CmdNo As Button
        Private Shared WithEvents CmdCancel As Button
        Private Shared WithEvents CmdAbort As Button
        Private Shared WithEvents CmdRetry As Button
        Private Shared WithEvents CmdIgnore As Button
        ''' <summary>
        ''' Each assignment of a new Form here wires WinMsg_Paint. The click handler sets it to
        ''' Nothing, and ShowDialogInternal reads that to tell how the dialog ended.
        ''' </summary>
        Private Shared WithEvents WinMsg As Form
        Private Shared WithEvents LblHeader As Label
        Private Shared WithEvents WinMessage As Label

        Private Shared Icon As PictureBox
        ''' <summary>
        ''' Wrap width passed to MeasureMessage for both header and message, fixed once in the
        ''' shared constructor.
        ''' </summary>
        Private Shared MaxTextWidth As Integer
        Private Shared frmWidth As Integer
        Private Shared frmHeight As Integer
        Private Shared HeaderWidth As Integer
        Private Shared MessageWidth As Integer
        Private Shared MessageHeight As Integer
        Private Shared MsgFont As Font
        Private Shared BtnFont As Font
        Private Shared LastPos As Point
        Private Shared MessageSize As Size
        Private Shared MsgResult As DialogResult
        ''' <summary>
        ''' Result of the current dialog. It is preset to Cancel before ShowDialog and overwritten
        ''' only when a clicked button's caption matches one of the known resource strings.
        ''' </summary>
        Private Shared Btn_Return As DialogResult
        ''' <summary>
        ''' Kept as Object and turned into text with CStr wherever it is measured or shown, so
        ''' callers can pass any value CStr accepts.
        ''' </summary>
        Private Shared MsgMessage As Object
        Private Shared MsgHeader As Object

        Shared Sub New()
            Dim rec As Rectangle
            ' Text wraps at 80 percent of the primary screen's working-area width; a working area
            ' 1920 pixels wide gives MaxTextWidth = CInt(1536.0) = 1536.
            rec = SystemInformation.WorkingArea
            ' **** Text ****
            MaxTextWidth = CInt(rec.Width * 0.8)
            ' **** Form ****
            frmWidth = 0
            frmHeight = 0
            HeaderWidth = 0
            MessageWidth = 0
            MessageHeight = 0
            ' The Font constructor takes these resource strings as family names. Both fonts are
            ' built once here and reused by every dialog.
            MsgFont = New Font(ResourceStrings.agff(7412), 9, FontStyle.Regular)
            BtnFont = New Font(ResourceStrings.agff(7432), 9, FontStyle.Regular)
            MsgMessage = String.Empty
            MsgHeader = String.Empty
        End Sub

        ''' <summary>
        ''' Private, so dialogs come only from the shared Show methods; creating the form here lets
        ''' MeasureMessage call CreateGraphics on it before any layout happens.
        ''' </summary>
        Private Sub New()
            WinMsg = New Form()
        End Sub

        ''' <summary>
        ''' Uses frmWidth and frmHeight, so ShowDialogInternal must compute them first. CenterParent
        ''' centres the form over its owner when ShowDialog runs.
        ''' </summary>
        Private Shared Sub SetupForm()
            With WinMsg
                .Text = String.Empty
                .Size = New Size(frmWidth, frmHeight)
                .StartPosition = FormStartPosition.CenterParent
                .FormBorderStyle = FormBorderStyle.None
                .ShowInTaskbar = False
                .ShowIcon = False
                .ControlBox = False
                .Opacity = 0.9    ' 1.0 = Fully Opaque / 0.0 The form is completely transparent.
                .Font = MsgFont
                .Refresh()
            End With
        End Sub

        ''' <summary>
        ''' A new Label each call, so the WithEvents assignment wires the drag and paint handlers to
        ''' it. Its Text stays empty because LblHeader_Paint draws MsgHeader itself across the full
        ''' docked width.
        ''' </summary>
        Private Shared Sub LayoutHeaderPanel()
            LblHeader = New Label()
            With LblHeader
                .Text = String.Empty
                .AutoSize = False
                .Dock = DockStyle.Top
                .BackColor = Color.Transparent
                .TextAlign = ContentAlignment.MiddleLeft
                .Height = 24
                .Font = MsgFont
                .SendToBack()
                .Visible = True
                .Refresh()
            End With
        End Sub

        ''' <summary>
        ''' A 35 by 35 box at (8, 32), just under the 24-pixel header, left of the message label
        ''' that starts at x 48.
        ''' </summary>
        Private Shared Sub LayoutIconPanel()
            Icon = New PictureBox()
            With Icon
                .Size = New Size(35, 35)
                .Location = New Point(8, 32)
                .BackColor = Color.Transparent
                .BorderStyle = BorderStyle.None
                .SendToBack()
                .Visible = True
                .Refresh()
            End With
        End Sub

        Private Shared Sub LayoutMessagePanel()
            WinMessage = New Label()
            With WinMessage
                .Text = String.Empty
                ' Width is MessageWidth less 30, placed at x 48. For a measured width of 400 in
                ' the message layout, the form is 460 wide and the label spans 48 to 418.
                .Size = New Size(MessageWidth - 30, MessageHeight)
                .Location = New Point(48, 32)
                .AutoSize = False
                .Font = MsgFont
                .TextAlign = ContentAlignment.TopLeft
                .BackColor = Color.Transparent
                .SendToBack()
                .Visible = True
                .Refresh()
            End With
        End Sub

        ''' <summary>
        ''' Adds whatever the three Layout calls just put in LblHeader, Icon and WinMessage, so it
        ''' must run after them.
        ''' </summary>
        Private Shared Sub LayoutFormPanel()
            With WinMsg
                .Controls.Add(LblHeader)
                .Controls.Add(Icon)
                .Controls.Add(WinMessage)
                .Refresh()
            End With
        End Sub

        ''' <summary>
        ''' Also adds the button to WinMsg, so SetupForm must already have run. Anchoring to bottom,
        ''' left and right stretches the button if the form is resized.
        ''' </summary>
        Private Shared Sub PlaceButton(ByVal objBtn As Button, ByVal strText As String, ByVal objSize As Size, ByVal objLocation As Point)
            With objBtn
                .BringToFront()
                .Size = objSize
                .Text = strText
                .BackColor = Color.Transparent
                .FlatAppearance.BorderSize = 0
                .Location = objLocation
                .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                .TextAlign = ContentAlignment.MiddleCenter
                .Font = BtnFont
                .FlatStyle = FlatStyle.Flat
                .Visible = True
                .Refresh()
            End With
            WinMsg.Controls.Add(objBtn)
        End Sub

        ''' <summary>
        ''' Measures with the form's Graphics at the given wrap width, then adds 100 to the width. A
        ''' measure of 200.4 by 31.7 gives Convert.ToInt16 results of 300 by 32 (rounded to
        ''' nearest); a value outside the Int16 range throws OverflowException.
        ''' </summary>
        Private Shared Function MeasureMessage(ByVal strText As String, ByVal intWidth As Integer, ByVal objFont As Font) As Size
            Dim G As Graphics
            Dim sf As SizeF
            G = WinMsg.CreateGraphics()
            sf = G.MeasureString(strText, objFont, intWidth)
            G.Dispose()
            Return New Size(Convert.ToInt16(sf.Width + 100), Convert.ToInt16(sf.Height))
        End Function

        ''' <summary>
        ''' Builds only the buttons for the chosen set, each 56 by 24 and laid out around frmWidth /
        ''' 2. For frmWidth 460 the centre is 230: Yes and No sit at 174 and 230 and touch, and a
        ''' three-button set sits at 146, 202 and 258, spanning 146 to 314. An OK-only set sits at
        ''' 194.
        ''' </summary>
        Private Shared Sub ApplyButtons(ByVal vButtons As MessageBoxButtons)
            Dim objSize As Size
            Dim btnTop As Integer
            objSize = New Size(56, 24)
            ' Places buttons 65 pixels above the form bottom; the 135-pixel minimum form height
            ' gives btnTop 70.
            btnTop = frmHeight - 65
            Select Case vButtons
                Case MessageBoxButtons.OK
                    CmdOk = New Button()
                    ' frmWidth / 2 is a Double, and CInt rounds half to even. For frmWidth 301,
                    ' 150.5 - 36 = 114.5 becomes 114.
                    PlaceButton(CmdOk, ResourceStrings.agff(7500), objSize, New Point(CInt(frmWidth / 2 - 36), btnTop))
                Case MessageBoxButtons.OKCancel
                    CmdOk = New Button()
                    PlaceButton(CmdOk, ResourceStrings.agff(7500), objSize, New Point(CInt(frmWidth / 2 - 56), btnTop))
                    CmdCancel = New Button()
                    PlaceButton(CmdCancel, ResourceStrings.agff(7510), objSize, New Point(CInt(frmWidth / 2), btnTop))
                Case MessageBoxButtons.AbortRetryIgnore
                    CmdAbort = New Button()
                    PlaceButton(CmdAbort, ResourceStrings.agff(7450), objSize, New Point(CInt(frmWidth / 2 - 84), btnTop))
                    CmdRetry = New Button()
                    PlaceButton(CmdRetry, ResourceStrings.agff(7466), objSize, New Point(CInt(frmWidth / 2 - 28), btnTop))
                    CmdIgnore = New Button()
                    PlaceButton(CmdIgnore, ResourceStrings.agff(7482), objSize, New Point(CInt(frmWidth / 2 + 28), btnTop))
                Case MessageBoxButtons.YesNoCancel
                    CmdYes = New Button()
                    PlaceButton(CmdYes, ResourceStrings.agff(7528), objSize, New Point(CInt(frmWidth / 2 - 84), btnTop))
                    CmdNo = New Button()
                    PlaceButton(CmdNo, ResourceStrings.agff(7540), objSize, New Point(CInt(frmWidth / 2 - 28), btnTop))
                    CmdCancel = New Button()
                    PlaceButton(CmdCancel, ResourceStrings.agff(7510), objSize, New Point(CInt(frmWidth / 2 + 28), btnTop))
                Case MessageBoxButtons.YesNo
                    CmdYes = New Button()
                    PlaceButton(CmdYes, ResourceStrings.agff(7528), objSize, New Point(CInt(frmWidth / 2 - 56), btnTop))
                    CmdNo = New Button()
                    PlaceButton(CmdNo, ResourceStrings.agff(7540), objSize, New Point(CInt(frmWidth / 2), btnTop))
                Case MessageBoxButtons.RetryCancel
                    CmdRetry = New Button()
                    PlaceButton(CmdRetry, ResourceStrings.agff(7466), objSize, New Point(CInt(frmWidth / 2 - 56), btnTop))
                    CmdCancel = New Button()
                    PlaceButton(CmdCancel, ResourceStrings.agff(7510), objSize, New Point(CInt(frmWidth / 2), btnTop))
            End Select
        End Sub

        ''' <summary>
        ''' Runs the whole dialog: measure, size, build controls, set icon and default button, then
        ''' block in ShowDialog. It returns Btn_Return, which is Cancel unless a recognised button
        ''' was clicked.
        ''' </summary>
        Private Shared Function ShowDialogInternal(ByVal vMessage As Object, ByVal vHeader As Object, ByVal vIcon As MessageBoxIcon, ByVal vButtons As MessageBoxButtons, ByVal vDefaultButton As MessageBoxDefaultButton) As DialogResult
            Dim objSize As Size
            Dim NoText As Boolean
            Dim HeaderOnly As Boolean
            Dim MessageOnly As Boolean
            Dim HasBoth As Boolean

            Instance = Nothing
            ' Creating the instance makes a new WinMsg, which MeasureMessage needs for
            ' CreateGraphics on the next lines.
            Instance = New MessageDialog()
            MsgMessage = vMessage
            MsgHeader = vHeader

            ' Both texts are trimmed before measuring, so surrounding whitespace adds no width or
            ' height.
            objSize = MeasureMessage(CStr(MsgHeader).Trim(), MaxTextWidth, MsgFont)
            HeaderWidth = objSize.Width
            MessageSize = MeasureMessage(CStr(MsgMessage).Trim(), MaxTextWidth, MsgFont)
            MessageWidth = MessageSize.Width
            MessageHeight = MessageSize.Height

            ' Calculates the size of the form from the header and the message.
            NoText = CStr(MsgMessage).Trim().Length = 0 And CStr(MsgHeader).Trim().Length = 0
            ' Four layouts follow. With no text, the form is 300 by 135. A header alone is at
            ' least 300 wide. A message sets the size from its measure, with a 300 by 135 minimum.
            ' When both are present, the wider of header and message decides the width.
            If NoText Then
                frmWidth = 300
                frmHeight = 135
            Else
                ' Adds room for the header text's left inset. A header measured at 150 (already
                ' including the 100 added by MeasureMessage) becomes 185, so the header-only form
                ' stays at the 300 minimum.
                HeaderWidth = HeaderWidth + 35
                HeaderOnly = CStr(MsgHeader).Trim().Length > 0 And CStr(MsgMessage).Trim().Length = 0
                If HeaderOnly Then
                    frmWidth = Math.Max(HeaderWidth, 300)
                    frmHeight = 135
                Else
                    ' Adds margins around the message. A measure of 400 by 45 gives 460 by 165,
                    ' which is above both minimums. With a 235-wide header as well, the width
                    ' stays 460.
                    frmWidth = MessageWidth + 60
                    frmHeight = MessageHeight + 120
                    MessageOnly = CStr(MsgHeader).Trim().Length = 0 And CStr(MsgMessage).Trim().Length > 0
                    If MessageOnly Then
                        frmWidth = Math.Max(frmWidth, 300)
                        frmHeight = Math.Max(frmHeight, 135)
                    Else
                        HasBoth = CStr(MsgHeader).Trim().Length > 0 And CStr(MsgMessage).Trim().Length > 0
                        If HasBoth Then
                            frmWidth = Math.Max(Math.Max(HeaderWidth, frmWidth), 300)
                            frmHeight = Math.Max(frmHeight, 135)
                        End If
                    End If
                End If
            End If

            ' SetupForm needs the final frmWidth and frmHeight, and LayoutFormPanel needs the
            ' three Layout calls before it.
            SetupForm()
            LayoutHeaderPanel()
            LayoutIconPanel()
            LayoutMessagePanel()
            LayoutFormPanel()
            ' The label gets the untrimmed message, while sizing used the trimmed text.
            WinMessage.Text = CStr(vMessage)

            ' MessageBoxIcon.Error and Stop share Hand's value, Warning shares Exclamation's, and
            ' Information shares Asterisk's, so those values land in these cases too.
            Select Case vIcon
                Case MessageBoxIcon.None
                    Icon.Image = Nothing
                Case MessageBoxIcon.Hand
                    Icon.Image = SystemIcons.Error.ToBitmap()
                Case MessageBoxIcon.Question
                    Icon.Image = SystemIcons.Question.ToBitmap()
                Case MessageBoxIcon.Exclamation
                    Icon.Image = SystemIcons.Exclamation.ToBitmap()
                Case MessageBoxIcon.Asterisk
                    Icon.Image = SystemIcons.Asterisk.ToBitmap()
            End Select

            ' Must follow SetupForm, since the buttons are placed from frmWidth and frmHeight and
            ' added to WinMsg.
            ApplyButtons(vButtons)

            ' Selects the default button.
            Select Case vButtons
                ' A default-button choice beyond the set's button count falls to its last button.
                ' An OK set always takes OK, and a two-button set sends Button3 to its second
                ' button.
                Case MessageBoxButtons.OK
                    Select Case vDefaultButton
                        Case MessageBoxDefaultButton.Button1
                            CmdOk.Select()
                            CmdOk.Focus()
                        Case MessageBoxDefaultButton.Button2
                            CmdOk.Select()
                            CmdOk.Focus()
                        Case MessageBoxDefaultButton.Button3
                            CmdOk.Select()
                            CmdOk.Focus()
                    End Select
                Case MessageBoxButtons.OKCancel
                    Select Case vDefaultButton
                        Case MessageBoxDefaultButton.Button1
                            CmdOk.Select()
                            CmdOk.Focus()
                        Case MessageBoxDefaultButton.Button2
                            CmdCancel.Select()
                            CmdCancel.Focus()
                        Case MessageBoxDefaultButton.Button3
                            CmdCancel.Select()
                            CmdCancel.Focus()
                    End Select
                Case MessageBoxButtons.AbortRetryIgnore
                    Select Case vDefaultButton
                        Case MessageBoxDefaultButton.Button1
                            CmdAbort.Select()
                            CmdAbort.Focus()
                        Case MessageBoxDefaultButton.Button2
                            CmdRetry.Select()
                            CmdRetry.Focus()
                        Case MessageBoxDefaultButton.Button3
                            CmdIgnore.Select()
                            CmdIgnore.Focus()
                    End Select
                Case MessageBoxButtons.YesNoCancel
                    Select Case vDefaultButton
                        Case MessageBoxDefaultButton.Button1
                            CmdYes.Select()
                            CmdYes.Focus()
                        Case MessageBoxDefaultButton.Button2
                            CmdNo.Select()
                            CmdNo.Focus()
                        Case MessageBoxDefaultButton.Button3
                            CmdCancel.Select()
                            CmdCancel.Focus()
                    End Select
                Case MessageBoxButtons.YesNo
                    Select Case vDefaultButton
                        Case MessageBoxDefaultButton.Button1
                            CmdYes.Select()
                            CmdYes.Focus()
                        Case MessageBoxDefaultButton.Button2
                            CmdNo.Select()
                            CmdNo.Focus()
                        Case MessageBoxDefaultButton.Button3
                            CmdNo.Select()
                            CmdNo.Focus()
                    End Select
                Case MessageBoxButtons.RetryCancel
                    Select Case vDefaultButton
                        Case MessageBoxDefaultButton.Button1
                            CmdRetry.Select()
                            CmdRetry.Focus()
                        Case MessageBoxDefaultButton.Button2
                            CmdCancel.Select()
                            CmdCancel.Focus()
                        Case MessageBoxDefaultButton.Button3
                            CmdCancel.Select()
                            CmdCancel.Focus()
                    End Select
            End Select

            WinMsg.Refresh()
            ' ShowDialog blocks until the click handler disposes the form. Btn_Return holds
            ' what the click stored, or Cancel if the form was closed another way.
            Btn_Return = DialogResult.Cancel
            WinMsg.ShowDialog()
            ' The click handler already disposed WinMsg and set it to Nothing, so this runs only
            ' when the form closed some other way.
            If WinMsg IsNot Nothing Then
                WinMsg.Dispose()
                WinMsg = Nothing
            End If
            Return Btn_Return
        End Function

        ''' <summary>
        ''' Message only: no header, no icon, OK button. With an empty header, the message-only
        ''' sizing path applies. Every overload also copies its result into MsgResult.
        ''' </summary>
        Public Shared Function Show(ByVal vMessage As Object) As DialogResult
            MsgResult = ShowDialogInternal(vMessage, String.Empty, MessageBoxIcon.None, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
            Return MsgResult
        End Function

        Public Shared Function ShowWithCaption(ByVal vMessage As Object, ByVal vHeader As Object) As DialogResult
            MsgResult = ShowDialogInternal(vMessage, vHeader, MessageBoxIcon.None, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
            Return MsgResult
        End Function

        Public Shared Function ShowWithIcon(ByVal vMessage As Object, ByVal vHeader As Object, ByVal vIcon As MessageBoxIcon) As DialogResult
            MsgResult = ShowDialogInternal(vMessage, vHeader, vIcon, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
            Return MsgResult
        End Function

        Public Shared Function ShowWithButtons(ByVal vMessage As Object, ByVal vHeader As Object, ByVal vIcon As MessageBoxIcon, ByVal vButtons As MessageBoxButtons) As DialogResult
            MsgResult = ShowDialogInternal(vMessage, vHeader, vIcon, vButtons, MessageBoxDefaultButton.Button1)
            Return MsgResult
        End Function

        Public Shared Function ShowWithDefault(ByVal vMessage As Object, ByVal vHeader As Object, ByVal vIcon As MessageBoxIcon, ByVal vButtons As MessageBoxButtons, ByVal vDefaultBtn As MessageBoxDefaultButton) As DialogResult
            MsgResult = ShowDialogInternal(vMessage, vHeader, vIcon, vButtons, vDefaultBtn)
            Return MsgResult
        End Function

        ''' <summary>
        ''' Fills the whole form with a diagonal gradient and a one-pixel outline on every repaint.
        ''' </summary>
        Private Shared Sub WinMsg_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles WinMsg.Paint
            Dim G As Graphics
            Dim Pn As Pen
            Dim re As Rectangle
            Dim Ln As LinearGradientBrush

            G = e.Graphics
            Pn = New Pen(Color.FromArgb(96, 155, 173), 1)
            ' One less than the size, because DrawRectangle with a one-pixel pen covers width + 1
            ' pixels; without it, the right and bottom edges would fall outside the form.
            re = New Rectangle(0, 0, WinMsg.Width - 1, WinMsg.Height - 1)
            ' Creates the Linear Gradient Area.
            Ln = New LinearGradientBrush(re, Color.FromArgb(166, 197, 227), Color.FromArgb(245, 251, 251), LinearGradientMode.BackwardDiagonal)
            With G
                .Clear(Color.Transparent)
                .CompositingMode = CompositingMode.SourceOver
                .CompositingQuality = CompositingQuality.HighQuality
                .InterpolationMode = InterpolationMode.HighQualityBicubic
                .PixelOffsetMode = PixelOffsetMode.HighSpeed
                .SmoothingMode = SmoothingMode.HighQuality
                .TextRenderingHint = TextRenderingHint.ClearTypeGridFit
                .FillRectangle(Ln, re)
                .DrawRectangle(Pn, re)
            End With
            Ln.Dispose()
            Pn.Dispose()
        End Sub

        Private Shared Sub MsgHeader_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LblHeader.MouseDown
            ' Keeps the position of the click for dragging the form.
            LastPos = e.Location
        End Sub

        ''' <summary>
        ''' Moves the form by the mouse's offset from where it was pressed, so the grabbed point
        ''' stays under the cursor. Pressed at (10, 5) and moved to (14, 8), the form shifts by (4,
        ''' 3).
        ''' </summary>
        Private Shared Sub MsgHeader_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LblHeader.MouseMove
            Dim IsMouseButtonLeftDown As Boolean
            Dim b As MouseButtons
            Dim NewSize As Size

            b = Control.MouseButtons
            ' Compares the text form of the buttons currently held with a resource string; only an
            ' exact match lets the drag proceed.
            IsMouseButtonLeftDown = (String.Compare(b.ToString(), ResourceStrings.agff(7550)) = 0)
            If Not IsMouseButtonLeftDown Then
                Return
            End If
            NewSize = New Size(LastPos)
            NewSize.Width = e.X - LastPos.X
            NewSize.Height = e.Y - LastPos.Y
            WinMsg.Location = Point.Add(WinMsg.Location, NewSize)
        End Sub

        ''' <summary>
        ''' Paints the same gradient and outline as the form body, then draws MsgHeader as text.
        ''' This is why the Label's own Text stays empty.
        ''' </summary>
        Private Shared Sub LblHeader_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles LblHeader.Paint
            Dim G As Graphics
            Dim Pn As Pen
            Dim re As Rectangle
            Dim Ln As LinearGradientBrush
            Dim oBrush As SolidBrush
            Dim B As PointF

            G = e.Graphics
            Pn = New Pen(Color.FromArgb(96, 155, 173), 1)
            re = New Rectangle(0, 0, LblHeader.Width - 1, LblHeader.Height - 1)
            Ln = New LinearGradientBrush(re, Color.FromArgb(166, 197, 227), Color.FromArgb(245, 251, 251), LinearGradientMode.BackwardDiagonal)
            With G
                .Clear(Color.Transparent)
                .CompositingMode = CompositingMode.SourceOver
                .CompositingQuality = CompositingQuality.HighQuality
                .InterpolationMode = InterpolationMode.HighQualityBicubic
                .PixelOffsetMode = PixelOffsetMode.HighSpeed
                .SmoothingMode = SmoothingMode.HighQuality
                .TextRenderingHint = TextRenderingHint.ClearTypeGridFit
                .FillRectangle(Ln, re)
                .DrawRectangle(Pn, re)
            End With

            oBrush = New SolidBrush(Color.Black)
            ' Header text starts 2 pixels in and 4 down inside the 24-pixel strip.
            B = New PointF(2.0!, 4.0!)
            With e.Graphics
                .CompositingMode = CompositingMode.SourceOver
                .CompositingQuality = CompositingQuality.HighQuality
                .InterpolationMode = InterpolationMode.HighQualityBicubic
                .PixelOffsetMode = PixelOffsetMode.HighSpeed
                .SmoothingMode = SmoothingMode.HighQuality
                .TextRenderingHint = TextRenderingHint.ClearTypeGridFit
                .DrawString(MsgHeader.ToString(), MsgFont, oBrush, B)
            End With
            Ln.Dispose()
            Pn.Dispose()
            oBrush.Dispose()
        End Sub

        ''' <summary>
        ''' Works out the result from the button's caption rather than from which field it is.
        ''' Captions must therefore match the resource strings used in ApplyButtons; an unmatched
        ''' caption leaves the preset Cancel.
        ''' </summary>
        Private Shared Sub Btn_Main_Click(ByVal sender As Object, ByVal e As EventArgs) _
            Handles CmdOk.Click, CmdYes.Click, CmdNo.Click, CmdCancel.Click, CmdAbort.Click, CmdRetry.Click, CmdIgnore.Click
            Dim objBtn As Button
            Dim strBtn As String
            objBtn = CType(sender, Button)
            strBtn = objBtn.Text
            Select Case strBtn
                Case ResourceStrings.agff(7500)
                    Btn_Return = DialogResult.OK
                Case ResourceStrings.agff(7510)
                    Btn_Return = DialogResult.Cancel
                Case ResourceStrings.agff(7450)
                    Btn_Return = DialogResult.Abort
                Case ResourceStrings.agff(7466)
                    Btn_Return = DialogResult.Retry
                Case ResourceStrings.agff(7482)
                    Btn_Return = DialogResult.Ignore
                Case ResourceStrings.agff(7528)
                    Btn_Return = DialogResult.Yes
                Case ResourceStrings.agff(7540)
                    Btn_Return = DialogResult.No
            End Select
            ' Disposing the form ends the blocking ShowDialog in ShowDialogInternal. Clearing the
            ' field tells that method the form is already gone.
            WinMsg.Dispose()
            WinMsg = Nothing
        End Sub

        ''' <summary>
        ''' Hovering or focusing a button switches it to the standard raised look; leaving with the
        ''' mouse or with focus returns it to flat.
        ''' </summary>
        Private Shared Sub Btn_MouseHover(ByVal sender As Object, ByVal e As EventArgs) _
            Handles CmdOk.MouseHover, CmdYes.MouseHover, CmdNo.MouseHover, CmdCancel.MouseHover, CmdAbort.MouseHover, CmdRetry.MouseHover, CmdIgnore.MouseHover
            Dim objBtn As Button
            objBtn = CType(sender, Button)
            objBtn.FlatStyle = FlatStyle.Standard
        End Sub

        Private Shared Sub Btn_Enter(ByVal sender As Object, ByVal e As EventArgs) _
            Handles CmdOk.Enter, CmdYes.Enter, CmdNo.Enter, CmdCancel.Enter, CmdAbort.Enter, CmdRetry.Enter, CmdIgnore.Enter
            Dim objBtn As Button
            objBtn = CType(sender, Button)
            objBtn.FlatStyle = FlatStyle.Standard
        End Sub

        ''' <summary>
        ''' Either kind of leaving resets the style, so a focused button turns flat again once the
        ''' mouse moves off it.
        ''' </summary>
        Private Shared Sub Btn_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) _
            Handles CmdOk.MouseLeave, CmdYes.MouseLeave, CmdNo.MouseLeave, CmdCancel.MouseLeave, CmdAbort.MouseLeave, CmdRetry.MouseLeave, CmdIgnore.MouseLeave
            Dim objBtn As Button
            objBtn = CType(sender, Button)
            objBtn.FlatStyle = FlatStyle.Flat
        End Sub

        Private Shared Sub Btn_Leave(ByVal sender As Object, ByVal e As EventArgs) _
            Handles CmdOk.Leave, CmdYes.Leave, CmdNo.Leave, CmdCancel.Leave, CmdAbort.Leave, CmdRetry.Leave, CmdIgnore.Leave
            Dim objBtn As Button
            objBtn = CType(sender, Button)
            objBtn.FlatStyle = FlatStyle.Flat
        End Sub

    End Class
End Namespace
