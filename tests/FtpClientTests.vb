Public Class FtpClientTests

    <Fact>
    Sub Connect_ListsRootFoldersFirstWithSizesAndLog()
        Run(Sub()
                Dim f As Form1 = Baglan("b.txt", "zz/", "aa/")
                File.WriteAllBytes(Path.Combine(FtpRoot, "big.bin"), New Byte(5119) {})
                Olay(f.PictureBox3, "OnClick", EventArgs.Empty)
                Assert.Equal("..,aa,zz,b.txt,big.bin", Adlar(f.lvwRemote))
                Assert.Equal(0, f.lvwRemote.Items(0).ImageIndex)
                Assert.Equal("5", f.lvwRemote.Items(4).SubItems(1).Text)
                Assert.Contains("Listing /", f.TextBox4.Text)
                Assert.Equal("/", f.ComboBox2.Text)
            End Sub)
    End Sub

    <Fact>
    Sub Listing_ReadsUnixLines()
        Dim d As New FtpDirectory("drwxr-xr-x    2 demo  demo   4096 Dec 15 16:10 docs" & vbCrLf &
                                  "-rw-r--r--    1 demo  demo   1536 Mar  2  2025 read me.txt" & vbCrLf & "total 8")
        Assert.Equal(2, d.Count)
        Assert.Equal(FtpFileInfo.DirectoryEntryTypes.Directory, d(0).FileType)
        Assert.Equal(New Date(Date.Now.Year, 12, 15, 16, 10, 0), d(0).FileDateTime)
        Assert.Equal("read me.txt", d(1).FileName)
        Assert.Equal(FtpFileInfo.DirectoryEntryTypes.File, d(1).FileType)
        Assert.Equal(1536, d(1).Size)
        Assert.Equal("rw-r--r--", d(1).Permission)
        Assert.Equal(New Date(2025, 3, 2), d(1).FileDateTime)
    End Sub

    <Fact>
    Sub ListDirectory_ResolvesPaths()
        SunucuyuBosalt()
        Yap(FtpRoot, "a/b/c/x.txt", "a/y.txt")
        Dim c As New FtpClient("ftp://127.0.0.1:2121", "demo", "demo")
        c.ListDirectory("a")
        Assert.Equal("/a", c.CurrentDirectory)
        Assert.Equal("x.txt", c.ListDirectory("b/c/").Last().FileName)
        Assert.Equal("/a/b/c/", c.CurrentDirectory)
        c.ListDirectory("..")
        Assert.Equal("/a/b", c.CurrentDirectory)
        c.ListDirectory("/a")
        Assert.Equal("/a", c.CurrentDirectory)
        c.CurrentDirectory = "//a/b"
        Assert.Equal("/a/b", c.CurrentDirectory)
        c.CurrentDirectory = "a"
        Assert.Equal("y.txt", c.ListDirectory(".").Last().FileName)
        Assert.ThrowsAny(Of Net.WebException)(Sub() c.ListDirectory("missing"))
        Assert.Equal("/a", c.CurrentDirectory)
    End Sub

    <Fact>
    Sub Download_RefusesToOverwrite()
        SunucuyuBosalt()
        Yap(FtpRoot, "r.txt")
        Dim yerel As New FileInfo(Path.Combine(YerelKlasor(), "r.txt"))
        Dim c As New FtpClient("ftp://127.0.0.1:2121", "demo", "demo")
        c.Download("r.txt", yerel, False)
        Assert.Equal("text of r.txt", File.ReadAllText(yerel.FullName))
        File.WriteAllText(yerel.FullName, "mine")
        Assert.ThrowsAny(Of IOException)(Sub() c.Download("r.txt", yerel, False))
        Assert.Equal("mine", File.ReadAllText(yerel.FullName))
    End Sub

End Class
