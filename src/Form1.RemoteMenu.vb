' Handles the remote-pane menu commands of an FTP form: making a folder, deleting, renaming,
' editing and downloading the entries selected in lvwRemote, plus filling the login fields from a
' saved file and a few application-level menu items. Remote work goes either through the shared
' client object (listing, downloading, its CurrentDirectory) or through one-off FtpWebRequest
' calls. Each of those calls uses a URL built from a host string and the current directory, with
' the credentials typed in TextBox2 and TextBox3. Deleting shares the iptal flag: sil resets it,
' and both sil and klasorsil check it between requests so that a stop request ends the work early.
' After a change the remote list is refreshed, with client.CurrentDirectory saved in gdizin and
' put back afterwards.
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Net.Sockets
Imports FastColoredTextBoxNS


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub KlasörOluşturToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KlasörOluşturToolStripMenuItem.Click
        Dim dizinadi As String
        dizinadi = InputBox("Folder Name:")
        If dizinadi = "" Then
            Exit Sub
        End If
        ' Taking Len minus one characters from the right drops the leading slash of the current
        ' directory; for example "/pub/docs" gives "pub/docs", and the root "/" gives "".
        Dim yol2 As String = Microsoft.VisualBasic.Right(client.CurrentDirectory, Len(client.CurrentDirectory) - 1)
        Dim yol As String = server + "/" & yol2 + "/" + dizinadi
        ' At the root yol2 is empty, so the general form would put a double slash after the
        ' server; the path is rebuilt as server + "/" + name instead.
        If yol2 = "" Then
            yol = server + "/" + dizinadi
        End If
        Dim ftpreq1 As FtpWebRequest = FtpWebRequest.Create(yol)
        ftpreq1.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
        ftpreq1.Method = WebRequestMethods.Ftp.MakeDirectory
        Dim myftpresp As FtpWebResponse
        ' GetResponse is what actually sends the request; a failed FTP command raises a
        ' WebException here, and its message goes to the log.
        Try
            myftpresp = ftpreq1.GetResponse() 'Bağlantı sağlanıyor
            myftpresp.Close()
        Catch ex As WebException
            TextBox1.AppendText(ex.Message & Environment.NewLine)
        End Try
        LS("")
        ' The listing is refreshed for the directory the request was built from, with its leading
        ' slash put back, so the new folder appears.
        ListRemoteDirectory("/" & yol2)

    End Sub


    Private Sub SilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SilToolStripMenuItem.Click
        ' The handler prints "Completed" even when sil stopped early or returned because nothing
        ' was selected; "Stopped..." is printed first only when iptal ended the run.
        sil()
        If iptal = True Then
            TextBox1.AppendText("Stopped..." + Environment.NewLine)
        End If
        TextBox1.AppendText("Completed" + Environment.NewLine)
        ProgressBar1.PerformStep()
        Timer1.Enabled = True
    End Sub

    Private Sub YenidenAdlandırToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YenidenAdlandırToolStripMenuItem.Click
        ' Only the first selected entry is renamed. The handler sends no FTP request: it only
        ' fills Dialog1's text box and stores the entry's full URL in ryol.
        If lvwRemote.SelectedItems.Count = 0 Then Exit Sub
        Dim isimx As String = lvwRemote.SelectedItems(0).Text
        Dialog1.Show()
        Dialog1.TextBox1.Text = isimx
        ryol = server & client.CurrentDirectory & "/" & lvwRemote.SelectedItems(0).Text
        ' At the root, CurrentDirectory is already "/", so no extra slash is added; for example
        ' "/" + "a.txt" rather than "//a.txt".
        If client.CurrentDirectory = "/" Then
            ryol = server & client.CurrentDirectory & lvwRemote.SelectedItems(0).Text
        End If
    End Sub
    ''' <summary>
    ''' Deletes each selected entry in the current remote directory. Folders are passed by name to
    ''' klasorsil, and files each get one DeleteFile request to client.Hostname plus the relative
    ''' path. The list is then refreshed.
    ''' </summary>
    Private Sub sil()
        iptal = False
        Dim yol17 As String = Microsoft.VisualBasic.Right(client.CurrentDirectory, Len(client.CurrentDirectory) - 1)
        Dim yol1 As String
        If yol17 = "" Then
            yol1 = client.Hostname & "/"
        Else
            yol1 = client.Hostname & "/" & yol17 & "/"
        End If

        ' gdizin keeps the starting directory so the listing and CurrentDirectory can be restored
        ' after the loop.
        gdizin = client.CurrentDirectory


        If lvwRemote.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        TextBox1.AppendText("Siliniyor" + Environment.NewLine)
        Dim item
        For Each item In lvwRemote.SelectedItems

            If item.ImageIndex = Images.FOLDER Then
                klasorsil(item.text)
            Else
                ' The stop flag is checked only before file deletes here; folder entries rely on
                ' the checks inside klasorsil.
                If iptal = True Then
                    Exit Sub
                End If
                Dim ftpreq1 As FtpWebRequest = FtpWebRequest.Create(yol1 & item.text)
                ftpreq1.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
                ftpreq1.Method = WebRequestMethods.Ftp.DeleteFile
                Dim myftpresp As FtpWebResponse
                myftpresp = ftpreq1.GetResponse() 'Bağlantı sağlanıyor
                myftpresp.Close()
                TextBox1.AppendText(item.text & Environment.NewLine)
            End If

        Next
        ' The listing is requested by the absolute path gdizin while the client sits at the root,
        ' and CurrentDirectory is then set back to where the user was.
        client.CurrentDirectory = "/"
        ListRemoteDirectory(gdizin)
        client.CurrentDirectory = gdizin
    End Sub


    Private Sub DosyaEditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DosyaEditToolStripMenuItem.Click
        ' Edits the first selected file. It is downloaded to the user's ApplicationData folder
        ' under its own name and read into Form2.RichTextBox1. The host-and-directory prefix and
        ' the file name are kept in kaytut and kaydos.
        If lvwRemote.SelectedItems.Count > 0 Then

        Else
            Exit Sub

        End If
        ' The name is joined into a local path, so entries that fail IsPlainFileName are ignored.
        If Not IsPlainFileName(lvwRemote.SelectedItems(0).Text) Then
            Exit Sub
        End If
        Form2.Show()
        Dim dosyax As New FileInfo(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\" + lvwRemote.SelectedItems(0).Text)
        Dim dosyao As String = lvwRemote.SelectedItems(0).Text
        client.Download(dosyao, dosyax, False)


        ' The text is decoded with the encoding in dformat, but the True argument lets a
        ' byte-order mark at the start of the file override it.
        Dim Dosya1 As New System.IO.StreamReader(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\" + lvwRemote.SelectedItems(0).Text, dformat, True)
        Form2.RichTextBox1.Text = Dosya1.ReadToEnd
        Dosya1.Close()


        ' kaytut always ends in a slash, so kaytut & kaydos gives the remote file's location; for
        ' example host + "/pub" + "/" + "a.txt".
        kaytut = (client.Hostname + client.CurrentDirectory)
        If Not client.CurrentDirectory = "/" Then
            kaytut = client.Hostname + client.CurrentDirectory + "/"
        End If
        kaydos = dosyao

        Form2.Text = dosyao
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click
        ' The Edit menu item reuses the same handler through PerformClick.
        DosyaEditToolStripMenuItem.PerformClick()
    End Sub


    Private Sub DownloadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadToolStripMenuItem.Click
        iptal = False
        TextBox1.AppendText("Copying..." + Environment.NewLine)
        If lvwRemote.SelectedItems.Count > 0 Then

        Else
            Exit Sub

        End If
        ' A folder chosen in a dialog has no trailing backslash, and the file names below are
        ' appended to it.
        If Not Microsoft.VisualBasic.Right(fd.SelectedPath, 1) = "\" Then fd.SelectedPath = fd.SelectedPath & "\"
        ' Folder entries are copied by klasorindir. Plain files are downloaded one by one into
        ' fd.SelectedPath under their remote names.
        For t As Integer = 0 To lvwRemote.SelectedItems.Count - 1
            Dim myListViewItem As ListViewItem = lvwRemote.SelectedItems(t)
            If myListViewItem.ImageIndex = Images.FOLDER Then
                klasorindir(myListViewItem.Text)
            Else
                ' Names that fail IsPlainFileName are skipped without a message, so they cannot
                ' produce a path outside the chosen folder.
                If Not IsPlainFileName(lvwRemote.SelectedItems(t).Text) Then
                    Continue For
                End If
                Dim localFile As FileInfo = New FileInfo(fd.SelectedPath & lvwRemote.SelectedItems(t).Text)
                Dim remoteFile As String = lvwRemote.SelectedItems(t).Text
                client.Download(remoteFile, localFile, False)

            End If
        Next
        TextBox1.AppendText("Completed" + Environment.NewLine)

        ' After the copy, lw is rebuilt from the target folder: subfolders first with the FOLDER
        ' image, then files with their associated icon.
        lw.Items.Clear()
        Dim dir As New DirectoryInfo(fd.SelectedPath)
        Dim SubDir As DirectoryInfo() = dir.GetDirectories
        Dim dosyam As FileInfo() = dir.GetFiles("*.*")

        For Each isim1 In SubDir

            lw.Items.Add(isim1.Name, Images.FOLDER)
        Next

        Dim sz As Long
        For Each dfile In dosyam

            Dim icn As Icon = Icon.ExtractAssociatedIcon(fd.SelectedPath & dfile.Name)
            Dim lwi As String() = New String(2) {}
            lwi(0) = dfile.Name
            sz = dfile.Length
            ' Sizes use the "0,0" format with the invariant culture; for example 1234567 bytes
            ' shows as "1,234,567".
            lwi(1) = sz.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture)
            ' Each file adds a new image to ımageList1, keyed by its name, and the new item points
            ' at the last index, the image just added.
            ımageList1.Images.Add(dfile.Name, icn)
            lw.Items.Add(New ListViewItem(lwi, ımageList1.Images.Count - 1))
        Next
        ' A synthetic F5 key event goes through lw_KeyDown, the same path a key press by the user
        ' takes.
        lw_KeyDown(lw, New KeyEventArgs(Keys.F5))

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Shared Function IsPlainFileName(ByVal name As String) As Boolean
        ' Rejects null or empty names and names made only of dots, such as "." and "..". Then
        ' rejects any character from Path.GetInvalidFileNameChars, which includes the path
        ' separators. So "a/b" and ".." return False, and "notes.txt" returns True.
        If String.IsNullOrEmpty(name) OrElse name.Trim("."c).Length = 0 Then
            Return False
        End If
        Return name.IndexOfAny(Path.GetInvalidFileNameChars()) < 0
    End Function

    Private Sub Button8_Click_1(sender As Object, e As EventArgs) Handles Button8.Click
        DownloadToolStripMenuItem.PerformClick()
    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "/sf/" + ComboBox1.Text) Then
            Dim fs As New FileStream(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "/sf/" + ComboBox1.Text, FileMode.Open)
            Dim texts As New StreamReader(fs)
            Dim count As Integer
            Dim m As String
            ' Reading stops at the end of the stream or after three lines; a shorter file leaves
            ' the remaining fields unchanged.
            While texts.Peek <> -1 And count < 3
                count += 1
                If count = 1 Then
                    m = texts.ReadLine
                    ComboBox1.Text = sifre.sifrecoz(m, "YOUR_ENCRYPTION_KEY")
                End If
                If count = 2 Then
                    m = texts.ReadLine
                    TextBox2.Text = sifre.sifrecoz(m, "YOUR_ENCRYPTION_KEY")
                    gk = TextBox2.Text
                End If
                If count = 3 Then
                    m = texts.ReadLine
                    TextBox3.Text = sifre.sifrecoz(m, "YOUR_ENCRYPTION_KEY")
                    gp = TextBox3.Text
                End If
            End While
            texts.Close()
        End If
    End Sub


    Private Sub Button1_DragEnter(sender As Object, e As DragEventArgs)


    End Sub


    Private Sub FTPEDITToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FTPEDITToolStripMenuItem.Click
        AboutBox1.Show()

    End Sub

    Private Sub ÇıkışToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÇıkışToolStripMenuItem.Click
        End
    End Sub

    Private Sub HOMEPAGEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HOMEPAGEToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://homepage.example")
    End Sub


    Private Sub ZeminRengiToolStripMenuItem_Click(sender As Object, e As EventArgs)

        ' The dialog's result is not checked, so Cancel returns the preset colour, which is the
        ' current BackColor, and that same colour is saved again.
        ColorDialog1.Color = BackColor
        ColorDialog1.ShowDialog()
        BackColor = ColorDialog1.Color
        My.Settings.bc = ColorDialog1.Color
        My.Settings.Save()

    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs)


    End Sub
    ''' <summary>
    ''' Deletes a remote folder breadth-first. Files are deleted level by level, subfolders are
    ''' collected in sordir and sondir, and kontrol records every folder URL in the order it was
    ''' found. When a level has no more subfolders, kontrol is walked backwards so the deepest
    ''' folders are removed before their parents. For example, with a/b/c the removal order is c, b,
    ''' then a.
    ''' </summary>
    Private Sub klasorsil(ByVal folder As String)
        Dim remoteFile As FtpFileInfo
        Dim first As Boolean
        Dim sordir As New Collection
        Dim sondir As New Collection
        Dim kontrol As New Collection
        If iptal = True Then
            Exit Sub
        End If
        Dim yol17 As String = Microsoft.VisualBasic.Right(client.CurrentDirectory, Len(client.CurrentDirectory) - 1)
        Dim yol1 As String
        If yol17 = "" Then
            yol1 = client.Hostname & "/"
        Else
            yol1 = client.Hostname & "/" & yol17 & "/"
        End If

        gdizin = client.CurrentDirectory

        sordir.Clear()
        sondir.Clear()
        kontrol.Clear()
        ' RemoteDir and LastDirectory are updated as each folder is listed.
        RemoteDir = client.ListDirectory(folder & "/")
        LastDirectory = folder
        first = False
        For Each remoteFile In RemoteDir
            If remoteFile.FileType = FtpFileInfo.DirectoryEntryTypes.Directory Then
                If remoteFile.FileName = "." Then
                    Continue For
                End If
                If remoteFile.FileName = ".." Then
                    Continue For
                End If
                ' The top folder enters kontrol once, and only when it has at least one subfolder;
                ' a folder without subfolders is removed by the single RemoveDirectory below
                ' instead.
                If first = False Then
                    kontrol.Add(yol1 & folder)
                    first = True
                End If

                sordir.Add(folder & "/" & remoteFile.FileName)
                kontrol.Add(yol1 & folder & "/" & remoteFile.FileName & "/")
            End If
            If remoteFile.FileType = FtpFileInfo.DirectoryEntryTypes.File Then
                If iptal = True Then
                    Exit Sub
                End If
                Dim ftpreq1 As FtpWebRequest = FtpWebRequest.Create(yol1 & folder & "/" & remoteFile.FileName)
                ftpreq1.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
                ftpreq1.Method = WebRequestMethods.Ftp.DeleteFile
                Dim myftpresp As FtpWebResponse
                myftpresp = ftpreq1.GetResponse() 'Bağlantı sağlanıyor
                myftpresp.Close()
                TextBox1.AppendText(remoteFile.FileName & Environment.NewLine)
            End If

        Next
        ' With no subfolders, the folder holds no files by now and is removed with one request.
        If sordir.Count = 0 Then
            If iptal = True Then
                Exit Sub
            End If
            Dim ftpreq1 As FtpWebRequest = FtpWebRequest.Create(yol1 & folder & "/")

            ftpreq1.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
            ftpreq1.Method = WebRequestMethods.Ftp.RemoveDirectory
            Dim myftpresp As FtpWebResponse
            myftpresp = ftpreq1.GetResponse()
            myftpresp.Close()
        ElseIf sordir.Count > 0 Then
            While True
                Dim sub1 As Object
                sondir.Clear()
                For Each sub1 In sordir
                    ' CurrentDirectory is reset to gdizin before each listing, so relative paths
                    ' such as "a/b" resolve against the starting directory.
                    client.CurrentDirectory = gdizin
                    RemoteDir = client.ListDirectory(sub1)
                    LastDirectory = sub1
                    Dim remoteFile1 As FtpFileInfo
                    For Each remoteFile1 In RemoteDir
                        If remoteFile1.FileType = FtpFileInfo.DirectoryEntryTypes.Directory Then
                            If remoteFile1.FileName = "." Then
                                Continue For
                            End If
                            If remoteFile1.FileName = ".." Then
                                Continue For
                            End If
                            sondir.Add(sub1 & "/" & remoteFile1.FileName)
                            kontrol.Add(yol1 & sub1 & "/" & remoteFile1.FileName & "/")
                        Else

                            Dim dosay As Object = yol1 & sub1 & "/" & remoteFile1.FileName
                            If iptal = True Then
                                Exit Sub
                            End If
                            Dim ftpreq1 As FtpWebRequest = FtpWebRequest.Create(dosay)
                            ftpreq1.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
                            ftpreq1.Method = WebRequestMethods.Ftp.DeleteFile
                            Dim myftpresp As FtpWebResponse
                            myftpresp = ftpreq1.GetResponse()
                            myftpresp.Close()
                            TextBox1.AppendText(remoteFile1.FileName & Environment.NewLine)
                        End If

                    Next
                Next

                If sondir.Count < 1 Then

                    For icount = kontrol.Count To 1 Step -1
                        Dim ftpreq1 As FtpWebRequest = FtpWebRequest.Create(kontrol.Item(icount))
                        ftpreq1.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
                        ftpreq1.Method = WebRequestMethods.Ftp.RemoveDirectory
                        Dim myftpresp As FtpWebResponse
                        myftpresp = ftpreq1.GetResponse()
                        myftpresp.Close()
                    Next
                    Exit While
                Else
                    ' The subfolders found at this level become the next level to scan; the loop
                    ' ends when a level yields none.
                    sordir.Clear()
                    For Each some In sondir
                        sordir.Add(some)
                    Next
                End If
            End While

        End If



        ' The starting directory is restored, and the progress bar and Timer1 are updated once per
        ' folder deleted.
        client.CurrentDirectory = gdizin
        ProgressBar1.PerformStep()
        Timer1.Enabled = True
    End Sub


End Class
