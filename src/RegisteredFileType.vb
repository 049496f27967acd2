Imports Microsoft.Win32

Namespace FileTypeAndIcon

    ''' <summary>
    ''' The file types registered in HKEY_CLASSES_ROOT and their icons.
    ''' </summary>
    Public Class RegisteredFileType

        ''' <summary>
        ''' Each registered extension (".txt") with the DefaultIcon value ("file,index") of its
        ''' type.
        ''' </summary>
        Public Shared Function GetFileTypeAndIcon() As Hashtable
            Dim iconsInfo As New Hashtable
            For Each name As String In Registry.ClassesRoot.GetSubKeyNames()
                If Not name.StartsWith(".") Then Continue For
                Dim fileType As Object = Registry.ClassesRoot.OpenSubKey(name).GetValue("")
                If fileType Is Nothing Then Continue For
                Dim defaultIcon As RegistryKey = Registry.ClassesRoot.OpenSubKey(fileType & "\DefaultIcon")
                If defaultIcon Is Nothing Then Continue For
                Dim value As Object = defaultIcon.GetValue("")
                If value IsNot Nothing Then iconsInfo.Add(name, value)
            Next
            Return iconsInfo
        End Function

        ''' <summary>
        ''' The icon that fileAndIndex ("file,index") names: a 32 or a 16 pixel one from an .ico
        ''' file, else the icon associated with the file.
        ''' </summary>
        Public Shared Function ExtractIconFromFile(ByVal fileAndIndex As String, ByVal isLarge As Boolean) As Icon
            Dim file As String = fileAndIndex.Split(","c)(0).Trim(""""c)
            If file.EndsWith(".ico", StringComparison.OrdinalIgnoreCase) Then
                If isLarge Then Return New Icon(file, 32, 32)
                Return New Icon(file, 16, 16)
            End If
            Return Icon.ExtractAssociatedIcon(file)
        End Function

    End Class

End Namespace
