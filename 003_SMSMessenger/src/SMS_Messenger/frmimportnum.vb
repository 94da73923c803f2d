Namespace SMS_Messenger
Public Class frmimportnum
    '###############################################
    '#  Purpose: This screen shows the imported
    '   numbers; the ticked ones go to the send screen
    '###############################################

    Private cl As New DataExportHelper

    Private Sub btnback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click
        'Move to Previous Form; frmimportname makes a new one on Next
        cl.getprevious1(Me)
        Me.Dispose()
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        cl.closeform()
    End Sub

    Private Sub grdnumbers_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdnumbers.CurrentCellDirtyStateChanged
        grdnumbers.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub grdnumbers_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdnumbers.ColumnHeaderMouseClick
        If e.ColumnIndex = 0 Then DirectCast(grdnumbers.Columns(0).HeaderCell, datagrid).headerclick()
    End Sub

    Private Sub btnnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnext.Click
        ' Per row: 0 number, 1 message (none: the typed message goes to all), 2 record, 3 name.
        Dim arr(grdnumbers.Rows.Count - 1, 3) As String
        Dim lstr As String = ""
        Dim i As Integer
        ' getnewmergemsg gives these rows the typed message and signature: they are no template's
        ' rows, not even those of a list template shown before.
        usertemplate = False
        templateid_val = Nothing
        PendingUrlData = ""
        For i = 0 To grdnumbers.Rows.Count - 1
            arr(i, 0) = grdnumbers.Rows(i).Cells(1).Value & ""
            arr(i, 1) = ""
            arr(i, 2) = i + 1
            arr(i, 3) = grdnumbers.Rows(i).Cells(2).Value & ""
            ' setgrid leaves out the rows listed here: the unticked ones.
            If Not grdnumbers.Rows(i).Cells(0).Value = True Then lstr = lstr & i & "," Else PendingUrlData = PendingUrlData & arr(i, 0) & "~" & arr(i, 2) & "!"
        Next
        If lstr.Split(",").Length > grdnumbers.Rows.Count Then
            MsgBox("Select Mobile Number !", vbCritical, "Validation Error")
            Exit Sub
        End If
        setgrid(arr, frmsendmsg.txtmessage.Text, lstr)
        ' A message typed before the import goes to the new rows too.
        If frmsendmsg.txtmessage.Text <> "" Then getnewmergemsg(frmsendmsg, frmsendmsg.txtmessage.Text)
        cl.closeform()
    End Sub
End Class
End Namespace
