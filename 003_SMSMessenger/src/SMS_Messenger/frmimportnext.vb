Namespace SMS_Messenger
Public Class frmimportnext
    '###############################################
    '#  Purpose: This screen is used for selecting
    '   the field holding the mobile number while
    '   importing the mobile number
    '###############################################

    Private cl As New DataExportHelper

    Private Sub btnback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click
        'Move to Previous Form
        cl.getprevious1(Me)
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        cl.closeform()
    End Sub

    Private Sub grdfieldname_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdfieldname.CurrentCellDirtyStateChanged
        grdfieldname.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub btnnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnext.Click
        Dim objimportname As New frmimportname
        Dim i, count As Integer
        mobilenumberfield = ""
        For i = 0 To grdfieldname.Rows.Count - 1
            If grdfieldname.Rows(i).Cells(2).Value = "True" Then
                count = count + 1
                mobilenumberfield = grdfieldname.Rows(i).Cells(0).Value
            End If
        Next
        ' The Outlook readers pick the mobile number themselves.
        If count <> 1 And InStr(datasource, "Outlook") = 0 Then
            MsgBox("Select One Mobile Number Field !", vbCritical, "Validation Error")
            Exit Sub
        End If
        For i = 0 To grdfieldname.Rows.Count - 1
            If Not grdfieldname.Rows(i).Cells(0).Value = mobilenumberfield Then
                objimportname.grdfieldname.Rows.Add(grdfieldname.Rows(i).Cells(0).Value, grdfieldname.Rows(i).Cells(1).Value)
            End If
        Next
        While frmmain.pnp3.Controls.Count > 2
            frmmain.pnp3.Controls(2).Dispose()
        End While
        cl.shownextform(Me, objimportname)
    End Sub
End Class
End Namespace
