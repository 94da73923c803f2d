' Lets the user tick at most one field as the name column, then on Next loads mobile numbers and
' names from the chosen source into a two-column table bound to a new frmimportnum grid. It reads
' shared values set elsewhere (datasource, tablename, mobilenumberfield, path, Separator,
' accesspwd) and writes namefield, colname, coldata and outlk. Back and Cancel pass navigation to
' the DataExportHelper instance.
Imports ACCESSINFO
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Namespace SMS_Messenger
Public Class frmimportname
    '###############################################
    '#  Purpose: This screen is used for selecting
    '   the field for mapping name while importing
    '   the mobile number
    '#
    '#
    'Revision : 1.0
    '#
    '###############################################

    Private cl As New DataExportHelper
    ''' <summary>
    ''' Class-level counter reused by every loop in btnnext_Click.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Number of ticked rows; reset at the start of each Next click.
    ''' </summary>
    Dim count As Integer = 0
    Dim z As Integer
    Private ds As New DataSet
    ''' <summary>
    ''' Becomes the header cell of the checkbox column inserted into the next form's grid.
    ''' </summary>
    Public dtgrid As New datagrid

    Private Sub btnback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click
        'Move to Previous Form
        cl.getprevious1(Me)
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        'Close this screen
        cl.closeform()
    End Sub

    Private Sub btnnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnext.Click
        'Data Grid Object Initialiaze For Next FOrm
        Dim objimportnum As New frmimportnum
        Dim dt As New DataTable
        Dim OutLkConData() As Object
        Dim j As Integer = 0
        ' Reset so an earlier click's selection does not carry over; namefield stays empty if
        ' nothing is ticked.
        count = 0
        namefield = ""

        For i = 0 To grdfieldname.Rows.Count - 1
            ' Column 2 holds the tick state, compared as the string "True".
            If grdfieldname.Rows(i).Cells(2).Value = "True" Then
                count = count + 1
            End If
        Next

        ' Zero ticks is allowed and continues with an empty namefield.
        If count > 1 Then
            MsgBox("Can Select Only One Field !", vbCritical, "Validation Error")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        ' With at most one tick, the last match is the only match.
        For i = 0 To grdfieldname.Rows.Count - 1
            If grdfieldname.Rows(i).Cells(2).Value = "True" Then
                namefield = grdfieldname.Rows(i).Cells(0).Value
            End If
        Next
        ' For example, "Phone" and "Contact" give "Phone,Contact"; with no name field it gives
        ' "Phone,".
        colname = mobilenumberfield & "," & namefield

        If datasource = "Excel" Then
            ' Excel sheets are queried as bracketed names with a $ suffix, so Sheet1 becomes
            ' [Sheet1$].
            ds = cl.gettabledata("*", "[" & tablename & "$]", "", datasource, "")
            coldata = cl.getspecificcoldata(ds, colname)
        ElseIf datasource = "Access" Then
            ds = cl.gettabledata("*", tablename & "", "", datasource, accesspwd)
            coldata = cl.getspecificcoldata(ds, colname)
        ElseIf datasource = "MSOutlook" Then
            outlk = cl.getmsoutlookdata
        ElseIf datasource = "OutlookExpr" Then
            Dim obj As New readcontacts.Class1
            OutLkConData = obj.getcontacts()
        ElseIf datasource = "sqlserver" Then
            ' Only the SQL Server branch trims the trailing comma, turning "Phone," into "Phone".
            If namefield = "" Then
                colname = colname.TrimEnd(",")
            End If
            coldata = cl.getsqldata(colname, tablename, "")
        ElseIf datasource = "csv" Then
            ' CSV and notepad read the whole file at path with their own separator; colname is not
            ' used.
            coldata = cl.GetCsvData(path, ",")
        ElseIf datasource = "notepad" Then
            coldata = cl.GetCsvData(path, Separator)
        End If
        objimportnum.grdnumbers.RowHeadersVisible = False
        ' The checkbox column takes index 0, so the bound number and name columns become 1 and 2.
        objimportnum.grdnumbers.Columns.Insert(0, New DataGridViewCheckBoxColumn)
        objimportnum.grdnumbers.Columns(0).HeaderCell = dtgrid
        If datasource = "MSOutlook" Then
            dt.Columns.Add("Mobile Number")
            dt.Columns.Add("Name")

            ' outlk is two-dimensional: column 0 is the number, column 1 the name.
            For i = 0 To UBound(outlk)
                dt.Rows.Add()
                dt.Rows(j).Item(0) = outlk(i, 0)
                dt.Rows(j).Item(1) = outlk(i, 1)
                j = j + 1
            Next

            objimportnum.grdnumbers.DataSource = dt
            objimportnum.grdnumbers.Columns(0).Width = 50
            objimportnum.grdnumbers.Columns(1).Width = 120
            objimportnum.grdnumbers.Columns(2).Width = 150

        ElseIf datasource = "OutlookExpr" Then
            j = 0
            dt.Columns.Add("Mobile Number")
            dt.Columns.Add("Name")
            ' The flat array holds number, name pairs; with 6 elements UBound is 5 and i runs 0,
            ' 2, 4.
            For i = 0 To UBound(OutLkConData) - 1 Step 2
                dt.Rows.Add()
                dt.Rows(j).Item(0) = OutLkConData(i)
                dt.Rows(j).Item(1) = OutLkConData(i + 1)
                j = j + 1
            Next

            objimportnum.grdnumbers.DataSource = dt
            objimportnum.grdnumbers.Columns(0).Width = 50
            objimportnum.grdnumbers.Columns(1).Width = 120
            objimportnum.grdnumbers.Columns(2).Width = 150
        Else
            j = 0
            dt.Columns.Add("Mobile Number")
            dt.Columns.Add("Name")
            ' If coldata is Nothing the grid is left unbound; rows with no number are skipped, and
            ' j keeps table rows contiguous.
            If Not coldata Is Nothing Then
                For i = 0 To UBound(coldata)
                    If Not coldata(i, 0) Is Nothing Then
                        dt.Rows.Add()
                        dt.Rows(j).Item(0) = coldata(i, 0)
                        dt.Rows(j).Item(1) = coldata(i, 1)
                        j = j + 1
                    End If
                Next
                objimportnum.grdnumbers.DataSource = dt
                objimportnum.grdnumbers.Columns(0).Width = 50
                objimportnum.grdnumbers.Columns(1).Width = 120
                objimportnum.grdnumbers.Columns(2).Width = 150
            End If

        End If
        ' Restored before handing control to the next form.
        Me.Cursor = Cursors.Default
        cl.shownextform(Me, objimportnum)

    End Sub

    Private Sub frmimportname_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
