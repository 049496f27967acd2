''' <summary>
''' Values that Form1 and Form2 share. liste and chmlist are 1-based Collections.
''' </summary>
Module Module1

    Public server As String
    Public serv As String
    Public root As String
    Public ip As String
    Public ryol As String
    Public tut As String
    Public klasorAdi As String
    Public kaydos As String
    Public kaytut As String
    Public pryol As String
    Public iptal As Boolean
    Public MouseIsDown As Boolean
    Public say As Integer
    Public liste As New Collection
    Public chmlist As New Collection
    ''' <summary>
    ''' The editor's text format. Form1_Load changes it only for "UTF8", "UNICODE" and "28599".
    ''' </summary>
    Public dformat As System.Text.Encoding = System.Text.Encoding.UTF8

End Module

''' <summary>
''' Image indexes of the file lists: image 0 marks a folder.
''' </summary>
Public Enum Images
    FOLDER = 0
End Enum
