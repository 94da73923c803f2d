Imports System.Data.OleDb
Imports System.Data.SqlClient


Namespace SMS_Messenger
Partial Public Class DataExportHelper

    Dim msoutlk() As Object = New String() {"Full Name", "Address", "City", "State", "ZipCode", "Country", "Phone", "Mobile Number"}
    Dim outlkexpr() As Object = New String() {"Name", "EMail Id", "Home Phone", "Mobile No", "HomeCity", "Office", "Company"}

    Dim merge_array(,) As String

    ''' <summary>
    ''' Connection string for the application's own Access database, built once when the class is
    ''' created; get_cnstr returns its argument unchanged, so the value is exactly this text.
    ''' </summary>
    Public constr As String = get_cnstr("provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & GetAppPath() & "\\db\BLISS.mdb;Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DATABASE_PASSWORD")
    ''' <summary>
    ''' Connection shared by DFirst, DSecond, DFourth, clearlist, Insertrec and paramcommand. Each
    ''' opens it only when it is Closed. DFourth, clearlist and the callers of paramcommand close it
    ''' afterwards, while DFirst, DSecond and Insertrec leave it open for the next call.
    ''' </summary>
    Public Connection As New OleDb.OleDbConnection(constr)
    ''' <summary>
    ''' Builds "Select Field from Table" and adds " where Condition" only when Condition is
    ''' non-empty. It returns the first column of the first row. With no rows, or after an error
    ''' (shown in a message box), myrs is never set and the result is Nothing. Field, Table and
    ''' Condition are pasted in as SQL text, so string values in Condition must already carry their
    ''' quotes. Example: DFirst("Max(MESSAGEID)", "MESSAGELIB") runs "Select Max(MESSAGEID) from
    ''' MESSAGELIB".
    ''' </summary>
    Public Function DFirst(ByVal Field As String, ByVal Table As String, Optional ByVal Condition As String = "") As Object
        Dim ds As New DataSet
        Dim myadp As OleDb.OleDbDataAdapter
        Dim s As String
        Dim myrs As Object
        s = "Select " & Field & " from " & Table
        s = s & IIf(Len(Condition) = 0, "", " where " & Condition)
        Try
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If
            myadp = New OleDb.OleDbDataAdapter((s), Connection)
            myadp.Fill(ds, "rs")
            If ds.Tables("rs").Rows.Count <> 0 Then
                myrs = ds.Tables("rs").Rows(0).Item(0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return myrs
    End Function
    ''' <summary>
    ''' Same query text as DFirst, but it returns the whole filled DataSet. After an error it shows
    ''' the message and the function ends without a Return, so the caller gets Nothing.
    ''' </summary>
    Public Function DSecond(ByVal Field As String, ByVal Table As String, Optional ByVal Condition As String = "") As DataSet
        Dim ds As New DataSet
        Dim myadp As OleDb.OleDbDataAdapter
        Dim s As String
        Dim myrs As Object
        s = "Select " & Field & " from " & Table
        s = s & IIf(Len(Condition) = 0, "", " where " & Condition)
        Try
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If
            myadp = New OleDb.OleDbDataAdapter((s), Connection)
            myadp.Fill(ds)
            Return ds
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Runs "Update Table set Field [where Condition]", where Field is the whole SET list, e.g.
    ''' "A=1, B='x'". It returns True once the statement runs and False on any error, with no
    ''' message. The Finally block closes Connection in both cases.
    ''' </summary>
    Public Function DFourth(ByVal Field As String, ByVal Table As String, Optional ByVal Condition As String = "") As Boolean
        Dim s As String
        Dim cmd As New OleDb.OleDbCommand()
        s = "Update " & Table & " set " & Field
        s = s & IIf(Len(Condition) = 0, "", " where " & Condition)
        Try
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If
            cmd.CommandText = (s)
            cmd.Connection = Connection
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        Finally
            Connection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Deletes the rows matching condition; an empty condition deletes every row of the table. It
    ''' returns False on any error, and always disposes the command and closes Connection.
    ''' </summary>
    Public Function clearlist(ByVal table As String, ByVal condition As String) As Boolean
        Dim cmd As New OleDbCommand
        Try
            If Connection.State = ConnectionState.Closed Then Connection.Open()
            Dim SQL As String = "delete from " & table
            SQL = SQL & IIf(Len(condition) = 0, "", " where " & condition)
            cmd.CommandText = SQL
            cmd.Connection = Connection
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        Finally
            cmd.Dispose()
            Connection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Runs "insert into Table (Field) values(value)". value is the raw value list with SQL quoting
    ''' already applied. It returns False on error and leaves Connection open.
    ''' </summary>
    Public Function Insertrec(ByVal Field As String, ByVal Table As String, ByVal value As String, Optional ByVal Condition As String = "") As Boolean
        Dim s As String
        Dim cmd As New OleDb.OleDbCommand()
        Try
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If
            s = "insert into " & Table & " (" & Field & ") values(" & value & ")"
            cmd.CommandText = s
            cmd.Connection = Connection
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Picks the ACE 12.0 provider for .accdb or .xlsx files and Jet 4.0 for every other extension.
    ''' Excel mode adds Extended Properties Excel 12.0 or Excel 8.0, and Access mode adds the
    ''' password. Example: ("C:\a.xlsx", "Excel") gives "Provider=Microsoft.ACE.OLEDB.12.0;Data
    ''' Source=C:\a.xlsx;Extended Properties=Excel 12.0;". The new connection replaces whatever
    ''' exlaccesscon held; it is not opened here.
    ''' </summary>
    Public Sub excelaccesscon(ByVal filepath As String, ByVal mode As String, Optional ByVal pwd As String = "")
        Dim constr As String = ""



        extn = GetFileExtension(filepath)
        If mode = "Access" Then
            If extn = ".accdb" Then
                constr = "Provider=Microsoft.ACE.OLEDB.12.0" & ";"
            Else
                constr = "Provider=Microsoft.Jet.OLEDB.4.0" & ";"

            End If

        ElseIf mode = "Excel" Then
            If extn = ".xlsx" Then
                constr = "Provider=Microsoft.ACE.OLEDB.12.0" & ";"
            Else
                constr = "Provider=Microsoft.Jet.OLEDB.4.0" & ";"

            End If

        End If


        Dim constring As String
        constring = constr & "Data Source=" & filepath & ";"
        If mode = "Excel" Then
            constring = constring & "Extended Properties=" & IIf(extn = ".xlsx", "Excel 12.0;", "Excel 8.0;")

            constring = constring & ""

        ElseIf mode = "Access" Then
            constring = constring & "Persist Security Info=False;Jet OLEDB:Database Password=" & pwd & ""

        End If
        constr = get_cnstr(constring)
        exlaccesscon = New OleDb.OleDbConnection(constr)
    End Sub

    ''' <summary>
    ''' When both uid and pwd are empty it uses Windows integrated security; otherwise it uses a SQL
    ''' login. Example: ("SRV", "", "") gives "data source=SRV; Integrated Security=true;". ("SRV",
    ''' "u", "x", "Db") gives "data source=SRV; user id=u;pwd=x; Initial Catalog=Db". The result is
    ''' also stored in sqlconstring.
    ''' </summary>
    Public Function sqlservercon(ByVal server As String, ByVal uid As String, ByVal pwd As String, Optional ByVal dbname As String = "") As String
        sqlconstring = "data source=" & server & ";"

        If uid = "" And pwd = "" Then
            sqlconstring = sqlconstring & " Integrated Security=true;"
        Else
            sqlconstring = sqlconstring & " user id=" & uid & ";pwd=" & pwd & ""

        End If
        If Not dbname = "" Then
            sqlconstring = sqlconstring & "; Initial Catalog=" & dbname & ""

        End If
        Return sqlconstring

    End Function
    ''' <summary>
    ''' Returns the database names of the server, sorted by name; Item(0) is the name column of
    ''' sys.databases. On any failure element 0 becomes "Login Failed", a marker the caller can test
    ''' instead of catching.
    ''' </summary>
    Public Function getsqldatabase(ByVal server As String, ByVal uid As String, ByVal pwd As String) As Array
        Dim msdp As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter
        Dim dt As DataSet = New DataSet
        Dim databasename() As String
        Dim SQL As String
        Dim i As Integer

        SQL = "select * from Sys.Databases order by name asc"

        Try

            ' The array starts with one slot. Each row fills the current last slot and then adds
            ' one more, and the spare slot is trimmed after the loop. So 3 rows give 3 names,
            ' while 0 rows skip the trim and return one Nothing element.
            ReDim Preserve databasename(0)

            sqlcon = New SqlClient.SqlConnection(sqlservercon(server, uid, pwd))
            sqlcon.Open()

            msdp.SelectCommand = New SqlClient.SqlCommand(SQL, sqlcon)
            msdp.SelectCommand.ExecuteNonQuery()
            msdp.Fill(dt)

            If dt.Tables(0).Rows.Count > 0 Then
                For i = 0 To dt.Tables(0).Rows.Count - 1
                    databasename(i) = dt.Tables(0).Rows(i).Item(0)
                    ReDim Preserve databasename(UBound(databasename) + 1)
                Next
                ReDim Preserve databasename(UBound(databasename) - 1)

            End If
            Return databasename


        Catch ex As Exception
            databasename(0) = "Login Failed"
            Return databasename

        Finally
            sqlcon.Close()
            dt.Dispose()
            msdp.Dispose()

        End Try
    End Function
    ''' <summary>
    ''' Lists user tables of dbname. Joining sysindexes at indid 0 (heap) or 1 (clustered index)
    ''' yields one row per table. It grows the array like getsqldatabase and returns "Exception" in
    ''' element 0 on failure.
    ''' </summary>
    Public Function getsqltables(ByVal server As String, ByVal uid As String, ByVal pwd As String, ByVal dbname As String) As Array
        Dim msdp As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter
        Dim dt As DataSet = New DataSet
        Dim tablename() As String
        Dim SQL As String
        Dim i As Integer

        SQL = "SELECT t1.name FROM sysobjects t1 INNER JOIN sysindexes t2 ON t1.id = t2.id WHERE(t2.indid <= 1) AND OBJECTPROPERTY(t1.id,'IsUserTable') = 1 order by t1.name asc"

        Try

            ReDim Preserve tablename(0)

            sqlcon = New SqlClient.SqlConnection(sqlservercon(server, uid, pwd, dbname))
            sqlcon.Open()

            msdp.SelectCommand = New SqlClient.SqlCommand(SQL, sqlcon)
            msdp.SelectCommand.ExecuteNonQuery()
            msdp.Fill(dt)

            If dt.Tables(0).Rows.Count > 0 Then
                For i = 0 To dt.Tables(0).Rows.Count - 1
                    tablename(i) = dt.Tables(0).Rows(i).Item(0)
                    ReDim Preserve tablename(UBound(tablename) + 1)
                Next
                ReDim Preserve tablename(UBound(tablename) - 1)

            End If
            Return tablename


        Catch ex As Exception
            tablename(0) = "Exception"
            Return tablename

        Finally
            sqlcon.Close()
            dt.Dispose()
            msdp.Dispose()

        End Try



    End Function
    ''' <summary>
    ''' Returns the sheet and range names of a workbook. Each TABLE_NAME loses its "$" and quote
    ''' characters, e.g. "'My Sheet$'" becomes "My Sheet". On error the empty Catch leaves the
    ''' function without a Return, so the result is Nothing. The Finally block disposes
    ''' exlaccesscon, whose State then reads Closed, so later users rebuild it.
    ''' </summary>
    Public Function fillexcelcombo(ByVal filepath As String) As Array
        Dim exceldt As New DataTable
        Dim count As Integer = 0
        Dim extractdt() As String
        Try
            excelaccesscon(filepath, "Excel")
            exlaccesscon.Open()
            exceldt = exlaccesscon.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing)
            ReDim extractdt(exceldt.Rows.Count - 1)
            For Each row As DataRow In exceldt.Rows
                extractdt(count) = Replace(Replace(row("TABLE_NAME").ToString(), "$", ""), "'", "")
                count = count + 1
            Next

            Return extractdt
        Catch ex As Exception
        Finally
            exlaccesscon.Close()
            exlaccesscon.Dispose()
            exceldt.Dispose()

        End Try

    End Function
    ''' <summary>
    ''' cols fills only the fourth GetSchema restriction (TABLE_TYPE) with "Table". That limits the
    ''' result to the database's user tables, and Item(2) is TABLE_NAME.
    ''' </summary>
    Public Function fillaccesscombo(ByVal filepath As String, Optional ByVal pwd As String = "") As Array
        Dim dt As New DataTable
        Dim count As Integer = 0
        Dim j As Integer = 0
        Dim cols(3) As String          '3 is for table here
        Dim extradata() As String
        Try
            ReDim extradata(0)

            excelaccesscon(filepath, "Access", pwd)
            exlaccesscon.Open()
            cols(3) = "Table"      '3 is for table here
            dt = exlaccesscon.GetSchema("Tables", cols)
            ' "Step count + 1" is evaluated once, when count is still 0, so the step is 1. With
            ' zero rows the loop is skipped and the final ReDim to -1 yields an empty array,
            ' unlike getsqldatabase.
            For count = 0 To dt.Rows.Count - 1 Step count + 1
                extradata(count) = dt.Rows(count).Item(2).ToString
                ReDim Preserve extradata(UBound(extradata) + 1)

            Next
            ReDim Preserve extradata(UBound(extradata) - 1)


        Catch ex As Exception
            ' Only slot 0 is overwritten, so names gathered before the failure stay in the later
            ' slots.
            extradata(0) = "Exception"

        Finally
            exlaccesscon.Close()
            exlaccesscon.Dispose()
            dt.Dispose()

        End Try

        Return extradata
    End Function
    ''' <summary>
    ''' Returns a one-table DataSet with Name and Type columns, keeping only schema rows whose
    ''' TABLE_TYPE is TABLE or VIEW. The schema is read with no restrictions, so cols is not passed.
    ''' If the schema has no rows, or an error occurs, nothing is returned and the caller receives
    ''' Nothing.
    ''' </summary>
    Public Function fillaccesscombo1(ByVal filepath As String, Optional ByVal pwd As String = "") As DataSet
        Dim dt As New DataTable
        Dim count As Integer = 0
        Dim countt As Integer = 0
        Dim cols(3) As String          '3 is for table here

        Dim extradata As New DataSet
        Try

            excelaccesscon(filepath, "Access", pwd)
            exlaccesscon.Open()
            dt = exlaccesscon.GetSchema("Tables")
            If dt.Rows.Count > 0 Then
                extradata.Tables.Add()
                extradata.Tables(0).Columns.Add("Name")
                extradata.Tables(0).Columns.Add("Type")

                For count = 0 To dt.Rows.Count - 1 Step count + 1
                    If dt.Rows(count)("TABLE_TYPE") = "TABLE" Or dt.Rows(count)("TABLE_TYPE") = "VIEW" Then
                        ' Rows.Add() appends, so countt always indexes the row just added; count
                        ' walks the schema rows including the skipped ones.
                        extradata.Tables(0).Rows.Add()
                        extradata.Tables(0).Rows(countt)("Name") = dt.Rows(count).Item(2).ToString
                        extradata.Tables(0).Rows(countt)("Type") = dt.Rows(count).Item(3).ToString

                        countt = countt + 1
                    End If
                Next

                Return extradata
            End If

        Catch ex As Exception
            ' Nothing is returned; the caller (frmaddmerge) tells the user it cannot open the file.

        Finally
            exlaccesscon.Close()
            exlaccesscon.Dispose()
            dt.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Runs the same kind of Select as DSecond, but against the external file in exlaccesscon. If
    ''' that connection is not open, it is rebuilt, with any mode other than "Excel" treated as
    ''' Access. It always closes the connection and always returns ds, which is empty after an
    ''' error.
    ''' </summary>
    Public Function gettabledata(ByVal Field As String, ByVal Table As String, Optional ByVal Condition As String = "", Optional ByVal mode As String = "", Optional ByVal pwd As String = "") As DataSet

        Dim ds As New DataSet
        Dim myadp As OleDb.OleDbDataAdapter
        Dim s As String
        Dim myrs As Object
        s = "Select " & Field & " from " & Table
        s = s & IIf(Len(Condition) = 0, "", " where " & Condition)
        Try
            If Not exlaccesscon.State = ConnectionState.Open Then
                excelaccesscon(path, IIf(mode = "Excel", "Excel", "Access"), pwd)
                exlaccesscon.Open()
            End If

            myadp = New OleDb.OleDbDataAdapter((s), exlaccesscon)
            myadp.Fill(ds)


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            exlaccesscon.Close()
        End Try
        Return ds

    End Function
    ''' <summary>
    ''' Runs a saved query by name as a stored-procedure command on the external file. It reconnects
    ''' like gettabledata and closes in Finally. On error it shows the message and returns Nothing.
    ''' </summary>
    Public Function getquerydata(ByVal qname As String, Optional ByVal mode As String = "", Optional ByVal pwd As String = "") As DataSet
        Dim cmd As New OleDb.OleDbCommand
        Dim msdp As OleDb.OleDbDataAdapter
        Dim ds As New DataSet

        Try

            If Not exlaccesscon.State = ConnectionState.Open Then
                excelaccesscon(path, IIf(mode = "Excel", "Excel", "Access"), pwd)
                exlaccesscon.Open()
            End If
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = qname
            cmd.Connection = exlaccesscon


            msdp = New OleDb.OleDbDataAdapter(cmd)

            msdp.Fill(ds)


            Return ds

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            exlaccesscon.Close()


        End Try

    End Function


    Public Function getmsoutlookdata() As Array
        ' The "Mobile Number" and "Full Name" of each Outlook contact: column 0 the number, 1 the name.
        Dim contacts(-1, 1) As String
        Dim i As Integer = 0
        Try
            Dim items As Object = CreateObject("Outlook.Application").GetNamespace("MAPI").GetDefaultFolder(10).Items
            ' Sized to the item count before the loop. If Outlook cannot be reached, contacts
            ' keeps zero rows. A failure inside the loop keeps the rows filled so far and leaves
            ' the rest Nothing.
            ReDim contacts(items.Count - 1, 1)
            For Each item As Object In items
                contacts(i, 0) = item.MobileTelephoneNumber
                contacts(i, 1) = item.FullName
                i = i + 1
            Next
        Catch ex As Exception
        End Try
        Return contacts
    End Function
    ''' <summary>
    ''' Pairs each column name with a type label taken from the CLR Type.Name, such as Double,
    ''' Int32, Decimal, DateTime or String. A column of any other type, e.g. Boolean, gets Nothing
    ''' in column 1.
    ''' </summary>
    Public Function getexcelcol(ByVal ds As DataSet) As Array
        Dim i As Integer
        Dim collist(ds.Tables(0).Columns.Count - 1, 1) As String
        For i = 0 To ds.Tables(0).Columns.Count - 1
            collist(i, 0) = ds.Tables(0).Columns.Item(i).ColumnName
            If ds.Tables(0).Columns.Item(i).DataType.Name = "Double" Or ds.Tables(0).Columns.Item(i).DataType.Name = "Integer" Or ds.Tables(0).Columns.Item(i).DataType.Name = "long" Or ds.Tables(0).Columns.Item(i).DataType.Name = "Number" Or ds.Tables(0).Columns.Item(i).DataType.Name = "Int32" Then
                collist(i, 1) = "Numeric"
            ElseIf ds.Tables(0).Columns.Item(i).DataType.Name = "Decimal" Then
                collist(i, 1) = "Currency"
            ElseIf ds.Tables(0).Columns.Item(i).DataType.Name = "DateTime" Then
                collist(i, 1) = "Date/Time"

            ElseIf ds.Tables(0).Columns.Item(i).DataType.Name = "String" Then
                collist(i, 1) = "Text"
            End If

        Next
        Return collist
    End Function

    ''' <summary>
    ''' Copies each column name into column 0 and swaps known raw names for display labels; names
    ''' without a match are kept as they are. Several raw names share one label (matamt and MATAMT,
    ''' matdt and DOM), and getrevfieldecelcol uses templateid_val to choose between them on the way
    ''' back.
    ''' </summary>
    Public Function getfieldecelcol(ByVal ds As DataSet) As Array
        Dim i As Integer
        Dim collist(ds.Tables(0).Columns.Count - 1, 1) As String
        For i = 0 To ds.Tables(0).Columns.Count - 1
            collist(i, 0) = ds.Tables(0).Columns.Item(i).ColumnName
            If collist(i, 0) = "DESIG_CD" Then
                collist(i, 0) = "Designation"
            ElseIf collist(i, 0) = "plan" Then
                collist(i, 0) = "Plan"
            ElseIf collist(i, 0) = "term" Then
                collist(i, 0) = "Term"
            ElseIf collist(i, 0) = "policy_no" Then
                collist(i, 0) = "Policy no."
            ElseIf collist(i, 0) = "name" Then
                collist(i, 0) = "Client Name"
            ElseIf collist(i, 0) = "NEXTPREM" Then
                collist(i, 0) = "F.U.P. Date"
            ElseIf collist(i, 0) = "premium" Then
                collist(i, 0) = "Premium"
            ElseIf collist(i, 0) = "payment" Then
                collist(i, 0) = "Mode"
            ElseIf collist(i, 0) = "sum" Then
                collist(i, 0) = "Sum Assured"
            ElseIf collist(i, 0) = "matdt" Then
                collist(i, 0) = "Maturity Date"
            ElseIf collist(i, 0) = "matamt" Then
                collist(i, 0) = "Maturity Amount"
            ElseIf collist(i, 0) = "MATAMT" Then
                collist(i, 0) = "Maturity Amount"
            ElseIf collist(i, 0) = "DOM" Then
                collist(i, 0) = "Maturity Date"
            ElseIf collist(i, 0) = "I_TYPE" Then
                collist(i, 0) = "Investment Type"
            ElseIf collist(i, 0) = "FDNO" Then
                collist(i, 0) = "Number"
            ElseIf collist(i, 0) = "COMPNAME" Then
                collist(i, 0) = "Company Name"
            ElseIf collist(i, 0) = "NAME" Then
                collist(i, 0) = "Agent Name"
            ElseIf collist(i, 0) = "AGENCY_CD" Then
                collist(i, 0) = "Agency Code"
            ElseIf collist(i, 0) = "REN_DT" Then
                collist(i, 0) = "Renewal Date"
            ElseIf collist(i, 0) = "duedate" Then
                collist(i, 0) = "Due Date"
            End If
        Next
        Return collist
    End Function

    ''' <summary>
    ''' Maps a display label back to its raw column name. Example: "Maturity Date" gives "DOM" when
    ''' templateid_val is 8 and "matdt" otherwise. Unlisted labels come back unchanged. "Date of
    ''' Deposit", "Late Fee" and "Valid Upto" outside their template ids leave mystr unset and
    ''' return Nothing.
    ''' </summary>
    Public Function getrevfieldecelcol(ByVal DD As String) As String
        Dim mystr As String
        If DD = "Plan" Then
            mystr = "plan"
        ElseIf DD = "Term" Then
            mystr = "term"
        ElseIf DD = "Policy no." Then
            mystr = "policy_no"
        ElseIf DD = "No. of policy" Then
            mystr = "No of Policy"
        ElseIf DD = "Client Name" Then
            If templateid_val = 8 Then
                mystr = "NAME"
            Else

                mystr = "name"
            End If

        ElseIf DD = "F.U.P. Date" Then
            mystr = "NEXTPREM"
        ElseIf DD = "Premium" Then
            mystr = "premium"
        ElseIf DD = "Total Premium" Then
            mystr = "premiumm"
        ElseIf DD = "GroupSum" Then
            mystr = "summ"
        ElseIf DD = "Mode" Then
            mystr = "payment"
        ElseIf DD = "Sum Assured" Then
            mystr = "sum"
        ElseIf DD = "Investment Type" Then
            mystr = "I_TYPE"
        ElseIf DD = "Number" Then
            mystr = "FDNO"
        ElseIf DD = "Company Name" Then
            mystr = "COMPNAME"
        ElseIf DD = "Maturity Amount" Then

            If templateid_val = 8 Then
                mystr = "MATAMT"
            Else

                mystr = "matamt"
            End If
        ElseIf DD = "Maturity Date" Then
            If templateid_val = 8 Then
                mystr = "DOM"
            Else

                mystr = "matdt"
            End If


        ElseIf DD = "Agent Name" Then
            mystr = "NAME"
        ElseIf DD = "Agency Code" Then
            mystr = "AGENCY_CD"
        ElseIf DD = "Renewal Date" Then
            mystr = "REN_DT"
        ElseIf DD = "Due Date" Then
            mystr = "duedate"
        ElseIf DD = "Date of Deposit" Then

            If templateid_val = 34 Then
                mystr = "DTOFPAY"

            End If

        ElseIf DD = "Late Fee" Then

            If templateid_val = 2 Or templateid_val = 5 Or templateid_val = 36 Or templateid_val = 37 Then
                mystr = "LateFee"
            End If
        ElseIf DD = "Valid Upto" Then

            If templateid_val = 2 Or templateid_val = 5 Or templateid_val = 36 Or templateid_val = 37 Then
                mystr = "ValidUpto"
            End If


        Else
            mystr = DD
        End If
        Return mystr
    End Function

    ''' <summary>
    ''' Parameterized read-only property that hands back cstring untouched; both connection strings
    ''' pass through it.
    ''' </summary>
    Public ReadOnly Property get_cnstr(ByVal cstring As String) As String
        Get
            Return cstring
        End Get
    End Property
    ''' <summary>
    ''' Strips spaces, dashes and a leading +91, 91 or 0 from a number, leaving the 10-digit mobile
    ''' number when there is one.
    ''' </summary>
    Public Function SuggestMobile(ByVal mobile As String) As String
        ' Example: "+91 98765-43210" loses spaces and dashes to become "+919876543210", then the
        ' "+91" is cut, leaving "9876543210". "919876543210" (12 chars) drops "91", and
        ' "09876543210" (11 chars) drops "0". A Nothing input becomes "" through the
        ' concatenation.
        Dim m As String = (mobile & "").Replace(" ", "").Replace("-", "").Trim()
        If m.StartsWith("+91") Then m = m.Substring(3)
        If m.Length = 12 And m.StartsWith("91") Then m = m.Substring(2)
        If m.Length = 11 And m.StartsWith("0") Then m = m.Substring(1)
        Return m
    End Function
    ''' <summary>A mobile number is 10 digits.</summary>
    Public Function ValidateMobile(ByVal mobile As String) As Boolean
        ' Nothing becomes "" through the concatenation and fails; letters, spaces or a prefix also
        ' fail the pattern.
        Return Len(mobile) = 10 And System.Text.RegularExpressions.Regex.IsMatch(mobile & "", "^[0-9]{10}$")
    End Function
    Public Function URLEncode(ByVal text As String) As String
        ' Spaces are encoded as "+" and other reserved characters as %XX; sendmessagenet applies
        ' this to the sender id and message text.
        Return System.Web.HttpUtility.UrlEncode(text)
    End Function
    ''' <summary>The next free MESSAGEID of the message library.</summary>
    Public Function getmsgid() As String
        ' If MESSAGELIB holds 41 as its highest id, the result is "42". For an empty table, Max
        ' yields a null, the concatenation gives "", Val gives 0, and the first id is "1".
        Return (Val(DFirst("Max(MESSAGEID)", "MESSAGELIB") & "") + 1).ToString
    End Function
    ''' <summary>The built-in reminders live in CUSTOMTEMPLATE, the user's own templates in TEMPLATE.</summary>
    Public Function gettablename(ByVal templateid As String) As String
        Try
            ' Val turns a non-numeric id into 0, so the count is 0 and the answer is TEMPLATE.
            ' There is no Catch: a query error reaches the caller, but Finally still closes
            ' Connection.
            Return IIf(CInt(paramcommand("select count(*) from CUSTOMTEMPLATE where TemplateID=?", Val(templateid)).ExecuteScalar()) > 0, "CUSTOMTEMPLATE", "TEMPLATE")
        Finally
            Connection.Close()
        End Try
    End Function
    ''' <summary>The messages of a category, in the order of their MESSAGEID.</summary>
    Public Function fillmessage(ByVal ds As DataSet, ByVal catid As String) As DataSet
        ' Val keeps the filter valid for any catid ("3x" becomes 3, "" becomes 0). The view copies
        ' the matching rows into a new table, so ds is not changed.
        Dim result As New DataSet
        Dim view As New DataView(ds.Tables(0))
        view.RowFilter = "CATEGORYID=" & Val(catid)
        view.Sort = "MESSAGEID"
        result.Tables.Add(view.ToTable())
        Return result
    End Function
    Public Function saveappointment(ByVal apdate As Date, ByVal aptime As String, ByVal alert As String, ByVal alertesms As String, ByVal alertdate As Date, ByVal alerttime As String, ByVal name As String, ByVal mobile As String, ByVal aptype As String, ByVal details As String, ByVal executed As String) As Boolean
        Try
            ' OleDb binds the ? markers by position, so the values must follow the column order of
            ' the insert. Any failure returns False, and Connection is closed either way.
            paramcommand("insert into APPOINT (AP_DATE,AP_TIME,ALERT,ALERTeSMS,ALERT_DATE,ALERT_TIME,NAME,Mobile,AP_TYPE,DETAILS,Executed) values(?,?,?,?,?,?,?,?,?,?,?)", apdate, aptime, alert, alertesms, alertdate, alerttime, name, mobile, aptype, details, executed).ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        Finally
            Connection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Sends each row (0 mobile, 1 message, 2 the row's id, which is the grid row's last cell)
    ''' through the gateway, logs it in MESSAGEVIANET and writes Sent or Failed into the Result column
    ''' (Column6) of the grid's GATEWAY row.
    ''' </summary>
    Public Sub sendmessagenet(ByVal rows(,) As String, ByVal grid As DataGridView)
        Dim reply As String
        ' UBound(rows) is the last index of the first dimension, so each row of the array is sent
        ' once.
        For j As Integer = 0 To UBound(rows)
            ' One web call per message, built as "Name.value" pairs separated by commas and
            ' stamped with the current date and time. Only the sender id and text are URL-encoded;
            ' the mobile number goes in as given.
            Dim cmdtext As String = "ALBEZO RT.SendMessengerSMS,UserCode." & msgsendusercode & ",SenderId." & URLEncode(msgsenduserid) & ",MobileNo." & rows(j, 0) & ",MessageText." & URLEncode(rows(j, 1)) & ",Type.N,Schedule.1,Date." & Format(Now, "yyyy-MM-dd") & ",Time." & Format(Now, "HH:mm:ss")
            reply = RunWebFunction(cmdtext, False).Trim
            ' Only the exact trimmed reply "01-True" counts as Sent. Any other reply becomes the
            ' failure reason, and an empty reply becomes "Unknown Error".
            Dim status As String = IIf(reply = "01-True", "Sent", "Failed")
            logmessage("MESSAGEVIANET", rows(j, 0), rows(j, 1), "GATEWAY", status, IIf(status = "Sent", "", IIf(reply = "", "Unknown Error", reply)))
            markrow(grid, rows(j, 2), "GATEWAY", status)
        Next
    End Sub
    ''' <summary>
    ''' Sends each row through the handset on comport with the SMS component (multipart or flash,
    ''' with a delivery report as set up), logs it in MESSAGEGSM with its own result and marks the
    ''' grid row as sendmessagenet does. A component that is not activated sends nothing, and every
    ''' row is logged failed with the component's error.
    ''' </summary>
    Public Sub sendmessagehd(ByVal rows(,) As String, ByVal grid As DataGridView, ByVal comport As String, ByVal multipart As Boolean, ByVal delivery As Boolean, ByVal flash As Boolean)
        ' The component is created and activated once per call. activated is read before the loop,
        ' so an activation error skips every Send while LastError stays nonzero.
        Dim mgsm As ASmsCtrl.GsmOut = New ASmsCtrl.GsmOutClass
        mgsm.Activate("YOUR-ASMSCTRL-LICENSE-KEY")
        Dim activated As Boolean = mgsm.LastError = 0
        For j As Integer = 0 To UBound(rows)
            If activated Then mgsm.Send(comport, rows(j, 0), rows(j, 1), multipart, delivery, flash)
            ' LastError after each Send decides that row's status. A failure reason reads like
            ' "Error 5 on COM3".
            Dim status As String = IIf(mgsm.LastError = 0, "Sent", "Failed")
            logmessage("MESSAGEGSM", rows(j, 0), rows(j, 1), "HANDSET", status, IIf(status = "Sent", "", "Error " & mgsm.LastError & " on " & comport))
            markrow(grid, rows(j, 2), "HANDSET", status)
        Next
    End Sub
    Private Sub logmessage(ByVal table As String, ByVal mobile As String, ByVal msg As String, ByVal mode As String, ByVal status As String, ByVal reason As String)
        ' MSGNO is the table's highest number plus one, taken through DFirst just before the
        ' insert. Each log table therefore numbers its rows separately, which is why markrow also
        ' matches on mode. There is no Catch, so a logging error ends the sending loop in the
        ' caller.
        Dim msgno As Integer = Val(DFirst("Max(MSGNO)", table) & "") + 1
        Try
            paramcommand("insert into " & table & " (MSGDATE,MOBILE,MESSAGE,MSGLEN,MODE,MSGSTATUS,MSGNO,REASONIFFAILED) values(?,?,?,?,?,?,?,?)", Now, mobile, msg, Len(msg), mode, status, msgno, reason).ExecuteNonQuery()
        Finally
            Connection.Close()
        End Try
    End Sub
    ''' <summary>A command on Connection, opened, with its ? parameters bound to values in order.</summary>
    Private Function paramcommand(ByVal sql As String, ByVal ParamArray values() As Object) As OleDb.OleDbCommand
        ' The parameter names p0, p1, … are only labels; OleDb binds them by position. The command
        ' comes back with Connection open, and every caller in this class closes it in its own
        ' Finally block.
        Dim cmd As New OleDb.OleDbCommand(sql, Connection)
        For Each v As Object In values
            cmd.Parameters.AddWithValue("p" & cmd.Parameters.Count, v)
        Next
        If Connection.State = ConnectionState.Closed Then Connection.Open()
        Return cmd
    End Function
    ''' <summary>
    ''' Writes status into the Result column (Column6) of the grid row whose last cell holds id. The
    ''' usage log numbers its gateway and handset rows apart, so where a row shows its mode
    ''' (Column5) that mode must match too.
    ''' </summary>
    Private Sub markrow(ByVal grid As DataGridView, ByVal id As String, ByVal mode As String, ByVal status As String)
        For Each row As DataGridViewRow In grid.Rows
            ' A missing mode cell reads as "". Every row whose last cell equals id is updated, not
            ' just the first. The row must either show the same mode or show neither GATEWAY nor
            ' HANDSET; e.g. a HANDSET row with id 7 is untouched by a gateway send to id 7.
            Dim rowmode As String = row.Cells("Column5").Value & ""
            If row.Cells(row.Cells.Count - 1).Value & "" = id & "" And (rowmode = mode Or (rowmode <> "GATEWAY" And rowmode <> "HANDSET")) Then row.Cells("Column6").Value = status
        Next
    End Sub
End Class
End Namespace
