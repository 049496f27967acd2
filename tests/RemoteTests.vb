Public Class RemoteTests

    <Fact>
    Sub Browse_FoldersKeysAndHistory()
        Run(Sub()
                Dim f As Form1 = Baglan("a/b/x.txt", "a/y.txt")
                Sec(f.lvwRemote, "a")
                Olay(f.lvwRemote, "OnDoubleClick", EventArgs.Empty)
                Assert.Equal("..,b,y.txt", Adlar(f.lvwRemote))
                Sec(f.lvwRemote, "b")
                Olay(f.lvwRemote, "OnDoubleClick", EventArgs.Empty)
                Sec(f.lvwRemote, "x.txt")
                Assert.Equal("/a/b/x.txt", f.lbstatus.Text)
                Sec(f.lvwRemote, "..")
                Olay(f.lvwRemote, "OnDoubleClick", EventArgs.Empty)
                Assert.Equal("..,b,y.txt", Adlar(f.lvwRemote))
                Assert.Equal("/a", f.lbstatus.Text)
                Sec(f.lvwRemote, "b")
                Olay(f.lvwRemote, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                Assert.Equal("..,x.txt", Adlar(f.lvwRemote))
                Tus(f.lvwRemote, Keys.Back)
                Assert.Equal("..,b,y.txt", Adlar(f.lvwRemote))
                f.ComboBox2.SelectedItem = "/a/b/"
                Olay(f.ComboBox2, "OnSelectionChangeCommitted", EventArgs.Empty)
                Assert.Equal("..,x.txt", Adlar(f.lvwRemote))
                Olay(f.PictureBox6, "OnClick", EventArgs.Empty)
                Assert.Equal("..,b,y.txt", Adlar(f.lvwRemote))
                Yap(FtpRoot, "a/z.txt")
                Tus(f.lvwRemote, Keys.F5)
                Assert.Equal("..,b,y.txt,z.txt", Adlar(f.lvwRemote))
                ' A folder that can't be listed shows no entries and the server's answer.
                Process.Start("chmod", "000 " & Path.Combine(FtpRoot, "a/b")).WaitForExit()
                Sec(f.lvwRemote, "b")
                Olay(f.lvwRemote, "OnDoubleClick", EventArgs.Empty)
                Assert.Equal("", Adlar(f.lvwRemote))
                Assert.Contains("550", f.TextBox4.Text)
                Process.Start("chmod", "755 " & Path.Combine(FtpRoot, "a/b")).WaitForExit()
            End Sub)
    End Sub

    <Fact>
    Sub Upload_FilesAndFoldersAskingBeforeReplacing()
        Run(Sub()
                Dim f As Form1 = Baglan("old.txt", "d/")
                Yap(f.fd.SelectedPath, "new.txt", "old.txt", "up1/f1.txt", "up1/s/f2.txt", "up1/s/t/f3.txt", "d/g.txt")
                Tus(f.lw, Keys.F5)
                f.CheckBox1.Checked = True
                Sec(f.lw, "new.txt", "old.txt", "up1")
                Cevapla("No")
                f.Button4.PerformClick()
                Assert.Contains("replace old.txt", Sorular.Single())
                Assert.Equal("text of old.txt", File.ReadAllText(Path.Combine(FtpRoot, "old.txt")))
                For Each p As String In {"new.txt", "up1/f1.txt", "up1/s/f2.txt", "up1/s/t/f3.txt"}
                    Assert.Equal("text of " & p, File.ReadAllText(Path.Combine(FtpRoot, p)))
                Next
                Yap(FtpRoot, "d/h.txt")
                Sec(f.lw, "d")
                Cevapla("Yes")
                f.YükleToolStripMenuItem.PerformClick()
                Assert.StartsWith("d aldread exist. Do you want to overwrite", Sorular.Single())
                Assert.True(File.Exists(Path.Combine(FtpRoot, "d/g.txt")))
                Assert.False(File.Exists(Path.Combine(FtpRoot, "d/h.txt")))
                ' A folder that the server refuses to make is reported and skipped.
                Yap(f.fd.SelectedPath, "up2/f.txt")
                Tus(f.lw, Keys.F5)
                Sec(f.lw, "up2")
                f.TextBox3.Text = "wrong"
                f.Button4.PerformClick()
                Assert.Contains("530", f.TextBox1.Text)
                Assert.False(Directory.Exists(Path.Combine(FtpRoot, "up2")))
            End Sub)
    End Sub

    <Fact>
    Sub DragAndDrop_UploadsDropsAndDownloadsOnLw()
        Run(Sub()
                Dim f As Form1 = Baglan("r.txt")
                Dim disari As String = YerelKlasor()
                Yap(disari, "in.txt", "dd1/a.txt", "dd1/s/b.txt")
                Dim veri As New DataObject(DataFormats.FileDrop, {Path.Combine(disari, "in.txt"), Path.Combine(disari, "dd1")})
                Olay(f.lvwRemote, "OnDragDrop", New DragEventArgs(veri, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                For Each p As String In {"in.txt", "dd1/a.txt", "dd1/s/b.txt"}
                    Assert.Equal("text of " & p, File.ReadAllText(Path.Combine(FtpRoot, p)))
                Next
                Yap(f.fd.SelectedPath, "lw.txt")
                Tus(f.lw, Keys.F5)
                Sec(f.lw, "lw.txt")
                Olay(f.lvwRemote, "OnDragDrop", New DragEventArgs(New DataObject("ulas"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                Assert.True(File.Exists(Path.Combine(FtpRoot, "lw.txt")))
                Sec(f.lvwRemote, "r.txt")
                Olay(f.lw, "OnDragDrop", New DragEventArgs(New DataObject("ulas"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                Assert.Equal("text of r.txt", File.ReadAllText(Path.Combine(f.fd.SelectedPath, "r.txt")))
                ' Dropping a file that is there already asks once and sends nothing from lw.
                Yap(disari, "r.txt", "dd2/c.txt")
                Yap(f.fd.SelectedPath, "lw2.txt")
                Tus(f.lw, Keys.F5)
                Sec(f.lw, "lw2.txt")
                f.CheckBox1.Checked = True
                Cevapla("Yes")
                Olay(f.lvwRemote, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {Path.Combine(disari, "r.txt")}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                Assert.Equal("Do you want to replace r.txt(1 KB) with r.txt(1 KB) ?", Sorular.Single())
                Assert.False(File.Exists(Path.Combine(FtpRoot, "lw2.txt")))
                ' A folder that the server refuses to make is reported and skipped.
                f.TextBox3.Text = "wrong"
                Olay(f.lvwRemote, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {Path.Combine(disari, "dd2")}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                Assert.Contains("530", f.TextBox1.Text)
                Assert.False(Directory.Exists(Path.Combine(FtpRoot, "dd2")))
            End Sub)
    End Sub

    <Fact>
    Sub Download_FilesAndFoldersThenListsLocalFolder()
        Run(Sub()
                Dim f As Form1 = Baglan("r.txt", "dl/a.txt", "dl/s/b.txt", "dl/s/t/c.txt", "x/y.txt")
                Sec(f.lvwRemote, "r.txt", "dl")
                f.Button8.PerformClick()
                For Each p As String In {"r.txt", "dl/a.txt", "dl/s/b.txt", "dl/s/t/c.txt"}
                    Assert.Equal("text of " & p, File.ReadAllText(Path.Combine(f.fd.SelectedPath, p)))
                Next
                Assert.Equal("dl,r.txt", Adlar(f.lw, True))
                Sec(f.lvwRemote, "x")
                f.DownloadToolStripMenuItem1.PerformClick()
                Assert.True(File.Exists(Path.Combine(f.fd.SelectedPath, "x/y.txt")))
                ' A folder chosen in a dialog has no trailing separator.
                Dim secilen As String = YerelKlasor()
                f.fd.SelectedPath = secilen
                Sec(f.lvwRemote, "r.txt")
                f.Button8.PerformClick()
                Assert.True(File.Exists(Path.Combine(secilen, "r.txt")))
            End Sub)
    End Sub

    <Fact>
    Sub Delete_FilesAndFoldersWithMenuAndKey()
        Run(Sub()
                Dim f As Form1 = Baglan("k.txt", "del/a.txt", "del/s/b.txt", "del/s/t/", "keep.txt", "gone.txt")
                Sec(f.lvwRemote, "k.txt", "del")
                f.SilToolStripMenuItem.PerformClick()
                Assert.Equal("..,gone.txt,keep.txt", Adlar(f.lvwRemote))
                Assert.False(Directory.Exists(Path.Combine(FtpRoot, "del")))
                Sec(f.lvwRemote, "gone.txt")
                Tus(f.lvwRemote, Keys.Delete)
                Assert.Equal("..,keep.txt", Adlar(f.lvwRemote))
                Assert.False(File.Exists(Path.Combine(FtpRoot, "gone.txt")))
            End Sub)
    End Sub

    <Fact>
    Sub CreateFolder_AtRootAndInSubfolder()
        Run(Sub()
                Dim f As Form1 = Baglan("a/a/inner.txt")
                Cevapla("=")
                f.KlasörOluşturToolStripMenuItem.PerformClick()
                Assert.Equal("..,a", Adlar(f.lvwRemote))
                Cevapla("=kok")
                f.KlasörOluşturToolStripMenuItem.PerformClick()
                Assert.Equal("..,a,kok", Adlar(f.lvwRemote))
                Cevapla("=kok")
                f.KlasörOluşturToolStripMenuItem.PerformClick()
                Assert.Contains("550", f.TextBox1.Text)
                Sec(f.lvwRemote, "a")
                Olay(f.lvwRemote, "OnDoubleClick", EventArgs.Empty)
                Cevapla("=yeni")
                f.KlasörOluşturToolStripMenuItem.PerformClick()
                Assert.True(Directory.Exists(Path.Combine(FtpRoot, "a/yeni")))
                Assert.Equal("..,a,yeni", Adlar(f.lvwRemote))
            End Sub)
    End Sub

    <Fact>
    Sub RenameWithF2_EmptyOrCancelledRenamesNothing()
        Run(Sub()
                Dim f As Form1 = Baglan("n.txt")
                Sec(f.lvwRemote, "n.txt")
                Tus(f.lvwRemote, Keys.F2)
                Assert.True(f.lvwRemote.LabelEdit)
                Dim i As Integer = f.lvwRemote.SelectedItems(0).Index
                Olay(f.lvwRemote, "OnAfterLabelEdit", New LabelEditEventArgs(i, Nothing))
                Olay(f.lvwRemote, "OnAfterLabelEdit", New LabelEditEventArgs(i, ""))
                Assert.True(File.Exists(Path.Combine(FtpRoot, "n.txt")))
                Olay(f.lvwRemote, "OnAfterLabelEdit", New LabelEditEventArgs(i, "m.txt"))
                Assert.True(File.Exists(Path.Combine(FtpRoot, "m.txt")))
                Assert.Equal("..,m.txt", Adlar(f.lvwRemote))
                Sec(f.lvwRemote, "m.txt")
                Olay(f.lvwRemote, "OnAfterLabelEdit", New LabelEditEventArgs(f.lvwRemote.SelectedItems(0).Index, "no/such.txt"))
                Assert.Contains("451", f.TextBox1.Text)
                Assert.Equal("..,m.txt", Adlar(f.lvwRemote))
            End Sub)
    End Sub

    <Fact>
    Sub Chmod_ShowsPermissionsInOctal()
        Run(Sub()
                Dim f As Form1 = Baglan("p.txt", "q.sh")
                Process.Start("chmod", "750 " & Path.Combine(FtpRoot, "q.sh")).WaitForExit()
                f.ChmodToolStripMenuItem.PerformClick()
                Assert.Equal("Chmod", f.lvwRemote.Columns(2).Text)
                Assert.Equal("644", f.lvwRemote.FindItemWithText("p.txt").SubItems(2).Text)
                Assert.Equal("750", f.lvwRemote.FindItemWithText("q.sh").SubItems(2).Text)
            End Sub)
    End Sub

    <Fact>
    Sub ViewModes_OfBothLists()
        Run(Sub()
                Dim f As Form1 = Basla(YerelKlasor())
                f.BüyükSimgelerToolStripMenuItem.PerformClick()
                Assert.Equal(View.LargeIcon, f.lvwRemote.View)
                f.KüçükSimgelerToolStripMenuItem.PerformClick()
                Assert.Equal(View.SmallIcon, f.lvwRemote.View)
                f.ListeToolStripMenuItem.PerformClick()
                Assert.Equal(View.List, f.lvwRemote.View)
                f.AyrıntılarToolStripMenuItem.PerformClick()
                Assert.Equal(View.Details, f.lvwRemote.View)
                f.BüyükSiToolStripMenuItem.PerformClick()
                Assert.Equal(View.LargeIcon, f.lw.View)
                f.KüçükSimgelerToolStripMenuItem1.PerformClick()
                Assert.Equal(View.SmallIcon, f.lw.View)
                f.ListeToolStripMenuItem1.PerformClick()
                Assert.Equal(View.List, f.lw.View)
                f.AyrıntılarToolStripMenuItem1.PerformClick()
                Assert.Equal(View.Details, f.lw.View)
            End Sub)
    End Sub

    ''' <summary>Clicks Stop (PictureBox2) at the program's first DoEvents.</summary>
    Private Sub DurdurHemen(ByVal f As Form1)
        Dim t As New Windows.Forms.Timer With {.Interval = 1}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Olay(f.PictureBox2, "OnClick", EventArgs.Empty)
                           End Sub
        t.Start()
    End Sub

    <Fact>
    Sub Stop_EndsUploadAndDownloadBeforeNextFile()
        Run(Sub()
                Dim f As Form1 = Baglan("dn/1.txt", "dn/2.txt", "dn/3.txt")
                Yap(f.fd.SelectedPath, "up/1.txt", "up/2.txt", "up/3.txt")
                Tus(f.lw, Keys.F5)
                Sec(f.lw, "up")
                DurdurHemen(f)
                f.Button4.PerformClick()
                Assert.Single(Directory.GetFiles(Path.Combine(FtpRoot, "up")))
                Sec(f.lvwRemote, "dn")
                DurdurHemen(f)
                f.Button8.PerformClick()
                Assert.Empty(Directory.GetFiles(Path.Combine(f.fd.SelectedPath, "dn")))
                f.Button8.PerformClick()
                Assert.Equal(3, Directory.GetFiles(Path.Combine(f.fd.SelectedPath, "dn")).Length)
            End Sub)
    End Sub

    <Fact>
    Sub OpenInExplorer_GivesStandInTheSiteUrl()
        Run(Sub()
                Dim f As Form1 = Baglan()
                Dim kayit As String = Environment.GetEnvironmentVariable("EXPLORER_LOG")
                File.Delete(kayit)
                ' "@", ":" and "/" in the password stay inside the password part of the URL.
                f.TextBox3.Text = "p@s:s/ x"
                Olay(f.PictureBox5, "OnClick", EventArgs.Empty)
                For i As Integer = 1 To 50
                    If File.Exists(kayit) Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.Equal("ftp://demo:p%40s%3As%2F%20x@127.0.0.1:2121", File.ReadAllText(kayit).Trim())
            End Sub)
    End Sub

    <Fact>
    Sub DeleteSavedSite_RemovesFileAndEntry()
        Run(Sub()
                Dim f As Form1 = Baglan()
                f.HesabıSilToolStripMenuItem.PerformClick()
                Assert.False(File.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "sf", "127.0.0.1:2121")))
                Assert.DoesNotContain("127.0.0.1:2121", f.ComboBox1.Items.Cast(Of String))
                Cevapla("OK")
                f.HesabıSilToolStripMenuItem.PerformClick()
                Assert.Equal("Choose a site before", Sorular.Single())
            End Sub)
    End Sub

    <Fact>
    Sub Editor_HighlightsMatchesAndShowsLine()
        Run(Sub()
                Dim ed As Form2 = My.Forms.Form2
                ed.Show()
                ed.RichTextBox1.Text = "ab cd" & vbLf & "x ab" & vbLf & "last"
                ed.TextBox1.Text = "ab"
                ed.Button1.PerformClick()
                For Each i As Integer In {0, 8}
                    ed.RichTextBox1.Select(i, 2)
                    Assert.Equal(Color.White.ToArgb(), ed.RichTextBox1.SelectionColor.ToArgb())
                    Assert.True(ed.RichTextBox1.SelectionFont.Bold)
                Next
                ed.RichTextBox1.Select(3, 2)
                Assert.False(ed.RichTextBox1.SelectionFont.Bold)
                ed.RichTextBox1.Select(12, 0)
                Dim bitis As Date = Date.Now.AddMilliseconds(400)
                While Date.Now < bitis
                    Application.DoEvents()
                End While
                Assert.Equal("3", ed.Text1.Text)
                ' "ab" also stands inside "abc" after its last whole-word match: Find gives -1 there.
                ed.RichTextBox1.Text = "ab x abc"
                ed.Button1.PerformClick()
                ed.RichTextBox1.Select(0, 2)
                Assert.Equal(Color.White.ToArgb(), ed.RichTextBox1.SelectionColor.ToArgb())
                Assert.True(ed.RichTextBox1.SelectionFont.Bold)
                ' With no whole-word match nothing at the caret is marked.
                ed.RichTextBox1.Text = "x abc"
                ed.RichTextBox1.Select(0, 0)
                ed.Button1.PerformClick()
                ed.RichTextBox1.Select(0, 2)
                Assert.False(ed.RichTextBox1.SelectionFont.Bold)
                Assert.NotEqual(Color.White.ToArgb(), ed.RichTextBox1.SelectionColor.ToArgb())
            End Sub)
    End Sub

End Class
