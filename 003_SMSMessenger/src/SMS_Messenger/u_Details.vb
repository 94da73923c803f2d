' Form that checks the program's registration on load and, when it passes, shows the customer's
' name, user name and mobile number and the SMS credit balance. It also fills custname,
' registration_mode and strUserCode, which other code can read. An unregistered copy ends the
' application. Buttons run an update check and open registration info.
Imports MidaVik

Namespace SMS_Messenger
Public Class u_Details
    Private cl As New DataExportHelper
    Private isRegistered As Boolean
    Private bliss As New MidaVik.MidaVik
    Private Sub u_Details_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registration is checked only when the auth reply matches the expected string; any other
        ' reply shows a critical message and leaves the copy unregistered, which ends the program
        ' below.
        Dim authil As String = bliss.authRequest("YOUR_AUTH_KEY")
        If authil = "YOUR_AUTH_RESPONSE" Then
            isRegistered = bliss.checkRegistration("SMS Messenger", "SMSBV", GetAppPath(), "")
        Else
            MsgBox("Error: Hacking attempt detected. Informed support", MsgBoxStyle.Critical, "Hacking Attempt")
            isRegistered = False
        End If
        If isRegistered = True Then
            ' Details are split into groups on "|" and fields on "~"; indices 1 to 3 of the first
            ' group and 0 and 2 of the second are read, so a shorter reply throws
            ' IndexOutOfRangeException.
            Dim det() As String = Split(bliss.getDetails, "|")
            Dim details1() As String = Split(det(0), "~")
            Dim details2() As String = Split(det(1), "~")
            custname = details2(0)
            registration_mode = details1(2)
            strUserCode = System.Web.HttpUtility.UrlEncode(bliss.getID)
            Dim username As String = details1(3)
            Dim regid As String = details1(1)
            Label2.Text = custname & " [ " & username & " ]" & vbNewLine & " Mobile Number : " & details2(2)


            ' Evaluation mode shows Times and makes no credit request.
            If evaluation = True Then
                lblcredits.Text = Times
            Else
                Try
                    Dim strXML As String = "ALBEZO RT.SmsCredits,UserCode=" & strUserCode
                    Credits = cl.RunWebFunction(strXML, True)

                    Credits = Credits
                    ' An empty reply is displayed as 0 rather than a blank label.
                    If Credits.ToString = "" Then
                        Credits = "0"
                    End If
                    lblcredits.Text = Credits
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        Else
            End
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Wait cursor covers the blocking update check and is restored afterwards.
        Cursor = Cursors.WaitCursor
        bliss.checkUpdate(frmmain.smsVersion, "SMS Messenger", True)
        Cursor = Cursors.Default
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim registrationInfo As New MidaVik.MidaVik
        registrationInfo.showInfo()
    End Sub
End Class
End Namespace
