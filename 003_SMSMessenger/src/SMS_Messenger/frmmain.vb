Namespace SMS_Messenger
Public Class frmmain
    ''' <summary>The version shown in About and sent with the update check.</summary>
    Public smsVersion As String = version
    Private cl As New DataExportHelper

    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetDateFormat()
        GetInvUserCodes()
        checktrial()
        checksettingfile()
    End Sub

    Private Sub showscreen(ByVal frm As Form)
        Me.Cursor = Cursors.WaitCursor
        cl.closeform()
        cl.addforms(frm)
        pnp.BringToFront()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsend.Click
        showscreen(frmsendmsg)
    End Sub

    Private Sub btnmerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmerge.Click
        showscreen(frmaddmerge)
    End Sub

    Private Sub btnsetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetup.Click
        showscreen(frmmsgsetup)
    End Sub

    Private Sub btnusage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnusage.Click
        showscreen(MessageDetailsForm)
    End Sub

    Private Sub btnrecharge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrecharge.Click
        showscreen(frmrecharge)
    End Sub

    Private Sub btnappointment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnappointment.Click
        showscreen(frmappointment)
    End Sub

    Private Sub btnabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnabout.Click
        AboutBox1.ShowDialog(Me)
    End Sub
End Class
End Namespace
