' Moves queued folders and files into the folder chosen in fd, renames the selected list item,
' switches remote listings through ListRemoteDirectory, and stores encoding and colour choices in
' My.Settings. Move and rename both end by calling lw_KeyDown with F5, so the list view is rebuilt
' from fd.SelectedPath. Saved logins are files in the sf folder under the user's application data.
' Export copies them out to a chosen folder. Import copies them in, then refills ComboBox1 and
' decrypts the first three lines of the file named by My.Settings.lf into the login boxes and gs,
' gk and gp. fd is shared, so choosing a folder for export or import also changes the folder that
' move and rename work in.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Enum ImageSize
        Small
        Large
    End Enum


#Region "Taşı-yapıştır"


    ''' <summary>
    ''' copy3 with copy4 and copy with copy2 are read in step by the same index, from 1 to Count.
    ''' copy3 holds the source folder paths and copy holds FileInfo sources. copy4 and copy2 hold
    ''' the names appended to fd.SelectedPath to form each target.
    ''' </summary>
    Private Sub tasiyap()
        'Taşı - Yapıştır ******************************************************
        'Klasör ve dosya taşıma alımı (F5 -- lw_KeyDown(lw, New KeyEventArgs(Keys.F5)))

        If copy3.Count > 0 Then
            Dim m As Integer = 1
            For m = 1 To copy3.Count
                ' No separator is inserted, so the target is exactly fd.SelectedPath followed by
                ' copy4(m).
                If System.IO.Directory.Exists(fd.SelectedPath & copy4(m)) Then
                    Dim res As Integer = MsgBox(copy4(m) & " already exist. Do you want to overwrite it?", MsgBoxStyle.YesNo)
                    ' Answering No skips only this folder, and the loop goes on with the next one.
                    If Not (res = MsgBoxResult.Yes) Then Continue For
                    ' The overwrite flag merges the moved folder into the existing one instead of
                    ' failing.
                    FileIO.FileSystem.MoveDirectory(copy3(m), fd.SelectedPath & copy4(m), True)
                Else
                    FileIO.FileSystem.MoveDirectory(copy3(m), fd.SelectedPath & copy4(m))
                End If
            Next
        End If

        '############################################################################################################
        '############################################################################################################

        If copy.Count < 1 Then
            ' When no files are queued, the file loop is skipped; the list is still refreshed and
            ' the paste item turned off.
            GoTo yenile
        End If

        Dim n As Integer = 1
        For n = 1 To copy.Count
            If System.IO.File.Exists(fd.SelectedPath & copy2(n)) Then
                Dim res As Integer = MsgBox(copy2(n) & "already exist. Do you want to overwrite it?",
                                            MsgBoxStyle.YesNo)
                ' As with folders, declining skips just this file.
                If Not (res = MsgBoxResult.Yes) Then Continue For

                ' FileInfo.MoveTo with one argument throws when the target exists, so the
                ' overwrite case goes through FileSystem.MoveFile with overwrite set to True.
                FileIO.FileSystem.MoveFile(copy(n).FullName, fd.SelectedPath & copy2(n), True)
            Else
                copy(n).MoveTo(fd.SelectedPath & copy2(n))
            End If
        Next
yenile:
        ' The list is rebuilt through lw_KeyDown's F5 branch.
        lw_KeyDown(lw, New KeyEventArgs(Keys.F5))
        ' Paste is turned off after every paste, whether or not anything was moved.
        YapıştırToolStripMenuItem.Enabled = False

    End Sub

#End Region


#Region "Rename"

    ''' <summary>
    ''' Acts on the first selected item only. Its Images.FOLDER image index decides whether the
    ''' directory or the file rename is used. InputBox returns an empty string when cancelled, so an
    ''' empty answer ends the rename. The rename calls take a bare new name, not a full path.
    ''' </summary>
    Private Sub YenidenAdlandırToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles YenidenAdlandırToolStripMenuItem1.Click
        Dim newname As String

        If lw.SelectedItems.Count < 1 Then
            Exit Sub
        End If

        ' The FileInfo is used only to pre-fill the input box with the current name.
        Dim fi As New System.IO.FileInfo(fd.SelectedPath & lw.SelectedItems(0).Text)

        If lw.SelectedItems(0).ImageIndex = Images.FOLDER Then
            Dim newname2 As String
            newname2 = InputBox("New Name", "Rename", fi.Name)
            If newname2 = "" Then Exit Sub
            My.Computer.FileSystem.RenameDirectory(fd.SelectedPath & lw.SelectedItems(0).Text, newname2)
            lw_KeyDown(lw, New KeyEventArgs(Keys.F5))

        Else
            newname = InputBox("New Name", "Rename", fi.Name)
            If newname = "" Then Exit Sub
            My.Computer.FileSystem.RenameFile(fd.SelectedPath & lw.SelectedItems(0).Text, newname)
            lw_KeyDown(lw, New KeyEventArgs(Keys.F5))
        End If


    End Sub

#End Region

#Region "Chmod"
    Private Sub ChmodToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChmodToolStripMenuItem.Click
        ' chmc is set before the listing call, so anything that reads it during that call sees
        ' True.
        chmc = True
        ListRemoteDirectory("")
    End Sub
#End Region

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Choosing the root entry drops every other remembered path from the list.
        If ComboBox2.Text = "/" Then
            ComboBox2.Items.Clear()
            ComboBox2.Items.Add("/")
        End If
    End Sub

    Private Sub ComboBox2_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox2.SelectionChangeCommitted
        ' Any error in this handler, including one raised by ListRemoteDirectory, is ignored and
        ' execution resumes at the next statement.
        On Error Resume Next
        client.CurrentDirectory = "/"
        If ComboBox2.Text = "" Then ComboBox2.Text = "/"
        ' The first character is cut off, so the selected entry is listed relative to the root set
        ' just above. For example, "/pub" gives "pub", and "/" gives an empty string.
        Dim direc As String = Microsoft.VisualBasic.Right(ComboBox2.SelectedItem, Len(ComboBox2.SelectedItem) - 1)
        ListRemoteDirectory(direc)
    End Sub

    Private Sub VarsayılanZeminRengiToolStripMenuItem_Click(sender As Object, e As EventArgs)
        BackColor = Color.LightBlue
        ' Saving bc as well as setting BackColor makes the colour persist between runs.
        My.Settings.bc = Color.LightBlue
        My.Settings.Save()
    End Sub

    Private Sub ProgressBar1_Click(sender As Object, e As EventArgs) Handles ProgressBar1.Click

    End Sub

#Region "PictureBoxes"

    Private Sub PictureBox6_Click(sender As Object, e As EventArgs) Handles PictureBox6.Click
        ' ".." asks ListRemoteDirectory for the parent of the current remote folder.
        ListRemoteDirectory("..")
    End Sub

#End Region

#Region "Kodlamalar"


    Private Sub Utf8ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Utf8ToolStripMenuItem.Click
        ' format holds either an encoding name or a code page number written as text. Each choice
        ' is saved at once.
        My.Settings.format = "UTF8"
        My.Settings.Save()

    End Sub

    Private Sub UnicodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnicodoToolStripMenuItem.Click
        My.Settings.format = "UNICODE"
        My.Settings.Save()

    End Sub

    Private Sub TürkçeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TürkçeToolStripMenuItem.Click
        My.Settings.format = "28599"
        My.Settings.Save()
    End Sub


#End Region

#Region "Şifreleri Kaydet"

    Private Sub ŞifreleriKaydetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ŞifreleriKaydetToolStripMenuItem.Click
        ' Only the sf folder's top-level files are copied, into a "Free Ftp Logins" subfolder.
        ' Same-named files there are overwritten, and CreateDirectory does nothing if the
        ' subfolder already exists.
        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then

            '%appdata%\sf\

            If System.IO.Directory.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\sf\") = False Then
                MsgBox("Giriş yapılmış hesap bulunamadı", MsgBoxStyle.Critical)
                Exit Sub
            Else
                Dim fsource As New System.IO.DirectoryInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\sf\")

                Dim fi As System.IO.FileInfo() = fsource.GetFiles("*.*")
                System.IO.Directory.CreateDirectory(fd.SelectedPath & "\Free Ftp Logins")
                For Each file As System.IO.FileInfo In fi
                    System.IO.File.Copy(file.FullName, fd.SelectedPath & "\Free Ftp Logins\" & file.Name, True)
                Next
                MsgBox("Tamamlandı", MsgBoxStyle.Information)
            End If

        End If
    End Sub

#End Region

    Private Sub ŞifreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ŞifreToolStripMenuItem.Click

        ' Imported files overwrite same-named files in %appdata%\sf, which is made if missing. A
        ' cancelled dialog changes nothing.
        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim fsource As New System.IO.DirectoryInfo(fd.SelectedPath)

            Dim fi As System.IO.FileInfo() = fsource.GetFiles("*.*")
            System.IO.Directory.CreateDirectory(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\sf\")

            For Each file As System.IO.FileInfo In fi
                System.IO.File.Copy(file.FullName, System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\sf\" & file.Name, True)
            Next

            ' The combo list and text are cleared because both are rebuilt from sf just below.
            ComboBox1.Items.Clear()

            ComboBox1.Text = ""
        Else
            Exit Sub
        End If
        If IO.Directory.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\sf\") Then

            '*** Şifreler Kısmı ---------------------------------------------

            Dim fsource As New System.IO.DirectoryInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\sf\")

            Dim fi As System.IO.FileInfo() = fsource.GetFiles("*.*")


            For Each file As System.IO.FileInfo In fi
                ' Only the file whose name equals My.Settings.lf is read. Every file still gets
                ' added to the list.
                If file.Name = My.Settings.lf Then

                    Dim oku As System.IO.StreamReader
                    Dim dosya As New System.IO.FileStream(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\sf\" & file.Name, System.IO.FileMode.Open)
                    oku = New System.IO.StreamReader(dosya)
                    Dim sira As Integer
                    Dim kaydedilen_metin As String
                    ' sira starts at zero, so at most three lines are read, one per field. A file
                    ' with fewer lines fills only the first ones, and the rest keep their cleared
                    ' or earlier values.
                    Do While oku.Peek <> -1 And sira < 3
                        sira += 1
                        If sira = 1 Then
                            kaydedilen_metin = oku.ReadLine
                            ' Each stored line is passed through sifre.sifrecoz with the same
                            ' fixed key before it is shown.
                            ComboBox1.Text = sifre.sifrecoz(kaydedilen_metin, "YOUR_ENCRYPTION_KEY")
                            gs = ComboBox1.Text
                        End If
                        If sira = 2 Then
                            kaydedilen_metin = oku.ReadLine
                            TextBox2.Text = sifre.sifrecoz(kaydedilen_metin, "YOUR_ENCRYPTION_KEY")
                            gk = TextBox2.Text
                        End If
                        If sira = 3 Then
                            kaydedilen_metin = oku.ReadLine
                            TextBox3.Text = sifre.sifrecoz(kaydedilen_metin, "YOUR_ENCRYPTION_KEY")
                            gp = TextBox3.Text
                        End If

                    Loop
                    oku.Close()
                End If

                ' Names are trimmed before being added, so the list shows every file in sf,
                ' including the one just loaded.
                ComboBox1.Items.Add(file.Name.Trim)
            Next
        End If

        '*** ---------------------------------------------
    End Sub

    Private Sub BağışYapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BağışYapToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub

    Private Sub DüzenlemeFormatıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DüzenlemeFormatıToolStripMenuItem.Click

    End Sub

    Private Sub PictureBox7_Click(sender As Object, e As EventArgs)
        Me.Size = New Size(400, 40)
    End Sub

    Private Sub PictureBox7_Click_1(sender As Object, e As EventArgs)

        ' Toggles the height between 904 and 745 at width 1006. Any other current size goes to 904
        ' first.
        If Not (Me.Size = New Size(1006, 904)) Then
            Me.Size = New Size(1006, 904)
        Else
            Me.Size = New Size(1006, 745)
        End If

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs)

    End Sub
End Class
