Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' One line of a Unix "ls -l" listing, such as
''' "-rw-r--r--    1 demo  demo   1536 Dec 15 16:10 read me.txt".
''' </summary>
Public Class FtpFileInfo

    Public Enum DirectoryEntryTypes
        File
        Directory
    End Enum

    ''' <summary>
    ''' Type letter, nine permission letters, links, owner, group, size, date and the name, which
    ''' may hold spaces.
    ''' </summary>
    Friend Shared ReadOnly Pattern As New Regex("^([-dl])([-rwxsStT]{9})\S*\s+\d+\s+\S+\s+\S+\s+(\d+)\s+(\w{3}\s+\d{1,2}\s+[\d:]{4,5})\s(.+)$")

    Public FileName As String
    Public FileType As DirectoryEntryTypes
    Public Size As Long
    Public Permission As String
    Public FileDateTime As Date

    Public Sub New(ByVal line As String)
        Dim m As Match = Pattern.Match(line)
        If m.Groups(1).Value = "d" Then FileType = DirectoryEntryTypes.Directory
        Permission = m.Groups(2).Value
        Size = Long.Parse(m.Groups(3).Value)
        ' "Dec 15 16:10" is a date of this year, "Dec 15 2025" one of an earlier year.
        FileDateTime = Date.ParseExact(Regex.Replace(m.Groups(4).Value, "\s+", " "), {"MMM d HH:mm", "MMM d yyyy"}, CultureInfo.InvariantCulture, DateTimeStyles.None)
        FileName = m.Groups(5).Value
    End Sub

End Class
