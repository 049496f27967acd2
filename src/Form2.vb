' Edits a text file for upload. Button1 highlights whole-word matches of TextBox1's text in
' RichTextBox1, and Timer1 keeps Text1 showing the caret's line number counted from 1. PictureBox1
' writes the text to a file named kaydos in application data, uploads its bytes by FTP to kaytut
' followed by kaydos using Form1's TextBox2 and TextBox3 as credentials, and then deletes the
' local copy. ProgressBar1 takes three steps during that save.
Imports System.Net
Imports System.IO

Public Class Form2

    Private WithEvents client As FtpClient

    ''' <summary>
    ''' i is the last plain occurrence, and index jumps to one past each occurrence, while Find
    ''' searches whole words from index to the end. For "ab ab" with search "ab", i is 3. The pass
    ''' at index 0 highlights position 0, and the pass at index 1 highlights position 3. index then
    ''' becomes 4 and the loop stops. When nothing matches, i is -1 and the loop never runs.
    ''' </summary>
    Public Sub findTextAndHighlight(ByVal searchtext As String, ByVal rtb As RichTextBox)
        Dim start As Integer = rtb.TextLength
        Dim index As Integer = 0
        Dim fnt1 As New System.Drawing.Font(rtb.Font, FontStyle.Bold)
        Dim i As Integer = rtb.Text.LastIndexOf(searchtext)
        While index <= i

            Dim bulunan As Integer = rtb.Find(searchtext, index, start, RichTextBoxFinds.WholeWord)
            If bulunan > -1 Then
                rtb.Select(bulunan, searchtext.Length)
                rtb.SelectionFont = fnt1
                rtb.SelectionLength = searchtext.Length
                rtb.SelectionColor = Color.White
                rtb.SelectionBackColor = Color.Black
            End If
            index = rtb.Text.IndexOf(searchtext, index) + 1
        End While
    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub RichTextBox1_CursorChanged(sender As Object, e As EventArgs) Handles RichTextBox1.CursorChanged
    End Sub


    Private Sub RichTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles RichTextBox1.KeyDown
    End Sub

    Private Sub RichTextBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseClick
    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

        ProgressBar1.Value = 0

        ' FileMode.Create truncates any earlier file, and the trimmed text is written with code
        ' page 28599.
        Dim fs As System.IO.FileStream = New System.IO.FileStream(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & kaydos, System.IO.FileMode.Create)
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(fs, System.Text.Encoding.GetEncoding(28599))

        sw.Write(RichTextBox1.Text.Trim)
        ' Closing the writer also closes fs, which lets ReadAllBytes open the file below.
        sw.Close()
        ProgressBar1.PerformStep()

        Dim webrequest As FtpWebRequest

        webrequest = DirectCast(FtpWebRequest.Create(kaytut & kaydos), FtpWebRequest)
        webrequest.Credentials = New NetworkCredential(Form1.TextBox2.Text, Form1.TextBox3.Text)
        ProgressBar1.PerformStep()
        webrequest.Method = WebRequestMethods.Ftp.UploadFile

        Dim bfile() As Byte = IO.File.ReadAllBytes(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & kaydos)
        Dim requestfile As IO.Stream = webrequest.GetRequestStream


        requestfile.Write(bfile, 0, bfile.Length)

        requestfile.Close()
        ' Reading and closing the response waits for the server to finish the upload. The temp
        ' file is deleted only if no exception occurred before that point.
        webrequest.GetResponse().Close()
        ProgressBar1.PerformStep()
        Dim yol As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & kaydos
        If IO.File.Exists(yol) Then
            IO.File.Delete(yol)
        End If

    End Sub

    Private Sub Form2_MaximumSizeChanged(sender As Object, e As EventArgs) Handles MyBase.MaximumSizeChanged

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        Dim line As Integer
        Dim pos As Integer
        pos = RichTextBox1.SelectionStart()
        line = RichTextBox1.GetLineFromCharIndex(pos)
        ' GetLineFromCharIndex counts from 0, so one is added. Text1.Text += 1 adds numerically
        ' here, so a caret on the third line shows "3".
        If line = 0 Then
            Text1.Text = "1"

        Else
            Text1.Text = line
            Text1.Text += 1

        End If

    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
    End Sub

    Private Sub TextBox1_TextChanged_1(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        findTextAndHighlight(TextBox1.Text, RichTextBox1)
    End Sub
End Class
