' Lets the user pick a message category, list its messages and copy one checked message into the
' message box of the send form. On load the category combo is filled from MSGCATEGORY and its
' first entry is selected. The change handler lists that category's messages in the grid. It reads
' CUSTOMMESSAGE first and falls back to MESSAGELIB when the category has no custom messages. The
' import button accepts exactly one checked row and writes its text to txtmessage on the
' frmsendmsg control inside frmmain's pnp panel.
Namespace SMS_Messenger
Public Class frmimportmsg
    Dim cl As New DataExportHelper
    Private Sub frmimportmsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dscom As New DataSet
        Try
            ' Categories are ordered by CATEGORYID, so index 0 below is the lowest id.
            dscom = cl.DSecond("*", "MSGCATEGORY order by CATEGORYID asc", "")
            ' With no categories the combo stays empty and nothing is selected.
            If dscom.Tables(0).Rows.Count > 0 Then
                cl.bindcatcombo(cmbcategory, dscom)
                cmbcategory.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmbcategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcategory.SelectedIndexChanged
        Dim ds As New DataSet
        Dim categoryid As String
        Dim rowindex As Integer
        Try
            categoryid = cmbcategory.SelectedValue.ToString
            ' Custom messages take precedence, and the library table is read only when the
            ' category has none.
            ds = cl.DSecond("*", "CUSTOMMESSAGE", "CATEGORYID=" & categoryid & "")
            ' Cleared before either branch so rows of the previous category never remain.
            lstmsg.Rows.Clear()
            If ds.Tables(0).Rows.Count > 0 Then
                ds = cl.fillmessage(ds, categoryid)
                ' Indexing by rowindex matches the grid because it was just cleared and each Add
                ' appends one row.
                For rowindex = 0 To ds.Tables(0).Rows.Count - 1
                    lstmsg.Rows.Add()
                    ' Column 1 shows the text with CRLF removed, the tooltip keeps the full text,
                    ' column 2 holds the id, and column 0 is the checkbox read by import.
                    lstmsg.Rows(rowindex).Cells(1).Value = ds.Tables(0).Rows(rowindex)("MESSAGETEXT").ToString.Replace(vbCrLf, "")
                    lstmsg.Rows(rowindex).Cells(2).Value = ds.Tables(0).Rows(rowindex)("MESSAGEID")
                    lstmsg.Rows(rowindex).Cells(1).ToolTipText = ds.Tables(0).Rows(rowindex)("MESSAGETEXT").ToString
                Next
            Else
                ds.Clear()
                ds = cl.DSecond("*", "MESSAGELIB", "CATEGORYID=" & categoryid & "")
                ds = cl.fillmessage(ds, categoryid)
                For rowindex = 0 To ds.Tables(0).Rows.Count - 1
                    lstmsg.Rows.Add()
                    lstmsg.Rows(rowindex).Cells(1).Value = ds.Tables(0).Rows(rowindex)("MESSAGETEXT").ToString.Replace(vbCrLf, "")
                    lstmsg.Rows(rowindex).Cells(2).Value = ds.Tables(0).Rows(rowindex)("MESSAGEID")
                    lstmsg.Rows(rowindex).Cells(1).ToolTipText = ds.Tables(0).Rows(rowindex)("MESSAGETEXT").ToString
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub btnimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnimport.Click
        Dim rows, rowcount, noofcheckedrows As Integer
        rowcount = lstmsg.Rows.Count - 1
        For rows = 0 To rowcount
            ' First pass only counts checked rows. Zero or more than one is rejected below.
            If lstmsg.Rows(rows).Cells(0).Value = "True" Then
                noofcheckedrows = noofcheckedrows + 1
            End If
        Next
        If noofcheckedrows = 0 Then
            MsgBox("Select Message To Import !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        ElseIf noofcheckedrows > 1 Then
            MsgBox("Can Select 1 Message At A Time !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        Else
            ' Cleared first, then overwritten by the single checked row's column 1 text, which has
            ' its line breaks already removed.
            frmmain.pnp.Controls("frmsendmsg").Controls("txtmessage").Text = ""

            For rows = 0 To lstmsg.Rows.Count - 1
                If lstmsg.Rows(rows).Cells(0).Value = "True" Then
                    frmmain.pnp.Controls("frmsendmsg").Controls("txtmessage").Text = lstmsg.Rows(rows).Cells(1).Value
                End If
            Next
            Me.Close()
            Exit Sub
        End If
    End Sub
End Class
End Namespace
