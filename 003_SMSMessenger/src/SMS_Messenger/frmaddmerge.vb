' This form is the first step of a merge-template wizard. The user names the template, picks
' Access or Excel as the source, chooses a file through one shared file dialog, and then picks a
' sheet or table. Picking the source sets the shared datasource value, and both the dialog's
' FileOk handler and the Next handler branch on it. Next checks the entries, stores the name,
' source, path and table in shared values, reads the table through DataExportHelper, loads its
' columns into a new next-step form's grid and shows that form. For Access, the table list is
' filled only by the password button, so that button must be used before a table can be picked.
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.io.fileinfo

Namespace SMS_Messenger
Public Class frmaddmerge
    Dim cl As New DataExportHelper


    Private Sub frmaddmerge_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the window and the Cancel button both go through the same close call.
        cl.closeform()
    End Sub

    Private Sub frmmsgaddmerge_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' When editing a template, the panels and source are left as they are. For a new
            ' template, both file panels are hidden and index 0 is selected, which Next rejects
            ' until a real source is chosen.
            If edittemplate = False Then
                Me.gbexcel1.Visible = False
                Me.gbaccess1.Visible = False
                Me.cmbsource.SelectedIndex = 0
            End If
            txttempname.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub cmbsource_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbsource.SelectedIndexChanged
        ' Index 1 means Access and index 2 means Excel. Any other index hides both panels but
        ' leaves datasource unchanged. Choosing either source while flagquery is "Add" clears the
        ' query grid on frmaddquery.
        If Me.cmbsource.SelectedIndex = 1 Then
            Me.gbaccess1.Visible = True
            Me.gbexcel1.Visible = False
            datasource = "Access"

            If flagquery = "Add" Then
                frmaddquery.DGV.Rows.Clear()
            End If

        ElseIf Me.cmbsource.SelectedIndex = 2 Then
            Me.gbaccess1.Visible = False
            Me.gbexcel1.Visible = True
            datasource = "Excel"

            If flagquery = "Add" Then
                frmaddquery.DGV.Rows.Clear()
            End If

        Else
            Me.gbaccess1.Visible = False
            Me.gbexcel1.Visible = False
        End If
    End Sub
    Private Sub btnaccessbrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaccessbrowse.Click
        ' The Access and Excel browse buttons share cdtemplate and differ only in the filter. The
        ' chosen file is picked up in cdtemplate_FileOk, not from the ShowDialog result.
        With cdtemplate
            .Title = "Please select one or more files"
            .Filter = "Access Databases| *.MDB; *.ACCDB"
            .ShowDialog()

        End With
    End Sub
    Private Sub cdtemplate_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cdtemplate.FileOk
        Dim worksheets() As String
        Dim sheets As Integer
        ' The dialog is shared, so datasource decides which text box gets the file name. With no
        ' source chosen, the name is not stored anywhere.
        If datasource = "Excel" Then

            Me.txtexcelfile.Text = cdtemplate.FileName

            extn = cl.GetFileExtension(Me.txtexcelfile.Text)
            ' Each worksheet name returned for the file becomes an entry in cmbsheet, and the
            ' first one is preselected.
            worksheets = cl.fillexcelcombo(Me.txtexcelfile.Text)
            Me.cmbsheet.Items.Clear()
            For sheets = 0 To worksheets.Length - 1
                Me.cmbsheet.Items.Add(worksheets(sheets))
            Next
            Me.cmbsheet.SelectedIndex = 0
        ElseIf datasource = "Access" Then

            Me.txtaccessfile.Text = cdtemplate.FileName

        End If

    End Sub
    Private Sub btnpassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpassword.Click
        Dim ds As New DataSet
        Try
            ' extn is refreshed from the Access path before the table list is read, in the same
            ' way FileOk sets it for Excel.
            extn = cl.GetFileExtension(Me.txtaccessfile.Text)
            ' The password is kept in accesspwd so the table read in Next opens the database
            ' with it.
            accesspwd = Me.txtaccesspassword.Text
            ds = cl.fillaccesscombo1(Me.txtaccessfile.Text, accesspwd)
            ' A Nothing result is reported as a file that cannot be opened, and the table list is
            ' left as it was.
            If ds IsNot Nothing Then
                ' The table list must have "Name" and "Type" columns; the shown Name becomes the
                ' table name used in Next.
                Me.cmbaccesstable.DataSource = ds.Tables(0)
                Me.cmbaccesstable.DisplayMember = "Name"
                Me.cmbaccesstable.ValueMember = "Type"
            Else
                MsgBox("Cannot Open File !", MsgBoxStyle.Critical, "Validation Error")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        ' Next sets the wait cursor, so it is reset here before closing.
        Me.Cursor = Cursors.Default
        cl.closeform()
    End Sub
    Private Sub btnnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnext.Click
        Dim i, res As Integer
        Dim arr(,) As String
        Dim ds As New DataSet

        ' A new next-step form is built on every click, but it is filled and shown only on the
        ' first pass.
        Dim afrmaddmergenext As New frmaddmergenext
        ' Once prev1 is 1, Next skips validation and column loading and reshows the existing later
        ' step: ValueB when prev2 is 1, otherwise MergeFieldsStep. prev1 is set once that step is
        ' shown.
        If prev1 = 1 Then
            If prev2 = 1 Then
                cl.shownextform(Me, ValueB)
            Else
                cl.shownextform(Me, MergeFieldsStep)
            End If
        Else
            ' Checks run in order: name, source, then file path, and for Access the table as well.
            ' The first failure shows a message and stops. No sheet check is made for Excel.
            If Me.txttempname.Text = "" Then
                MsgBox("Enter Name !", MsgBoxStyle.Critical, "Validation Error")
                Me.txttempname.Focus()
            ElseIf Me.cmbsource.SelectedIndex = 0 Then
                MsgBox("Select Data Source !", MsgBoxStyle.Critical, "Validation Error")
                Me.cmbsource.Focus()
            Else
                If datasource = "Excel" Then
                    If Me.txtexcelfile.Text = "" Then
                        MsgBox("File Path Not Specified !", MsgBoxStyle.Critical, "Validation Error")
                        Exit Sub
                    End If
                ElseIf datasource = "Access" Then
                    If Me.txtaccessfile.Text = "" Then
                        MsgBox("File Path Not Specified !", MsgBoxStyle.Critical, "Validation Error")
                        Exit Sub
                    End If
                    If Me.cmbaccesstable.Text = "" Then
                        MsgBox("Select Table !", MsgBoxStyle.Critical, "Validation Error")
                        Exit Sub
                    End If
                End If
                Me.Cursor = Cursors.WaitCursor
                tname = Me.txttempname.Text
                tdatasource = Me.cmbsource.Text
                If datasource = "Excel" Then
                    path = Me.txtexcelfile.Text
                    tablename = Me.cmbsheet.Text
                    ' Excel sheets are queried as a table named "[Sheet$]", so a sheet "Data"
                    ' becomes "[Data$]"; Access tables below are passed by bare name.
                    ds = cl.gettabledata("*", "[" & tablename & "$]", "", datasource, "")
                    ' arr has one row per column of the read table. Cell 0 of each row holds the
                    ' name compared with colname, and cell 1 holds a second value. With three
                    ' rows, UBound(arr) is 2, so i runs from 0 to 2 and adds three grid rows.
                    arr = cl.getexcelcol(ds)
                    For i = 0 To UBound(arr)
                        ' Rows.Add returns the index of the new row, and that index is used to
                        ' fill its cells.
                        res = afrmaddmergenext.grdtempfields.Rows.Add(New DataGridViewRow)
                        afrmaddmergenext.grdtempfields.Rows(res).Cells(0).Value = arr(i, 0)
                        afrmaddmergenext.grdtempfields.Rows(res).Cells(1).Value = arr(i, 1)
                        ' When editing, the column whose name equals colname gets "True" in its
                        ' third cell, so it shows as chosen.
                        If edittemplate = True Then
                            If afrmaddmergenext.grdtempfields.Rows(res).Cells(0).Value = colname Then
                                afrmaddmergenext.grdtempfields.Rows(res).Cells(2).Value = "True"
                            End If
                        End If
                    Next
                ElseIf datasource = "Access" Then
                    path = Me.txtaccessfile.Text
                    tablename = Me.cmbaccesstable.Text
                    ' This matches the Excel branch except that the bare table name is used and
                    ' the stored Access password is passed on.
                    ds = cl.gettabledata("*", tablename, "", datasource, accesspwd)
                    arr = cl.getexcelcol(ds)
                    For i = 0 To UBound(arr)
                        res = afrmaddmergenext.grdtempfields.Rows.Add(New DataGridViewRow)
                        afrmaddmergenext.grdtempfields.Rows(res).Cells(0).Value = arr(i, 0)
                        afrmaddmergenext.grdtempfields.Rows(res).Cells(1).Value = arr(i, 1)
                        If edittemplate = True Then
                            If afrmaddmergenext.grdtempfields.Rows(res).Cells(0).Value = colname Then
                                afrmaddmergenext.grdtempfields.Rows(res).Cells(2).Value = "True"
                            End If
                        End If
                    Next
                End If
                Me.Cursor = Cursors.Default
                ' MergeSourceStep keeps this form so later steps can return to it.
                MergeSourceStep = Me
                ' Setting prev1 only after the grid is filled means that a Next that failed
                ' validation or was cut short still rebuilds on the next click.
                prev1 = 1
                cl.shownextform(Me, afrmaddmergenext)
            End If
        End If
    End Sub

    Private Sub btnbrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowse.Click
        With cdtemplate
            .Title = "Please select one or more files"
            .Filter = "Excel File| *.xls; *.xlsx"
            .ShowDialog()

        End With
    End Sub

    Private Sub cmbaccesstable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbaccesstable.SelectedIndexChanged
       
    End Sub
End Class
End Namespace
