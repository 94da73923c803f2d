Namespace SMS_Messenger
Public Class frmmsgsummary
    Private cl As New DataExportHelper
    ''' <summary>
    ''' Counts the logged messages between MessageDetailsForm's dates (as its Process button reads
    ''' them), per mode: sent, failed and all.
    ''' </summary>
    Private Sub frmmsgsummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As DataSet = cl.getrecords(MessageDetailsForm.dtfrom.Value, MessageDetailsForm.ToDatePicker.Value, "")
        lblperiod.Text = "From " & Format(MessageDetailsForm.dtfrom.Value, "dd/MM/yyyy") & " To " & Format(MessageDetailsForm.ToDatePicker.Value, "dd/MM/yyyy")
        For Each mode As String In New String() {"GATEWAY", "HANDSET"}
            Dim sent As Integer = ds.Tables(0).Select("MODE='" & mode & "' and MSGSTATUS='Sent'").Length
            Dim all As Integer = ds.Tables(0).Select("MODE='" & mode & "'").Length
            grdsummary.Rows.Add(mode, sent, all - sent, all)
        Next
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
End Namespace
