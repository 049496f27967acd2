' Shows a local folder in the ListView lw, lets the user refresh, rename, select and drag its
' items, and uploads the selected files and folders to an FTP server. Local paths join
' fd.SelectedPath with item text, and remote paths join server with client.CurrentDirectory. A
' folder upload makes the remote folder with an FtpWebRequest MakeDirectory and uploads its files
' with client.Upload. GetDirectories then fills the shared field liste with the nested folders,
' and dev creates and fills each one. Button4_Click_1 sets the fields iptal, fs, tut, liste and
' klasorAdi, and dev and CheckIfFtpFileExists read them, so these calls must run in that order
' within one upload.
Imports System.Net
Imports System.IO
Imports System.Threading
Imports System.ComponentModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each selected item, a folder gets a matching remote directory and then only its
    ''' top-level files, sent with My.Computer.Network.UploadFile. A file is sent with
    ''' client.Upload. The remote listing is refreshed once, after the last item.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs)

        If lw.SelectedItems.Count = 0 Then

        Else
            For i As Integer = 0 To lw.SelectedItems.Count - 1
                If lw.SelectedItems.Item(i).ImageIndex = Images.FOLDER Then

                    Dim tut As String
                    Dim request As FtpWebRequest = WebRequest.Create(server + "/" + client.CurrentDirectory + "/" + lw.SelectedItems.Item(i).Text)

                    request.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
                    request.Method = WebRequestMethods.Ftp.MakeDirectory

                    ' GetResponse throws a WebException when the server refuses MakeDirectory, for
                    ' example when the folder already exists, so the rest of this handler then
                    ' does not run.
                    Dim response As FtpWebResponse = request.GetResponse()
                    response.Close()

                    Dim liste As New Collection
                    Dim hedef As New DirectoryInfo(fd.SelectedPath + "/" + lw.SelectedItems.Item(i).Text)
                    Dim s As FileInfo()
                    Dim dosya As FileInfo
                    s = hedef.GetFiles("*.*")
                    For Each dosya In s
                        liste.Add(dosya.Name)
                    Next dosya


                    tut = client.CurrentDirectory
                    For Each var As Object In liste
                        Dim dosyaismi As String = fd.SelectedPath + "\" + lw.SelectedItems.Item(i).Text + "\" & var
                        ' The remote address is built from server, client.CurrentDirectory and
                        ' backslash separators. Each file name comes from the local path.
                        My.Computer.Network.UploadFile(dosyaismi, server + client.CurrentDirectory + "\" + lw.SelectedItems.Item(i).Text + "\" + New FileInfo(dosyaismi).Name, TextBox2.Text, TextBox3.Text)
                    Next

                Else

                    ' The local path joins fd.SelectedPath and the item name with a backslash.
                    Dim hedef As New FileInfo(fd.SelectedPath + "\" + lw.SelectedItems.Item(i).Text)
                    client.Upload(hedef, "")


                End If
            Next


            ListRemoteDirectory(".")
        End If

    End Sub

    ''' <summary>
    ''' Makes one directory with a fixed name under the client's current remote directory. KeepAlive
    ''' leaves the control connection open after the response is closed.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs)


        Dim request As FtpWebRequest = WebRequest.Create(server + "/" + client.CurrentDirectory + "/den2")
        request.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
        request.KeepAlive = True
        request.Method = WebRequestMethods.Ftp.MakeDirectory
        Dim response As FtpWebResponse = request.GetResponse()
        response.Close()


    End Sub


    ''' <summary>
    ''' e.Label is Nothing when the user cancels the edit. The old path is fd.SelectedPath plus the
    ''' old item text with no separator added, so fd.SelectedPath must already end in a backslash,
    ''' as lw_DoubleClick ensures.
    ''' </summary>
    Private Sub lw_AfterLabelEdit(sender As Object, e As LabelEditEventArgs) Handles lw.AfterLabelEdit
        If e.Label Is Nothing Then
            Exit Sub
        End If

        If lw.SelectedItems.Count < 1 Then
            Exit Sub
        End If

        Dim path As New FileInfo(fd.SelectedPath + lw.SelectedItems.Item(0).Text)

        If lw.SelectedItems.Item(0).ImageIndex = Images.FOLDER Then
            ' RenameDirectory and RenameFile take only the new name, not a full path. A renamed
            ' folder causes a full refresh through the F5 branch of lw_KeyDown. A renamed file
            ' keeps the label the user typed in the list.
            My.Computer.FileSystem.RenameDirectory(fd.SelectedPath + lw.SelectedItems.Item(0).Text, e.Label)
            lw_KeyDown(lw, New KeyEventArgs(Keys.F5))

        Else
            My.Computer.FileSystem.RenameFile(fd.SelectedPath + lw.SelectedItems.Item(0).Text, e.Label)

        End If

    End Sub

    Private Sub lw_Click(sender As Object, e As EventArgs) Handles lw.Click
        If lw.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' Shows the full local path of the first selected item, which assumes fd.SelectedPath ends
        ' in a backslash.
        lbstatus.Text = fd.SelectedPath + lw.SelectedItems(0).Text
    End Sub

    ''' <summary>
    ''' Double-clicking a folder opens it and rebuilds the list. Double-clicking a file does
    ''' nothing. On Error Resume Next makes any failing statement, such as an unreadable file or
    ''' icon, fall through to the next line.
    ''' </summary>
    Private Sub lw_DoubleClick(sender As Object, e As EventArgs) Handles lw.DoubleClick

        On Error Resume Next

        If lw.SelectedItems.Count > 0 Then
            Dim Item As ListViewItem
            Item = lw.SelectedItems(0)
            If Item.ImageIndex = Images.FOLDER Then
                lw.Items.Clear()
                '1. - klasor ise
                If Microsoft.VisualBasic.Right(fd.SelectedPath, 1) <> "\" Then
                    ' Makes sure there is one separator before the folder name is appended. For
                    ' example, "C:\data" and item "docs" become "C:\data\docs\", and the trailing
                    ' backslash is what later plain concatenations rely on.
                    fd.SelectedPath = fd.SelectedPath + "\"
                End If
                fd.SelectedPath = fd.SelectedPath & Item.Text & "\"

                ' 2. - projeyi tekrar olusturalım

                Dim kilobytes As Long
                Dim i As Integer


                ' Trims the image list back to its first two entries (indices 0 and 1) before new
                ' file icons are added. With 5 images, indices 4, 3 and 2 are removed. With
                ' exactly 3, nothing is removed because the test is > 3. Removing from the end
                ' keeps the lower indices from shifting during the loop.
                If ımageList1.Images.Count > 3 Then
                    For i = ımageList1.Images.Count - 1 To 2 Step -1
                        ımageList1.Images.RemoveAt(i)

                    Next
                End If


                Dim current_folder As New DirectoryInfo(fd.SelectedPath)
                Dim klasor As DirectoryInfo
                Dim dosya As FileInfo
                Dim Files As FileInfo()
                Dim Dir As DirectoryInfo()


                Dir = current_folder.GetDirectories

                ' "*.*" dene
                Files = current_folder.GetFiles("*.*")
                ' Folders are listed first with the shared folder image, and files follow with one
                ' image each.
                For Each klasor In Dir
                    lw.Items.Add(klasor.Name, Images.FOLDER)

                Next

                For Each dosya In Files


                    ' The shell's associated icon is the fallback when simge has no image for the
                    ' extension.
                    Dim Icon As System.Drawing.Icon = System.Drawing.Icon.ExtractAssociatedIcon(fd.SelectedPath & dosya.Name)
                    ' The array has three slots (0 to 2). Only the name and size are filled, so
                    ' the third column stays empty.
                    Dim ListeAdi(2) As String

                    ' dosya Adı
                    ListeAdi(0) = dosya.Name

                    ' dosya boyutu / KB
                    kilobytes = dosya.Length / 1024
                    ' The division gives a Double that rounds to even when stored in a Long. So
                    ' 1536 bytes gives 2, 512 bytes gives 0 (then set to 1), and 513 bytes gives
                    ' 1. Every file therefore shows at least 1 KB.
                    If kilobytes = 0 Then
                        kilobytes = 1
                    End If

                    ' "0,0" formats 1234 as "1,234". Double.Parse then reads that string with the
                    ' invariant culture. Values below 10 format as "04" and parse as 4.
                    ListeAdi(1) = Double.Parse(kilobytes.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString(), System.Globalization.CultureInfo.InvariantCulture)
                    currentSize = ImageSize.Small

                    ' Each file adds a new image keyed by its file name, and its item uses the
                    ' last index. The list grows by one image per file until the next folder
                    ' change trims it.
                    If simge(dosya.Extension) Is Nothing Then
                        ımageList1.Images.Add(dosya.Name, Icon)
                    Else
                        ımageList1.Images.Add(dosya.Name, simge(dosya.Extension))
                    End If
                    lw.Items.Add(New ListViewItem(ListeAdi, ımageList1.Images.Count - 1))

                Next


            End If
        End If
    End Sub

    Private Sub lw_DragDrop(sender As Object, e As DragEventArgs) Handles lw.DragDrop
        ' Dropping onto the local list runs the download menu command.
        DownloadToolStripMenuItem.PerformClick()
    End Sub

    Private Sub lw_DragEnter(sender As Object, e As DragEventArgs) Handles lw.DragEnter


    End Sub

    Private Sub lw_KeyDown(sender As Object, e As KeyEventArgs) Handles lw.KeyDown
        ' KeyData equals F2 only when no modifier is held. The edit is committed in
        ' lw_AfterLabelEdit.
        If e.KeyData = Keys.F2 And lw.SelectedItems.Count > 0 Then
            lw.LabelEdit = True
            lw.SelectedItems(0).BeginEdit()
        End If

        ' Ctrl+A selects every item.
        If (e.KeyCode = Keys.A) AndAlso (e.Modifiers = Keys.Control) Then
            Dim i As Integer
            For i = 0 To lw.Items.Count - 1
                lw.Items(i).Selected = True
            Next i
        End If

        Select Case e.KeyCode
            Case Keys.Delete
                e.Handled = True
                ' Delete is routed to the delete menu command. Handled stops the ListView from
                ' also processing the key.
                SilToolStripMenuItem1.PerformClick()
            ' Rebuilds the current folder in the same way as lw_DoubleClick, but it does not trim
            ' ImageList1, so each refresh appends another image per file. There is no On Error
            ' Resume Next here, so an exception leaves the handler.
            Case Keys.F5
                e.Handled = True
                lw.Items.Clear()


                Dim current_folder As New DirectoryInfo(fd.SelectedPath)
                Dim klasor As DirectoryInfo
                Dim dosya As FileInfo
                Dim Files As FileInfo()
                Dim Dir As DirectoryInfo()
                Dim kilobytes As Long

                Dir = current_folder.GetDirectories

                ' "*.*" dene
                Files = current_folder.GetFiles("*.*")
                For Each klasor In Dir
                    lw.Items.Add(klasor.Name, Images.FOLDER)

                Next

                For Each dosya In Files


                    ' Plain concatenation again needs fd.SelectedPath to end in a backslash.
                    Dim Icon As System.Drawing.Icon = System.Drawing.Icon.ExtractAssociatedIcon(fd.SelectedPath + dosya.Name)
                    Dim ListeAdi(2) As String

                    ' dosya Adı
                    ListeAdi(0) = dosya.Name

                    ' dosya boyutu / KB
                    kilobytes = dosya.Length / 1024
                    If kilobytes = 0 Then
                        kilobytes = 1
                    End If

                    ListeAdi(1) = Double.Parse(kilobytes.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString(), System.Globalization.CultureInfo.InvariantCulture)
                    currentSize = ImageSize.Small

                    If simge(dosya.Extension) Is Nothing Then
                        ımageList1.Images.Add(dosya.Name, Icon)
                    Else
                        ımageList1.Images.Add(dosya.Name, simge(dosya.Extension))
                    End If
                    lw.Items.Add(New ListViewItem(ListeAdi, ımageList1.Images.Count - 1))

                Next
            Case Keys.Back
                ' Backspace reuses the PictureBox1_Click handler.
                PictureBox1_Click(lw, EventArgs.Empty)
        End Select


    End Sub

    Private Sub lw_MouseDown(sender As Object, e As MouseEventArgs) Handles lw.MouseDown
        ' Only a single left-button press arms a drag. A double click resets the flag.
        If e.Button = MouseButtons.Left AndAlso e.Clicks = 1 Then
            MouseIsDown = True
        Else
            MouseIsDown = False
        End If

    End Sub

    Private Sub lw_MouseMove(sender As Object, e As MouseEventArgs) Handles lw.MouseMove
        ' The first move with the left button held starts a Copy drag with a fixed string payload.
        ' The flag is cleared after every move, so one press starts at most one drag.
        If e.Button = MouseButtons.Left AndAlso MouseIsDown Then
            Me.DoDragDrop("ulas", DragDropEffects.Copy)

        End If
        MouseIsDown = False
    End Sub

    Private Sub lw_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lw.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Uploads the selected items into the client's current remote directory. A folder is created
    ''' remotely, then its own files are uploaded, then its nested folders are handled through
    ''' GetDirectories and dev. A file may be checked against the server first. GoTo labels decide
    ''' the flow: try_again retries folder creation, ilerle continues after a folder, devam2 moves
    ''' to the next item, and durdu ends the run.
    ''' </summary>
    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click

        ' Resets the cancel flag and the remote size that CheckIfFtpFileExists fills in.
        iptal = False
        fs = 0

        If lw.SelectedItems.Count = 0 Then

        Else
            ' tut keeps the starting remote directory. It is restored after each folder, at the
            ' end, and inside dev.
            tut = client.CurrentDirectory
            liste.Clear()
            TextBox1.AppendText("Uploading Files" + Environment.NewLine)

            For i As Integer = 0 To lw.SelectedItems.Count - 1
                ' klasorAdi holds the item name that dev uses to split local subfolder paths.
                klasorAdi = lw.SelectedItems.Item(i).Text

                If lw.SelectedItems.Item(i).ImageIndex = Images.FOLDER Then
                    liste.Clear()
                    ' bu bir klasor -> klasoru crate et
                    Dim sed As String = Microsoft.VisualBasic.Right(client.CurrentDirectory, Len(client.CurrentDirectory) - 1)
                    Dim target As String = server + "/" + sed + "/" + lw.SelectedItems.Item(i).Text

                    ' At the remote root, this avoids a double slash before the folder name.
                    If sed = "" Then
                        target = server + "/" + lw.SelectedItems.Item(i).Text
                    End If

try_again:
                    Dim request As FtpWebRequest = WebRequest.Create(target)
                    request.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
                    request.Method = WebRequestMethods.Ftp.MakeDirectory

                    Try
                        'folder create
                        Dim response As FtpWebResponse = request.GetResponse()
                        response.Close()

                    Catch ex As WebException
                        Dim response As FtpWebResponse = ex.Response
                        ' Status 550 is taken to mean the folder already exists. Yes deletes it
                        ' with klasorsil and jumps back to try_again to create it again. No skips
                        ' the folder's contents by going to ilerle.
                        If response IsNot Nothing AndAlso FtpStatusCode.ActionNotTakenFileUnavailable = response.StatusCode Then
                            response.Close()
                            Dim sonuc As Integer

                            sonuc = MsgBox(lw.SelectedItems.Item(i).Text + " aldread exist. Do you want to overwrite it?", vbYesNo)
                            If sonuc = vbYes Then
                                klasorsil(lw.SelectedItems.Item(i).Text)
                                GoTo try_again
                            ElseIf sonuc = vbNo Then
                                GoTo ilerle
                            End If

                        End If
                        ' Any other failure is logged and the folder is skipped.
                        TextBox1.AppendText(ex.Message + Environment.NewLine)
                        GoTo ilerle

                    End Try

                    TextBox1.AppendText(lw.SelectedItems.Item(i).Text + " has been created... " + Environment.NewLine)
                    'folder created

                    'upload items in folder




                    Dim hedef As New DirectoryInfo(fd.SelectedPath + "/" + lw.SelectedItems.Item(i).Text)
                    Dim s As FileInfo()
                    Dim dosya As FileInfo
                    s = hedef.GetFiles("*.*")
                    If sed <> "" Then
                        client.CurrentDirectory = sed + "/" + lw.SelectedItems.Item(i).Text
                    End If

                    ' This assignment decides the directory that files go into. For example, sed
                    ' "www" and folder "img" give "/www/img".
                    client.CurrentDirectory = "/" + sed + "/" + lw.SelectedItems.Item(i).Text

                    ' The bar restarts for each folder. Its Maximum is the folder's file count,
                    ' and it advances by one per uploaded file.
                    ProgressBar2.Value = 0
                    For Each dosya In s
                        ' Cancellation is checked before each file. durdu then logs "Stopped" and
                        ' restores tut.
                        If iptal = True Then
                            GoTo durdu
                        End If
                        Dim dosyaismi As String = fd.SelectedPath + "\" + lw.SelectedItems.Item(i).Text + "\" + dosya.Name
                        Dim hedefs As New FileInfo(dosyaismi)
                        client.Upload(hedefs, "")
                        TextBox1.AppendText(hedefs.Name + Environment.NewLine)
                        Label4.Text = hedefs.Name
                        lbstatus.Text = lw.SelectedItems.Item(i).Text + " aktarılıyor.."
                        ProgressBar2.Maximum = s.Length
                        ProgressBar2.Step = 1
                        ProgressBar2.PerformStep()



                    Next

                    'upload items in folder
                    client.CurrentDirectory = tut
                    Dim DirectoryList As New ArrayList
                    ' GetDirectories adds every nested folder path to liste, which was cleared for
                    ' this folder. dev then reads liste with client.CurrentDirectory back at tut.
                    GetDirectories(fd.SelectedPath + "\" + lw.SelectedItems.Item(i).Text, DirectoryList)
                    dev()

                End If
ilerle:

                ' Rebuilds the remote target from the current directory, which is tut again at
                ' this point.
                Dim sed1 As String = Microsoft.VisualBasic.Right(client.CurrentDirectory, Len(client.CurrentDirectory) - 1)
                Dim targets As String = server + "/" + sed1 + "/" + lw.SelectedItems.Item(i).Text

                If sed1 = "" Then
                    targets = server + "/" + lw.SelectedItems.Item(i).Text
                End If


                ' Folder items are finished at this point, so only files continue past here.
                If lw.SelectedItems.Item(i).ImageIndex = Images.FOLDER Then
                    GoTo devam2

                Else
                    If CheckBox1.Checked = True Then

                        ' CheckIfFtpFileExists also stores the remote size in fs, which gives
                        ' boyut2 below.
                        If CheckIfFtpFileExists(targets) = True Then
                            ' Both sizes are rounded to KB with a minimum of 1 for the prompt. The
                            ' local size is shown first, then the remote size.
                            Dim dosya_yerel As New FileInfo(fd.SelectedPath + lw.SelectedItems.Item(i).Text)
                            Dim boyut1 As Long = dosya_yerel.Length() / 1024
                            Dim boyut2 As Long = fs / 1024

                            If boyut2 = 0 Then
                                boyut2 = 1
                            End If
                            If boyut1 = 0 Then
                                boyut1 = 1
                            End If
                            Dim yesno As Integer
                            yesno = MsgBox("Do you want to replace " + lw.SelectedItems.Item(i).Text + "(" + boyut1.ToString("0", System.Globalization.CultureInfo.InvariantCulture) + " KB) with " + lw.SelectedItems.Item(i).Text + "(" & boyut2 & " KB) ?", vbYesNo)

                            ' Any answer but Yes skips this file.
                            If yesno <> vbYes Then
                                GoTo devam2
                            End If

                        End If


                    End If

                    Dim hedef As New FileInfo(fd.SelectedPath + lw.SelectedItems.Item(i).Text)
                    TextBox1.AppendText(hedef.Name + Environment.NewLine)
                    Label4.Text = hedef.Name
                    ' Cancellation is checked once more just before a single file is uploaded.
                    If iptal = True Then
                        GoTo durdu
                    End If
                    client.Upload(hedef, "")

                End If

devam2:

            Next

' Reached through a cancel jump or after the last item. Either way, the remote directory goes back
' to tut and the listing is refreshed.
durdu:
            If iptal = True Then
                TextBox1.AppendText("Stopped" + Environment.NewLine)
            Else
                TextBox1.AppendText("Completed.." + Environment.NewLine)
            End If

            client.CurrentDirectory = tut
            ListRemoteDirectory(".")
        End If
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first. DirectoryList gets each level before its children, and liste
    ''' gets each folder after all of its subfolders. For folder A holding B (with C) and D, liste
    ''' ends up as C, B, D.
    ''' </summary>
    Sub GetDirectories(ByVal StartPath As String, ByRef DirectoryList As ArrayList)
        Dim CurrentDirectories As String() = IO.Directory.GetDirectories(StartPath)
        DirectoryList.AddRange(CurrentDirectories)

        For Each folder As String In CurrentDirectories

            GetDirectories(folder, DirectoryList)
            liste.Add(folder)

        Next
    End Sub

    ''' <summary>
    ''' Creates each folder in liste on the server and uploads its top-level files. It walks liste
    ''' from the end, so in the order C, B, D from GetDirectories, it handles D, then B, then C, and
    ''' each parent exists before its child. The remote path is rebuilt from tut each time, because
    ''' CurrentDirectory is reset to tut at the end of every pass.
    ''' </summary>
    Private Sub dev()
        For g As Integer = liste.Count To 1 Step -1

            Dim b() As String
            ' b(1) is the text after the first occurrence of klasorAdi followed by the folder
            ' separator (a backslash on Windows). Example: liste(g) "C:\src\site\img\icons" with
            ' klasorAdi "site" gives b(1) "img\icons".
            b = Split(liste(g), klasorAdi & IO.Path.DirectorySeparatorChar)

            Dim sed As String = Microsoft.VisualBasic.Right(client.CurrentDirectory, Len(client.CurrentDirectory) - 1)

            Dim targets As String = server + "/" + sed + "/" & klasorAdi & "/" & b(1)


            If sed = "" Then
                targets = server + "/" & klasorAdi & "/" & b(1)
            End If

            ' GetResponse throws a WebException if MakeDirectory is refused. That exception leaves
            ' dev and then Button4_Click_1.
            Dim request As FtpWebRequest = WebRequest.Create(targets)
            request.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
            request.Method = WebRequestMethods.Ftp.MakeDirectory

            Dim response As FtpWebResponse = request.GetResponse()
            response.Close()

            TextBox1.AppendText(b(1) + " has been created" + Environment.NewLine)
            'folder created

            client.CurrentDirectory = sed + "/" & klasorAdi & "/" & b(1)

            If sed <> "" Then
                client.CurrentDirectory = "/" + sed + "/" & klasorAdi & "/" & b(1)
            End If

            'upload items in folder


            Dim hedef As New DirectoryInfo(liste(g))
            Dim s As FileInfo()
            Dim dosya As FileInfo
            s = hedef.GetFiles("*.*")
            ProgressBar2.Value = 0

            For Each dosya In s
                ' On cancel, the directory is restored and dev returns. The caller sees iptal
                ' still set and reaches durdu at its next check.
                If iptal = True Then
                    client.CurrentDirectory = tut
                    Exit Sub
                End If
                ' The file path is rebuilt from the local folder in liste(g).
                Dim dosyaismi As FileInfo = New FileInfo(liste(g) & "\" & dosya.Name)

                client.Upload(dosyaismi, "")
                TextBox1.AppendText(dosyaismi.Name + Environment.NewLine)
                Label4.Text = dosyaismi.Name
                lbstatus.Text = b(1)
                ProgressBar2.Maximum = s.Length
                ProgressBar2.Step = 1
                ProgressBar2.PerformStep()


            Next

            'upload items in folder
            client.CurrentDirectory = tut
        Next

    End Sub

    ''' <summary>
    ''' Asks for the remote file size. On success the size goes into the shared field fs and the
    ''' result is True. A 550 reply returns False. Any other WebException status code also falls
    ''' through to True.
    ''' </summary>
    Function CheckIfFtpFileExists(ByVal fileUri As String) As Boolean

        Dim Request As FtpWebRequest = DirectCast(WebRequest.Create(fileUri), FtpWebRequest)

        Request.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
        Request.Method = WebRequestMethods.Ftp.GetFileSize

        Try
            Dim Response As FtpWebResponse = DirectCast(Request.GetResponse, FtpWebResponse)
            fs = Response.ContentLength
            Response.Close()
        Catch ex As WebException
            Dim Response As FtpWebResponse = DirectCast(ex.Response, FtpWebResponse)

            If FtpStatusCode.ActionNotTakenFileUnavailable = Response.StatusCode Then
                Return False
            End If

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Has the same body and results as CheckIfFtpFileExists, including setting fs.
    ''' </summary>
    Function CheckIfFtpFileExists2(ByVal fileUri As String) As Boolean

        Dim Request As FtpWebRequest = DirectCast(WebRequest.Create(fileUri), FtpWebRequest)

        Request.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
        Request.Method = WebRequestMethods.Ftp.GetFileSize

        Try
            Dim Response As FtpWebResponse = DirectCast(Request.GetResponse, FtpWebResponse)
            fs = Response.ContentLength
            Response.Close()
        Catch ex As WebException
            Dim Response As FtpWebResponse = DirectCast(ex.Response, FtpWebResponse)

            If FtpStatusCode.ActionNotTakenFileUnavailable = Response.StatusCode Then
                Return False
            End If

        End Try

        Return True
    End Function


    Private Sub Button6_Click(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Lists the remote path. A 550 reply returns False, and a successful listing or any other
    ''' WebException status code returns True.
    ''' </summary>
    Function folderc(ByVal fileUri As String) As Boolean
        Dim Request As FtpWebRequest = DirectCast(WebRequest.Create(fileUri), FtpWebRequest)

        Request.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
        Request.Method = WebRequestMethods.Ftp.ListDirectoryDetails

        Try
            Dim Response As FtpWebResponse = DirectCast(Request.GetResponse, FtpWebResponse)
            Response.Close()
        Catch ex As WebException
            Dim Response As FtpWebResponse = DirectCast(ex.Response, FtpWebResponse)

            If FtpStatusCode.ActionNotTakenFileUnavailable = Response.StatusCode Then
                Return False
            End If

        End Try

        Return True
    End Function

    Private Sub Button3_Click_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Stores the listing from client.ListDirectory in RemoteDir and remembers the directory asked
    ''' for in LastDirectory. It then advances ProgressBar1 by its current step and enables Timer1.
    ''' </summary>
    Private Sub LS(ByVal directory As String)
        RemoteDir = client.ListDirectory(directory)
        LastDirectory = directory


        ProgressBar1.PerformStep()


        Timer1.Enabled = True

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Replaces client with a new FtpClient rooted at the current remote directory, then lists its
    ''' start directory. For example, "/www" gives sed "www", serv server + "/www/", root "/www" and
    ''' a client at server + "/www". At the root, serv has no trailing slash.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs)

        ProgressBar1.Step = 1
        ProgressBar1.PerformStep()


        Dim sed As String = Microsoft.VisualBasic.Right(client.CurrentDirectory, Len(client.CurrentDirectory) - 1)
        serv = server + "/" + sed
        root = "/" + sed
        If sed <> "" Then
            serv = server + "/" + sed + "/"
        End If
        client = New FtpClient(server + "/" + sed, TextBox2.Text, TextBox3.Text)

        LS("")
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs)

        ' Lists the remote path saved in serv by Button7_Click.
        ListRemoteDirectory(serv)

    End Sub

    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub


    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged

    End Sub

    Private Sub Button6_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub cm_Opening(sender As Object, e As CancelEventArgs) Handles cm.Opening

    End Sub

End Class
