''' <summary>
''' Form1 keeps one (chmode) and calls nothing on it.
''' </summary>
Public Class chm
End Class
