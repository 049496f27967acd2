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
            End Sub)
    End Sub

End Class
