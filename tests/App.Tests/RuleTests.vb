' The rules the jobs rest on: eerste's Windows 7 check, Init's reading of the shipped language file,
' Form1's shrinking of a large picture and schadow's ButtonSet.
Public Class RuleTests
    Inherits HostTest

    Private ReadOnly lang As New Init

    <Fact>
    Sub LangLineFindsEveryTextTheCodeReadsInBothLanguagesAndNothingElse()
        For Each language In {"Dutch (Nederlands)", "English"}
            For Each number In Enumerable.Range(1, 31).Except({2, 30})
                Assert.False(String.IsNullOrEmpty(lang.get_lang_line(language, number)), language & " " & number)
            Next
            Assert.Null(lang.get_lang_line(language, 2))
            Assert.Null(lang.get_lang_line(language, 30))
        Next
        Assert.Equal("Fout", lang.get_lang_line("Dutch (Nederlands)", 22))
        Assert.Equal("Password", lang.get_lang_line("English", 4))
        Assert.Null(lang.get_lang_line("Dutch", 4))
    End Sub

    <Fact>
    Sub SetLanguageAgainKeepsOneSetOfStylesAndTheFilterPatterns()
        lang.set_language("English")
        lang.set_language("English")
        Assert.Equal({"Light text shadow, dark buttons", "Dark text shadow, light buttons", "No text shadow, opaque buttons"}, Global.My.MyProject.Forms.schadow.ComboBox1.Items.Cast(Of String)())
        Assert.Equal("Images (*.jpg;*.jpeg;*.png;*.bmp;*.gif;*.tif)|*.jpg;*.jpeg;*.png;*.bmp;*.gif;*.tif", Global.My.MyProject.Forms.Form1.OpenFileDialog1.Filter)
    End Sub

    <Fact>
    Sub LanguageAvailableOnlyForAStartTagThatNamesTheSavedLanguage()
        Assert.True(lang.language_avaible())
        Global.My.MySettings.Default.Taal = "Engl"
        Assert.False(lang.language_avaible())
    End Sub

    <Fact>
    Sub StartRefusesAnEditionOtherThanWindows7()
        Edition = "Windows Vista Business"
        Global.My.MySettings.Default.Taal = ""
        Dim start = Global.My.MyProject.Forms.eerste
        Assert.Equal({"Error"}, Answering(Sub() start.Show()))
        Assert.True(start.IsDisposed)
        Edition = "Windows 7 Ultimate"
    End Sub

    <Fact>
    Sub LargePictureAnsweredYesIsShrunkToTheLimit()
        Dim picture = Path.Combine(Folder, "noise.jpg")
        Using noise As New Bitmap(1024, 768, Imaging.PixelFormat.Format24bppRgb)
            Dim bits = noise.LockBits(New Rectangle(Point.Empty, noise.Size), Imaging.ImageLockMode.WriteOnly, noise.PixelFormat)
            Dim pixels(bits.Stride * bits.Height - 1) As Byte
            Call New Random(7).NextBytes(pixels)
            Runtime.InteropServices.Marshal.Copy(pixels, 0, bits.Scan0, pixels.Length)
            noise.UnlockBits(bits)
            noise.Save(picture, Imaging.ImageFormat.Jpeg)
        End Using
        Assert.True(New FileInfo(picture).Length > 256 * 1024)

        Dim form = Global.My.MyProject.Forms.Form1
        Answering(Sub() form.Show())
        form.OpenFileDialog1.FileName = picture
        Answering(Sub() form.ToolStripButton2.PerformClick(), DialogResult.Yes)
        Assert.Equal(1, OEMBackground())
        Assert.True(New FileInfo(BackgroundFile).Length < 257 * 1024)
        Using shrunk = Image.FromFile(BackgroundFile)
            Assert.True(shrunk.Width < 1024 AndAlso shrunk.Height < 768)
        End Using
        Assert.False(File.Exists(Path.Combine(Global.My.MyProject.Application.Info.DirectoryPath, "resized_image.jpg")))
    End Sub

    <Fact>
    Sub MissingButtonSetReadsAsTheFirstStyle()
        Using key = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI", True)
            key.DeleteValue("ButtonSet", False)
        End Using
        lang.set_language("English")
        Global.My.MyProject.Forms.schadow.Show()
        Assert.Equal(0, Global.My.MyProject.Forms.schadow.ComboBox1.SelectedIndex)
    End Sub
End Class
