' Drives the main form's local and remote file panes. On load it applies saved settings, fills the
' credential fields from a saved file, lists a local folder into lw, writes a browser-emulation
' registry value for this executable and opens a page in WebBrowser1. ListRemoteDirectory and
' ListRemoteDirectory2 fill lvwRemote from client.ListDirectory. The drag-drop, key, double-click
' and rename handlers change client.CurrentDirectory, upload or rename entries, and then call one
' of those two listers to refresh. The methods share form fields such as client, RemoteDir,
' LastDirectory, chmc, fs, liste and tut, and Timer1 clears the progress bars after an operation
' finishes.
Imports System.IO
Imports System.Reflection.Assembly
Imports System.Threading
Imports System.Net
Imports Microsoft.VisualBasic
Imports System.Text

Imports FastColoredTextBoxNS
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because of On Error Resume Next, any failing step here (a missing folder, an unreadable
    ''' file, a registry call) is skipped and loading continues, so the form can open with only part
    ''' of this state set.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Only the three setting values tested here change dformat; any other value leaves dformat
        ' as it already was.
        If My.Settings.format = "28599" Then
            dformat = System.Text.Encoding.GetEncoding(28599)

        End If
        If My.Settings.format = "UTF8" Then
            dformat = System.Text.Encoding.UTF8

        End If
        If My.Settings.format = "UNICODE" Then
            dformat = System.Text.Encoding.Unicode

        End If

        iconsInfo = FileTypeAndIcon.RegisteredFileType.GetFileTypeAndIcon()
        currentSize = ImageSize.Large
        ' The check box is the inverse of the owr setting. When it is checked, dropping a file
        ' that already exists on the server asks before replacing it.
        If My.Settings.owr = False Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        ComboBox1.Focus()
        ComboBox1.Select()

        ' Every file in the sf folder under ApplicationData becomes a ComboBox1 entry, and the one
        ' whose name equals My.Settings.lf is also read.
        If Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\sf\") Then
            Dim di As New IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\sf\")
            Dim aFiles() As IO.FileInfo
            aFiles = di.GetFiles("*.*")


            For Each file As FileInfo In aFiles
                If file.Name = My.Settings.lf Then
                    Dim fs As New System.IO.FileStream((Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\sf\" & file.Name), IO.FileMode.Open)
                    Dim sr As New IO.StreamReader(fs)
                    Dim c As Integer
                    ' Reads at most three lines, and each line goes through sifre.sifrecoz with
                    ' the same key argument. A file with fewer lines stops when Peek returns -1
                    ' and leaves the remaining fields as they were.
                    While Not sr.Peek = -1 And c < 3
                        c = c + 1

                        If c = 1 Then
                            Dim veri As String
                            veri = sr.ReadLine
                            ComboBox1.Text = sifre.sifrecoz(veri, "YOUR_ENCRYPTION_KEY")
                            gs = ComboBox1.Text
                        End If

                        ' TextBox2 and TextBox3 later supply the user name and password for the
                        ' NetworkCredential of each FtpWebRequest, in both rename and folder
                        ' creation.
                        If c = 2 Then
                            Dim ky1 As String
                            ky1 = sr.ReadLine
                            TextBox2.Text = sifre.sifrecoz(ky1, "YOUR_ENCRYPTION_KEY")
                            gk = TextBox2.Text
                        End If
                        If c = 3 Then
                            Dim ky2 As String
                            ky2 = sr.ReadLine
                            TextBox3.Text = sifre.sifrecoz(ky2, "YOUR_ENCRYPTION_KEY")
                            gp = TextBox3.Text
                        End If
                    End While
                    sr.Close()

                End If
                ' Runs for every file, including the one that was just read, so the saved entry
                ' also appears in the list.
                ComboBox1.Items.Add(file.Name.Trim)
            Next
        End If


        ' The starting folder is the fp setting when it is set and still exists; otherwise it is
        ' the desktop.
        If My.Settings.fp = "" Then
            fd.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Else
            fd.SelectedPath = My.Settings.fp
            If Not Directory.Exists(My.Settings.fp) Then
                fd.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End If


        End If
        ' The trailing backslash matters because later paths are built by plain concatenation, for
        ' example fd.SelectedPath & DirFile.Name.
        If Microsoft.VisualBasic.Right(fd.SelectedPath, 1) <> "\" Then
            fd.SelectedPath = fd.SelectedPath & "\"
        End If

        lw.Items.Clear()

        Dim Folder As New IO.DirectoryInfo(fd.SelectedPath)

        Dim Folders() As IO.DirectoryInfo = Folder.GetDirectories()
        Dim Files() As IO.FileInfo = Folder.GetFiles("*.*")
        Dim DirFolder As IO.DirectoryInfo
        Dim DirFile As IO.FileInfo

        ' All folders are added before any file, so folders always lead the list and use the
        ' Images.FOLDER image.
        For Each DirFolder In Folders
            lw.Items.Add(DirFolder.Name, Images.FOLDER)

        Next

        For Each DirFile In Files


            ' The associated icon is extracted for every file, even when simge supplies an image
            ' for that extension.
            Dim ico As Icon = Icon.ExtractAssociatedIcon(fd.SelectedPath & DirFile.Name)
            ' The array has three slots, but only two are filled, so the third column stays empty
            ' for local files.
            Dim tut(2) As String

            tut(0) = DirFile.Name
            ' VB's / divides in floating point, and assigning the result to Long rounds to even;
            ' 0 becomes 1. Example: 3072 bytes shows 3, 1536 shows 2, 500 gives 0 and shows 1.
            Dim rnd As Long = DirFile.Length / 1024

            If rnd = 0 Then
                rnd = 1
            End If

            ' "0,0" pads single digits ("02") and groups thousands ("1,234"). Double.Parse reads
            ' that text back with the same invariant culture, so "1,234" is 1234 in any locale.
            tut(1) = Double.Parse(rnd.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString, System.Globalization.CultureInfo.InvariantCulture)

            ' Set for every file, which replaces the Large size chosen earlier in this method.
            currentSize = ImageSize.Small
            ' Each file adds one new image to ımageList1, keyed by its name. The item takes the
            ' index of that new image (Count - 1), so every load grows the image list by one entry
            ' per file.
            If simge(DirFile.Extension) Is Nothing Then
                ımageList1.Images.Add(DirFile.Name, ico)
            Else
                ımageList1.Images.Add(DirFile.Name, simge(DirFile.Extension))
            End If

            lw.Items.Add(New ListViewItem(tut,
                 ımageList1.Images.Count - 1))


        Next


        lbstatus.Text = fd.SelectedPath

        ' The lowercased executable file name is used as the name of the registry value.
        Dim DosyaYolu2 As String = LCase(IO.Path.GetFileName(System.Windows.Forms.Application.ExecutablePath))
        ' CreateSubKey makes sure the key exists first, because OpenSubKey returns Nothing for a
        ' missing key.
        My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION").Close()
        Dim reg As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION", True)


        ' The value is written only when it is missing, so an existing value for this executable
        ' is never overwritten. FEATURE_BROWSER_EMULATION is the registry setting that the
        ' WebBrowser control reads for this executable.
        If reg.GetValue(DosyaYolu2) Is Nothing Then

            Dim k As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION", True)
            k.SetValue(DosyaYolu2, 11001, RegistryValueKind.DWord)
            k.Close()

        End If
        reg.Close()

        WebBrowser1.Navigate("http://software-news.example")


    End Sub

    ''' <summary>
    ''' Directories and files are listed in two passes over RemoteDir, so folders come first.
    ''' Ignoring errors here means a failure inside either loop skips only the statement that
    ''' failed.
    ''' </summary>
    Private Sub ListRemoteDirectory(ByVal directory As String)
        On Error Resume Next
        ' chmc makes the permission column get added only once, however many times the list is
        ' refreshed.
        If chmc = True Then
            lvwRemote.Columns.Add("Chmod")
            chmc = False
        End If

        lvwRemote.Items.Clear()
        RemoteDir = client.ListDirectory(directory)
        ' A failed listing is logged and leaves the list empty.
        If Err.Number <> 0 Then TextBox4.AppendText(Err.Description & Environment.NewLine) : Exit Sub
        ' LastDirectory is updated only after the listing succeeds.
        LastDirectory = directory

        For Each File As FtpFileInfo In RemoteDir

            If (File.FileType = FtpFileInfo.DirectoryEntryTypes.Directory) Then

                ' "." is skipped but ".." is kept, so the user can move up from the list.
                If File.FileName = "." Then
                    Continue For
                End If
                lvwRemote.Items.Add(File.FileName, Images.FOLDER)

            End If


        Next

        For Each File As FtpFileInfo In RemoteDir

            If (File.FileType = FtpFileInfo.DirectoryEntryTypes.File) Then

                Dim ext As String
                ' The extension is the text after the last dot. "a.tar.gz" gives ".gz", and a name
                ' with no dot gives "." followed by the whole name, for example ".readme".
                Dim bol() As String = Split(File.FileName, ".")
                ext = "." & bol(UBound(bol))


                Dim SubItems(2) As String

                SubItems(0) = File.FileName

                ' The third sub-item is filled only when the list view has more than one column.
                If lvwRemote.Columns.Count > 1 Then

                    SubItems(2) = chmb(File.Permission)

                End If

                ' Same size rule as the local list: a File.Size of 5120 shows 5, and anything under
                ' 1536 bytes shows 1.
                Dim rnd As Long = File.Size / 1024

                If rnd = 0 Then
                    rnd = 1
                End If


                SubItems(1) = Double.Parse(rnd.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString, System.Globalization.CultureInfo.InvariantCulture)
                ' A file with no simge image uses image index 1. Otherwise a new image is appended
                ' to ımageList2, so each refresh adds more images to it.
                If simge(ext) Is Nothing Then
                    lvwRemote.Items.Add(New ListViewItem(SubItems, 1))

                Else

                    ımageList2.Images.Add(File.FileName, simge(ext))
                    lvwRemote.Items.Add(New ListViewItem(SubItems, ımageList2.Images.Count - 1))
                End If
            End If
        Next

        ' If the current directory is already in ComboBox2, the code jumps past adding it.
        ' Otherwise it is added only when it ends with "/".
        For Each i In ComboBox2.Items
            If i = client.CurrentDirectory Then

                GoTo atla
            End If

        Next

        If Strings.Right(client.CurrentDirectory, 1) <> "/" Then

        Else
            ComboBox2.Items.Add(client.CurrentDirectory.ToString)
        End If

atla:
        ' Doubled slashes are collapsed for display, so "/pub//files" shows as "/pub/files".
        ComboBox2.Text = client.CurrentDirectory.Replace("//", "/")



    End Sub
    ''' <summary>
    ''' Lists entries in the same way as ListRemoteDirectory, but names its extra column "Chmode"
    ''' and leaves ComboBox2 untouched. Rename calls this one.
    ''' </summary>
    Public Sub ListRemoteDirectory2(ByVal directory As String)
        On Error Resume Next
        If chmc = True Then
            lvwRemote.Columns.Add("Chmode")
            chmc = False
        End If

        lvwRemote.Items.Clear()
        RemoteDir = client.ListDirectory(directory)
        ' A failed listing is logged and leaves the list empty.
        If Err.Number <> 0 Then TextBox4.AppendText(Err.Description & Environment.NewLine) : Exit Sub
        LastDirectory = directory

        For Each File As FtpFileInfo In RemoteDir

            If (File.FileType = FtpFileInfo.DirectoryEntryTypes.Directory) Then

                If File.FileName = "." Then
                    Continue For
                End If
                lvwRemote.Items.Add(File.FileName, Images.FOLDER)

            End If


        Next

        For Each File As FtpFileInfo In RemoteDir

            If (File.FileType = FtpFileInfo.DirectoryEntryTypes.File) Then

                Dim ext As String
                Dim bol() As String = Split(File.FileName, ".")
                ext = "." & bol(UBound(bol))


                Dim SubItems(2) As String

                SubItems(0) = File.FileName

                If lvwRemote.Columns.Count > 1 Then

                    SubItems(2) = chmb(File.Permission)

                End If

                Dim rnd As Long = File.Size / 1024

                If rnd = 0 Then
                    rnd = 1
                End If

                SubItems(1) = Double.Parse(rnd.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString, System.Globalization.CultureInfo.InvariantCulture)

                If simge(ext) Is Nothing Then
                    lvwRemote.Items.Add(New ListViewItem(SubItems, 1))

                Else

                    ımageList2.Images.Add(File.FileName, simge(ext))
                    lvwRemote.Items.Add(New ListViewItem(SubItems, ımageList2.Images.Count - 1))
                End If
            End If
        Next


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub lvwRemote_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvwRemote.AfterLabelEdit
        ' An empty label means nothing is renamed and the list is not refreshed.
        If e.Label = "" Then
            Exit Sub
        Else

            ' When AfterLabelEdit runs, the item's Text still holds the old name, so the URL
            ' points at the existing entry and e.Label is the new name. With CurrentDirectory
            ' "/pub" and item "a.txt" the URL is server & "/pub/a.txt"; at "/" the next line
            ' avoids a double slash and gives server & "/a.txt".
            ryol = server + client.CurrentDirectory + "/" + lvwRemote.SelectedItems(0).Text

            If client.CurrentDirectory = "/" Then ryol = server + client.CurrentDirectory + lvwRemote.SelectedItems(0).Text

            Dim tutucu As FtpWebRequest = DirectCast(WebRequest.Create(ryol), FtpWebRequest)
            tutucu.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
            tutucu.Method = WebRequestMethods.Ftp.Rename
            tutucu.RenameTo = e.Label

            ' A failed rename is only logged to TextBox1, and the list is refreshed either way.
            Try
                Dim webr As FtpWebResponse = DirectCast(tutucu.GetResponse(), FtpWebResponse)
                webr.Close()
            Catch ex As WebException
                TextBox1.AppendText(ex.Message & Environment.NewLine)
            End Try

            ListRemoteDirectory2(".")
        End If

    End Sub

    Private Sub lvwRemote_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwRemote.ColumnClick


    End Sub

    ''' <summary>
    ''' Only folder items react. For a normal folder, the code lists the folder and then appends its
    ''' name to client.CurrentDirectory. For "..", it lists ".." and sets the parent path from the
    ''' previous directory.
    ''' </summary>
    Private Sub lvwRemote_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvwRemote.DoubleClick
        Dim lastCurrentDirectory As String = client.CurrentDirectory

        If lvwRemote.SelectedItems.Count > 0 Then
            Dim current As String = client.CurrentDirectory
            Dim selected As ListViewItem = lvwRemote.SelectedItems(0)


            If (selected.ImageIndex = Images.FOLDER) Then

                If Not (selected.Text = "..") Then
                    ListRemoteDirectory(selected.Text + "/")
                    LastDirectory = selected.Text
                Else
                    ListRemoteDirectory(selected.Text)
                    ' The parent is the text before the last "/". "/pub/files" gives "/pub", while
                    ' "/pub" gives "", which becomes "/".
                    Dim p As Int32 = lastCurrentDirectory.LastIndexOf("/")
                    Dim q As String = lastCurrentDirectory.Substring(0, p)

                    If Not (q = "") Then

                        client.CurrentDirectory = q
                    Else
                        client.CurrentDirectory = "/"
                    End If


                    GoTo durum
                End If

                If current = "/" Then

                    client.CurrentDirectory = current & selected.Text
                Else
                    client.CurrentDirectory = current & "/" & selected.Text
                End If

            End If

' Both branches end here, so the status label always shows the resulting current directory.
durum:
            lbstatus.Text = client.CurrentDirectory
        End If

    End Sub

    ''' <summary>
    ''' fs starts at 0 and becomes -1 only when the drop carries a file list. At the end, -1 is
    ''' reset to 0, while any other value (a drop without files) clicks Button4. tut keeps the
    ''' drop-time directory so it can be restored after uploads.
    ''' </summary>
    Private Sub lvwRemote_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles lvwRemote.DragDrop
        fs = 0
        liste.Clear()
        tut = client.CurrentDirectory
        Dim files() As String = e.Data.GetData(DataFormats.FileDrop)
        If Not files Is Nothing Then
            fs = -1


            For Each asingleFile In files

                If System.IO.Directory.Exists(asingleFile) Then
                    Dim gelendizin As New IO.DirectoryInfo(asingleFile)
                    liste.Clear()
                    klasorAdi = gelendizin.Name
                    ' ryol is the current directory without its first character. "/pub" gives
                    ' "pub", so klas is server & "/pub/" & folder name; at the root ryol is "" and
                    ' klas is server & "/" & folder name.
                    Dim ryol As String = Strings.Right(client.CurrentDirectory, Len(client.CurrentDirectory) - 1)
                    Dim klas As String = server & "/" & ryol & "/" & gelendizin.Name
                    If ryol = "" Then
                        klas = server & "/" & gelendizin.Name
                    End If

tekrar:
                    ' Each attempt creates a folder with MKD using the credentials in TextBox2 and
                    ' TextBox3. The label above lets a retry follow klasorsil.
                    Dim request As FtpWebRequest = DirectCast(FtpWebRequest.Create(klas), FtpWebRequest)
                    request.Credentials = New NetworkCredential(TextBox2.Text, TextBox3.Text)
                    request.Method = WebRequestMethods.Ftp.MakeDirectory
                    Try
                        Dim response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)
                        response.Close()
                        TextBox1.AppendText(gelendizin.Name & " has been created " & Environment.NewLine)
                    Catch ex As WebException
                        Dim response As FtpWebResponse = DirectCast(ex.Response, FtpWebResponse)
                        ' A 550 reply to MKD is taken as "folder exists". Yes deletes the folder
                        ' with klasorsil and retries MKD; No skips this folder. Other failures
                        ' are logged and the folder is skipped.
                        If response IsNot Nothing AndAlso FtpStatusCode.ActionNotTakenFileUnavailable = response.StatusCode Then
                            response.Close()
                            Dim sonuc As Integer = MsgBox(gelendizin.Name & " already  exist. Do you want to overwrite it?", MsgBoxStyle.YesNo)

                            If sonuc = vbYes Then

                                klasorsil(gelendizin.Name)
                                GoTo tekrar
                            ElseIf sonuc = vbNo Then

                                GoTo goster
                            End If
                        End If
                        TextBox1.AppendText(ex.Message & Environment.NewLine)
                        GoTo goster
                    End Try


                    ' Only the files directly inside the dropped folder are uploaded here, into
                    ' the new remote folder.
                    Dim dir As New IO.DirectoryInfo(asingleFile)

                    Dim files2() As IO.FileInfo = dir.GetFiles("*.*")

                    ' The second assignment always runs, so the directory ends up as "/" & ryol &
                    ' "/" & name; with ryol "pub" and folder "photos" that is "/pub/photos".
                    If Not ryol = "" Then client.CurrentDirectory = ryol & "/" & gelendizin.Name
                    client.CurrentDirectory = "/" & ryol & "/" & gelendizin.Name

                    ProgressBar2.Value = 0


                    For Each dosya In files2
                        Dim hedef As New IO.FileInfo(asingleFile & "\" & dosya.Name)
                        client.Upload(hedef, "")
                        lbstatus.Text = gelendizin.Name & " uploading.."

                        ' Maximum equals the file count and each upload steps the bar by 1, so the
                        ' bar is full after the last file.
                        ProgressBar2.Maximum = files2.Length
                        ProgressBar2.Step = 1
                        ProgressBar2.PerformStep()
                    Next

                    ' The directory is set back to tut before GetDirectories and dev run, so both
                    ' start from the drop target.
                    client.CurrentDirectory = tut

                    Dim dirList As New ArrayList()
                    GetDirectories(asingleFile, dirList)
                    dev()
goster:
                Else

                    liste.Clear()
                    Dim dosya As New IO.FileInfo(asingleFile)
                    ' The remote URL is built the same way as for folders; "/pub" plus "a.txt"
                    ' gives server & "/pub/a.txt".
                    Dim ryol As String = Strings.Right(client.CurrentDirectory, Len(client.CurrentDirectory) - 1)
                    Dim klasor As String = server & "/" & ryol & "/" & dosya.Name
                    If ryol = "" Then
                        klasor = server & "/" & dosya.Name
                    End If


                    ' Existence is checked only when CheckBox1 is checked; otherwise the upload
                    ' goes ahead without asking.
                    If CheckBox1.Checked = True Then
                        If CheckIfFtpFileExists2(klasor) = True Then

                            ' Sizes use the same KB rounding as the lists. A local file of 2048
                            ' bytes against a remote file of 5120 bytes shows "(2 KB) with ... (5
                            ' KB)". Any answer other than Yes skips this file.
                            Dim total As Long = (dosya.Length / 1024)
                            Dim fst As Long = fs / 1024
                            ' CheckIfFtpFileExists2 left the remote size in fs, which is the drop
                            ' flag again from here on.
                            fs = -1
                            If fst = 0 Then
                                fst = 1
                            End If

                            If total = 0 Then
                                total = 1
                            End If
                            Dim yesno As Integer = MsgBox("Do you want to replace " & dosya.Name & "(" & total.ToString("0", System.Globalization.CultureInfo.InvariantCulture) & " KB) with " & dosya.Name & "(" & fst & " KB) ?", MsgBoxStyle.YesNo)
                            If yesno <> vbYes Then

                                GoTo son
                            End If

                        End If
                    End If

                    TextBox1.AppendText("Uploading Files" & Environment.NewLine)
                    TextBox1.AppendText(dosya.Name & Environment.NewLine)
                    Label4.Text = dosya.Name
                    ' The file is uploaded into client's current directory, which is still the
                    ' drop target.
                    client.Upload(dosya, "")
son:

                End If
            Next
            ' After every dropped entry is handled, the directory is restored and the list
            ' refreshed, so folders created during the drop appear.
            TextBox1.AppendText("Completed.." & Environment.NewLine)
            client.CurrentDirectory = tut
            ListRemoteDirectory(".")
        End If


        If fs = -1 Then
            fs = 0
        Else
            Button4.PerformClick()

        End If
    End Sub

    ''' <summary>
    ''' Text and file drops get the Copy effect and anything else gets None. A text-only drop
    ''' reaches DragDrop without a file list and ends in Button4.PerformClick.
    ''' </summary>
    Private Sub lvwRemote_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles lvwRemote.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub
    Private Sub lvwRemote_ItemMouseHover(ByVal sender As Object, ByVal e As ListViewItemMouseHoverEventArgs) Handles lvwRemote.ItemMouseHover

    End Sub

    Private Sub lvwRemote_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles lvwRemote.KeyDown
        ' KeyData must be exactly F2, so F2 with a modifier does not start editing. The rename
        ' itself happens in lvwRemote_AfterLabelEdit.
        If (e.KeyData = Keys.F2) And (lvwRemote.SelectedItems.Count > 0) Then
            lvwRemote.LabelEdit = True
            lvwRemote.SelectedItems(0).BeginEdit()
        End If

        If (e.KeyCode = Keys.A) AndAlso (e.Modifiers = Keys.Control) Then
            For i As Integer = 0 To lvwRemote.Items.Count - 1
                lvwRemote.Items(i).Selected = True
            Next
        End If
        Select Case e.KeyCode
            ' After sil returns, ProgressBar1 is stepped and Timer1 is started; on its third tick
            ' the timer clears both bars.
            Case Keys.Delete
                e.Handled = True
                sil()
                If iptal = True Then TextBox1.AppendText("Silme işlemi durduruldu..." & Environment.NewLine)
                TextBox1.AppendText("Tamamlandı" & Environment.NewLine)
                ProgressBar1.PerformStep()
                Timer1.Enabled = True
            Case Keys.F5
                e.Handled = True
                ' An empty path refreshes the listing, and Back lists "..", which moves up.
                ListRemoteDirectory("")

            Case Keys.Back
                e.Handled = True

                ListRemoteDirectory("..")
        End Select

    End Sub

    Private Sub lvwRemote_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles lvwRemote.KeyPress
        ' Enter arrives as character 13, the same number as Keys.Enter, which is why the key code
        ' works as a case label here.
        Select Case AscW(e.KeyChar)
            Case Keys.Enter
                If lvwRemote.SelectedItems.Count > 0 Then
                    Dim selected As ListViewItem = lvwRemote.SelectedItems(0)
                    ' Enter opens folders, which show image 0.
                    If selected.ImageIndex = Images.FOLDER Then
                        ListRemoteDirectory(selected.Text)

                    End If
                End If
        End Select

    End Sub

    Private Sub lvwRemote_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lvwRemote.MouseDown


    End Sub

    Private Sub lvwRemote_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lvwRemote.MouseMove


    End Sub

    Private Sub lvwRemote_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwRemote.SelectedIndexChanged
        On Error Resume Next
        If lvwRemote.SelectedItems.Count > 0 Then
            ' The path is joined without a separator at the root, so "/" and "a.txt" give
            ' "/a.txt", while "/pub" gives "/pub/a.txt".
            lbstatus.Text = client.CurrentDirectory & lvwRemote.SelectedItems(0).Text
            If Not client.CurrentDirectory = "/" Then


                lbstatus.Text = client.CurrentDirectory & "/" & lvwRemote.SelectedItems(0).Text
            End If
        End If


    End Sub

    Private Sub client_StatusChanged(ByVal newStatus As String) Handles client.StatusChanged

        TextBox4.AppendText(newStatus & Environment.NewLine)
        ' DoEvents lets the form repaint and handle input before control returns to the client, so
        ' log lines appear as they arrive.
        Application.DoEvents()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' say counts ticks from 0. On the third tick the timer stops, the counter resets and both
        ' progress bars are cleared.
        say = say + 1

        If say = 3 Then
            Timer1.Enabled = False
            say = 0
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            Exit Sub
        End If
    End Sub

End Class
