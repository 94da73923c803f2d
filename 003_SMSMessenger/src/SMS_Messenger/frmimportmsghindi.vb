' A picker form for Hindi custom messages. On load it fills a category combo and selects the first
' entry, which raises the combo's change handler. That handler loads the category's messages into
' the grid. The import button requires exactly one ticked grid row and copies its text into the
' message box of the send form hosted in the main form's panel, then closes.
Option Explicit On
Imports System.Data
Namespace SMS_Messenger
Public Class frmimportmsghindi
    Dim cl As New DataExportHelper
    Private Sub cmbcategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcategory.SelectedIndexChanged
        Dim categoryid As String
        Dim dsmsgs As DataSet
        dsmsgs = New DataSet
        Try
            categoryid = cmbcategory.SelectedValue.ToString
            dsmsgs = cl.DSecond("*", "CUSTOMMESSAGEHINDI", "CATEGORYID=" & categoryid & "")
            ' The grid is cleared before refilling so that a previous category's rows are not
            ' kept. Rows are then added in order, so grid row rmsg lines up with dataset row rmsg.
            MessageGrid.Rows.Clear()
            If dsmsgs.Tables(0).Rows.Count > 0 Then
                dsmsgs = cl.fillmessage(dsmsgs, categoryid)
                Dim rmsg As Integer
                For rmsg = 0 To dsmsgs.Tables(0).Rows.Count - 1
                    MessageGrid.Rows.Add()
                    ' Line breaks become spaces so each message fits on one grid line. This
                    ' flattened text is what import later copies.
                    MessageGrid.Rows(rmsg).Cells(1).Value = dsmsgs.Tables(0).Rows(rmsg)("MESSAGETEXT").ToString.Replace(vbCrLf, " ")
                    MessageGrid.Rows(rmsg).Cells(2).Value = dsmsgs.Tables(0).Rows(rmsg)("MESSAGEID")
                Next
            Else
                dsmsgs.Clear()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btncancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub btnimport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnimport.Click
        Dim cntchk, crow As Integer
        For crow = 0 To MessageGrid.Rows.Count - 1
            ' The tick box is column 0. Exactly one ticked row passes; for example, two ticks give
            ' cntchk = 2 and the import stops.
            If MessageGrid.Rows(crow).Cells(0).Value = "True" Then
                cntchk = cntchk + 1
            End If
        Next
        If cntchk = 0 Then
            MsgBox("Select Message To Import !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        ElseIf cntchk > 1 Then
            MsgBox("Can Select 1 Message At A Time !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        End If
        ' The target box is cleared first. With exactly one tick, the loop below writes text once.
        frmmain.pnp.Controls("frmsendmsg").Controls("txtmessage").Text = ""
        Dim trow As Integer
        For trow = 0 To MessageGrid.Rows.Count - 1
            If MessageGrid.Rows(trow).Cells(0).Value = "True" Then
                frmmain.pnp.Controls("frmsendmsg").Controls("txtmessage").Text = MessageGrid.Rows(trow).Cells(1).Value
            End If
        Next
        Me.Close()
    End Sub

    Private Sub frmimportmsghindi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dscategory As New DataSet
        Try
            ' The sort clause is passed along with the table name, so categories come ordered by
            ' CATEGORYID.
            dscategory = cl.DSecond("*", "MSGCATEGORY order by CATEGORYID asc", "")
            If dscategory.Tables(0).Rows.Count > 0 Then
                cl.bindcatcombo(cmbcategory, dscategory)
                ' Setting index 0 raises SelectedIndexChanged, so the grid is filled as soon as
                ' the form opens.
                cmbcategory.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
End Namespace
