Imports System.IO
Imports System.Net

''' <summary>
''' Talks to one FTP server through FtpWebRequest. CurrentDirectory is the remote folder that
''' ListDirectory, Upload and Download work in: "/" at the root, "/a/b" below it.
''' </summary>
Public Class FtpClient

    Public Event StatusChanged(ByVal newStatus As String)

    Private _hostname As String
    Private _username As String
    Private _password As String
    Private _currentDirectory As String = "/"

    Public Sub New(ByVal server As String, ByVal username As String, ByVal password As String)
        _hostname = server
        _username = username
        _password = password
    End Sub

    Public ReadOnly Property Hostname() As String
        Get
            Return _hostname
        End Get
    End Property

    ''' <summary>
    ''' Doubled slashes collapse and a path with no leading "/" is taken from the root, so
    ''' "//name" and "name/sub" give "/name" and "/name/sub". A trailing "/" stays.
    ''' </summary>
    Public Property CurrentDirectory() As String
        Get
            Return _currentDirectory
        End Get
        Set(ByVal value As String)
            _currentDirectory = Resolve("/" & value)
        End Set
    End Property

    ''' <summary>
    ''' Lists the folder that directory names, from the root when it starts with "/" and from
    ''' CurrentDirectory otherwise, and makes it CurrentDirectory. A failed listing throws and
    ''' leaves CurrentDirectory as it was.
    ''' </summary>
    Public Function ListDirectory(ByVal directory As String) As FtpDirectory
        Dim target As String = Resolve(directory)
        RaiseEvent StatusChanged("Listing " & target)
        Dim request As FtpWebRequest = CreateRequest(target.TrimEnd("/"c) & "/", WebRequestMethods.Ftp.ListDirectoryDetails)
        Dim listing As String
        Using response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)
            Using reader As New StreamReader(response.GetResponseStream())
                listing = reader.ReadToEnd()
            End Using
            RaiseEvent StatusChanged(response.StatusDescription.Trim())
        End Using
        _currentDirectory = target
        Return New FtpDirectory(listing)
    End Function

    ''' <summary>
    ''' Sends the local file into CurrentDirectory, under targetName, or under its own name when
    ''' targetName is "".
    ''' </summary>
    Public Sub Upload(ByVal fileInfo As FileInfo, ByVal targetName As String)
        If targetName = "" Then targetName = fileInfo.Name
        RaiseEvent StatusChanged("Uploading " & fileInfo.Name)
        Dim request As FtpWebRequest = CreateRequest(FilePath(targetName), WebRequestMethods.Ftp.UploadFile)
        Using source As FileStream = fileInfo.OpenRead(), target As Stream = request.GetRequestStream()
            source.CopyTo(target)
        End Using
        Using response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)
            RaiseEvent StatusChanged(response.StatusDescription.Trim())
        End Using
    End Sub

    ''' <summary>
    ''' Fetches remoteName from CurrentDirectory into localFileInfo. With permitOverwrite False an
    ''' existing local file is an error and stays untouched.
    ''' </summary>
    Public Sub Download(ByVal remoteName As String, ByVal localFileInfo As FileInfo, ByVal permitOverwrite As Boolean)
        If Not permitOverwrite AndAlso File.Exists(localFileInfo.FullName) Then
            Throw New IOException(localFileInfo.FullName & " already exists")
        End If
        RaiseEvent StatusChanged("Downloading " & remoteName)
        Dim request As FtpWebRequest = CreateRequest(FilePath(remoteName), WebRequestMethods.Ftp.DownloadFile)
        Using response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)
            Using source As Stream = response.GetResponseStream(), target As FileStream = localFileInfo.Create()
                source.CopyTo(target)
            End Using
            RaiseEvent StatusChanged(response.StatusDescription.Trim())
        End Using
    End Sub

    Private Function FilePath(ByVal name As String) As String
        Return _currentDirectory.TrimEnd("/"c) & "/" & name
    End Function

    Private Function CreateRequest(ByVal path As String, ByVal method As String) As FtpWebRequest
        Dim request As FtpWebRequest = DirectCast(WebRequest.Create(_hostname & path), FtpWebRequest)
        request.Credentials = New NetworkCredential(_username, _password)
        request.Method = method
        Return request
    End Function

    ''' <summary>
    ''' Joins directory to CurrentDirectory (unless it starts with "/") and walks its parts:
    ''' "" and "." stay, ".." goes up one folder. A trailing "/" in directory is kept.
    ''' </summary>
    Private Function Resolve(ByVal directory As String) As String
        Dim path As String = directory
        If Not path.StartsWith("/") Then path = _currentDirectory & "/" & path
        Dim parts As New List(Of String)
        For Each part As String In path.Split("/"c)
            If part = ".." Then
                If parts.Count > 0 Then parts.RemoveAt(parts.Count - 1)
            ElseIf part <> "" AndAlso part <> "." Then
                parts.Add(part)
            End If
        Next
        Dim result As String = "/" & String.Join("/", parts)
        If directory.EndsWith("/") AndAlso parts.Count > 0 Then result &= "/"
        Return result
    End Function

End Class
