' One test a job of the program, through its own forms as it joins them: the default instances
' of eerste, Form1, Over and schadow.
Public Class JobTests
    Inherits HostTest

    ''' <summary>
    ''' Default instances from My.Forms: after CloseAll sets one to Nothing, the next read of that
    ''' property builds a new form, so each test reaches fresh forms through this one reference.
    ''' </summary>
    Private ReadOnly Forms As Global.My.MyProject.MyForms = Global.My.MyProject.Forms

    ' As eerste opens it: with the saved language applied.
    Private Sub ShowForm1()
        ' Applies the saved language before Form1 exists on screen, so its texts and schadow's
        ' items are filled before Show runs its Load.
        Call New Init().set_language(Global.My.MySettings.Default.Taal)
        Answering(Sub() Forms.Form1.Show())
    End Sub

    <Fact>
    Sub V1_StartWritesTheLanguageFileAndWithASavedLanguageOpensForm1()
        ' Deleting the language file and clearing Taal gives the first-run state, where eerste
        ' must write the file itself and wait for a choice.
        File.Delete(LanguageFile)
        Global.My.MySettings.Default.Taal = ""
        Dim first = Forms.eerste
        ' An empty list means no message box or dialog opened while eerste loaded.
        Assert.Empty(Answering(Sub() first.Show()))
        Assert.Equal(Global.My.Resources.ASEL, File.ReadAllText(LanguageFile))
        Assert.Equal({"Dutch (Nederlands)", "English"}, first.ComboBox1.Items.Cast(Of String)())
        Assert.True(first.Visible)
        ' Without a saved language, Form1 stays hidden until a language is chosen.
        Assert.False(Forms.Form1.Visible)
        first.Close()

        ' With a saved language, eerste is expected to dispose itself and open Form1 straight
        ' away, already in English and with beginanim running.
        Global.My.MySettings.Default.Taal = "English"
        Dim again = Forms.eerste
        Assert.Empty(Answering(Sub() again.Show()))
        Assert.True(again.IsDisposed)
        Assert.True(Forms.Form1.Visible)
        Assert.Equal("Set background", Forms.Form1.ToolStripButton2.Text)
        Assert.True(Forms.Form1.beginanim.Enabled)
    End Sub

    <Fact>
    Sub V2_ChosenLanguageIsAppliedSavedAndForm1FadesIn()
        Global.My.MySettings.Default.Taal = ""
        Dim start = Forms.eerste
        Assert.Empty(Answering(Sub() start.Show()))
        start.ComboBox1.SelectedItem = "Dutch (Nederlands)"
        ' Button1 is only expected to be enabled once a language is selected.
        Assert.True(start.Button1.Enabled)
        Answering(Sub() start.Button1.PerformClick())
        Assert.Equal("Dutch (Nederlands)", Global.My.MySettings.Default.Taal)
        Assert.True(start.IsDisposed)
        Assert.Equal("Achtergrond instellen", Forms.Form1.ToolStripButton2.Text)
        Assert.Equal("Schaduw", Forms.schadow.Text)
        Assert.Equal(3, Forms.schadow.ComboBox1.Items.Count)
        ' Opacity is compared to one decimal place; 0 together with a running beginanim is the
        ' start of the fade-in.
        Assert.Equal(0.0, Forms.Form1.Opacity, 1)
        Assert.True(Forms.Form1.beginanim.Enabled)
    End Sub

    <Fact>
    Sub V3_Form1LoadShowsUserGlassAndTheBackgroundThatIsOn()
        ' On the prepared machine OEMBackground is 0, so Panel2 shows the 640 x 480 default
        ' picture, and Load creates the backgrounds folder under the test folder that stands as
        ' windir.
        Assert.Empty(Answering(Sub() Forms.Form1.Show()))
        Assert.True(Directory.Exists(Path.GetDirectoryName(BackgroundFile)))
        Assert.Equal(System.Environment.UserName, Forms.Form1.Label1.Text)
        Assert.Equal(Color.Black, Forms.Form1.BackColor)
        Assert.Null(Forms.Form1.aeropanel.BackgroundImage)
        Assert.Equal(New Size(640, 480), Forms.Form1.Panel2.BackgroundImage.Size)

        Using custom As New Bitmap(64, 48)
            custom.Save(BackgroundFile, Imaging.ImageFormat.Jpeg)
        End Using
        Using key = Registry.LocalMachine.OpenSubKey(Background, True)
            key.SetValue("OEMBackground", 1, RegistryValueKind.DWord)
        End Using
        ' Load runs once per instance, so the custom picture and the OEMBackground of 1 only show
        ' on a new Form1.
        CloseAll()
        Assert.Empty(Answering(Sub() Forms.Form1.Show()))
        Assert.Equal(New Size(64, 48), Forms.Form1.Panel2.BackgroundImage.Size)
    End Sub

    <Fact>
    Sub V4_SetBackgroundTurnsTheCustomBackgroundOn()
        ShowForm1()
        Dim picture = Path.Combine(Folder, "small.png")
        Using small As New Bitmap(64, 48)
            small.Save(picture, Imaging.ImageFormat.Png)
        End Using
        ' The dialog opens on this file, and Answering clicks its Open button once the list is
        ' filled, so the click goes on with this picture; its captions are the dialog's and then
        ' the Done box's.
        Forms.Form1.OpenFileDialog1.FileName = picture
        Assert.Equal({"Select an image", "Done"}, Answering(Sub() Forms.Form1.ToolStripButton2.PerformClick()))
        Assert.Equal(1, OEMBackground())
        ' A picture under the size limit is expected to be copied byte for byte.
        Assert.Equal(File.ReadAllBytes(picture), File.ReadAllBytes(BackgroundFile))
    End Sub

    <Fact>
    Sub V5_DroppedPictureAsksAboveTheLimitAndIsSetBelowIt()
        ShowForm1()
        File.Delete(BackgroundFile)
        ' Builds a FileDrop of one path and raises DragDrop on Panel2, answering No to any message
        ' box it opens.
        Dim drop = Function(file As String) Answering(Sub() Raise(Forms.Form1.Panel2, "DragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)), DialogResult.No)
        ' A file that is not a picture opens no window at all.
        Assert.Empty(drop("notes.txt"))
        Dim large = Path.Combine(Folder, "large.JPG")
        ' New Byte(300 * 1024) holds 307201 bytes, above 256 KB (262144), and the upper-case
        ' extension still counts as a picture, since the ASE box appears.
        File.WriteAllBytes(large, New Byte(300 * 1024) {})
        Assert.Equal({"ASE"}, drop(large))
        ' Answering No to the size question leaves the custom background off and writes no file.
        Assert.Equal(0, OEMBackground())
        Assert.False(File.Exists(BackgroundFile))

        Dim small = Path.Combine(Folder, "small.png")
        Using picture As New Bitmap(64, 48)
            picture.Save(small, Imaging.ImageFormat.Png)
        End Using
        Assert.Equal({"Done"}, drop(small))
        Assert.Equal(1, OEMBackground())
        Assert.True(File.Exists(BackgroundFile))
    End Sub

    <Fact>
    Sub V6_DefaultBackgroundTurnsTheCustomBackgroundOff()
        ShowForm1()
        Using key = Registry.LocalMachine.OpenSubKey(Background, True)
            key.SetValue("OEMBackground", 1, RegistryValueKind.DWord)
        End Using
        ' ToolStripButton3 is expected to set OEMBackground to 0 and show the 640 x 480 default
        ' again, ending with a Done box.
        Assert.Equal({"Done"}, Answering(Sub() Forms.Form1.ToolStripButton3.PerformClick()))
        Assert.Equal(0, OEMBackground())
        Assert.Equal(New Size(640, 480), Forms.Form1.Panel2.BackgroundImage.Size)
    End Sub

    <Fact>
    Sub V7_TestLocksTheWorkstation()
        ShowForm1()
        ' Record.Exception returns Nothing when the click throws nothing, which is all this test
        ' checks.
        Assert.Null(Record.Exception(Sub() Forms.Form1.ToolStripButton1.PerformClick()))
    End Sub

    <Fact>
    Sub V8_AboutShowsNameAndVersionAndCloses()
        ShowForm1()
        Forms.Form1.ToolStripButton5.PerformClick()
        Dim about = Forms.Over
        Assert.True(about.Visible)
        ' Over takes its caption from ToolStripButton5's text, which is About in English.
        Assert.Equal("About", about.Text)
        Assert.Equal(Global.My.MyProject.Application.Info.ProductName, about.Label1.Text)
        Assert.Equal(Global.My.MyProject.Application.Info.Version.ToString(), about.Label2.Text)
        about.Button1.PerformClick()
        ' The about box is shown without Modal, so Close disposes it.
        Assert.True(about.IsDisposed)
    End Sub

    <Fact>
    Sub V9_CloseFadesOutFirst()
        ShowForm1()
        Forms.Form1.ToolStripButton4.PerformClick()
        Assert.True(Forms.Form1.Visible)
        Assert.True(Forms.Form1.eindanim.Enabled)
        ' Its last tick would End the test run.
        Forms.Form1.eindanim.Enabled = False
    End Sub

    <Fact>
    Sub V10_ChangeLanguageRetextsForm1WithoutOpeningItAgain()
        ShowForm1()
        ' Stopping beginanim first lets the last assert show that a change of language does not
        ' start the fade-in again.
        Forms.Form1.beginanim.Enabled = False
        Forms.Form1.ToolStripButton7.PerformClick()
        Dim choice = Forms.eerste
        Assert.True(choice.Visible)
        Assert.Equal("Leeg", choice.Label2.Text)
        ' The language choice is expected to open on the saved language.
        Assert.Equal("English", choice.ComboBox1.Text)
        choice.ComboBox1.SelectedItem = "Dutch (Nederlands)"
        choice.Button1.PerformClick()
        Assert.True(choice.IsDisposed)
        Assert.Equal("Dutch (Nederlands)", Global.My.MySettings.Default.Taal)
        ' The same Form1 instance now carries Dutch texts, with no new Show.
        Assert.Equal("Taal", Forms.Form1.ToolStripButton7.Text)
        Assert.False(Forms.Form1.beginanim.Enabled)
    End Sub

    <Fact>
    Sub V11_ShadowStyleShowsAndWritesButtonSet()
        ShowForm1()
        Using key = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI", True)
            key.SetValue("ButtonSet", 2, RegistryValueKind.DWord)
        End Using
        ' ButtonSet 2 is the third style, which schadow shows when it becomes visible.
        Forms.Form1.ToolStripButton12.PerformClick()
        Dim style = Forms.schadow
        Assert.True(style.Visible)
        Assert.Equal("No text shadow, opaque buttons", style.ComboBox1.Text)
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the test
        ' raises it itself to make schadow write the registry.
        style.ComboBox1.SelectedIndex = 1
        Raise(style.ComboBox1, "SelectionChangeCommitted", EventArgs.Empty)
        Using key = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI")
            Assert.Equal(1, key.GetValue("ButtonSet"))
        End Using
    End Sub

    <Fact>
    Sub V12_PasswordBoxShowsThePlaceholderOnlyWithoutFocus()
        ShowForm1()
        Dim box = Forms.Form1.TextBox1
        ' Entering clears the placeholder and masks input; leaving an empty box puts the gray,
        ' unmasked Password placeholder back.
        Raise(box, "Enter", EventArgs.Empty)
        Assert.Equal("", box.Text)
        Assert.True(box.UseSystemPasswordChar)
        Raise(box, "Leave", EventArgs.Empty)
        Assert.Equal("Password", box.Text)
        Assert.False(box.UseSystemPasswordChar)
        Assert.Equal(Color.Gray, box.ForeColor)
    End Sub
End Class
