Namespace SMS_Messenger
Public Class frmimport
    '###############################################
    '#  Purpose: This screen is used for selecting
    '   the source of the mobile numbers to import
    '###############################################

    Private cl As New DataExportHelper

    Private Sub frmimport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbsource.SelectedIndex = 0
    End Sub

    Private Sub cmbsource_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbsource.SelectedIndexChanged
        ' The names frmimportname reads the source by.
        datasource = New String() {"", "Excel", "Access", "csv", "notepad", "sqlserver", "MSOutlook", "OutlookExpr"}(cmbsource.SelectedIndex)
        gbfile.Visible = cmbsource.SelectedIndex >= 1 And cmbsource.SelectedIndex <= 4
        gbsql.Visible = datasource = "sqlserver"
        txtpassword.Enabled = datasource = "Access"
        btnopen.Enabled = datasource = "Access" Or datasource = "Excel"
        cmbtable.Enabled = btnopen.Enabled
        txtseparator.Enabled = datasource = "notepad"
        cmbtable.Items.Clear()
    End Sub

    Private Sub btnbrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowse.Click
        With cdimport
            .Title = "Please select a file"
            .Filter = New String() {"", "Excel File| *.xls; *.xlsx", "Access Databases| *.MDB; *.ACCDB", "CSV File| *.csv", "Text File| *.txt"}(cmbsource.SelectedIndex)
            ' The sheets or tables are listed once the dialog has closed: Mono ignores a click meanwhile.
            If .ShowDialog() = DialogResult.OK And btnopen.Enabled Then btnopen.PerformClick()
        End With
    End Sub

    Private Sub cdimport_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cdimport.FileOk
        txtfile.Text = cdimport.FileName
    End Sub

    Private Sub btnopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnopen.Click
        Dim names() As String
        ' Lists the sheets of the workbook or the tables of the database.
        If datasource = "Excel" Then
            names = cl.fillexcelcombo(txtfile.Text)
        Else
            names = cl.fillaccesscombo(txtfile.Text, txtpassword.Text)
        End If
        cmbtable.Items.Clear()
        If names Is Nothing OrElse names.Length = 0 OrElse names(0) = "Exception" Then
            MsgBox("Cannot Open File !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        End If
        cmbtable.Items.AddRange(names)
        cmbtable.SelectedIndex = 0
    End Sub

    Private Sub btnconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnconnect.Click
        Me.Cursor = Cursors.WaitCursor
        Dim names() As String = cl.getsqldatabase(txtserver.Text, txtuid.Text, txtsqlpwd.Text)
        Me.Cursor = Cursors.Default
        cmbdatabase.Items.Clear()
        cmbsqltable.Items.Clear()
        If names(0) = "Login Failed" Then
            MsgBox("Login Failed !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        End If
        cmbdatabase.Items.AddRange(names)
    End Sub

    Private Sub cmbdatabase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbdatabase.SelectedIndexChanged
        Dim names() As String = cl.getsqltables(txtserver.Text, txtuid.Text, txtsqlpwd.Text, cmbdatabase.Text)
        cmbsqltable.Items.Clear()
        If Not names(0) = "Exception" Then cmbsqltable.Items.AddRange(names)
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        cl.closeform()
    End Sub

    Private Sub btnnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnext.Click
        Dim objimportnext As New frmimportnext
        Dim arr(,) As String = Nothing
        Dim i As Integer
        If cmbsource.SelectedIndex = 0 Then
            MsgBox("Select Data Source !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        ElseIf gbfile.Visible And txtfile.Text = "" Then
            MsgBox("File Path Not Specified !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        ElseIf cmbtable.Enabled And cmbtable.Text = "" Or gbsql.Visible And cmbsqltable.Text = "" Then
            MsgBox("Select Table !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        ElseIf txtseparator.Enabled And txtseparator.Text = "" Then
            MsgBox("Enter Separator !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        path = txtfile.Text
        accesspwd = txtpassword.Text
        Separator = txtseparator.Text
        tablename = IIf(gbsql.Visible, cmbsqltable.Text, cmbtable.Text)
        ' The fields of the source, name and data type; the Outlook readers have fixed fields.
        If datasource = "Excel" Then
            arr = cl.getexcelcol(cl.gettabledata("*", "[" & tablename & "$]", "", datasource, ""))
        ElseIf datasource = "Access" Then
            arr = cl.getexcelcol(cl.gettabledata("*", tablename, "", datasource, accesspwd))
        ElseIf datasource = "csv" Then
            arr = cl.getcsvcolname(path, ",")
        ElseIf datasource = "notepad" Then
            arr = cl.getcsvcolname(path, Separator)
        ElseIf datasource = "sqlserver" Then
            arr = cl.getsqlcolname(txtserver.Text, txtuid.Text, txtsqlpwd.Text, cmbdatabase.Text, tablename)
        End If
        If Not arr Is Nothing Then
            For i = 0 To UBound(arr)
                objimportnext.grdfieldname.Rows.Add(arr(i, 0), arr(i, 1))
            Next
        End If
        Me.Cursor = Cursors.Default
        While frmmain.pnp3.Controls.Count > 1
            frmmain.pnp3.Controls(1).Dispose()
        End While
        cl.shownextform(Me, objimportnext)
    End Sub
End Class
End Namespace
