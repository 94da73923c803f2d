Imports System.Net.Mail
Imports System.IO
Imports System.Data.SqlClient
Namespace SMS_Messenger
Partial Public Class DataExportHelper

    Function getcsvcolname(ByVal Input As String, ByVal seperator As String)
        Dim filestream As StreamReader
        Dim strds As String
        Dim strdata(,) As String
        Try
            Dim strArray() As String
            filestream = New System.IO.StreamReader(Input)
            strds = filestream.ReadToEnd
            strds = strds.Replace(vbCrLf, vbLf)
            strArray = strds.Split(vbLf)
            filestream.Close()
            Dim colarr As String()
            colarr = strArray(0).Split(seperator)
            Dim t As Integer
            Dim numcheck As Integer

            If colarr.Length > 0 Then
                ReDim strdata(colarr.Length - 1, 1)
                For t = 0 To strArray.Length - 1
                    Dim sarray As String()
                    sarray = strArray(t).Split(seperator)
                    For numcheck = 0 To Math.Min(sarray.Length, colarr.Length) - 1
                        strdata(numcheck, 0) = colarr(numcheck)
                        ' The header names the columns; a type holds only while every data row agrees
                        ' with it, and an empty field (or line) tells nothing.
                        If t = 0 Or sarray(numcheck) = "" Then
                        ElseIf IsNumeric(sarray(numcheck)) And (strdata(numcheck, 1) Is Nothing Or strdata(numcheck, 1) = "Numeric") Then
                            strdata(numcheck, 1) = "Numeric"
                        ElseIf IsDate(sarray(numcheck)) And (strdata(numcheck, 1) Is Nothing Or strdata(numcheck, 1) = "Date/Time") Then
                            strdata(numcheck, 1) = "Date/Time"
                        Else
                            strdata(numcheck, 1) = "Text"
                        End If
                    Next
                Next
            Else
                ReDim strdata(0, 0)
            End If
            getcsvcolname = strdata
        Catch ex As Exception
            ReDim strdata(0, 0)
            MsgBox(ex.Message)
        End Try
    End Function
    Function GetCsvData(ByVal Input As String, ByVal seperator As String)
        Dim filestream As StreamReader
        Dim strall, linerow As String
        strall = ""
        Dim strArray() As String
        linerow = ""
        Dim strDs() As String
        Dim strdata(,) As String
        Dim t As Integer
        Dim j As Integer
        Dim numField As Integer
        Dim nameFieldIndex As Integer

        Dim allcolname() As String
        Dim i As Integer = 0
        Try
            allcolname = colname.Split(",")
            filestream = New System.IO.StreamReader(Input)
            strall = filestream.ReadToEnd
            strall = strall.Replace(vbCrLf, vbLf)
            strArray = strall.Split(vbLf)
            filestream.Close()
            linerow = strArray(0)

            strDs = linerow.Split(seperator)
            For j = 0 To strDs.Length - 1
                If strDs(j) = allcolname(0) Then
                    numField = j
                    Exit For
                End If
            Next
            For j = 0 To strDs.Length - 1
                If Not (namefield = "") Then
                    If strDs(j) = allcolname(1) Then
                        nameFieldIndex = j
                        Exit For
                    End If
                End If

            Next

            ReDim strdata(strArray.Length - 1, 1)
            For t = 1 To UBound(strArray, 1)
                linerow = strArray(t)

                strDs = linerow.Split(seperator)

                If strDs.Length > numField Then
                    If Not (strDs(numField).Equals("")) Then
                        strdata(i, 0) = IIf(strDs(numField).Equals(""), "", strDs(numField))
                        If strDs.Length > nameFieldIndex And Not (namefield = "") Then
                            strdata(i, 1) = IIf(strDs(nameFieldIndex).Equals(""), "", strDs(nameFieldIndex))
                        End If

                        i = (i + 1)
                    End If
                End If


            Next t
            GetCsvData = strdata

        Catch exception As System.Exception
            MsgBox(exception.Message)
        End Try
    End Function
    Function getspecificcoldata(ByVal ds As DataSet, ByVal colname As String)
        Dim numfieldIndex, nameindex As Integer
        Dim allcolname = colname.Split(",")


        If ds.Tables(0).Rows.Count > 0 Then
            For l As Integer = 0 To ds.Tables(0).Columns.Count - 1
                If ds.Tables(0).Columns(l).ColumnName = allcolname(0) Then
                    numfieldIndex = l
                    Exit For
                End If
            Next
        End If

        If Not (namefield = "") Then
            If ds.Tables(0).Rows.Count > 0 Then
                For l As Integer = 0 To ds.Tables(0).Columns.Count - 1
                    If ds.Tables(0).Columns(l).ColumnName = allcolname(1) Then
                        nameindex = l
                        Exit For
                    End If
                Next
            End If
        End If
        Dim strf(,) As String
        ReDim strf(ds.Tables(0).Rows.Count - 1, 1)
        Dim i As Integer = 0
        For k As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If Not (IsDBNull(ds.Tables(0).Rows(k).Item(numfieldIndex)) Or (ds.Tables(0).Rows(k).Item(numfieldIndex).Equals(""))) Then

                strf(i, 0) = IIf(IsDBNull(ds.Tables(0).Rows(k).Item(numfieldIndex)), "", ds.Tables(0).Rows(k).Item(numfieldIndex))

                If Not (namefield = "") Then
                    strf(i, 1) = IIf(IsDBNull(ds.Tables(0).Rows(k).Item(nameindex)), "", ds.Tables(0).Rows(k).Item(nameindex))
                End If

                i = (i + 1)
            End If
        Next
        getspecificcoldata = strf
    End Function
    Function getspecificcoldatamerge(ByVal ds As DataSet, ByVal colname As String)
        Dim numfieldIndex, nameindex As Integer
        Dim allcolname = colname.Split(",")


        If ds.Tables(0).Rows.Count > 0 Then
            For l As Integer = 0 To ds.Tables(0).Columns.Count - 1
                If ds.Tables(0).Columns(l).ColumnName.ToUpper = allcolname(0).ToUpper Then
                    numfieldIndex = l
                    Exit For
                End If
            Next
        End If


        Dim strf() As String
        ReDim strf(0)
        Dim i As Integer = 0
        For k As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If Not (IsDBNull(ds.Tables(0).Rows(k).Item(numfieldIndex)) Or (ds.Tables(0).Rows(k).Item(numfieldIndex).Equals(""))) Then
                If InStr(ds.Tables(0).Rows(k).Item(numfieldIndex), ",", CompareMethod.Text) Then
                    ds.Tables(0).Rows(k).Item(numfieldIndex) = ds.Tables(0).Rows(k).Item(numfieldIndex).ToString.Substring(0, ds.Tables(0).Rows(k).Item(numfieldIndex).ToString.IndexOf(","))
                End If
                strf(i) = IIf(IsDBNull(ds.Tables(0).Rows(k).Item(numfieldIndex)), "", ds.Tables(0).Rows(k).Item(numfieldIndex))
                i = (i + 1)
                ReDim Preserve strf(i)

            End If
        Next
        ReDim Preserve strf(UBound(strf) - 1)
        getspecificcoldatamerge = strf
    End Function
    Function getsqlcolname(ByVal server As String, ByVal uid As String, ByVal pwd As String, ByVal dbname As String, ByVal table As String)
        Dim strquery As String = "SELECT column_name 'Column Name', data_type 'Data Type' FROM information_schema.columns WHERE table_name = @table"
        Dim dacolname As New SqlDataAdapter
        Dim dscolname As New DataSet
        Dim strdata(,) As String
        Try
            sqlcon = New SqlConnection(sqlservercon(server, uid, pwd, dbname))
            If sqlcon.State = ConnectionState.Closed Then
                sqlcon.Open()
            End If
            dacolname.SelectCommand = New SqlCommand(strquery, sqlcon)
            dacolname.SelectCommand.Parameters.AddWithValue("@table", table)
            dacolname.SelectCommand.ExecuteNonQuery()
            dacolname.Fill(dscolname)
            Dim index As Integer
            If dscolname.Tables(0).Rows.Count > 0 Then
                ReDim Preserve strdata(dscolname.Tables(0).Rows.Count - 1, 1)
                For index = 0 To dscolname.Tables(0).Rows.Count - 1
                    strdata(index, 0) = dscolname.Tables(0).Rows(index).Item(0)
                    strdata(index, 1) = dscolname.Tables(0).Rows(index).Item(1)
                Next
            End If
            getsqlcolname = strdata
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            sqlcon.Close()
            dscolname.Dispose()
        End Try

    End Function
    Function getsqldata(ByVal Field As String, ByVal Table As String, Optional ByVal condition As String = "")
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Try
            Dim s As String = "Select " & Field & " from " & Table
            s = s & IIf(Len(condition) = 0, "", " where " & condition)
            If sqlcon.State = ConnectionState.Closed Then
                sqlcon = New SqlConnection(sqlconstring)
                sqlcon.Open()
            End If

            da.SelectCommand = New SqlCommand(s, sqlcon)
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                Dim index As Integer
                Dim strdata(,) As String
                ReDim strdata(ds.Tables(0).Rows.Count - 1, 1)
                For index = 0 To ds.Tables(0).Rows.Count - 1
                    strdata(index, 0) = IIf(IsDBNull(ds.Tables(0).Rows(index).Item(0)), "", ds.Tables(0).Rows(index).Item(0))
                    If Not (namefield = "") Then
                        strdata(index, 1) = IIf(IsDBNull(ds.Tables(0).Rows(index).Item(1)), "", ds.Tables(0).Rows(index).Item(1))
                    End If
                Next
                getsqldata = strdata
            End If

        Catch exception As System.Exception
            MsgBox(exception.Message)
        Finally
            sqlcon.Close()
            ds.Dispose()
            da.Dispose()
        End Try
    End Function
    Sub getprevious1(ByVal obj)
        Dim indexobj = frmmain.pnp3.Controls.IndexOf(obj)
        If obj.name = "frmimportnext" Then
            indexobj = 1
            frmmain.pnp3.Controls(indexobj).Visible = False
            frmmain.pnp3.Controls(indexobj - 1).Visible = True
        ElseIf obj.name = "frmimportname" Then
            indexobj = 2
            frmmain.pnp3.Controls(indexobj).Visible = False
            frmmain.pnp3.Controls(indexobj - 1).Visible = True
        ElseIf obj.name = "frmimportnum" Then
            indexobj = 3
            frmmain.pnp3.Controls(indexobj).Visible = False
            frmmain.pnp3.Controls(indexobj - 1).Visible = True
        End If
    End Sub
    Sub getprevious(ByVal obj)
        Try
            Dim indexobj = frmmain.pnp3.Controls.IndexOf(obj)
            frmmain.pnp3.Controls(indexobj).Visible = False
            frmmain.pnp3.Controls(indexobj - 1).Visible = True
        Catch ex As Exception

        End Try
    End Sub
    Sub getprevious(ByVal hide, ByVal show)
        Try
            For Each ctrl As Control In frmmain.pnp3.Controls
                If Not ctrl.Name = show.name Then
                    ctrl.Visible = False
                Else
                    ctrl.Visible = True
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Sub shownextform(ByVal hide, ByVal show)
        Try
            Dim indexobj = frmmain.pnp3.Controls.IndexOf(hide)
            frmmain.pnp3.Controls(indexobj).Visible = False

            show.TopLevel = False
            frmmain.pnp3.Controls.Add(show)
            frmmain.pnp3.Controls(frmmain.pnp3.Controls.IndexOf(show)).Visible = True
            show.Show()

        Catch ex As Exception
        End Try
    End Sub
    Sub shownextform1(ByVal hide, ByVal show)
        Try

            For Each ctrl As Control In frmmain.pnp3.Controls
                If Not ctrl.Name = show.name Then
                    ctrl.Visible = False
                End If
            Next
            show.TopLevel = False
            frmmain.pnp3.Controls.Add(show)
            frmmain.pnp3.Controls(frmmain.pnp3.Controls.IndexOf(show)).Visible = True
            show.Show()
        Catch ex As Exception
        End Try
    End Sub
    Sub addforms(ByVal frm)
        frm.FormBorderStyle = FormBorderStyle.None
        If frmmain.pnp.Controls.Count > 0 Then
            frmmain.pnp.Controls.Clear()
        End If
        frm.TopLevel = False
        frmmain.pnp.Controls.Add(frm)
        frm.Show()

    End Sub
    Sub closeform()
        While (frmmain.pnp3.Controls.Count > 0)
            frmmain.pnp3.Visible = False
            frmmain.pnp3.Controls(0).Dispose()
        End While
    End Sub
    Public Function strArrRemoveDuplicate(ByRef StringArray() As String)
        Dim lLenArr As Long = 0                        'variable which holds the upper limit of string array
        Dim lPos2Check As Long = 0                     'variable which holds the position to check into array
        Dim lPktOk As Long = 0

        lPos2Check = LBound(StringArray)
        lLenArr = UBound(StringArray)
        Dim strArRet(lLenArr) As String

        'copy first element to the return arraystring 
        strArRet(lPos2Check) = StringArray(LBound(StringArray))

        Dim A As Long
        For b As Long = lPos2Check + 1 To lLenArr                       'loop which compare the elements from starting to upper limit of arr
            For A = LBound(StringArray) To lPktOk
                If Len(strArRet(A)) = Len(StringArray(b)) Then
                    If InStr(1, StringArray(b), strArRet(A)) = 1 Then      'for exact matching, no wildcard is implied
                        Exit For
                    End If
                End If
            Next A
            If A > lPktOk Then
                lPktOk = A
                strArRet(lPktOk) = StringArray(b)
            End If
        Next b

        ReDim Preserve strArRet(lPktOk)                  'correct the values of upper limit of arr after deleting duplicate elements
        StringArray = strArRet

        strArrRemoveDuplicate = StringArray

    End Function
    Function GetFileExtension(ByVal FileName As String) As String
        Return IO.Path.GetExtension(FileName)
    End Function

End Class
End Namespace
