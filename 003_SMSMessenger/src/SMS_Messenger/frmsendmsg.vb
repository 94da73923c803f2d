Namespace SMS_Messenger
Public Class frmsendmsg
    Private cl As New DataExportHelper

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        'Opens the number import wizard in pnp3
        Dim objimport As New frmimport
        cl.closeform()
        objimport.TopLevel = False
        frmmain.pnp3.Controls.Add(objimport)
        frmmain.pnp3.Visible = True
        objimport.Show()
    End Sub
End Class
End Namespace
