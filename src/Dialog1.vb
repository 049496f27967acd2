Imports System.Net

Public Class Dialog1

    ''' <summary>
    ''' Renames the remote item at ryol, the URL that Form1 set when the dialog opened, to the
    ''' name in TextBox1. An empty name renames nothing.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If TextBox1.Text <> "" Then
            Dim tutucu As FtpWebRequest = DirectCast(WebRequest.Create(ryol), FtpWebRequest)
            tutucu.Credentials = New NetworkCredential(Form1.TextBox2.Text, Form1.TextBox3.Text)
            tutucu.Method = WebRequestMethods.Ftp.Rename
            tutucu.RenameTo = TextBox1.Text
            Try
                tutucu.GetResponse().Close()
            Catch ex As WebException
                Form1.TextBox1.AppendText(ex.Message & Environment.NewLine)
            End Try
            Form1.ListRemoteDirectory2(".")
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

End Class
