''' <summary>
''' Checks what Form1 shows right after starting. The local folder's entries appear in lw, with the
''' folder first, using image 0 and sizes in KB. Files in ApplicationData's sf folder appear as
''' saved sites in ComboBox1. A 1000 KB size must read the same under tr-TR as under the default
''' culture.
''' </summary>
Public Class StartTests

    <Fact>
    Sub Start_ListsLocalFolderAndSavedSites()
        Run(Sub()
                Dim yerel As String = YerelKlasor()
                Yap(yerel, "zeta/", "b.txt")
                ' New Byte(5119) is 5120 bytes, and 5120 / 1024 = 5, so the size column must read
                ' "5".
                File.WriteAllBytes(Path.Combine(yerel, "a.bin"), New Byte(5119) {})
                Dim sf As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "sf")
                Directory.CreateDirectory(sf)
                File.WriteAllText(Path.Combine(sf, "example.test"), "")
                Dim f As Form1 = Basla(yerel)
                ' Sorting ordinally makes the check independent of the file system's listing
                ' order.
                Assert.Equal("a.bin,b.txt,zeta", Adlar(f.lw, True))
                Assert.Equal("zeta", f.lw.Items(0).Text)
                Assert.Equal(0, f.lw.Items(0).ImageIndex)
                Assert.Equal("5", f.lw.FindItemWithText("a.bin").SubItems(1).Text)
                Assert.Contains("example.test", f.ComboBox1.Items.Cast(Of String))
                File.Delete(Path.Combine(sf, "example.test"))
                ' Under a culture whose decimal mark is a comma, 1000 KB still shows as 1000.
                File.WriteAllBytes(Path.Combine(yerel, "a.bin"), New Byte(1023999) {})
                Dim kultur As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("tr-TR")
                Try
                    f = Basla(yerel)
                Finally
                    ' Restoring the culture in Finally keeps tr-TR from staying on the shared UI
                    ' thread for later tests if Basla throws.
                    Threading.Thread.CurrentThread.CurrentCulture = kultur
                End Try
                Assert.Equal("1000", f.lw.FindItemWithText("a.bin").SubItems(1).Text)
            End Sub)
    End Sub

End Class
