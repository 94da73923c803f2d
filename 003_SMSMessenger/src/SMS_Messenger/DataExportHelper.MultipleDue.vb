' Builds a schedule of premium due dates for each matching policy and stores it in the multipledue
' table. fillmultipleduereport reads policies, clears multipledue through multipleduedelete, and
' loads the now-empty table to get its columns. It then adds one row per period and passes the
' rows to multipledueinsert. Both helpers share exlaccesscon and open it only when it is closed.
Namespace SMS_Messenger
Partial Public Class DataExportHelper
    ''' <summary>
    ''' cond filters the policies read, val2 is the cutoff date parsed with CDate, and mode and pwd
    ''' choose and unlock the Excel or Access source.
    ''' </summary>
    Sub fillmultipleduereport(ByVal val2 As String, ByVal mode As String, ByVal pwd As String, ByVal cond As String)
        Dim duedt As Date
        Dim policy_no1 As String = ""
        Dim paymentmode As String = ""
        Dim x As Integer
        Dim y As Integer = 0
        Dim ds_1 As DataSet = New DataSet
        Dim ds_2 As DataSet = New DataSet
        Try
            ds_1 = gettabledata("policy_no,payment,nextprem,premenddt", "policies", cond, mode, pwd)
            ' The delete must run before multipledue is loaded. That leaves ds_2 empty, so row
            ' index y, starting at 0, always addresses the row just added.
            multipleduedelete(mode, pwd)
            ds_2 = gettabledata("*", "multipledue", "", mode, pwd)
            If ds_1.Tables(0).Rows.Count <> 0 Then
                For x = 0 To ds_1.Tables(0).Rows.Count - 1
                    If Not IsDBNull(ds_1.Tables(0).Rows(x).Item("nextprem")) Then
                        If ds_1.Tables(0).Rows(x).Item("Payment") = "Y" Then
                            ' Stepping back one period lets the loop's first row land on nextprem
                            ' itself.
                            duedt = DateAdd("m", -12, ds_1.Tables(0).Rows(x).Item("nextprem"))
                        ElseIf ds_1.Tables(0).Rows(x).Item("Payment") = "H" Then
                            duedt = DateAdd("m", -6, ds_1.Tables(0).Rows(x).Item("nextprem"))
                        ElseIf ds_1.Tables(0).Rows(x).Item("Payment") = "Q" Then
                            duedt = DateAdd("m", -3, ds_1.Tables(0).Rows(x).Item("nextprem"))
                        ElseIf ds_1.Tables(0).Rows(x).Item("Payment") = "M" Or ds_1.Tables(0).Rows(x).Item("Payment") = "P" Then
                            duedt = DateAdd("m", -1, ds_1.Tables(0).Rows(x).Item("nextprem"))
                        Else
                            ' A mode with no known period gives no due dates.
                            Continue For
                        End If
                        ' Each pass adds the date one period after duedt, so the last row may fall
                        ' one period past val2. For example, a quarterly policy with nextprem in
                        ' March and val2 in August starts duedt in December and gets rows for
                        ' March, June and September.
                        While duedt <= CDate(val2)
                            ' Reaching or passing PremEndDt stops the series early; a policy without one runs to val2.
                            If Not IsDBNull(ds_1.Tables(0).Rows(x).Item("PremEndDt")) AndAlso duedt >= ds_1.Tables(0).Rows(x).Item("PremEndDt") Then Exit While
                            ds_2.Tables(0).Rows.Add()
                            ds_2.Tables(0).Rows(y).Item("policy_no") = ds_1.Tables(0).Rows(x).Item("policy_no")
                            If ds_1.Tables(0).Rows(x).Item("Payment") = "Y" Then
                                ds_2.Tables(0).Rows(y).Item("DueDate") = DateAdd("m", 12, duedt)
                            ElseIf ds_1.Tables(0).Rows(x).Item("Payment") = "H" Then
                                ds_2.Tables(0).Rows(y).Item("DueDate") = DateAdd("m", 6, duedt)
                            ElseIf ds_1.Tables(0).Rows(x).Item("Payment") = "Q" Then
                                ds_2.Tables(0).Rows(y).Item("DueDate") = DateAdd("m", 3, duedt)
                            ElseIf ds_1.Tables(0).Rows(x).Item("Payment") = "M" Or ds_1.Tables(0).Rows(x).Item("Payment") = "P" Then
                                ds_2.Tables(0).Rows(y).Item("DueDate") = DateAdd("m", 1, duedt)
                            End If
                            ' The stored date becomes the base for the next period, which chains
                            ' the series forward.
                            duedt = ds_2.Tables(0).Rows(y).Item("DueDate")
                            y = y + 1
                        End While
                    End If
                Next
            End If
            ' Every generated row is written at once, after all policies are processed.
            multipledueinsert(ds_2, mode, pwd)
        Catch ex As Exception
            Throw
        Finally
            ds_1.Dispose()
            ds_2.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts each row of ds_2 into multipledue with one reused command, opening the shared
    ''' connection first if it is closed.
    ''' </summary>
    Function multipledueinsert(ByVal ds_2 As DataSet, ByVal mode As String, ByVal pwd As String)
        Dim x As Integer
        Dim bulkinsert As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Try
            If exlaccesscon.State = ConnectionState.Closed Then
                excelaccesscon(path, IIf(mode = "Excel", "Excel", "Access"), pwd)
                exlaccesscon.Open()
            End If
            For x = 0 To ds_2.Tables(0).Rows.Count - 1
                bulkinsert.CommandText = "Insert into multipledue values(?,?)"
                ' Clearing the parameters keeps only this row's two values. They are positional,
                ' so their order must match the table's column order.
                bulkinsert.Parameters.Clear()
                bulkinsert.Parameters.AddWithValue("?", ds_2.Tables(0).Rows(x).Item("policy_no"))
                bulkinsert.Parameters.AddWithValue("?", ds_2.Tables(0).Rows(x).Item("DueDate"))
                bulkinsert.Connection = exlaccesscon
                bulkinsert.ExecuteNonQuery()
            Next
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Empties multipledue so the next fill starts from no rows.
    ''' </summary>
    Function multipleduedelete(ByVal mode As String, ByVal pwd As String)
        Dim bulkdelete As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Try
            If exlaccesscon.State = ConnectionState.Closed Then
                excelaccesscon(path, IIf(mode = "Excel", "Excel", "Access"), pwd)
                exlaccesscon.Open()
            End If
            bulkdelete.CommandText = "delete from multipledue"
            bulkdelete.Connection = exlaccesscon
            bulkdelete.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class
End Namespace
