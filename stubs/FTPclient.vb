' Stand-in for the outside FTP client (Utilities.FTP.FTPclient): a small working client on
' System.Net.FtpWebRequest, with the members the program calls.
Imports System.Net

Namespace Utilities.FTP
    Public Class FTPclient
        Private ReadOnly _hostname, _username, _password As String

        Public Sub New(ByVal Hostname As String, ByVal Username As String, ByVal Password As String)
            _hostname = Hostname
            _username = Username
            _password = Password
        End Sub

        ''' <summary>Deletes the file at Filename on the server; False where there is none.</summary>
        Public Function FtpDelete(ByVal Filename As String) As Boolean
            Try
                Request(Filename, WebRequestMethods.Ftp.DeleteFile).GetResponse().Close()
                Return True
            Catch ex As WebException When IsMissing(ex)
                Return False
            End Try
        End Function

        ''' <summary>Sends the local file to TargetFilename on the server.</summary>
        Public Function Upload(ByVal LocalFilename As String, ByVal TargetFilename As String) As Boolean
            Dim req As FtpWebRequest = Request(TargetFilename, WebRequestMethods.Ftp.UploadFile)
            Dim data As Byte() = IO.File.ReadAllBytes(LocalFilename)
            Using s As IO.Stream = req.GetRequestStream()
                s.Write(data, 0, data.Length)
            End Using
            req.GetResponse().Close()
            Return True
        End Function

        ''' <summary>Saves SourceFilename from the server as the local file; False where there is none.</summary>
        Public Function Download(ByVal SourceFilename As String, ByVal LocalFilename As String) As Boolean
            Try
                Using response As WebResponse = Request(SourceFilename, WebRequestMethods.Ftp.DownloadFile).GetResponse(),
                      file As IO.Stream = IO.File.Create(LocalFilename)
                    response.GetResponseStream().CopyTo(file)
                End Using
                Return True
            Catch ex As WebException When IsMissing(ex)
                Return False
            End Try
        End Function

        Private Function Request(ByVal Path As String, ByVal Method As String) As FtpWebRequest
            Dim req As FtpWebRequest = WebRequest.Create(_hostname & "/" & Path)
            req.Credentials = New NetworkCredential(_username, _password)
            req.Method = Method
            req.KeepAlive = False
            Return req
        End Function

        Private Shared Function IsMissing(ByVal ex As WebException) As Boolean
            Dim response = TryCast(ex.Response, FtpWebResponse)
            Return response IsNot Nothing AndAlso response.StatusCode = FtpStatusCode.ActionNotTakenFileUnavailable
        End Function
    End Class
End Namespace
