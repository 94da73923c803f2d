Namespace SMS_Messenger
''' <summary>
''' The send screen: a reminder template and a due-date range give the rows (mergepreview over the
''' agent database the template names, then setgrid); the message comes from the template, is
''' typed, or is imported from the library; the ticked rows are previewed and sent.
''' </summary>
Public Class frmsendmsg
    Private cl As New DataExportHelper
    Private dt_grid As New datagrid

    Private Sub frmsendmsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            grdmobilelist.Columns(0).HeaderCell = dt_grid
            dtfrom.Value = Date.Today
            dtto.Value = Date.Today
            chksign = IIf(chksignature.Checked, "y", "n")
            filltemplates()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The templates, read again each time the list opens, so that one saved meanwhile in Message Merge is offered.</summary>
    Private Sub filltemplates() Handles cmbtemplate.DropDown
        Dim ds As DataSet = cl.DSecond("TemplateID,TemplateName", "TEMPLATE order by TemplateID", "")
        Dim selected As Object = cmbtemplate.SelectedValue
        cmbtemplate.DataSource = ds.Tables(0)
        cmbtemplate.DisplayMember = "TemplateName"
        cmbtemplate.ValueMember = "TemplateID"
        If selected IsNot Nothing Then cmbtemplate.SelectedValue = selected
    End Sub

    Private Sub grdmobilelist_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles grdmobilelist.ColumnHeaderMouseClick
        If e.ColumnIndex = 0 Then dt_grid.headerclick()
    End Sub

    ''' <summary>
    ''' Loads the template's rows. Templates 9, 18, 19, 28, 29 and 30 are lists of people: their
    ''' rows take the custom message typed or imported (getnewmergemsg), the others the merged text.
    ''' </summary>
    Private Sub btnshow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnshow.Click
        Dim ds As DataSet
        Dim arr(,) As String
        Dim i As Integer
        If cmbtemplate.SelectedIndex < 0 Then
            MsgBox("Select Template !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        End If
        Try
            Cursor = Cursors.WaitCursor
            ' The rows of the template shown before go, whether or not this one shows any.
            grdmobilelist.Rows.Clear()
            usertemplate = False
            templateid_val = cmbtemplate.SelectedValue.ToString
            fromduedate = Format(dtfrom.Value, "dd/MM/yyyy")
            toduedate = Format(dtto.Value, "dd/MM/yyyy")
            lapsedyrs = DateDiff(DateInterval.Year, dtfrom.Value, dtto.Value) + 1
            ds = cl.DSecond("*", cl.gettablename(templateid_val), "TemplateID=" & templateid_val)
            With ds.Tables(0).Rows(0)
                path = .Item("TemplatePath").ToString
                If path = "" Then
                    MsgBox("Set The Database Path In Message Setup !", MsgBoxStyle.Critical, "Validation Error")
                    Exit Sub
                End If
                datasource = IIf(.Item("TemplateDS").ToString = "Ms Excel", "Excel", "Access")
                accesspwd = .Item("OptionalPWD").ToString
                tablename = .Item("AdditionalInfo").ToString
                colname = .Item("MobileField").ToString
                TemplateCondition = .Item("Condition").ToString.Replace("<", "'")
                iscustom = Array.IndexOf(New String() {"9", "18", "19", "28", "29", "30"}, templateid_val) >= 0
                showmessage = IIf(iscustom, "<Type your custom message here>", .Item("TempMessage").ToString)
                merge1 = cl.mergepreview(True, showmessage)
                If merge1 Is Nothing OrElse UBound(merge1) < 0 Then
                    MsgBox("No Record Found !", MsgBoxStyle.Information, "SMS MESSENGER")
                    Exit Sub
                End If
                ReDim arr(UBound(merge1), 3)
                For i = 0 To UBound(merge1)
                    arr(i, 0) = merge1(i, 0)
                    arr(i, 1) = merge1(i, 1)
                    arr(i, 2) = merge1(i, 2)
                    arr(i, 3) = ""
                Next
                usertemplate = True
                setgrid(arr, showmessage, IIf(CBool(.Item("REMOVEDUPLICATE")), removeduplicates(arr), ""))
            End With
            PendingUrlData = ""
            For Each row As DataGridViewRow In grdmobilelist.Rows
                PendingUrlData = PendingUrlData & row.Cells(1).Value & "~" & row.Cells(5).Value & "!"
            Next
            ' setgrid locks the library buttons; a custom message may still come from the library.
            btnimport.Enabled = iscustom
            Button1.Enabled = iscustom
            txtmessage.ReadOnly = Not iscustom
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>The signature as frmpreview adds it.</summary>
    Private Sub setsignature()
        Dim ds As DataSet
        chksign = IIf(chksignature.Checked, "y", "n")
        demosig = ""
        If evaluation Then
            demosig = " -Demo Message From SMS Messenger"
        ElseIf chksign = "y" Then
            ds = cl.DSecond("*", "MESSAGESETUP", "")
            If ds.Tables(0).Rows.Count <> 0 Then demosig = " -" & ds.Tables(0).Rows(0).Item("SENDERSIGN")
        End If
    End Sub

    Private Sub txtmessage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmessage.TextChanged, chksignature.CheckedChanged
        showmessage = txtmessage.Text
        setsignature()
        getnewmergemsg(Me, showmessage)
    End Sub

    Private Sub btnimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnimport.Click
        newhindimsg = "n"
        frmimportmsg.ShowDialog()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        newhindimsg = "y"
        frmimportmsghindi.ShowDialog()
    End Sub

    Private Sub grdmobilelist_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdmobilelist.CurrentCellDirtyStateChanged
        If TypeOf grdmobilelist.CurrentCell Is DataGridViewCheckBoxCell Then grdmobilelist.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>The ticked rows as "mobile~record id!" records.</summary>
    Private Function tickednumbers() As String
        Dim s As String = ""
        For Each row As DataGridViewRow In grdmobilelist.Rows
            If row.Cells(0).Value = "True" Then s = s & row.Cells(1).Value & "~" & row.Cells(5).Value & "!"
        Next
        If s = "" Then MsgBox("Select Mobile Number !", MsgBoxStyle.Critical, "Validation Error")
        Return s
    End Function

    Private Sub btnpreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpreview.Click
        SelectedNumbers = tickednumbers()
        If SelectedNumbers = "" Then Exit Sub
        showmessage = txtmessage.Text
        chksign = IIf(chksignature.Checked, "y", "n")
        frmpreview.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends the ticked rows by handset when Message Setup chose one, else through the gateway;
    ''' each row's Result shows Sent or Failed. Template rows get the signature here, typed ones
    ''' already hold it (getnewmergemsg).
    ''' </summary>
    Private Sub btnsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsend.Click
        Dim ids() As String
        Dim rows(,) As String
        Dim ds1 As DataSet
        Dim j As Integer
        ids = tickednumbers().TrimEnd("!").Split("!")
        If ids(0) = "" Then Exit Sub
        ' A copy in evaluation sends no more messages than the trial has left.
        If evaluation Then
            If Times <= 0 Then
                MsgBox("Evaluation Period Is Over,Cannot Send Message.Please Contact Your Software Vendor !", MsgBoxStyle.Critical, "Validation Error")
                Exit Sub
            End If
            If ids.Length > Times Then
                MsgBox("Your SMS Credit Are " & Times & " Only.Please Remove Some Numbers From The List.!", MsgBoxStyle.Critical, "Validation Error")
                Exit Sub
            End If
        End If
        Try
            setsignature()
            ReDim rows(UBound(ids), 2)
            For Each row As DataGridViewRow In grdmobilelist.Rows
                If row.Cells(0).Value = "True" Then
                    rows(j, 0) = cl.SuggestMobile(row.Cells(1).Value)
                    rows(j, 1) = row.Cells(4).Value & IIf(usertemplate, demosig, "")
                    rows(j, 2) = row.Cells(5).Value
                    j = j + 1
                End If
            Next
            ' In evaluation the gateway takes the trial's own user code and sender
            ' (msgsendusercode, msgsenduserid), as the appointment reminder does.
            ds1 = cl.DSecond("*", "MESSAGESETUP", "")
            If ds1.Tables(0).Rows.Count = 0 And Not evaluation Then
                MsgBox("Kindly Configure Your Message Settings !", MsgBoxStyle.Critical, "Validation Error")
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            If ds1.Tables(0).Rows.Count > 0 AndAlso CBool(ds1.Tables(0).Rows(0).Item("MOBILESELECT")) Then
                With ds1.Tables(0).Rows(0)
                    If .Item("COMPORT").ToString = "" Then
                        MsgBox("No Device Found.Kindly Configure Your Message Settings !", MsgBoxStyle.Critical, "Validation Error")
                        Exit Sub
                    End If
                    cl.sendmessagehd(rows, grdmobilelist, .Item("COMPORT").ToString, CBool(.Item("MULTIPART")), CBool(.Item("DELIVERYREPORT")), CBool(.Item("FLASHMESSAGE")))
                End With
            Else
                If Not evaluation Then
                    If ds1.Tables(0).Rows(0).Item("SENDERNAME").ToString = "" Then
                        MsgBox("No Sender Id Found.Kindly Configure Your Message Settings !", MsgBoxStyle.Critical, "Validation Error")
                        Exit Sub
                    End If
                    msgsendusercode = strUserCode
                    msgsenduserid = ds1.Tables(0).Rows(0).Item("SENDERNAME").ToString
                End If
                cl.sendmessagenet(rows, grdmobilelist)
            End If
            ' Each message the trial sent counts it down once.
            If evaluation Then
                For Each row As DataGridViewRow In grdmobilelist.Rows
                    If row.Cells(0).Value = "True" And row.Cells("Column6").Value = "Sent" Then checktrial(True)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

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
