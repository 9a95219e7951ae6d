' The rules the jobs rest on: eerste's Windows 7 check, Init's reading of the shipped language file,
' Form1's shrinking of a large picture and schadow's ButtonSet.
Public Class RuleTests
    Inherits HostTest

    ''' <summary>
    ''' One Init serves the whole test; its methods read the language file and the saved Taal
    ''' setting.
    ''' </summary>
    Private ReadOnly lang As New Init

    <Fact>
    Sub LangLineFindsEveryTextTheCodeReadsInBothLanguagesAndNothingElse()
        For Each language In {"Dutch (Nederlands)", "English"}
            ' Every text number from 1 to 31 but 2 and 30 must exist in both languages; those two
            ' must be absent.
            For Each number In Enumerable.Range(1, 31).Except({2, 30})
                Assert.False(String.IsNullOrEmpty(lang.get_lang_line(language, number)), language & " " & number)
            Next
            Assert.Null(lang.get_lang_line(language, 2))
            Assert.Null(lang.get_lang_line(language, 30))
        Next
        Assert.Equal("Fout", lang.get_lang_line("Dutch (Nederlands)", 22))
        Assert.Equal("Password", lang.get_lang_line("English", 4))
        ' A language name matches only in full, so Dutch alone finds nothing.
        Assert.Null(lang.get_lang_line("Dutch", 4))
    End Sub

    <Fact>
    Sub SetLanguageAgainKeepsOneSetOfStylesAndTheFilterPatterns()
        ' A second call must neither repeat schadow's three styles nor change the dialog's filter.
        lang.set_language("English")
        lang.set_language("English")
        Assert.Equal({"Light text shadow, dark buttons", "Dark text shadow, light buttons", "No text shadow, opaque buttons"}, Global.My.MyProject.Forms.schadow.ComboBox1.Items.Cast(Of String)())
        Assert.Equal("Images (*.jpg;*.jpeg;*.png;*.bmp;*.gif;*.tif)|*.jpg;*.jpeg;*.png;*.bmp;*.gif;*.tif", Global.My.MyProject.Forms.Form1.OpenFileDialog1.Filter)
    End Sub

    <Fact>
    Sub LanguageAvailableOnlyForAStartTagThatNamesTheSavedLanguage()
        ' Prepare saves English, so a start tag exists; Engl, a mere prefix of it, finds none.
        Assert.True(lang.language_avaible())
        Global.My.MySettings.Default.Taal = "Engl"
        Assert.False(lang.language_avaible())
    End Sub

    <Fact>
    Sub StartRefusesAnEditionOtherThanWindows7()
        ' With an edition other than Windows 7, eerste shows one Error box and disposes itself,
        ' whether or not a language is saved.
        Edition = "Windows Vista Business"
        For Each language In {"", "English"}
            Global.My.MySettings.Default.Taal = language
            Dim start = Global.My.MyProject.Forms.eerste
            Assert.Equal({"Error"}, Answering(Sub() start.Show()))
            Assert.True(start.IsDisposed)
            Assert.False(Global.My.MyProject.Forms.Form1.Visible)
        Next
        Edition = "Windows 7 Ultimate"
    End Sub

    <Fact>
    Sub LargePictureAnsweredYesIsShrunkToTheLimit()
        Dim picture = Noise("noise.jpg", 1024, 768, Imaging.ImageFormat.Jpeg)
        ' Random pixels keep this 1024 x 768 JPEG above the 256 KB limit.
        Assert.True(New FileInfo(picture).Length > 256 * 1024)
        ' 4096 KB takes the largest step; 4400 x 3300 is still over the limit at 20 percent.
        Dim steps = Noise("steps.bmp", 1024, 1365, Imaging.ImageFormat.Bmp)
        ' A 24-bit row of 1024 pixels takes 3072 bytes, so 1365 rows take 4193280 bytes plus a
        ' 54-byte header, 4193334 bytes, between 4193281 and 4194304.
        Assert.InRange(New FileInfo(steps).Length, 4095 * 1024 + 1, 4096 * 1024)
        Dim large = Noise("large.jpg", 4400, 3300, Imaging.ImageFormat.Jpeg)

        ' Each pair holds a picture and whether it is dropped (True) or chosen in the dialog
        ' (False), so both paths shrink the same files.
        For Each test In {(picture, False), (steps, False), (steps, True), (large, False), (large, True)}
            ' A fresh Form1 and no background file keep one case from leaning on the one before.
            CloseAll()
            File.Delete(BackgroundFile)
            Dim form = Global.My.MyProject.Forms.Form1
            Answering(Sub() form.Show())
            If test.Item2 Then
                Answering(Sub() Raise(form.Panel2, "DragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {test.Item1}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)), DialogResult.Yes)
            Else
                form.OpenFileDialog1.FileName = test.Item1
                Answering(Sub() form.ToolStripButton2.PerformClick(), DialogResult.Yes)
            End If
            Assert.Equal(1, OEMBackground())
            ' After answering Yes, the written file must stay under 257 KB and be smaller on both
            ' sides than the original.
            Assert.True(New FileInfo(BackgroundFile).Length < 257 * 1024)
            Using original = Image.FromFile(test.Item1), shrunk = Image.FromFile(BackgroundFile)
                Assert.True(shrunk.Width < original.Width AndAlso shrunk.Height < original.Height)
            End Using
            ' The shrinking must leave no resized_image.jpg behind in the program folder.
            Assert.False(File.Exists(Path.Combine(Global.My.MyProject.Application.Info.DirectoryPath, "resized_image.jpg")))
        Next
    End Sub

    ' A picture of random pixels, which a JPEG cannot make small.
    Private Function Noise(name As String, width As Integer, height As Integer, format As Imaging.ImageFormat) As String
        Dim picture = Path.Combine(Folder, name)
        Using generated As New Bitmap(width, height, Imaging.PixelFormat.Format24bppRgb)
            Dim bits = generated.LockBits(New Rectangle(Point.Empty, generated.Size), Imaging.ImageLockMode.WriteOnly, generated.PixelFormat)
            ' Stride times height covers the whole locked buffer, row padding included, so
            ' Marshal.Copy fills every byte.
            Dim pixels(bits.Stride * bits.Height - 1) As Byte
            ' Seed 7 gives the same pixels on every run, so the file sizes above stay the same.
            Call New Random(7).NextBytes(pixels)
            Runtime.InteropServices.Marshal.Copy(pixels, 0, bits.Scan0, pixels.Length)
            generated.UnlockBits(bits)
            generated.Save(picture, format)
        End Using
        Return picture
    End Function

    <Fact>
    Sub MissingButtonSetReadsAsTheFirstStyle()
        Using key = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI", True)
            ' DeleteValue with False does not throw when ButtonSet is already missing.
            key.DeleteValue("ButtonSet", False)
        End Using
        ' set_language fills the three styles first, so index 0, the default that schadow reads
        ' when ButtonSet is missing, is a valid item.
        lang.set_language("English")
        Global.My.MyProject.Forms.schadow.Show()
        Assert.Equal(0, Global.My.MyProject.Forms.schadow.ComboBox1.SelectedIndex)
    End Sub
End Class
