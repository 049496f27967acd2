' Covers the form's remote folder download, local folder browsing, site connection and account
' buttons. klasorindir walks a remote FTP folder one depth level at a time and streams each file
' into the matching folder under the local root fd.SelectedPath. HedefKlasordeMi is checked before
' every file it creates, so nothing is written outside that root. PictureBox1 and PictureBox4
' rebuild the local list view lw with one image per file, using simge for registered icons.
' PictureBox3 connects and writes the site, user name and password, each encrypted, to a per-site
' file under the application data "sf" folder. The shared iptal flag, set by PictureBox2, stops a
' running download before its next file.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Downloads folder, a path relative to the client's current directory, into
    ''' fd.SelectedPath\folder. The first pass lists folder itself and queues its subfolders in
    ''' klsr. Each pass of the later Do loop handles one depth level, collecting the next level in
    ''' klsr1 and swapping it in until a level has no subfolders. Every exit ends at durdu.
    ''' </summary>
    Private Sub klasorindir(ByVal folder As String)


        ' A download cancelled before it starts still goes nowhere near durdu, so the progress bar
        ' and timer are left alone.
        If iptal = True Then Exit Sub

        ' Drops the first character of the current directory, so "/pub" gives "pub" and a root of
        ' "/" gives "", which the next test turns into a URL of the host followed by "/".
        Dim aktf As String = Strings.Right(client.CurrentDirectory, Len(client.CurrentDirectory) - 1)

        Dim url As String

        If aktf = "" Then
            url = client.Hostname & "/"
        Else
            url = client.Hostname & "/" & aktf & "/"
        End If
        ' gdizin holds the starting directory so every later listing resolves its relative path
        ' from the same place, and durdu restores it at the end.
        gdizin = client.CurrentDirectory

        Dim klsr As New Collection
        Dim klsr1 As New Collection
        Dim dosya As New Collection

        klsr.Clear()
        klsr1.Clear()
        dosya.Clear()
        RemoteDir = client.ListDirectory(folder & "/")
        LastDirectory = folder
        Dim bayrak As Boolean = False
        For Each fr As FtpFileInfo In RemoteDir
            If fr.FileType = FtpFileInfo.DirectoryEntryTypes.Directory Then
                ' Any directory entry, including "." and "..", makes sure the local copy of folder
                ' itself exists, so a folder holding only subfolders still appears locally.
                indirdres = fd.SelectedPath & "\" & folder
                Directory.CreateDirectory(indirdres)
                If fr.FileName = "." Then

                ElseIf fr.FileName = ".." Then

                Else

                    If bayrak = False Then
                        dosya.Add(url & folder, Nothing, Nothing, Nothing)
                        bayrak = True
                    Else
                    End If
                    ' Queued paths stay relative, for example "docs/img", and are listed again
                    ' from gdizin in the level loop.
                    klsr.Add(folder & "/" & fr.FileName, Nothing, Nothing, Nothing)
                    dosya.Add(url & folder & "/" & fr.FileName & "/", Nothing, Nothing, Nothing)

                End If
            End If


            If fr.FileType = FtpFileInfo.DirectoryEntryTypes.File Then

                ' Checked before each file, so cancelling finishes the file in progress and then
                ' skips every remaining file and level by jumping to durdu.
                If iptal = True Then
                    GoTo durdu

                End If
                indirdres = fd.SelectedPath & "\" & folder
                ' A remote name that resolves outside the chosen root, for example one with "..\"
                ' segments, is skipped rather than written.
                If Not HedefKlasordeMi(indirdres & "\" & fr.FileName) Then Continue For
                Directory.CreateDirectory(indirdres)
                Dim reqftp As FtpWebRequest
                reqftp = FtpWebRequest.Create(url & folder & "/" & fr.FileName)

                reqftp.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)

                reqftp.Method = WebRequestMethods.Ftp.DownloadFile

                Dim resp As FtpWebResponse

                Dim Reader As Stream
                Reader = reqftp.GetResponse.GetResponseStream
                ' Copies in 1024-byte chunks. Read returns 0 at end of stream, which ends the
                ' loop, and bytesRead starts at 1 so the loop is entered at least once.
                Dim buffer(1023) As Byte
                Dim bytesRead As Integer
                Dim otopla As Integer

                Dim outFile As Stream

                outFile = File.Create(indirdres & "\" & fr.FileName)
                bytesRead = 1

                Do While bytesRead > 0
                    bytesRead = Reader.Read(buffer, 0, 1024)
                    If bytesRead > 0 Then
                        outFile.Write(buffer, 0, bytesRead)
                        otopla = otopla + bytesRead
                        Label1.Text = otopla.ToString & " Bytes Downloaded"
                    End If

                Loop

                outFile.Close()

                Reader.Close()

                resp = reqftp.GetResponse

                TextBox1.AppendText(fr.FileName & Environment.NewLine)
            End If



        Next

        If klsr.Count = 0 Then
            If iptal = True Then GoTo durdu

        ElseIf klsr.Count > 0 Then

            Do





                klsr1.Clear()
                For Each w As Object In klsr
                    ' Resets the working directory before each listing so the relative path w does
                    ' not depend on where the previous listing left the client.
                    client.CurrentDirectory = gdizin
                    RemoteDir = client.ListDirectory(w)
                    LastDirectory = w
                    For Each fr As FtpFileInfo In RemoteDir

                        If fr.FileType = FtpFileInfo.DirectoryEntryTypes.Directory Then


                            If fr.FileName = "." Then

                            ElseIf fr.FileName = ".." Then

                            Else
                                ' Subfolders found at this level are held for the next pass, while
                                ' files at this level are downloaded now.
                                klsr1.Add(w & "/" & fr.FileName, Nothing, Nothing, Nothing)
                                dosya.Add(url & w & "/" & fr.FileName & "/", Nothing, Nothing, Nothing)
                            End If


                        Else
                            Dim dizin As Object = url & w & "/" & fr.FileName
                            If iptal = True Then
                                GoTo durdu
                            End If
                            Dim reqftp As FtpWebRequest
                            reqftp = FtpWebRequest.Create(dizin)

                            ' In the level loop a local folder is created only when a file inside
                            ' it is about to be written.
                            indirdres = fd.SelectedPath & "\" & w
                            If Not HedefKlasordeMi(indirdres & "\" & fr.FileName) Then Continue For
                            Directory.CreateDirectory(indirdres)
                            reqftp.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)

                            reqftp.Method = WebRequestMethods.Ftp.DownloadFile

                            Dim resp As FtpWebResponse

                            resp = reqftp.GetResponse

                            ' In this loop the name is logged before the bytes are copied, while
                            ' the first pass logs it after.
                            TextBox1.AppendText(fr.FileName & Environment.NewLine)

                            Dim Reader As Stream
                            Reader = reqftp.GetResponse.GetResponseStream
                            Dim buffer(1023) As Byte
                            Dim bytesRead As Integer
                            Dim otopla As Integer
                            Dim outFile As Stream
                            outFile = File.Create(indirdres & "\" & fr.FileName)
                            bytesRead = 1
                            Do While bytesRead > 0
                                bytesRead = Reader.Read(buffer, 0, 1024)
                                If bytesRead > 0 Then
                                    outFile.Write(buffer, 0, bytesRead)
                                    otopla = otopla + bytesRead
                                    Label1.Text = otopla.ToString & " Bytes Downloaded"
                                End If

                            Loop

                            outFile.Close()
                            Reader.Close()
                        End If

                    Next
                Next
                ' With no subfolders at this depth the walk is complete.
                If klsr1.Count < 1 Then
                    Exit Do
                End If
                ' klsr1 is cleared at the start of the next pass, so its entries are copied into
                ' klsr first.
                klsr.Clear()
                For Each y In klsr1
                    klsr.Add(y, Nothing, Nothing, Nothing)
                Next
            Loop
        End If
' Reached on completion and on cancel. It restores the starting directory, advances the progress
' bar by one step and re-enables Timer1.
durdu:
        client.CurrentDirectory = gdizin
        ProgressBar1.PerformStep()
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Resolves both paths and checks that the target starts with the root. For example, root
    ''' "C:\dl" becomes "C:\dl\", and "C:\dl\a\..\..\x.txt" resolves to "C:\x.txt", which fails the
    ''' test. The comparison ignores case.
    ''' </summary>
    Private Function HedefKlasordeMi(ByVal hedef As String) As Boolean
        Dim kok As String = Path.GetFullPath(fd.SelectedPath & "\")
        ' A trailing separator makes the prefix test match whole folder names only, so "C:\dl2\f"
        ' does not count as inside "C:\dl".
        If Not kok.EndsWith(Path.DirectorySeparatorChar.ToString()) Then kok &= Path.DirectorySeparatorChar
        Return Path.GetFullPath(hedef).StartsWith(kok, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' The checked branch changes owr in memory only. It is written to disk when settings are
        ' next saved, for example by PictureBox3_Click.
        If CheckBox1.Checked = True Then
            My.Settings.owr = False
        Else
            My.Settings.owr = True
            My.Settings.Save()
        End If
    End Sub


    ''' <summary>
    ''' Returns the icon registered for the extension uzt from the first matching key in iconsInfo.
    ''' If no key matches, the function ends without a Return and yields Nothing.
    ''' </summary>
    Private Function simge(ByVal uzt As String) As Object
        Dim iconkey As Object
        For Each iconkey In iconsInfo.Keys
            If uzt = iconkey Then
                Dim exeFile As String = iconsInfo(uzt).ToString
                Dim extractedIcon As System.Drawing.Icon = Nothing

                Dim isSmall As Boolean = True
                ' isSmall is False exactly when currentSize is ImageSize.Small, and that value is
                ' passed as it stands to ExtractIconFromFile.
                If currentSize = ImageSize.Small Then isSmall = False
                extractedIcon = FileTypeAndIcon.RegisteredFileType.ExtractIconFromFile(exeFile, isSmall)
                Return extractedIcon
            End If
        Next

    End Function

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Any failing statement below, such as an unreadable folder or a failed icon extraction,
        ' is skipped, and the handler carries on with the next statement.
        On Error Resume Next
        ' Moves up one level. "C:\a\b\" loses its last character and splits into C:, a, b, which
        ' rebuilds as "C:\a\". The platform's own separator ("/" under Mono) counts as "\" too.
        Dim parcala As String() = Strings.Split(Strings.Left(fd.SelectedPath, Len(fd.SelectedPath) - 1).Replace(IO.Path.DirectorySeparatorChar, "\"), "\")
        ' A path that no longer splits into at least two segments leaves the view unchanged.
        If parcala.Length < 2 Then Exit Sub

        Dim i As Integer
        Dim SpecificPath As String
        ' Joins every segment but the last. The trailing "\" lets later code build file paths as
        ' SelectedPath & f.Name.
        For i = 0 To parcala.Length - 2
            SpecificPath = SpecificPath & parcala(i) & "\"
        Next
        lw.Items.Clear()
        If Not Strings.Right(fd.SelectedPath, 1) = "\" Then fd.SelectedPath = fd.SelectedPath & "\"
        fd.SelectedPath = SpecificPath
        ' Removing from the end keeps lower indices valid. The first two images are kept and the
        ' later per-file images are dropped; with exactly three images, none is removed.
        If ımageList1.Images.Count > 3 Then
            For i = (ımageList1.Images.Count - 1) To 2 Step -1
                ımageList1.Images.RemoveAt(i)
            Next
        End If

        Dim dInfo As New IO.DirectoryInfo(fd.SelectedPath)

        Dim dirs() As IO.DirectoryInfo = dInfo.GetDirectories()
        Dim files() As IO.FileInfo = dInfo.GetFiles("*.*")
        For Each d As IO.DirectoryInfo In dirs
            lw.Items.Add(d.Name, Images.FOLDER)
        Next

        For Each f As IO.FileInfo In files
            Dim icn As Icon = Icon.ExtractAssociatedIcon(fd.SelectedPath & f.Name)
            Dim lvs(2) As String
            lvs(0) = f.Name
            Dim bytes As Long = f.Length
            ' Worked sizes: 3000 bytes gives 3; 1500 bytes gives 1; 0 bytes gives 0, shown as 1.
            Dim kilobytes As Long = CLng(bytes / 1024)
            If kilobytes = 0 Then
                kilobytes = 1
            End If
            ' Formatting with "0,0" and parsing back gives a plain integer. For example, 5 becomes
            ' "05" and then "5", and 1234 becomes "1,234" and then "1234".
            lvs(1) = CStr(Double.Parse(kilobytes.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString, System.Globalization.CultureInfo.InvariantCulture))
            currentSize = ImageSize.Small
            ' When simge finds no registered icon for the extension, the shell's associated icon
            ' icn is used instead.
            If Not simge(f.Extension) Is Nothing Then

                ımageList1.Images.Add(f.Name, simge(f.Extension))

            Else
                ımageList1.Images.Add(f.Name, icn)
            End If
            ' Each file row points at the image just added, so every file gets its own entry in
            ' the image list.
            lw.Items.Add(New ListViewItem(lvs, ımageList1.Images.Count - 1))
        Next

        lbstatus.Text = SpecificPath

    End Sub

    ''' <summary>
    ''' Connects to the chosen site, lists the remote root, remembers the site as the last one used,
    ''' and saves its credentials when they are new or have changed.
    ''' </summary>
    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click

        TextBox4.AppendText("Bağlanılıyor--------" & Environment.NewLine)
        ProgressBar1.Style = ProgressBarStyle.Marquee

        server = "ftp://" & ComboBox1.Text

        client = New FtpClient(server, TextBox2.Text, TextBox3.Text)
        ProgressBar1.Style = ProgressBarStyle.Blocks

        ListRemoteDirectory("")

        My.Settings.lf = ComboBox1.Text.Trim
        My.Settings.Save()


        ip = ComboBox1.Text.Trim
        If Not System.IO.Directory.Exists(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\sf\") Then
            System.IO.Directory.CreateDirectory(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\sf\")
        End If


        ' For a known site, the credential file is rewritten only when the user name differs from
        ' gk or the password differs from gp. If only the password changed, gp is updated and the
        ' GoTo writes the file. On the second pass the gp test is equal, so Exit Sub is reached.
        For Each kc As Object In ComboBox1.Items
            If ComboBox1.Text.Trim = kc Then

                If gk <> TextBox2.Text.Trim Then

savedosya:
                    ' The file is named after the site. It holds three encrypted lines, in this
                    ' order: site, user name and password, all encrypted with the same key string.
                    Dim dosya As New FileStream(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\sf\" & ComboBox1.Text, FileMode.Create)
                    Dim writer As StreamWriter = New StreamWriter(dosya)

                    Dim mm As String
                    mm = sifre.sifrele(ComboBox1.Text, "YOUR_ENCRYPTION_KEY")
                    writer.WriteLine(mm.Trim)
                    mm = sifre.sifrele(TextBox2.Text, "YOUR_ENCRYPTION_KEY")
                    writer.WriteLine(mm.Trim)
                    mm = sifre.sifrele(TextBox3.Text, "YOUR_ENCRYPTION_KEY")
                    writer.WriteLine(mm.Trim)
                    writer.Close()

                    gk = TextBox2.Text

                End If
                If gp <> TextBox3.Text.Trim Then

                    gp = TextBox3.Text.Trim


                    GoTo savedosya

                End If

                ' Leaves before the new-site branch, so a known site is not added to the list a
                ' second time.
                Exit Sub
            End If

        Next

        ' For a site not yet listed, the site is added to the combo box and its credential file is
        ' always written.
        ComboBox1.Items.Add(ComboBox1.Text.Trim)

        My.Settings.lf = ComboBox1.Text.Trim
        My.Settings.Save()
        If Not System.IO.Directory.Exists(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\sf\") Then
            System.IO.Directory.CreateDirectory(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\sf\")
        End If

        Dim fs As FileStream = New FileStream(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\sf\" & ComboBox1.Text, FileMode.Create)

        Dim sw As StreamWriter = New StreamWriter(fs)

        Dim m As String

        m = sifre.sifrele(ComboBox1.Text, "YOUR_ENCRYPTION_KEY")
        sw.WriteLine(m.Trim)
        m = sifre.sifrele(TextBox2.Text, "YOUR_ENCRYPTION_KEY")
        sw.WriteLine(m.Trim)
        m = sifre.sifrele(TextBox3.Text, "YOUR_ENCRYPTION_KEY")
        sw.WriteLine(m.Trim)

        sw.Close()


        Dim fs1 As FileStream = New FileStream(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\sf\" & ComboBox1.Text, FileMode.Open)

        Dim sr As StreamReader = New StreamReader(fs1)

        Dim i As String

        While sr.Peek <> -1
            i = sr.ReadLine()

        End While
        sr.Close()
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' klasorindir reads this flag at its start and before each file.
        iptal = True
    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click

        Dim dns As String = ComboBox1.Text
        Dim username As String = TextBox2.Text
        Dim pss As String = TextBox3.Text

        ' Explorer is given the user name and password inside the FTP URL, escaped so that "@",
        ' ":" or "/" in them does not change the host.
        Dim url As String = "ftp://" & Uri.EscapeDataString(username) & ":" & Uri.EscapeDataString(pss) & "@" & dns
        Process.Start("explorer.exe", url)

    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        ' If the dialog is cancelled, SelectedPath keeps its previous value and that folder is
        ' listed again.
        fd.ShowDialog()

        lw.Items.Clear()
        ' Ensures the trailing "\" that the file paths built from SelectedPath & f.Name rely on.
        If Not Strings.Right(fd.SelectedPath, 1) = "\" Then fd.SelectedPath = fd.SelectedPath & "\"

        If ımageList1.Images.Count > 3 Then
            For i = (ımageList1.Images.Count - 1) To 2 Step -1
                ımageList1.Images.RemoveAt(i)
            Next
        End If

        Dim dInfo As New IO.DirectoryInfo(fd.SelectedPath)
        Dim dirs() As IO.DirectoryInfo = dInfo.GetDirectories()
        Dim files() As IO.FileInfo = dInfo.GetFiles("*.*")
        For Each d As IO.DirectoryInfo In dirs
            lw.Items.Add(d.Name, Images.FOLDER)
        Next

        For Each f As IO.FileInfo In files

            Dim icn As Icon = Icon.ExtractAssociatedIcon(fd.SelectedPath & f.Name)
            Dim lvs(2) As String
            lvs(0) = f.Name
            Dim bytes As Long = f.Length
            Dim kilobytes As Long = CLng(bytes / 1024)
            If kilobytes = 0 Then
                kilobytes = 1
            End If
            lvs(1) = CStr(Double.Parse(kilobytes.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString, System.Globalization.CultureInfo.InvariantCulture))
            currentSize = ImageSize.Small
            If Not simge(f.Extension) Is Nothing Then

                ımageList1.Images.Add(f.Name, simge(f.Extension))

            Else
                ımageList1.Images.Add(f.Name, icn)
            End If
            lw.Items.Add(New ListViewItem(lvs, ımageList1.Images.Count - 1))
        Next

        lbstatus.Text = fd.SelectedPath
    End Sub

    Private Sub UploadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadToolStripMenuItem.Click
        ' Runs whatever Button4's Click handler does.
        Button4.PerformClick()
    End Sub

    Private Sub DownloadToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DownloadToolStripMenuItem1.Click
        ' Runs whatever Button8's Click handler does.
        Button8.PerformClick()
    End Sub

    Private Sub HesabıSilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HesabıSilToolStripMenuItem.Click
        ' Without a selected site there is no credential file name to delete.
        If ComboBox1.Text = "" Then
            MsgBox("Choose a site before")
            Exit Sub
        End If
        Dim DOSYA As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\sf\" & ComboBox1.Text
        If IO.File.Exists(DOSYA) Then
            IO.File.Delete(DOSYA)
        End If

        Dim site As String = ComboBox1.Text


        For Each oge In ComboBox1.Items
            If (oge = site) Then
                ComboBox1.Items.Remove(oge)
                ' Leaving the loop right after Remove avoids continuing a For Each over a
                ' collection that has just changed, which would throw.
                GoTo bitti
            End If
        Next
bitti:
        ' Clears the site, user name and password fields so the removed account is no longer
        ' shown.
        ComboBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""


    End Sub

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
