Namespace SMS_Messenger
Public Class frmmain
    ''' <summary>The version shown in About and sent with the update check.</summary>
    Public smsVersion As String = version
    Private cl As New DataExportHelper

    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetDateFormat()
        GetInvUserCodes()
        ' Only a registration that the licence server confirms leaves the trial (evaluation) mode.
        evaluation = Not New MidaVik.MidaVik().checkRegistration("SMS Messenger", "SMSBV", GetAppPath(), "")
        checktrial()
        checksettingfile()
    End Sub

    ''' <summary>
    ''' Opens a screen in pnp. The screens it replaces (and any step left in pnp2) are closed, so
    ''' that they start afresh (and load once) when they are opened again.
    ''' </summary>
    Private Sub showscreen(ByVal frm As Form)
        Me.Cursor = Cursors.WaitCursor
        cl.closeform()
        For Each old As Control In pnp.Controls.Cast(Of Control).Concat(pnp2.Controls.Cast(Of Control)).Where(Function(c) c IsNot frm).ToList()
            old.Dispose()
        Next
        If Not pnp.Controls.Contains(frm) Then cl.addforms(frm)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsend.Click
        showscreen(frmsendmsg)
    End Sub

    ''' <summary>
    ''' Offers "New Template" and, for editing, each of the user's own templates (TemplateID above
    ''' the built-in 1-50). The choice opens the merge wizard in pnp3, through editmode when editing.
    ''' </summary>
    Friend mergemenu As New ContextMenuStrip

    Private Sub btnmerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmerge.Click
        mergemenu.Items.Clear()
        mergemenu.Items.Add("New Template", Nothing, AddressOf mergetemplate)
        For Each row As DataRow In cl.DSecond("TemplateID,TemplateName", "TEMPLATE", "TemplateID>50 order by TemplateName").Tables(0).Rows
            mergemenu.Items.Add("Edit " & row("TemplateName"), Nothing, AddressOf mergetemplate).Tag = row("TemplateID")
        Next
        mergemenu.Show(btnmerge, btnmerge.Width, 0)
    End Sub

    Private Sub mergetemplate(ByVal sender As Object, ByVal e As EventArgs)
        cl.closeform()
        frmaddquery.Dispose()
        prev1 = 0
        flagquery = ""
        TemplateCondition = ""
        edittemplate = sender.Tag IsNot Nothing
        If edittemplate Then
            Dim ds As DataSet = cl.DSecond("*", "TEMPLATE", "TemplateID=" & sender.Tag)
            templateid_val = sender.Tag
            ' The stored condition keeps ' as <, as filltemplate writes it.
            TemplateCondition = ds.Tables(0).Rows(0)("Condition").Replace("<", "'")
            cl.editmode(Me, ds)
        Else
            frmaddmerge.TopLevel = False
            pnp3.Controls.Add(frmaddmerge)
            pnp3.Visible = True
            frmaddmerge.Show()
        End If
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

    ''' <summary>pnp2 lies over pnp, so it shows only while it holds a screen.</summary>
    Private Sub pnp2_ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs) Handles pnp2.ControlAdded, pnp2.ControlRemoved
        pnp2.Visible = pnp2.Controls.Count > 0
    End Sub

    Private Sub btnabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnabout.Click
        AboutBox1.ShowDialog(Me)
    End Sub
End Class
End Namespace
