Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Net
Imports System.Web
Imports BlissLicense
Imports restore
Namespace SMS_Messenger
Partial Public Class DataExportHelper
    Public Function fillcombo(ByRef cmb As Object)
        Dim dset As New DataSet
        Dim i As Integer
        Try
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If
            dset = DSecond("*", "GROUPS")
            If dset.Tables(0).Rows.Count > 0 Then
                cmb.items.clear()
                For i = 0 To (dset.Tables(0).Rows.Count - 1)
                    cmb.items.add(dset.Tables(0).Rows(i).Item("GROUPNAME"))
                Next
                cmb.selectedindex = 0
            End If
        Catch ex As Exception

        End Try
    End Function

    Public Sub filleditaddbook(ByRef obj As Object, ByVal ds As DataSet, ByVal name As String)
        Dim i As Integer
        Try

            For i = 0 To (ds.Tables(0).Rows.Count - 1)
                obj.txtfname.text = ds.Tables(0).Rows(i).Item("FirstName") & ""
                obj.txtlname.text = ds.Tables(0).Rows(i).Item("LastName") & ""
                obj.cmbgroup.text = name
                obj.txtadd1.text = ds.Tables(0).Rows(i).Item("Address1") & ""
                obj.txtadd2.text = ds.Tables(0).Rows(i).Item("Address2") & ""
                obj.txtcity.text = ds.Tables(0).Rows(i).Item("City") & ""
                obj.cmbstate.text = ds.Tables(0).Rows(i).Item("State") & ""
                obj.txtemail.text = ds.Tables(0).Rows(i).Item("Email") & ""
                obj.txtdob.text = ds.Tables(0).Rows(i).Item("BIRTHDAY") & ""
                obj.txtaniv.text = ds.Tables(0).Rows(i).Item("ANIVERSARY") & ""
                obj.txtmobile.text = ds.Tables(0).Rows(i).Item("MOBILENO") & ""

            Next

        Catch ex As Exception

        End Try

    End Sub
    Public Sub bindcatcombo(ByRef cmb As Object, ByVal ds As DataSet)
        Try
            If ds.Tables(0).Rows.Count > 0 Then
                cmb.DisplayMember = "CATEGORYNAME"
                cmb.ValueMember = "CATEGORYID"
                cmb.DataSource = ds.Tables(0)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Sub insertcategory(ByVal catname As String)
        Dim cmds As New OleDbCommand
        Dim dtr As OleDbDataReader
        Dim id As String = ""
        Try
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If
            cmds.CommandText = "Select max(CATEGORYID) from MSGCATEGORY"
            cmds.Connection = Connection
            dtr = cmds.ExecuteReader()
            Do While dtr.Read()
                id = dtr(0).ToString
            Loop
            dtr.Close()
            If Not Insertrec("CATEGORYID,CATEGORYNAME", "MSGCATEGORY", "'" & Val(id) + 1 & "','" & Replace(catname, "'", "''") & "'") Then MsgBox("Sorry for inconvenience,please try again later !", MsgBoxStyle.Information, "SMS MESSENGER")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    Public Function deletefunct(ByVal tablename As String, Optional ByVal condition As String = "")
        Dim cmds As New OleDbCommand
        Try
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If

            Dim str As String = "delete from " + tablename + ""
            str = str & IIf(Len(condition) = 0, "", " where " & condition)

            cmds.CommandText = str
            cmds.Connection = Connection
            cmds.ExecuteNonQuery()
            deletefunct = True

        Catch ex As Exception
            deletefunct = False
        End Try
    End Function
    Public Sub addmessage(ByVal msg As String)
        Dim id As String = ""
        Try
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If
            If isnew = True Then
                id = getmsgid()
            Else
                id = messageid
            End If
            If Not Insertrec("MESSAGEID,MESSAGETEXT,CATEGORYID", "MESSAGELIB", "'" & id & "','" & Replace(msg, "'", "''") & "'," & categoryid, "CATEGORYID=" & categoryid) Then MsgBox("Sorry for inconvenience,please try again later !", MsgBoxStyle.Information, "SMS MESSENGER")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Function RunWebFunction(ByVal URL As String, Optional ByVal ShowProgress As Boolean = True) As String
        Try
            Dim HTML As String

            URL = "http://sms-gateway.example/index.php?route=sms/sms&message=" + URL + ","
            Dim req As HttpWebRequest = DirectCast(WebRequest.Create(URL), _
                                                   HttpWebRequest)
            Using resp As HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse)
                Dim str As StreamReader

                str = New StreamReader(resp.GetResponseStream())
                HTML = str.ReadToEnd()
                If InStr(HTML, "!DOCTYPE html", vbTextCompare) <> 0 Then
                    Dim s() As String
                    s = HTML.Split("<")
                    HTML = s(0)
                    HTML = HTML.Trim(ControlChars.NullChar)
                    HTML = HTML.Replace(vbCr, "")
                    HTML = HTML.Replace(vbLf, "")
                End If
                str.Close()
            End Using

            RunWebFunction = (HTML)

        Catch ex As Exception
            MsgBox(ex.Message)
            RunWebFunction = ("")
        End Try
    End Function

    Public Function IsmisUserCode(ByVal URL As String, Optional ByVal ShowProgress As Boolean = True) As String
        Try
            Dim HTML As String
            Dim sFInger As String = ""
            Dim sServerPath As String = ""
            sFInger = BlissLicense.FingerPrint.Value("YOUR_FINGERPRINT_KEY").ToString
            If sFInger = "" Then
                sServerPath = "http://www.license-server.example/mis/IsValidUserCode.aspx?UserCode=" + URL
            Else
                sServerPath = "http://www.license-server.example/mis/IsValidUserCode.aspx?UserCode=" + URL + "," & sFInger
            End If
            Dim req As HttpWebRequest = DirectCast(WebRequest.Create(sServerPath), _
                  HttpWebRequest)
            Dim resp As HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse)
            Dim sr As StreamReader

            sr = New StreamReader(resp.GetResponseStream())
            HTML = sr.ReadToEnd()
            If InStr(HTML, "!DOCTYPE html", vbTextCompare) <> 0 Then
                Dim s() As String
                s = HTML.Split("<")
                HTML = s(0)
                HTML = HTML.Trim(ControlChars.NullChar)
                HTML = HTML.Replace(vbCr, "")
                HTML = HTML.Replace(vbLf, "")
            End If
            If InStr(HTML, "False", vbTextCompare) <> 0 Then
                IsmisUserCode = ("False")
            Else
                IsmisUserCode = ("True")
            End If
            sr.Close()

            IsmisUserCode = (IsmisUserCode)

        Catch ex As Exception
            IsmisUserCode = ("True")
        End Try
    End Function

    Public Function RunWebFunction2(ByVal URL As String, Optional ByVal ShowProgress As Boolean = True) As String
        Try
            Dim HTML As String

            Dim req As HttpWebRequest = DirectCast(WebRequest.Create(URL), _
                           HttpWebRequest)
            Using resp As HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse)
                Dim str As StreamReader

                str = New StreamReader(resp.GetResponseStream())
                HTML = str.ReadToEnd()
                If InStr(HTML, "!DOCTYPE html", vbTextCompare) <> 0 Then
                    Dim s() As String
                    s = HTML.Split("<")
                    HTML = s(0)
                    HTML = HTML.Trim(ControlChars.NullChar)
                    HTML = HTML.Replace(vbCr, "")
                    HTML = HTML.Replace(vbLf, "")
                End If
                str.Close()
            End Using

            RunWebFunction2 = (HTML)

        Catch ex As Exception
            MsgBox(ex.Message)
            RunWebFunction2 = ("")
        End Try
    End Function


    Public Function RunWebFunction1() As String
        Try
            Dim HTML As String

            Dim URL As String = "http://sms.smssure.com/cmmapi/pushsms.php?usr=YOUR_USER_ID&pwd=YOUR_PASSWORD&sndr=YOUR_SENDER_ID&ph=0000000000&text=check it&rpt=1"
            Dim req As HttpWebRequest = DirectCast(WebRequest.Create(URL), _
                                                   HttpWebRequest)
            Using resp As HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse)
                Dim str As StreamReader

                str = New StreamReader(resp.GetResponseStream())
                HTML = str.ReadToEnd()
                str.Close()
            End Using

            RunWebFunction1 = (HTML)

        Catch ex As Exception
            RunWebFunction1 = ("")
        End Try
    End Function


    Public Function getrecords(ByVal fromdate As Date, ByVal todate As Date, Optional ByVal str As String = "") As DataSet
        Dim ds As DataSet = New DataSet
        Dim ds1 As DataSet = New DataSet
        Try

            ds.Clear()
            ds1.Clear()
            If str = "" Then
                ds = DSecond("*", "messagevianet", "msgdate>=#" + Format(fromdate, "MM\/dd\/yyyy") + " 00:00# and msgdate<=#" + Format(todate, "MM\/dd\/yyyy") + " 23:59# and REASONIFFAILED<>'Invalid Number' order by msgdate asc")
                ds1 = DSecond("*", "messagegsm", " msgdate>=#" + Format(fromdate, "MM\/dd\/yyyy") + " 00:00# and msgdate<=#" + Format(todate, "MM\/dd\/yyyy") + " 23:59# and REASONIFFAILED<>'Invalid Number' order by msgdate asc")
            ElseIf str = "All" Then
                ds = DSecond("*", "messagevianet order by msgdate asc")
                ds1 = DSecond("*", "messagegsm order by msgdate asc")
            End If
            ds.Merge(ds1)
            getrecords = ds
        Catch ex As Exception

        Finally
            ds.Dispose()
            ds1.Dispose()

        End Try
    End Function

    Public Function restoredata(ByVal filepath As String)
        Dim stat As restore.AccessDatabaseMerger = New restore.AccessDatabaseMerger
        Dim str1 As String
        str1 = "YOUR_RESTORE_PASSWORD"
        Try
            restoredata = stat.getdata(filepath, GetAppPath() + "\db\BLISS.mdb", str1)

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function

End Class
End Namespace
