' Lists sent SMS records for a chosen date range in a grid where the user ticks rows to delete
' them or to resend them by handset or gateway. The Show and Process buttons fetch a DataSet
' through the shared helper, and fillgrid copies it into grid cells 1 to 7. Column 0 is a checkbox
' column added at load. Delete and both resend handlers pick rows whose cell 0 equals "True", read
' the mode from cell 5 and the message number from cell 7, and pass work to the helper. The resend
' handlers first read settings from the MESSAGESETUP table and stop when a required value is
' empty.
Namespace SMS_Messenger
Public Class MessageDetailsForm
    ''' <summary>
    ''' One helper instance serves every handler for fetching, deleting, reading settings and
    ''' sending, and FormClosing calls its closeform.
    ''' </summary>
    Dim cl As New DataExportHelper
    Dim ds As New DataSet
    Dim dt_grid As New datagrid
    Private Sub btnsummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsummary.Click
        ' A form must have TopLevel set to False before it can be added to another control's
        ' Controls collection, here the main form's panel.
        frmmsgsummary.TopLevel = False
        frmmain.pnp2.Controls.Add(frmmsgsummary)
        frmmsgsummary.Show()
    End Sub
    Private Sub btnprocess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprocess.Click
        Cursor = Cursors.WaitCursor
        ' Passes an empty filter, while btnshow passes "All". Both results go through fillgrid.
        ds = cl.getrecords(dtfrom.Value, ToDatePicker.Value, "")
        fillgrid(ds)
        Cursor = Cursors.Default
    End Sub

    Private Sub frmmsgdetails_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        cl.closeform()
    End Sub

    Private Sub frmmsgdetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Inserting at index 0 shifts the designer's columns right, so data lands in cells 1
            ' to 7, and every handler indexes by these positions.
            grdmsgdt.Columns.Insert(0, New DataGridViewCheckBoxColumn())
            grdmsgdt.Columns(0).HeaderCell = dt_grid
            grdmsgdt.Columns(0).Width = 50
            dtfrom.Text = Date.Today.Date
            ToDatePicker.Text = Date.Today.Date
            ' If no branch matches, such as evaluation False with an empty versionval, the resend
            ' buttons keep their designer state. Any exception here is swallowed.
            If evaluation And versionval = "Home Version" Then
                btnrsendgateway.Enabled = False
                btnrsendhandset.Enabled = False
            ElseIf evaluation = False And versionval = "Home Version" Then
                btnrsendgateway.Enabled = True
                btnrsendhandset.Enabled = True
            ElseIf evaluation And versionval = "" Then
                btnrsendgateway.Enabled = False
                btnrsendhandset.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Dim i, cntr As Integer
        Dim arry() As String
        Dim deleted As String = ""
        Dim tabl As String = ""
        Try
            ' This first pass counts ticked rows so an empty selection is reported before anything
            ' is deleted.
            For i = 0 To grdmsgdt.RowCount - 1
                If grdmsgdt.Rows(i).Cells(0).Value = "True" Then
                    cntr = cntr + 1
                End If
            Next
            If cntr = 0 Then
                MsgBox("Select Record To Delete !", MsgBoxStyle.Critical, "Validation Error")
                Exit Sub
            End If
            For i = 0 To grdmsgdt.RowCount - 1
                If grdmsgdt.Rows(i).Cells(0).Value = "True" Then
                    ' GATEWAY rows are deleted from MESSAGEVIANET and every other mode from
                    ' MESSAGEGSM. The condition joins the message number from cell 7 with the mode
                    ' from cell 5.
                    If grdmsgdt.Rows(i).Cells(5).Value = "GATEWAY" Then
                        tabl = "MESSAGEVIANET"
                    Else
                        tabl = "MESSAGEGSM"
                    End If
                    If cl.clearlist(tabl, "MSGNO=" & grdmsgdt.Rows(i).Cells(7).Value & " and MODE='" & grdmsgdt.Rows(i).Cells(5).Value & "'") Then
                        ' Only rows that clearlist reports as deleted are recorded, as
                        ' comma-separated row indices.
                        deleted = deleted + i.ToString + ","
                    End If
                End If
            Next
            arry = deleted.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
            ' Rows are removed from the highest index down so lower indices stay valid. For
            ' example, "1,3," removes row 3 and then row 1. Removing row 1 first would shift row 3
            ' to index 2.
            For i = arry.Length - 1 To 0 Step -1
                grdmsgdt.Rows.RemoveAt(CInt(Val(arry(i))))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub grdmsgdt_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdmsgdt.CurrentCellDirtyStateChanged
        If TypeOf grdmsgdt.CurrentCell Is DataGridViewCheckBoxCell Then
            ' Commits a checkbox edit at once, so the cell's Value shows the tick without the user
            ' leaving the cell.
            grdmsgdt.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub
    Private Sub btnshow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnshow.Click
        Cursor = Cursors.WaitCursor
        ds = cl.getrecords(dtfrom.Value, ToDatePicker.Value, "All")
        fillgrid(ds)
        Cursor = Cursors.Default
    End Sub
    Private Sub fillgrid(ByVal ds1 As DataSet)
        Dim i As Integer
        Try
            ' Rows are cleared and then added one per record, so grid row i matches table row i.
            grdmsgdt.Rows.Clear()
            If ds1.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds1.Tables(0).Rows.Count - 1
                    grdmsgdt.Rows.Add()
                    grdmsgdt.Rows(i).Cells(1).Value = ds1.Tables(0).Rows(i).Item("MSGDATE")
                    grdmsgdt.Rows(i).Cells(2).Value = ds1.Tables(0).Rows(i).Item("MOBILE")
                    grdmsgdt.Rows(i).Cells(3).Value = ds1.Tables(0).Rows(i).Item("MESSAGE")
                    grdmsgdt.Rows(i).Cells(4).Value = ds1.Tables(0).Rows(i).Item("MSGLEN")
                    grdmsgdt.Rows(i).Cells(5).Value = ds1.Tables(0).Rows(i).Item("MODE")
                    grdmsgdt.Rows(i).Cells(6).Value = ds1.Tables(0).Rows(i).Item("MSGSTATUS")
                    grdmsgdt.Rows(i).Cells(7).Value = ds1.Tables(0).Rows(i).Item("MSGNO")
                Next
            End If
        Catch ex As Exception
        Finally
            ' The passed DataSet is disposed in Finally, whether or not filling succeeded.
            ds1.Dispose()
        End Try
    End Sub

    Private Sub grdmsgdt_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdmsgdt.CellClick
        ' A click on column 0 ends editing and then sets the opposite of the displayed value. A
        ' box showing "True" becomes False, and anything else becomes True.
        If e.ColumnIndex = 0 Then
            grdmsgdt.EndEdit()
            If e.RowIndex >= 0 Then
                Dim CheckBoxValue As String = grdmsgdt.Rows(e.RowIndex).Cells(0).EditedFormattedValue.ToString()
                grdmsgdt.Rows(e.RowIndex).Cells(0).Value = IIf(CheckBoxValue = "True", False, True)
            End If
        End If
    End Sub
    Private Sub grdmsgdt_ColumnHeaderMouseClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdmsgdt.ColumnHeaderMouseClick
        ' A header click inverts each row's tick rather than selecting all, so rows ticked
        ' beforehand become unticked.
        If e.ColumnIndex = 0 Then
            For i As Integer = 0 To grdmsgdt.Rows.Count - 1
                grdmsgdt.Rows(i).Cells(0).Value = IIf(grdmsgdt.Rows(i).Cells(0).Value = "True", False, True)
            Next
        End If
    End Sub
    Private Sub btnrsendhandset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrsendhandset.Click
        Dim i As Integer
        Dim cnr As Integer = 0
        Dim rows(,) As String
        Dim j As Integer = 0
        Dim ds1 As New DataSet
        Try
            For i = 0 To grdmsgdt.Rows.Count - 1
                ' Only rows that are both ticked and in HANDSET mode count. Ticked gateway rows
                ' are ignored.
                If grdmsgdt.Rows(i).Cells(0).Value = "True" And grdmsgdt.Rows(i).Cells(5).Value = "HANDSET" Then
                    cnr = cnr + 1
                End If
            Next
            If cnr = 0 Then
                MsgBox("Select Proper Records !", MsgBoxStyle.Critical, "Validation Error")
                Exit Sub
            End If
            ' The array is sized to the count, one row per message: mobile, message text, message
            ' number. For example, three selected rows give rows(2,2).
            ReDim rows(cnr - 1, 2)
            For i = 0 To grdmsgdt.Rows.Count - 1
                If grdmsgdt.Rows(i).Cells(0).Value = "True" And grdmsgdt.Rows(i).Cells(5).Value = "HANDSET" Then
                    rows(j, 0) = grdmsgdt.Rows(i).Cells(2).Value
                    rows(j, 1) = grdmsgdt.Rows(i).Cells(3).Value
                    rows(j, 2) = grdmsgdt.Rows(i).Cells(7).Value
                    j = j + 1
                End If
            Next
            ' The first MESSAGESETUP row supplies the settings. An empty COMPORT stops before
            ' sending.
            ds1 = cl.DSecond("*", "MESSAGESETUP", "")
            If ds1.Tables(0).Rows.Count > 0 Then
                If ds1.Tables(0).Rows(0).Item("COMPORT").ToString = "" Then
                    MsgBox("No Device Found.Kindly Configure Your Message Settings !", MsgBoxStyle.Critical, "Validation Error")
                    Exit Sub
                End If
                Cursor = Cursors.WaitCursor
                ' MULTIPART, DELIVERYREPORT and FLASHMESSAGE are converted with CBool, and the
                ' grid is passed along with the array.
                cl.sendmessagehd(rows, grdmsgdt, ds1.Tables(0).Rows(0).Item("COMPORT").ToString, CBool(ds1.Tables(0).Rows(0).Item("MULTIPART")), CBool(ds1.Tables(0).Rows(0).Item("DELIVERYREPORT")), CBool(ds1.Tables(0).Rows(0).Item("FLASHMESSAGE")))
                Cursor = Cursors.Default
            Else
                MsgBox("Kindly Configure Your Message Settings !", MsgBoxStyle.Critical, "Validation Error")
                Exit Sub
            End If
        Catch ex As Exception
            ' Restores the cursor so a failure in sending does not leave the wait cursor showing.
            Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnrsendgateway_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrsendgateway.Click
        Dim i As Integer
        Dim cnr As Integer = 0
        Dim rows(,) As String
        Dim j As Integer = 0
        Dim ds1 As New DataSet
        Try
            For i = 0 To grdmsgdt.Rows.Count - 1
                ' Mirrors the handset handler but selects GATEWAY rows only.
                If grdmsgdt.Rows(i).Cells(0).Value = "True" And grdmsgdt.Rows(i).Cells(5).Value = "GATEWAY" Then
                    cnr = cnr + 1
                End If
            Next
            If cnr = 0 Then
                MsgBox("Select Proper Records !", MsgBoxStyle.Critical, "Validation Error")
                Exit Sub
            End If
            ReDim rows(cnr - 1, 2)
            For i = 0 To grdmsgdt.Rows.Count - 1
                If grdmsgdt.Rows(i).Cells(0).Value = "True" And grdmsgdt.Rows(i).Cells(5).Value = "GATEWAY" Then
                    rows(j, 0) = grdmsgdt.Rows(i).Cells(2).Value
                    rows(j, 1) = grdmsgdt.Rows(i).Cells(3).Value
                    rows(j, 2) = grdmsgdt.Rows(i).Cells(7).Value
                    j = j + 1
                End If
            Next
            ds1 = cl.DSecond("*", "MESSAGESETUP", "")
            If ds1.Tables(0).Rows.Count > 0 Then
                ' Gateway sending requires a SENDERNAME in place of a COM port.
                If ds1.Tables(0).Rows(0).Item("SENDERNAME").ToString = "" Then
                    MsgBox("No Sender Id Found.Kindly Configure Your Message Settings !", MsgBoxStyle.Critical, "Validation Error")
                    Exit Sub
                End If
                ' These values are assigned before sendmessagenet runs, because that call receives
                ' only the array and the grid.
                msgsendusercode = strUserCode ' to track the usercode of logged user
                msgsenduserid = ds1.Tables(0).Rows(0).Item("SENDERNAME").ToString 'to track the sender id of usercode of logged user
                Cursor = Cursors.WaitCursor
                cl.sendmessagenet(rows, grdmsgdt)
                Cursor = Cursors.Default
            Else
                MsgBox("Kindly Configure Your Message Settings !", MsgBoxStyle.Critical, "Validation Error")
                Cursor = Cursors.Default
                Exit Sub
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
End Namespace
