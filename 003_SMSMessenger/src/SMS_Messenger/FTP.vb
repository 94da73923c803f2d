Imports System.Net

Namespace SMS_Messenger.Utilities.FTP
    ''' <summary>
    ''' FTP client over FtpWebRequest: lists a folder and uploads a file.
    ''' </summary>
    Public Class FTPclient
        Private ReadOnly _hostname As String, _user As String, _pwd As String

        Public Sub New(ByVal hostname As String, ByVal user As String, ByVal pwd As String)
            _hostname = hostname.TrimEnd("/"c)
            _user = user
            _pwd = pwd
        End Sub

        Private Function GetRequest(ByVal remote As String, ByVal method As String) As FtpWebRequest
            Dim req As FtpWebRequest = DirectCast(WebRequest.Create(_hostname & remote), FtpWebRequest)
            req.Credentials = New NetworkCredential(_user, _pwd)
            req.Method = method
            req.UsePassive = True
            req.Proxy = Nothing
            Return req
        End Function

        Public Function ListDirectoryDetail(ByVal directory As String) As FTPdirectory
            Dim req As FtpWebRequest = GetRequest(directory, WebRequestMethods.Ftp.ListDirectoryDetails)
            Using resp As FtpWebResponse = DirectCast(req.GetResponse(), FtpWebResponse)
                Using sr As New IO.StreamReader(resp.GetResponseStream())
                    Return New FTPdirectory(sr.ReadToEnd())
                End Using
            End Using
        End Function

        Public Function Upload(ByVal localfile As String, ByVal remotefile As String) As Boolean
            Dim req As FtpWebRequest = GetRequest(remotefile, WebRequestMethods.Ftp.UploadFile)
            Dim data() As Byte = IO.File.ReadAllBytes(localfile)
            req.ContentLength = data.Length
            Using rs As IO.Stream = req.GetRequestStream()
                rs.Write(data, 0, data.Length)
            End Using
            req.GetResponse().Close()
            Return True
        End Function
    End Class

    ''' <summary>
    ''' The entries of a Unix-style directory listing ("-rw-r--r-- 1 owner group size date name").
    ''' </summary>
    Public Class FTPdirectory
        Inherits List(Of String)

        Public Sub New()
        End Sub

        Public Sub New(ByVal listing As String)
            For Each line As String In listing.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Add(line)
            Next
        End Sub

        ''' <summary>The plain files among the entries, only those ending in ext when it is given.</summary>
        Public Function GetFiles(Optional ByVal ext As String = "") As FTPdirectory
            Dim result As New FTPdirectory
            For Each line As String In Me
                Dim name As String = line.Split(New Char() {" "c}, 9, StringSplitOptions.RemoveEmptyEntries).Last()
                If line.StartsWith("-") AndAlso (ext = "" OrElse name.EndsWith(ext, StringComparison.OrdinalIgnoreCase)) Then result.Add(name)
            Next
            Return result
        End Function
    End Class
End Namespace
