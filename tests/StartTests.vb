Public Class StartTests

    <Fact>
    Sub Start_ListsLocalFolderAndSavedSites()
        Run(Sub()
                Dim yerel As String = YerelKlasor()
                Yap(yerel, "zeta/", "b.txt")
                File.WriteAllBytes(Path.Combine(yerel, "a.bin"), New Byte(5119) {})
                Dim sf As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "sf")
                Directory.CreateDirectory(sf)
                File.WriteAllText(Path.Combine(sf, "example.test"), "")
                Dim f As Form1 = Basla(yerel)
                Assert.Equal("a.bin,b.txt,zeta", Adlar(f.lw, True))
                Assert.Equal("zeta", f.lw.Items(0).Text)
                Assert.Equal(0, f.lw.Items(0).ImageIndex)
                Assert.Equal("4", f.lw.FindItemWithText("a.bin").SubItems(1).Text)
                Assert.Contains("example.test", f.ComboBox1.Items.Cast(Of String))
                File.Delete(Path.Combine(sf, "example.test"))
            End Sub)
    End Sub

End Class
