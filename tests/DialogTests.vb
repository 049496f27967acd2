Public Class DialogTests

    <Fact>
    Sub RemoteRename_ThroughDialog1()
        Run(Sub()
                Dim f As Form1 = Baglan("old.txt")
                f.YenidenAdlandırToolStripMenuItem.PerformClick()
                Sec(f.lvwRemote, "old.txt")
                f.YenidenAdlandırToolStripMenuItem.PerformClick()
                Assert.Equal("old.txt", My.Forms.Dialog1.TextBox1.Text)
                My.Forms.Dialog1.TextBox1.Text = ""
                My.Forms.Dialog1.OK_Button.PerformClick()
                Assert.True(File.Exists(Path.Combine(FtpRoot, "old.txt")))
                f.YenidenAdlandırToolStripMenuItem.PerformClick()
                My.Forms.Dialog1.TextBox1.Text = "new.txt"
                My.Forms.Dialog1.OK_Button.PerformClick()
                Assert.True(File.Exists(Path.Combine(FtpRoot, "new.txt")))
                Assert.Equal("..,new.txt", Adlar(f.lvwRemote))
                ' A rename that the server refuses is reported in the log.
                Sec(f.lvwRemote, "new.txt")
                f.YenidenAdlandırToolStripMenuItem.PerformClick()
                My.Forms.Dialog1.TextBox1.Text = "no/such.txt"
                My.Forms.Dialog1.OK_Button.PerformClick()
                Assert.Contains("451", f.TextBox1.Text)
                Assert.True(File.Exists(Path.Combine(FtpRoot, "new.txt")))
            End Sub)
    End Sub

    <Fact>
    Sub RemoteProperties_OfFileAndFolder()
        Run(Sub()
                Dim f As Form1 = Baglan("dir/", "f.txt")
                f.ÖzelliklerToolStripMenuItem.PerformClick()
                Sec(f.lvwRemote, "f.txt")
                f.ÖzelliklerToolStripMenuItem.PerformClick()
                Dim d As Dialog2 = My.Forms.Dialog2
                Assert.Equal("f.txt", d.TextBox1.Text)
                Assert.Contains("(13 bayt)", d.TextBox5.Text)
                Assert.Equal("644", d.TextBox7.Text)
                Assert.Equal("ftp://127.0.0.1:2121", d.TextBox4.Text)
                Sec(f.lvwRemote, "dir")
                f.ÖzelliklerToolStripMenuItem.PerformClick()
                Assert.Equal("Folder", d.TextBox2.Text)
                Assert.Equal("755", d.TextBox7.Text)
                Assert.False(d.TextBox5.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub LocalProperties_FillDialog4()
        Run(Sub()
                Dim yerel As String = YerelKlasor()
                File.WriteAllBytes(Path.Combine(yerel, "a.txt"), New Byte(2999) {})
                Dim f As Form1 = Basla(yerel)
                f.ÖzelliklerToolStripMenuItem1.PerformClick()
                Sec(f.lw, "a.txt")
                f.ÖzelliklerToolStripMenuItem1.PerformClick()
                Dim d As Dialog4 = My.Forms.Dialog4
                Assert.Equal("a.txt", d.TextBox1.Text)
                Assert.Equal(".TXT dosyası", d.TextBox2.Text)
                Assert.Equal("3 KB (3,000 bayt)", d.TextBox3.Text)
                Assert.Equal(Path.GetFullPath(Path.Combine(yerel, "a.txt")), Path.GetFullPath(d.TextBox4.Text))
            End Sub)
    End Sub

    <Fact>
    Sub Editor_OpensRemoteFileAndSavesIt()
        Run(Sub()
                Dim f As Form1 = Baglan("sub/e.txt")
                Sec(f.lvwRemote, "sub")
                Olay(f.lvwRemote, "OnDoubleClick", EventArgs.Empty)
                Sec(f.lvwRemote, "e.txt")
                f.DosyaEditToolStripMenuItem.PerformClick()
                Dim ed As Form2 = My.Forms.Form2
                Assert.Equal("text of sub/e.txt", ed.RichTextBox1.Text)
                Assert.Equal("e.txt", ed.Text)
                ed.RichTextBox1.Text = "changed"
                Olay(ed.PictureBox1, "OnClick", EventArgs.Empty)
                Assert.Equal("changed", File.ReadAllText(Path.Combine(FtpRoot, "sub", "e.txt")))
            End Sub)
    End Sub

End Class
