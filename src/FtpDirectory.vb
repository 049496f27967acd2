''' <summary>
''' The entries of one remote folder, as FtpClient.ListDirectory read them from a LIST reply.
''' </summary>
Public Class FtpDirectory
    Inherits List(Of FtpFileInfo)

    Public Sub New(ByVal listing As String)
        For Each line As String In listing.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If FtpFileInfo.Pattern.IsMatch(line) Then Add(New FtpFileInfo(line))
        Next
    End Sub

End Class
