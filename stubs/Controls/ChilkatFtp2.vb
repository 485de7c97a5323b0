' Stand-in for Chilkat's FTP component (ChilkatDotNet2.dll, class Chilkat.Ftp2): an FTP client
' doing real transfers through the framework's FtpWebRequest.
Imports System.Net

Namespace ChilkatDotNet2

    ''' <summary>FrmMain.Ribbon.vb imports ChilkatDotNet2, the name of Chilkat's assembly; this gives the name a namespace.</summary>
    Public Module ChilkatDotNet2Assembly
    End Module

End Namespace

Namespace Chilkat

    Public Class Ftp2
        Private sRemoteDir As String = "/"

        Public Property Hostname As String = ""
        Public Property Username As String = "anonymous"
        Public Property Password As String = ""
        Public Property Passive As Boolean = True
        Public Property LastErrorText As String = ""

        ''' <summary>Logs in and takes the login folder as the current remote folder.</summary>
        Public Function Connect() As Boolean
            sRemoteDir = "/"
            Dim sPwd As String = Nothing
            If Not Send(WebRequestMethods.Ftp.PrintWorkingDirectory, "/", Nothing, sPwd) Then Return False
            ' The reply reads: 257 "/home/user" is the current directory.
            Dim iStart As Integer = sPwd.IndexOf(""""c), iEnd As Integer = sPwd.LastIndexOf(""""c)
            If iEnd > iStart AndAlso iStart >= 0 Then sRemoteDir = sPwd.Substring(iStart + 1, iEnd - iStart - 1)
            Return True
        End Function

        ''' <summary>Each command runs on its own request, so there is no session to end.</summary>
        Public Function Disconnect() As Boolean
            Return True
        End Function

        Public Function ChangeRemoteDir(ByVal remoteDirPath As String) As Boolean
            Dim sDir As String = RemotePath(remoteDirPath)
            If Not Send(WebRequestMethods.Ftp.ListDirectory, sDir & "/", Nothing, Nothing) Then Return False
            sRemoteDir = sDir
            Return True
        End Function

        Public Function CreateRemoteDir(ByVal remoteDirPath As String) As Boolean
            Return Send(WebRequestMethods.Ftp.MakeDirectory, RemotePath(remoteDirPath), Nothing, Nothing)
        End Function

        Public Function PutFile(ByVal localFilePath As String, ByVal remoteFilePath As String) As Boolean
            Dim sLocal As String = localFilePath.Replace("\"c, Path.DirectorySeparatorChar)
            If Not File.Exists(sLocal) Then
                LastErrorText = "PutFile: local file not found: " & localFilePath
                Return False
            End If
            Return Send(WebRequestMethods.Ftp.UploadFile, RemotePath(remoteFilePath), sLocal, Nothing)
        End Function

        ''' <summary>A remote path taken from the current remote folder, "/" separated and without "." or "..".</summary>
        Private Function RemotePath(ByVal sPath As String) As String
            sPath = sPath.Replace("\"c, "/"c)
            Dim parts As New List(Of String)
            For Each sPart As String In (If(sPath.StartsWith("/"), "", sRemoteDir) & "/" & sPath).Split("/"c)
                If sPart = ".." Then
                    If parts.Count > 0 Then parts.RemoveAt(parts.Count - 1)
                ElseIf sPart <> "" AndAlso sPart <> "." Then
                    parts.Add(sPart)
                End If
            Next
            Return "/" & String.Join("/", parts)
        End Function

        ''' <summary>Runs one FTP command on an absolute remote path; an upload sends sLocalFile.</summary>
        Private Function Send(ByVal sMethod As String, ByVal sRemote As String, ByVal sLocalFile As String, ByRef sStatus As String) As Boolean
            Try
                Dim sUri As String = "ftp://" & Hostname & "/%2F" & String.Join("/", Array.ConvertAll(sRemote.TrimStart("/"c).Split("/"c), AddressOf Uri.EscapeDataString))
                Dim req As FtpWebRequest = CType(WebRequest.Create(sUri), FtpWebRequest)
                req.Method = sMethod
                req.Credentials = New NetworkCredential(Username, Password)
                req.UsePassive = Passive
                req.UseBinary = True
                req.KeepAlive = True
                If sLocalFile IsNot Nothing Then
                    Using src As FileStream = File.OpenRead(sLocalFile), dst As Stream = req.GetRequestStream()
                        src.CopyTo(dst)
                    End Using
                End If
                Using resp As FtpWebResponse = CType(req.GetResponse(), FtpWebResponse)
                    If sMethod = WebRequestMethods.Ftp.ListDirectory Then
                        Using r As New StreamReader(resp.GetResponseStream())
                            r.ReadToEnd()
                        End Using
                    End If
                    sStatus = resp.StatusDescription
                End Using
                LastErrorText = ""
                Return True
            Catch ex As Exception When TypeOf ex Is WebException OrElse TypeOf ex Is IOException OrElse TypeOf ex Is UriFormatException
                LastErrorText = sMethod & " " & sRemote & ": " & ex.Message
                Return False
            End Try
        End Function
    End Class

End Namespace
