' Shows a four-character image captcha and, on submit, checks the typed code before sending the
' form fields to a web service. Loading the form and clicking the picture both generate a code,
' store it in the shared CaptchaText and redraw the picture from it. The submit handler compares
' the input with CaptchaText, joins settings and text box values into one string for
' BSService.Module1.ws.add, and shows the reply. On one specific reply it stores values through
' Slot14.BuildPath and closes the form. Every submit path ends with a fresh code, so each code is
' checked once.
Imports Servicephp
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Web

Namespace CaptchaForms
Partial Class CaptchaForm
    ''' <summary>
    ''' Shared, so every instance of this form reads and replaces the same code. It holds a String
    ''' even though it is typed as Object, hence the CStr calls.
    ''' </summary>
    Public Shared CaptchaText As Object = ""
    ''' <summary>
    ''' The captcha's characters, comma-separated; the login and the registration forms draw from
    ''' this list too.
    ''' </summary>
    Friend Const CaptchaChars As String = "A,B,C,D,E,F,G,H,I,K,J,L,M,N,O,P,Q,R,S,T,U,V,W,X,Y,Z,1,2,3,4,5,6,7,8,9,0,a,b,c,d,e,f,g,h,i,j,k,l,m,n,o,p,q,r,s,t,u,v,w,x,y,z,&,(,*,!,$,_,-,=,+,[,?,/,^"
    Private Sub ResetPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.HiddenBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        CaptchaText = GenrateValidateCode(4)
        DrawValidateCode(CStr(CaptchaText))
    End Sub

    Private Function GenrateValidateCode(ByVal len As Int32) As String
        Dim str As String = CaptchaChars
        Dim shuzu() As String = str.Split(","c)
        Dim ValidateCode As String = ""
        Dim yychar As Int32 = -1
        Dim myrandom As New Random()

        Dim i As Int32 = 0
        ' i counts the characters kept, and the loop runs until ValidateCode holds four.
        Do While i < 4
            ' After the first draw, each pass reseeds Random from the clock ticks. The ticks are
            ' reduced modulo 2147483647 so the seed fits in an Int32.
            Dim chadd As Boolean = (yychar <> -1)
            If chadd Then
                Dim curTime As DateTime = DateTime.Now
                Dim curSeconds As Int32 = CInt(curTime.Ticks Mod 2147483647L)
                myrandom = New Random(curSeconds)
            End If

            ' Next(61) returns 0 to 60, so r is 1 to 61, which selects list entries B through
            ' lowercase z. The clamp below matters only if the list has fewer than 62 entries.
            Dim r As Int32 = myrandom.Next(61) + 1
            If r > shuzu.Length - 1 Then
                r = shuzu.Length - 1
            End If

            ' A draw equal to the previous one leaves the code unchanged. With "Bx" and i = 2,
            ' drawing x again sets i to 1 and trims to "B". The lines below then append x and
            ' restore i to 2, so the loop simply draws again.
            If yychar = r Then
                i -= 1
                ValidateCode = Strings.Left(ValidateCode, i)
            End If

            yychar = r
            ValidateCode = ValidateCode & shuzu(r)
            i += 1
        Loop
        Return ValidateCode
    End Function

    Private Sub DrawValidateCode(ByVal checkCode As String)
        ' Characters step 12 pixels apart starting 3 pixels in, and 14 pixels per character leaves
        ' a right margin. Four characters give a 56 by 21 image.
        Dim iwidth As Int32 = (checkCode.Length * 14)
        Dim image As New Bitmap(iwidth, 21)
        Dim grap As Graphics = Graphics.FromImage(image)
        Dim fonts As New Font("宋体", 10)
        Dim br As Brush = New SolidBrush(Color.Black)
        Dim brNumber As Brush = New SolidBrush(Color.FromArgb(166, 8, 8))
        grap.Clear(ColorTranslator.FromHtml("#FFFFFF"))
        Dim VCode() As Char = checkCode.ToCharArray
        For count As Int32 = 0 To VCode.Length - 1
            ' Digits are drawn in dark red and every other character in black.
            If VCode(count) >= "0"c AndAlso VCode(count) <= "9"c Then
                grap.DrawString(VCode(count).ToString, fonts, brNumber, 3 + (count * 12), 3)
            Else
                grap.DrawString(VCode(count).ToString, fonts, br, 3 + (count * 12), 3)
            End If
        Next
        grap.Dispose()
        fonts.Dispose()
        br.Dispose()
        brNumber.Dispose()
        ' The JPEG written to ms is discarded; the picture box shows the Bitmap itself.
        Dim ms As New MemoryStream
        image.Save(ms, ImageFormat.Jpeg)
        ms.Dispose()
        ' The old image is disposed only after the new one is assigned, so the picture box never
        ' holds a disposed bitmap.
        Dim oldImage As Image = Me.pictureBox2.Image
        Me.pictureBox2.Image = image
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    Private Sub pictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBox2.Click
        CaptchaText = GenrateValidateCode(4)
        DrawValidateCode(CStr(CaptchaText))
    End Sub

    Private Sub CommandLink1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandLink1.Click
        If validator1.Validate() Then
            ' The input is trimmed and both sides are lowercased, so "aB3x" matches " AB3X ".
            If CStr(CaptchaText).ToLower = MyTextBox5.Text.Trim.ToLower Then
                Dim result As String = ""
                Try
                    result = BSService.Module1.ws.add(CStr(AppCore.Settings2.Slot03) & ho.ResourceStrings.agff(20008) &
                        CStr(AppCore.Settings2.Slot04) & ho.ResourceStrings.agff(20008) &
                        MyTextBox1.Text.Trim & ho.ResourceStrings.agff(20008) &
                        MyTextBox3.Text.Trim & ho.ResourceStrings.agff(20008) &
                        CStr(AppCore.Settings2.dtn(MyTextBox1.Text.Trim, MyTextBox1.Text.Trim)) & ho.ResourceStrings.agff(20008) &
                        CStr(AppCore.Settings2.dtn(MyTextBox3.Text.Trim, MyTextBox3.Text.Trim)) & ho.ResourceStrings.agff(63890) &
                        CStr(AppCore.Settings2.Slot07), ho.ResourceStrings.agff(63912))
                Catch ex As Exception
                    ' Any exception from the call becomes a fixed message, which is shown like a
                    ' normal reply.
                    result = ho.ResourceStrings.agff(63940)
                End Try
                Dim resultForm As New Dialogs.TitleDragForm(result, ho.ResourceStrings.agff(4188))
                resultForm.ShowDialog()
                ' Only this reply saves the entered values and closes the form. The captcha below
                ' is regenerated either way.
                If result = ho.ResourceStrings.agff(63952) Then
                    AppCore.Settings2.Slot14.BuildPath(CStr(AppCore.Settings2.ReplaceTextInFile(AppCore.Settings2.Slot03)), CStr(AppCore.Settings2.ReplaceTextInFile(MyTextBox3.Text.Trim)))
                    Me.Close()
                End If
                CaptchaText = GenrateValidateCode(4)
                DrawValidateCode(CStr(CaptchaText))
            Else
                Dim codeForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(63964), ho.ResourceStrings.agff(4188))
                codeForm.ShowDialog()
                CaptchaText = GenrateValidateCode(4)
                DrawValidateCode(CStr(CaptchaText))
            End If
        Else
            Dim inputForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(63978), ho.ResourceStrings.agff(4188))
            inputForm.ShowDialog()
            CaptchaText = GenrateValidateCode(4)
            DrawValidateCode(CStr(CaptchaText))
        End If
    End Sub

End Class
End Namespace
