' Serves the context menus of two list views: lvwRemote, which shows the FTP server through
' client, and lw, which shows the local folder fd.SelectedPath. The Properties handlers fill
' Dialog2 (remote) or Dialog4 (local) with name, type, location, size, date and, for remote items,
' an octal permission string. That string comes from comparing each three-character slice of the
' permission text with a table of eight patterns. Copy and Move fill the shared lists copy, copy2,
' copy3 and copy4 and set tasi. Paste then either calls tasiyap or copies into fd.SelectedPath,
' and most changes end with a refresh through lw_KeyDown's F5 branch.
Imports System.IO
Imports System.Net.Sockets
Imports FastColoredTextBoxNS
Imports System.ComponentModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Shows the properties of the remote selection in Dialog2. ftpd keeps the starting directory
    ''' so it can be restored after the listing, and chmlist is cleared so it holds only this call's
    ''' paths.
    ''' </summary>
    Private Sub ÖzelliklerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖzelliklerToolStripMenuItem.Click
        If lvwRemote.SelectedItems.Count = 0 Then Exit Sub
        chmlist.Clear()
        Dim bsize As Long
        Dim ftpd As String
        Dim per As String
        Dim uzunluk As Long
        ftpd = client.CurrentDirectory
        Dim yol As String = client.CurrentDirectory
        Dim diger As String

        ' yol gets a trailing slash except at the root, so names join without a double slash:
        ' "/pub" gives "/pub/a.txt" and "/" gives "/a.txt".
        If Not client.CurrentDirectory = "/" Then
            yol = client.CurrentDirectory + "/"
        End If
        ' The current folder is listed by its absolute path while the working directory is "/".
        ' The result refreshes the shared RemoteDir and LastDirectory that the matching loops
        ' below read.
        Dim fakedir As String = client.CurrentDirectory
        client.CurrentDirectory = "/"
        RemoteDir = client.ListDirectory(fakedir)
        LastDirectory = fakedir


        ' With several items selected, sizes are summed and the permission shown is taken only
        ' from the first selected item (i = 0).
        If lvwRemote.SelectedItems.Count > 1 Then

            ' Selected items are matched to listing entries by name, so an item with no entry of
            ' that name adds nothing to chmlist or to the size total.
            For i As Integer = 0 To lvwRemote.SelectedItems.Count - 1

                For Each fi As FtpFileInfo In RemoteDir
                    If fi.FileName = lvwRemote.SelectedItems(i).Text Then
                        chmlist.Add(yol & fi.FileName)
                        uzunluk += fi.Size
                        If i = 0 Then
                            per = fi.Permission
                        End If
                    End If
                Next
            Next

            currentSize = Form1.ImageSize.Large
            Dialog2.Show()
            Dialog2.PictureBox1.Image = My.Resources.files
            Dialog2.TextBox1.Text = "Objects more than one"
            Dialog2.TextBox2.Text = ""


            Dialog2.TextBox4.Text = client.Hostname

            Dialog2.TextBox3.Text = ftpd

            ' Assigning the quotient to a Long rounds it, and a result of 0 is raised to 1. For
            ' example, 5000 bytes gives 4.88, which becomes 5 KB, while 300 bytes gives 0 and shows
            ' as 1 KB.
            bsize = uzunluk / 1024
            If bsize = 0 Then
                bsize = 1

            End If
            ' The KB figure is formatted with "0,0" and parsed back to a Double, so it shows
            ' without grouping or a leading zero, while the byte count keeps the grouping. For
            ' example, 5000 bytes shows as "5 KB (5,000 bayt)".
            Dialog2.TextBox5.Text = Double.Parse(bsize.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString, System.Globalization.CultureInfo.InvariantCulture) & " KB (" & uzunluk.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString & " bayt)"
            Dialog2.TextBox6.Text = ""

            ' chmb turns the first selected item's permission text into octal digits.
            Dialog2.TextBox7.Text = chmb(per)
            currentSize = Form1.ImageSize.Small
            client.CurrentDirectory = ftpd


        Else
            For Each fi As FtpFileInfo In RemoteDir

                If fi.FileName = lvwRemote.SelectedItems(0).Text Then
                    per = fi.Permission
                    Dim dosya As String = fi.FileName
                    Dim sahip As String
                    Dim grup As String

                    ' The permission text is cut by position into owner (0-2), group (3-5) and
                    ' others (6-8), and anything past index 8 is ignored. For example, "rwxr-xr-x"
                    ' becomes "rwx", "r-x" and "r-x".
                    For I As Integer = 0 To per.Count - 1

                        If I <= 2 Then
                            sahip += per(I)
                        ElseIf I <= 5 Then
                            grup += per(I)
                        ElseIf I <= 8 Then
                            diger += per(I)
                        End If
                    Next
                    ' The patterns are in octal order, so a pattern's one-based position minus one
                    ' is its digit: "r-x" sits at position 6 and gives 5.
                    Dim cl As New Collection
                    cl.Add("---")
                    cl.Add("--x")
                    cl.Add("-w-")
                    cl.Add("-wx")
                    cl.Add("r--")
                    cl.Add("r-x")
                    cl.Add("rw-")

                    cl.Add("rwx")
                    Dim izin As String
                    ' The first match sets izin to a single digit, and the next two loops append
                    ' to it, so "rwx", "r-x", "r-x" builds "755". A slice that matches no pattern
                    ' adds no digit.
                    For I As Integer = 1 To cl.Count

                        If cl(I) = sahip Then

                            izin = I - 1


                        End If

                    Next
                    For I As Integer = 1 To cl.Count
                        If cl(I) = grup Then

                            ' In VB, & binds more loosely than -, so this appends the digit I - 1
                            ' rather than subtracting from the string.
                            izin = izin & I - 1
                        End If

                    Next
                    For I As Integer = 1 To cl.Count
                        If cl(I) = diger Then

                            izin = izin & I - 1
                        End If

                    Next
                    Dim dosya2 As String

                    Dim j As String
                    dosya2 = dosya
                    ' The name is walked from the end until a dot is reached, and the dot is kept.
                    ' "report.tar.gz" gives ".gz", while a name with no dot gives the whole name.
                    For I As Integer = dosya2.Count - 1 To 0 Step -1

                        j = dosya2(I) & j
                        If dosya2(I) = "." Then

                            Exit For
                        End If

                    Next

                    client.CurrentDirectory = ftpd
                    ' pryol holds the item's full remote path, joined the same way as yol.
                    pryol = client.CurrentDirectory & fi.FileName
                    If Not client.CurrentDirectory = "/" Then
                        pryol = client.CurrentDirectory & "/" & fi.FileName
                    End If


                    ' The folder branch below hides these size and date controls, so they are
                    ' shown again here before either branch fills the dialog.
                    Dialog2.TextBox5.Visible = True
                    Dialog2.TextBox6.Visible = True
                    Dialog2.Label1.Visible = True
                    Dialog2.Label6.Visible = True

                    currentSize = Form1.ImageSize.Large
                    Dim a As ListViewItem
                    a = lvwRemote.SelectedItems(0)
                    ' The item's icon index decides whether it is treated as a folder or as a
                    ' file.
                    If a.ImageIndex = Images.FOLDER Then

                        Dialog2.Show()
                        Dialog2.PictureBox1.Image = My.Resources._1346715166_folder
                        Dialog2.TextBox1.Text = dosya




                        Dialog2.TextBox2.Text = "Folder"

                        Dialog2.TextBox4.Text = client.Hostname

                        Dialog2.TextBox3.Text = ftpd
                        Dialog2.TextBox5.Visible = False
                        Dialog2.TextBox6.Visible = False
                        Dialog2.Label1.Visible = False
                        Dialog2.Label6.Visible = False



                        Dialog2.TextBox6.Text = fi.FileDateTime
                        Dialog2.TextBox7.Text = izin
                        client.CurrentDirectory = ftpd
                        ' Exit Sub below skips the reset at the end of the method, so currentSize
                        ' goes back to Small here.
                        currentSize = Form1.ImageSize.Small



                        Exit Sub
                    Else
                        Dialog2.Show()
                        ' simge is looked up by the dotted extension, and when no icon is found
                        ' the ftp resource image is used instead.
                        If simge(j) Is Nothing Then
                            Dialog2.PictureBox1.Image = My.Resources.ftp
                        Else
                            Dialog2.PictureBox1.Image = simge(j).ToBitmap

                        End If
                        Dialog2.TextBox1.Text = dosya
                        ' The type reads as the upper-cased extension, for example ".GZ file".
                        Dialog2.TextBox2.Text = UCase(j) & " file"
                        Dialog2.TextBox4.Text = client.Hostname

                        Dialog2.TextBox3.Text = ftpd

                        ' The same rounding as the multi-item branch applies: any size under 512
                        ' bytes is raised to 1 KB.
                        bsize = fi.Size / 1024
                        If bsize = 0 Then
                            bsize = 1

                        End If
                        Dialog2.TextBox5.Text = Double.Parse(bsize.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString, System.Globalization.CultureInfo.InvariantCulture) & " KB (" & fi.Size.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString & " bayt)"

                        Dialog2.TextBox6.Text = fi.FileDateTime
                        Dialog2.TextBox7.Text = izin

                    End If
                End If
            Next
        currentSize = Form1.ImageSize.Small
        End If
    End Sub
    ''' <summary>
    ''' Decodes a permission string into octal digits the same way as the single-item branch, for
    ''' example "rw-r--r--" gives "644". There is no As clause, so the result is an Object. Empty
    ''' text matches no pattern and returns Nothing.
    ''' </summary>
    Private Function chmb(per As String)
        Dim u, g, y As String
        Dim dosya As String
        dosya = per
        Dim izin As String
        For I As Integer = 0 To dosya.Count - 1
            If I <= 2 Then
                u += dosya(I)
            ElseIf I <= 5 Then
                g += dosya(I)
            ElseIf I <= 8 Then

                y += dosya(I)
            End If
        Next
        Dim cl As New Collection
        cl.Add("---")
        cl.Add("--x")
        cl.Add("-w-")
        cl.Add("-wx")
        cl.Add("r--")
        cl.Add("r-x")
        cl.Add("rw-")

        cl.Add("rwx")
        For I As Integer = 1 To cl.Count
            If cl(I) = u Then
                izin = I - 1


            End If
        Next
        For I As Integer = 1 To cl.Count
            If cl(I) = g Then
                izin = izin & CStr(I - 1)

            End If
        Next
        For I As Integer = 1 To cl.Count
            If cl(I) = y Then
                izin = izin & CStr(I - 1)

            End If
        Next
        chmb = izin
    End Function


    ''' <summary>
    ''' Each view handler sets currentSize before it changes the View of lvwRemote.
    ''' </summary>
    Private Sub BüyükSimgelerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BüyükSimgelerToolStripMenuItem.Click
        currentSize = Form1.ImageSize.Large
        lvwRemote.View = View.LargeIcon
    End Sub

    Private Sub KüçükSimgelerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KüçükSimgelerToolStripMenuItem.Click
        currentSize = Form1.ImageSize.Small
        lvwRemote.View = View.SmallIcon

    End Sub

    Private Sub ListeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListeToolStripMenuItem.Click
        currentSize = Form1.ImageSize.Small
        lvwRemote.View = View.List
    End Sub

    Private Sub AyrıntılarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AyrıntılarToolStripMenuItem.Click
        currentSize = Form1.ImageSize.Small
        lvwRemote.View = View.Details
    End Sub

    Private Sub Cmcomp_Opening(sender As Object, e As CancelEventArgs) Handles Cmcomp.Opening

    End Sub

    Private Sub StatusStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Shows the properties of the first selected local item in Dialog4, which is closed first so
    ''' it opens again with the new values. Paths are made by plain concatenation, so
    ''' fd.SelectedPath has to end with a separator.
    ''' </summary>
    Private Sub ÖzelliklerToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ÖzelliklerToolStripMenuItem1.Click
        If lw.SelectedItems.Count = 0 Then Exit Sub
        Dialog4.Close()
        currentSize = Form1.ImageSize.Large

        If lw.SelectedItems(0).ImageIndex = Images.FOLDER Then
            Dialog4.Show()
            Dim qsize As Long

            ' My.Computer.FileSystem.GetFiles searches only the top level, so a folder's size
            ' counts the files directly inside it and leaves out subfolders.
            For Each targetFile As String In My.Computer.FileSystem.GetFiles(fd.SelectedPath & lw.SelectedItems(0).Text)
                Dim finfo As New System.IO.FileInfo(targetFile)
                qsize += finfo.Length
            Next

            Dim dinfo As New System.IO.DirectoryInfo(fd.SelectedPath & lw.SelectedItems(0).Text)
            Dialog4.PictureBox1.Image = My.Resources._1346715166_folder
            Dialog4.TextBox1.Text = lw.SelectedItems(0).Text

            Dialog4.TextBox2.Text = "KLASÖR"


            Dialog4.TextBox4.Text = fd.SelectedPath & lw.SelectedItems(0).Text

            ' CLng rounds the KB value, and unlike the remote dialog nothing raises 0 to 1, so 300
            ' bytes shows as "0 KB (300 bayt)".
            Dialog4.TextBox3.Text = Double.Parse(CLng(qsize / 1024).ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString, System.Globalization.CultureInfo.InvariantCulture) & " KB (" & qsize.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString & " bayt)"

            Dialog4.TextBox5.Text = dinfo.LastWriteTime

            currentSize = Form1.ImageSize.Small
        Else


            Dialog4.Show()
            Dim file As New System.IO.FileInfo(fd.SelectedPath & lw.SelectedItems(0).Text)


            ' FileInfo.Extension includes the dot, which is the same key form that simge gets from
            ' the remote dialog.
            If simge(file.Extension) Is Nothing Then

                Dialog4.PictureBox1.Image = My.Resources.ftp

            Else
                Dialog4.PictureBox1.Image = simge(file.Extension).ToBitmap
            End If
            Dialog4.TextBox1.Text = lw.SelectedItems(0).Text

            Dialog4.TextBox2.Text = UCase(file.Extension) & " dosyası"


            Dialog4.TextBox4.Text = fd.SelectedPath & lw.SelectedItems(0).Text

            Dialog4.TextBox3.Text = Double.Parse(CLng(file.Length / 1024).ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString, System.Globalization.CultureInfo.InvariantCulture) & " KB (" & file.Length.ToString("0,0", System.Globalization.CultureInfo.InvariantCulture).ToString & " bayt)"

            Dialog4.TextBox5.Text = file.LastWriteTime


        End If



    End Sub

    ''' <summary>
    ''' These handlers do the same for the local list lw, setting currentSize before the view.
    ''' </summary>
    Private Sub BüyükSiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BüyükSiToolStripMenuItem.Click
        currentSize = Form1.ImageSize.Large
        lw.View = View.LargeIcon
    End Sub

    Private Sub KüçükSimgelerToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles KüçükSimgelerToolStripMenuItem1.Click
        currentSize = Form1.ImageSize.Small
        lw.View = View.SmallIcon
    End Sub

    Private Sub ListeToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ListeToolStripMenuItem1.Click
        currentSize = Form1.ImageSize.Small
        lw.View = View.List
    End Sub

    Private Sub AyrıntılarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AyrıntılarToolStripMenuItem1.Click
        currentSize = Form1.ImageSize.Large
        lw.View = View.Details
    End Sub

    Private Sub YükleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YükleToolStripMenuItem.Click
        Button4.PerformClick()
    End Sub

    ''' <summary>
    ''' Folders are deleted recursively along with their contents, and files are deleted through
    ''' FileInfo. Every selected item uses the single answer given to the prompt.
    ''' </summary>
    Private Sub SilToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SilToolStripMenuItem1.Click


        If lw.SelectedItems.Count < 1 Then Exit Sub
        Dim sonuc As Integer
        ' Answering No skips every item, but the refresh below is still sent.
        sonuc = MsgBox(" Do you want to delete items?", MsgBoxStyle.YesNo)
        For I As Integer = 0 To lw.SelectedItems.Count - 1
            If sonuc = vbNo Then
                Continue For
            End If
            If lw.SelectedItems(I).ImageIndex = Images.FOLDER Then
                System.IO.Directory.Delete(fd.SelectedPath & lw.SelectedItems(I).Text, True)
            Else
                Dim dosya As New System.IO.FileInfo(fd.SelectedPath & lw.SelectedItems(I).Text)
                dosya.Delete()

            End If


        Next
        ' The list is rebuilt through lw_KeyDown's F5 branch.
        lw_KeyDown(lw, New KeyEventArgs(Keys.F5))
    End Sub

    Private Sub KlasörOluşturToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles KlasörOluşturToolStripMenuItem1.Click

        ' InputBox returns an empty string on Cancel, so both Cancel and a blank name leave
        ' without creating anything.
        Dim name As String = InputBox("Klasör Adı:")
        If name = "" Then Exit Sub
        System.IO.Directory.CreateDirectory(fd.SelectedPath & name)
        lw_KeyDown(lw, New KeyEventArgs(Keys.F5))
    End Sub

    ''' <summary>
    ''' Fills the clipboard lists, which are paired by position: files go to copy as FileInfo
    ''' objects with their names in copy2, and folders go to copy3 as full paths with their names in
    ''' copy4.
    ''' </summary>
    Private Sub KopyalaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KopyalaToolStripMenuItem.Click
        ' A Move before this Copy no longer counts.
        tasi = False
        If lw.SelectedItems.Count < 0 Then Exit Sub


        copy.Clear()
        copy2.Clear()
        copy3.Clear()
        copy4.Clear()


        For I As Integer = 0 To lw.SelectedItems.Count - 1

            Dim file As New IO.FileInfo(fd.SelectedPath & lw.SelectedItems(I).Text)


            If lw.SelectedItems(I).ImageIndex = Images.FOLDER Then
                copy3.Add(fd.SelectedPath & lw.SelectedItems(I).Text)
                copy4.Add(lw.SelectedItems(I).Text)

            Else
                copy.Add(file)
                copy2.Add(lw.SelectedItems(I).Text)


            End If


        Next

        YapıştırToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' When the last action was Move, tasi is cleared and tasiyap does the work, then the method
    ''' refreshes and leaves without copying.
    ''' </summary>
    Private Sub YapıştırToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YapıştırToolStripMenuItem.Click

        If tasi Then

            tasi = False
            tasiyap()

            lw_KeyDown(lw, New KeyEventArgs(Keys.F5))
            Exit Sub

        End If

        If copy3.Count > 0 Then
            ' The loops run from 1 to Count, since the lists are indexed from one. copy4(I) is the
            ' folder name that matches the source path copy3(I).
            For I As Integer = 1 To copy3.Count

                ' When a folder of that name already exists, a Yes answer copies into it with
                ' overwrite on, so files with the same names are replaced. Otherwise the folder is
                ' copied without overwrite.
                If System.IO.Directory.Exists(fd.SelectedPath & copy4(I)) Then

                    Dim yesno As Integer
                    yesno = MsgBox(copy4(I) & " already exist. Do you want to overwrite it?", MsgBoxStyle.YesNo)

                    If Not yesno = MsgBoxResult.Yes Then
                        Continue For
                    Else


                        Microsoft.VisualBasic.FileIO.FileSystem.CopyDirectory(copy3(I), fd.SelectedPath & copy4(I), True)
                    End If

                Else
                    Microsoft.VisualBasic.FileIO.FileSystem.CopyDirectory(copy3(I), fd.SelectedPath & copy4(I))

                End If


            Next
        End If
        ' With no files queued, the file loop is skipped.
        If copy.Count < 1 Then GoTo yenile

        For I As Integer = 1 To copy.Count

            ' Files follow the same rule: an existing name is overwritten only after a Yes, and a
            ' No skips just that file.
            If System.IO.File.Exists(fd.SelectedPath & copy2(I)) = True Then
                Dim yesno As Integer
                yesno = MsgBox(copy2(I) & " already exist. Do you want to overwrite it?", MsgBoxStyle.YesNo)

                If Not yesno = MsgBoxResult.Yes Then
                    Continue For
                Else
                    copy(I).CopyTo(fd.SelectedPath & copy2(I), True)
                End If


            Else
                copy(I).CopyTo(fd.SelectedPath & copy2(I))
            End If

        Next
' Both the GoTo and the normal path end here: the view is refreshed, and Paste stays disabled
' until the next Copy or Move turns it on again.
yenile:
        lw_KeyDown(lw, New KeyEventArgs(Keys.F5))
        YapıştırToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Fills the lists the same way Copy does, but sets tasi so the next Paste goes to tasiyap
    ''' instead of copying.
    ''' </summary>
    Private Sub TaşıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TaşıToolStripMenuItem.Click
        tasi = True
        If lw.SelectedItems.Count < 0 Then Exit Sub


        copy.Clear()
        copy2.Clear()
        copy3.Clear()
        copy4.Clear()


        For I As Integer = 0 To lw.SelectedItems.Count - 1

            Dim file As New IO.FileInfo(fd.SelectedPath & lw.SelectedItems(I).Text)


            If lw.SelectedItems(I).ImageIndex = Images.FOLDER Then
                copy3.Add(fd.SelectedPath & lw.SelectedItems(I).Text)
                copy4.Add(lw.SelectedItems(I).Text)

            Else
                copy.Add(file)
                copy2.Add(lw.SelectedItems(I).Text)


            End If


        Next

        YapıştırToolStripMenuItem.Enabled = True
    End Sub
End Class
