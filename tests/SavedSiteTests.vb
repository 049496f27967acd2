Imports Microsoft.Win32

Public Class SavedSiteTests

    <Fact>
    Sub Connect_SavesSiteEncrypted_NextStartAndComboBoxFillIt()
        Run(Sub()
                ' The site file's name is the server text typed into ComboBox1, kept under
                ' ApplicationData in the sf folder, the same folder whose files StartTests sees in
                ' ComboBox1.
                Dim kayit As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "sf", "127.0.0.1:2121")
                ' A new site: no file left by another test.
                If File.Exists(kayit) Then File.Delete(kayit)
                Dim f As Form1 = Baglan()
                Dim satirlar() As String = File.ReadAllLines(kayit)
                ' The file holds exactly three lines, and the second is checked not to contain the
                ' plain text demo.
                Assert.Equal(3, satirlar.Length)
                Assert.DoesNotContain("demo", satirlar(1))
                ' A blank line after the three lines is not read.
                File.AppendAllText(kayit, Environment.NewLine)
                ' A fresh Basla reloads settings, so ComboBox1 and both boxes must be refilled
                ' from the file alone, with the extra blank line present.
                f = Basla(YerelKlasor())
                Assert.Equal("127.0.0.1:2121", f.ComboBox1.Text)
                Assert.Equal("demo", f.TextBox2.Text)
                Assert.Equal("demo", f.TextBox3.Text)
                f.TextBox2.Text = ""
                f.TextBox3.Text = ""
                ' Selecting the saved site in the list again must refill the cleared user and
                ' password boxes from its file.
                f.ComboBox1.SelectedIndex = f.ComboBox1.Items.IndexOf("127.0.0.1:2121")
                Assert.Equal("demo", f.TextBox2.Text)
                Assert.Equal("demo", f.TextBox3.Text)
                ' A changed password with a leading space is saved once.
                f.TextBox3.Text = " demo2"
                ' Clicking PictureBox3 again with the changed password rewrites the file, and its
                ' third line must decrypt with f.sifre.sifrecoz to " demo2", leading space kept.
                Olay(f.PictureBox3, "OnClick", EventArgs.Empty)
                Assert.Equal(" demo2", f.sifre.sifrecoz(File.ReadAllLines(kayit)(2), "YOUR_ENCRYPTION_KEY"))
            End Sub)
    End Sub

    <Fact>
    Sub RegisteredExtension_GetsItsIconInLocalList()
        Run(Sub()
                Dim yerel As String = YerelKlasor()
                Dim ikon As String = Path.Combine(yerel, "red.ico")
                Using bmp As New Bitmap(16, 16)
                    Graphics.FromImage(bmp).Clear(Color.Red)
                    Using fs As New FileStream(ikon, FileMode.Create)
                        Icon.FromHandle(bmp.GetHicon()).Save(fs)
                    End Using
                End Using
                ' Under ClassesRoot, .fftest points to a class whose DefaultIcon value is the red
                ' icon's path followed by ",0", the path-and-index form.
                Registry.ClassesRoot.CreateSubKey(".fftest").SetValue("", "FreeFtpTest.File")
                Registry.ClassesRoot.CreateSubKey("FreeFtpTest.File\DefaultIcon").SetValue("", ikon & ",0")
                Yap(yerel, "x.fftest")
                Dim f As Form1 = Basla(yerel)
                Dim item As ListViewItem = f.lw.FindItemWithText("x.fftest")
                ' The image lw assigns to x.fftest is taken from ımageList1, and a red centre
                ' pixel shows it came from the registered DefaultIcon.
                Dim resim As New Bitmap(f.ımageList1.Images(item.ImageIndex))
                Assert.Equal(Color.Red.ToArgb(), resim.GetPixel(8, 8).ToArgb())
            End Sub)
    End Sub

End Class
