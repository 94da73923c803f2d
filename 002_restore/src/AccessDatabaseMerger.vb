Imports System.Data.OleDb
''' <summary>
''' Restores a backup Access file into a live one. The backup is read through backupcon and the
''' live file is written through livecon; getdata closes both when it ends.
''' </summary>
Public Class AccessDatabaseMerger

    Dim backupcon As New OleDbConnection()
    Dim livecon As New OleDbConnection()
    Dim extn As String = ""
    Private ReadOnly Property cnstr(ByVal cstring As String) As String
        Get
            Return cstring
        End Get
    End Property
    ''' <summary>
    ''' Picks the ACE provider for .accdb or .xlsx files and Jet for any other extension.
    ''' </summary>
    Private Function excelaccesscon(ByVal filepath As String, ByVal mode As String, Optional ByVal pwd As String = "") As String
        Dim providerstr As String = ""
        Dim connstr As String
        Try
            extn = System.IO.Path.GetExtension(filepath)
            If mode = "Access" Then
                If extn = ".accdb" Then
                    providerstr = "Provider=Microsoft.ACE.OLEDB.12.0;"
                Else
                    providerstr = "Provider=Microsoft.Jet.OLEDB.4.0;"
                End If
            ElseIf mode = "Excel" Then
                If extn = ".xlsx" Then
                    providerstr = "Provider=Microsoft.ACE.OLEDB.12.0;"
                Else
                    providerstr = "Provider=Microsoft.Jet.OLEDB.4.0;"
                End If
            End If

            connstr = providerstr & "Data Source=" & filepath & ";"
            If mode = "Excel" Then
                connstr = connstr & "Extended Properties=" & IIf(extn = ".xlsx", "Excel 12.0;", "Excel 8.0;") & ""
            ElseIf mode = "Access" Then
                connstr = connstr & "Persist Security Info=True;Jet OLEDB:Database Password=" & pwd & ""
            End If
            ' cnstr returns its argument unchanged.
            Return cnstr(connstr)
        Catch ex As Exception

        End Try
    End Function

    Public Function getdata(ByVal backupdbpath As String, ByVal destdbpath As String, ByVal pwd As String) As String
        Dim tablename As String = ""
        Dim backuptables() As String
        Dim livetables() As String
        Dim msg As String
        Dim backupdt As New DataTable
        Try
            If FileIO.FileSystem.FileExists(backupdbpath) Then
                If FileIO.FileSystem.FileExists(destdbpath) Then
                    backuptables = listbackuptables(backupdbpath, pwd)
                    livetables = listlivetables(destdbpath, pwd)
                    For i = 0 To UBound(backuptables, 1)
                        tablename = ""
                        For j = 0 To UBound(livetables, 1)
                            ' Table names must match exactly, including case.
                            If backuptables(i) = livetables(j) Then
                                tablename = backuptables(i)
                                Exit For
                            End If
                        Next
                        ' A table the live file lacks is skipped; these two tables are never overwritten.
                        If tablename <> "" And tablename <> "CUSTOMMESSAGE" And tablename <> "CUSTOMTEMPLATE" Then
                            backupdt = fillaccessdata(tablename)
                            updatedb(tablename, backupdt)
                        End If

                    Next
                    msg = "Success"
                Else
                    msg = "File not found !"
                End If
            Else
                msg = "File not found !"
            End If
        Catch ex As Exception
            msg = ex.Message
        Finally
            backupcon.Close()
            livecon.Close()
        End Try
        Return msg
    End Function
    Private Function listbackuptables(ByVal filepath As String, Optional ByVal pwd As String = "") As Array
        Dim t As Integer = 0
        Dim dt As New DataTable()
        Dim restrictions(3) As String
        Dim str() As String

        Try

            ' The array always holds one spare slot, which is trimmed at the end. For example, 3
            ' tables grow it to 4 slots, then cut it to 3. With no tables the result is an empty
            ' array.
            ReDim str(0)
            backupcon = New OleDbConnection(excelaccesscon(filepath, "Access", pwd))
            backupcon.Open()
            ' The fourth restriction is TABLE_TYPE, so only user tables are listed, not views or
            ' system tables. Column 2 of each row is TABLE_NAME.
            restrictions(3) = "Table"
            dt = backupcon.GetSchema("Tables", restrictions)
            For i = 0 To dt.Rows.Count - 1
                str(t) = dt.Rows(i)(2).ToString
                ReDim Preserve str(UBound(str) + 1)
                t = t + 1
            Next
            ReDim Preserve str(UBound(str) - 1)
        Catch ex As Exception
            ' A file that cannot be opened or listed fails getdata with its error.
            Throw
        Finally
            dt.Dispose()

        End Try
        Return str


    End Function
    Private Function fillaccessdata(ByVal tbname As String) As DataTable
        Dim dt As New DataTable
        Try
            ' This reuses the backup connection opened by listbackuptables.
            dt = DSecond(backupcon, "*", tbname, "")
            Return dt
        Catch ex As Exception
            Throw
        End Try

    End Function
    Private Function listlivetables(ByVal filepath As String, Optional ByVal pwd As String = "") As Array
        Dim t As Integer = 0
        Dim dt As New DataTable()
        Dim restrictions(3) As String
        Dim str() As String
        Try
            ReDim str(0)
            livecon = New OleDbConnection(excelaccesscon(filepath, "Access", pwd))
            livecon.Open()
            restrictions(3) = "Table"
            dt = livecon.GetSchema("Tables", restrictions)
            For i = 0 To dt.Rows.Count - 1
                str(t) = dt.Rows(i)(2).ToString
                ReDim Preserve str(UBound(str) + 1)
                t = t + 1
            Next
            ReDim Preserve str(UBound(str) - 1)
        Catch ex As Exception
            Throw
        Finally
            dt.Dispose()
        End Try
        Return str
    End Function
    Private Function DSecond(ByRef con1 As OleDbConnection, ByVal Field As String, ByVal Table As String, Optional ByVal Condition As String = "") As DataTable
        Dim dstemp As New DataTable
        ' Brackets let table names contain spaces.
        Dim SqlStr As String = "Select " & Field & " from [" & Table & "]"
        SqlStr = SqlStr & IIf(Len(Condition) = 0, "", " where " & Condition)
        Try
            If (con1.State = ConnectionState.Closed) Then con1.Open()
            Dim da As New OleDbDataAdapter(SqlStr, con1)
            da.Fill(dstemp)
            Return dstemp
        Catch ex As Exception
            Throw
        End Try
    End Function
    Private Function clearlist(ByVal table As String, Optional ByVal condition As String = "", Optional ByVal trans As Common.DbTransaction = Nothing) As Boolean
        Dim cmd As New OleDbCommand()
        Try
            If (livecon.State = ConnectionState.Closed) Then livecon.Open()
            Dim sqlout As String = "delete from [" & table & "]"
            sqlout = sqlout & IIf(Len(condition) = 0, "", " where " & condition)
            cmd.CommandText = sqlout
            cmd.Connection = livecon
            cmd.Transaction = trans
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        Finally
            cmd.Dispose()
        End Try
    End Function
    Private Sub updatedb(ByVal table As String, ByRef backupdt As DataTable)
        Dim dt As New DataTable
        Dim sql As String = "select * from [" & table & "]"
        Dim backupcols() As String
        Dim rowsadded As Boolean
        Dim trans As Common.DbTransaction = Nothing
        Try
            ReDim backupcols(backupdt.Columns.Count - 1)
            For k As Integer = 0 To backupdt.Columns.Count - 1
                backupcols(k) = backupdt.Columns(k).ColumnName
            Next
            ' The live table is emptied before it is read, so dt comes back with its schema and no
            ' rows. Every row added below is therefore new and gets inserted. The delete and the
            ' inserts share one transaction, so a failed insert leaves the live rows as they were.
            trans = livecon.BeginTransaction()
            clearlist(table, "", trans)
            Dim da As New OleDbDataAdapter(sql, livecon)
            da.SelectCommand.Transaction = trans
            da.Fill(dt)
            ' The builder derives the insert command that da.Update needs from the select * query.
            Dim cb As New OleDb.OleDbCommandBuilder(da)

            For i = 0 To UBound(backupcols, 1)
                For j = 0 To dt.Columns.Count - 1
                    If backupcols(i) = dt.Columns(j).ColumnName Then
                        ' Rows are added only once, at the first shared column, with one blank row
                        ' per backup row. For example, 5 backup rows give 5 live rows.
                        If rowsadded = False Then
                            For k = 0 To backupdt.Rows.Count - 1
                                dt.Rows.Add()
                            Next
                            rowsadded = True
                        End If

                        For k = 0 To dt.Rows.Count - 1
                            ' Values are read from the backup by column name and written to the
                            ' live table by position j. Live columns with no backup counterpart
                            ' stay DBNull.
                            dt.Rows(k)(j) = backupdt.Rows(k)(backupcols(i))
                        Next
                    End If
                Next
            Next
            da.Update(dt)
            trans.Commit()
            rowsadded = False
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            Throw
        End Try
    End Sub
End Class
