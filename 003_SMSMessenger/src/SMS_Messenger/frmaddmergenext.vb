Namespace SMS_Messenger
Public Class frmaddmergenext
    Private cl As New DataExportHelper

    Private Sub frmaddmergenext_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' An edited template brings its message and duplicate setting, as editmode loaded them.
        If edittemplate = True Then
            txtmsg.Text = templatemsg
            chkduplicate.Checked = isduplicate
        End If
    End Sub

    Private Sub grdtempfields_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdtempfields.CurrentCellDirtyStateChanged
        grdtempfields.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' A ticked row becomes the mobile column (colname, its type in templatedatatype) and the other
    ''' rows are unticked. It also runs for the text "True" frmaddmerge sets on the stored field when
    ''' editing, which becomes True so that Mono's check box shows it ticked.
    ''' </summary>
    Private Sub grdtempfields_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdtempfields.CellValueChanged
        If e.ColumnIndex = 2 AndAlso CStr(grdtempfields.Rows(e.RowIndex).Cells(2).Value) = "True" Then
            colname = grdtempfields.Rows(e.RowIndex).Cells(0).Value
            templatedatatype = grdtempfields.Rows(e.RowIndex).Cells(1).Value
            For Each row As DataGridViewRow In grdtempfields.Rows
                If row.Index <> e.RowIndex Then row.Cells(2).Value = False
            Next
            If TypeOf grdtempfields.Rows(e.RowIndex).Cells(2).Value Is String Then grdtempfields.Rows(e.RowIndex).Cells(2).Value = True
        End If
    End Sub

    ''' <summary>Back to the source step, whose Next shows this step again (MergeFieldsStep).</summary>
    Private Sub btnback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click
        MergeFieldsStep = Me
        cl.getprevious(Me)
    End Sub

    ''' <summary>
    ''' Shows the condition step in frmmain.pnp2, where Formubuild looks for it, with this source's
    ''' fields; pnp3 is hidden meanwhile.
    ''' </summary>
    Private Sub btncondition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncondition.Click
        Dim dt As New DataTable
        dt.Columns.Add("Name")
        dt.Columns.Add("Type")
        For Each row As DataGridViewRow In grdtempfields.Rows
            dt.Rows.Add(row.Cells(0).Value, row.Cells(1).Value)
        Next
        frmaddquery.cmbfield.DataSource = dt
        frmaddquery.cmbfield.DisplayMember = "Name"
        frmaddquery.cmbfield.ValueMember = "Type"
        frmaddquery.TopLevel = False
        frmmain.pnp2.Controls.Add(frmaddquery)
        frmmain.pnp3.Visible = False
        frmaddquery.Show()
    End Sub

    ''' <summary>
    ''' Saves through filltemplate: an edited template over its row, a new one under the next
    ''' TemplateID from 1001 up (1-50 are the built-ins, 1000 the template whose path is edited).
    ''' </summary>
    Private Sub btnfinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfinish.Click
        If Not grdtempfields.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(2).Value) = "True") Then
            MsgBox("Select Mobile Field !", MsgBoxStyle.Critical, "Validation Error")
        ElseIf txtmsg.Text = "" Then
            MsgBox("Enter Message !", MsgBoxStyle.Critical, "Validation Error")
        Else
            If edittemplate = False Then tempid_val = Math.Max(Val(cl.DFirst("Max(TemplateID)", "TEMPLATE") & "") + 1, 1001)
            If cl.filltemplate(txtmsg.Text, chkduplicate.Checked, IIf(edittemplate, "edit", "new")) Then
                MsgBox("Template Saved Succesfully !", MsgBoxStyle.Information, "SMS MESSENGER")
                frmaddquery.Dispose()
                cl.closeform()
            Else
                MsgBox("Sorry for inconvenience,please try again later !", MsgBoxStyle.Information, "SMS MESSENGER")
            End If
        End If
    End Sub
End Class
End Namespace
