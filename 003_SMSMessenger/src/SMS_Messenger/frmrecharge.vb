' Shows the user's SMS credit balance and redeems a four-part coupon code through web calls made
' by DataExportHelper.RunWebFunction. On load the balance label is filled from Times in evaluation
' mode, or otherwise from a credits query. The button first fetches a CPID value, checks the
' dealer mobile and coupon boxes, and sends a license request built from them. It then shows the
' reply and, outside evaluation mode, queries the balance again. The credits field holds the
' latest query result and is shared by both handlers.
Namespace SMS_Messenger
Public Class frmrecharge
    Dim credits As String
    Dim cl As New DataExportHelper
    Dim smscred As New com.garlevan2.Smscredits

    Private Sub frmrecharge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If evaluation Then
            lblcredits.Text = Times
        Else
            Try
                Dim strweb As String = "ALBEZO RT.SmsCredits,UserCode=" & strUserCode
                credits = cl.RunWebFunction(strweb, True)
                credits = credits.Trim
                ' A blank or whitespace-only reply is shown as 0 rather than leaving the label
                ' empty.
                If credits = "" Then credits = "0"
                lblcredits.Text = credits
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim reqtype As String = "", key As String = ""
        Dim ccode As String, cpid As String
        Dim fmainout() As String


        ' The CPID reply becomes the cpid value of the license request, so an empty reply stops
        ' the redemption before any input is checked.
        Dim strweb As String = "ALBEZO RT.CPID,UserCode=" & strUserCode
        Dim purl As String = cl.RunWebFunction(strweb, True)

        If purl = "" Then
            MsgBox("This Software has been Expire !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            If Len(Trim(txtdelmobile.Text)) = 0 Then
                MsgBox("Dealer Mobile number cannot be blank !", MsgBoxStyle.Critical, "Validation Error")
                txtdelmobile.Focus()
                Exit Sub
            End If
            If Len(Trim(txtccode1.Text)) = 0 Then
                MsgBox("Coupon Code cannot be blank !", MsgBoxStyle.Critical, "Validation Error")
                txtccode1.Focus()
                Exit Sub
            End If
            If Len(Trim(txtccode2.Text)) = 0 Then
                MsgBox("Coupon Code cannot be blank !", MsgBoxStyle.Critical, "Validation Error")
                txtccode2.Focus()
                Exit Sub
            End If
            If Len(Trim(txtccode3.Text)) = 0 Then
                MsgBox("Coupon Code cannot be blank !", MsgBoxStyle.Critical, "Validation Error")
                txtccode3.Focus()
                Exit Sub
            End If
            If Len(Trim(txtccode4.Text)) = 0 Then
                MsgBox("Coupon Code cannot be blank !", MsgBoxStyle.Critical, "Validation Error")
                txtccode4.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            ' The four boxes are joined with hyphens, so AB, CD, EF and GH become AB-CD-EF-GH.
            ccode = txtccode1.Text & "-" & txtccode2.Text & "-" & txtccode3.Text & "-" & txtccode4.Text
            If Len(Trim(ccode)) = 0 Then
                MsgBox("Coupon Code cannot be blank !", MsgBoxStyle.Critical, "Validation Error")
                Exit Sub
            End If

            ' Replace collapses a spaced " - " separator to "-" in the user code and coupon, so
            ' "AB - CD" is sent as "AB-CD". The mobile number follows a &bymobile= suffix.
            strweb = "ALBEZO BLISS ReqType.ALicense,licmode.adlicbymob,licusercode." & Replace(strUserCode, " - ", "-") & ",liccupncode." & Replace(ccode, " - ", "-") & ",licsale.0,cpid." & purl & "&bymobile=" & txtdelmobile.Text & ""

            Response = cl.RunWebFunction(strweb, False)
            ' Each <br> tag in the reply becomes a line break, so the message box shows one line
            ' per tag.
            MsgBox(Response.Replace("<br>", vbCrLf))

            Me.Cursor = Cursors.Default
            If evaluation Then
            Else
                Try

                    strweb = "ALBEZO RT.SmsCredits,UserCode=" & strUserCode
                    ' Unlike the load handler, this refresh neither trims the reply nor turns an
                    ' empty one into 0.
                    credits = cl.RunWebFunction(strweb, True)
                    lblcredits.Text = credits
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        Catch eq As Exception
        End Try
    End Sub

End Class
End Namespace
