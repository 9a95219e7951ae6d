' Lets the user pick a logon-screen background and applies it by writing the OEMBackground DWORD
' under the LogonUI Background key in HKLM and copying the image to backgroundDefault.jpg in the
' machine's windir\system32\oobe\info\backgrounds folder. Form1_Load makes sure that folder
' exists, sets up the Aero glass strip, and previews the current custom background when
' OEMBackground is 1. The toolbar button and the drag-and-drop handler follow the same path: a
' file of 257 KB or more can be shrunk in a loop through a temporary resized_image.jpg beside the
' executable, and then the registry value is set and the file is copied. Closing never completes
' directly: FormClosing is cancelled and a timer fades the form out before the process ends.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.IO

Namespace Windows_7_Account_screen_editor
Public Class Form1
    ''' <summary>
    ''' Source of every user-facing string. get_lang_line is always called with My.Settings.Taal and
    ''' a line index, and picture is called once at the start of loading.
    ''' </summary>
    Private lang As New Init
    ''' <summary>
    ''' Percentage of the original width and height for the next shrink pass. Both image handlers
    ''' share it, reset it to 100 before their loop, and lower it after each pass, never below 1.
    ''' </summary>
    Dim resize_count As Integer = 100
    ''' <summary>
    ''' Declared without As, so it returns Object; Form1_Load compares it with True. The API writes
    ''' the composition state into GlassIsEnabled through its ByRef argument, and the HRESULT it
    ''' returns is ignored.
    ''' </summary>
    Function aero_ingeschakeld()
        DwmIsCompositionEnabled(GlassIsEnabled)
        Return GlassIsEnabled
    End Function
    Private Declare Function DwmIsCompositionEnabled Lib "dwmapi.dll" (ByRef en As Boolean) As Integer
    Private GlassIsEnabled As Boolean
    ''' <summary>
    ''' Fields are in the Win32 MARGINS order (left, right, top, bottom), and a VB structure is laid
    ''' out sequentially by default, so it can be passed ByRef straight to
    ''' DwmExtendFrameIntoClientArea.
    ''' </summary>
    Public Structure MARGINS
        Public cxLeftWidth As Integer
        Public cxRightWidth As Integer
        Public cyTopHeight As Integer
        Public cyBottomHeight As Integer
    End Structure
    <Runtime.InteropServices.DllImport("dwmapi.dll")> Overloads Shared Function DwmExtendFrameIntoClientArea(ByVal hWnd As IntPtr, ByRef pMarinset As MARGINS) As Integer
    End Function
    Private Function IsAdmin() As Boolean
        Return My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator)
    End Function
#Region "sluit forumulier"

    ''' <summary>
    ''' Every close request, whether from the title bar or from ToolStripButton4 through Me.Close,
    ''' is cancelled here so the window stays visible while eindanim lowers Opacity. That timer then
    ''' ends the process with End.
    ''' </summary>
    Private Sub Form1_close(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.FormClosing
        e.Cancel = True
        eindanim.Enabled = True
    End Sub
#End Region
    '
    ' Laad het formulier
    '
#Region "form1 load"
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oembackgroundvalue As Integer
        lang.picture()

        Try

            ' The backgrounds folder must exist before any background is copied into it later. If
            ' creating it fails, for example without write access to system32, only a message is
            ' shown and loading continues.
            If Not Directory.Exists(Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine).ToString & "\system32\oobe\info") Then
                Directory.CreateDirectory(Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine).ToString & "\system32\oobe\info")
            End If
            If Not Directory.Exists(Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine).ToString & "\system32\oobe\info\backgrounds") Then
                Directory.CreateDirectory(Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine).ToString & "\system32\oobe\info\backgrounds")
            End If

        Catch ex As Exception
            MessageBox.Show(lang.get_lang_line(My.Settings.Taal, 20) & vbNewLine & lang.get_lang_line(My.Settings.Taal, 21), lang.get_lang_line(My.Settings.Taal, 22), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' With composition on, the client area is painted black and only the bottom edge is
        ' extended, by 61 pixels, so that strip shows the glass frame. Without composition,
        ' aeropanel gets a resource bitmap instead.
        If aero_ingeschakeld() = True Then

            BackColor = Color.Black

            Dim marginset As MARGINS
            marginset = New MARGINS()
            marginset.cxLeftWidth = 0
            marginset.cxRightWidth = 0
            marginset.cyTopHeight = 0
            marginset.cyBottomHeight = 61
            DwmExtendFrameIntoClientArea(Handle, marginset)
        Else
            aeropanel.BackgroundImage = My.Resources.kleurnonaero
        End If
        Label1.Text = Environment.UserName
        Try

            ' If the key is missing, OpenSubKey returns Nothing and GetValue throws. The Catch
            ' below then shows a message and End stops the application before the form appears. A
            ' missing OEMBackground value comes back as Nothing and converts to 0 on the Integer
            ' assignment.
            Dim registerkey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\Background", True)
            oembackgroundvalue = registerkey.GetValue("OEMBackground")
            registerkey.Close()
            ' The preview is loaded only when OEMBackground is 1 and the file is present;
            ' otherwise Panel2 keeps the image it already has.
            If oembackgroundvalue = 1 Then
                If File.Exists(Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine).ToString & "\system32\oobe\info\backgrounds\backgroundDefault.jpg") Then
                    Dim FS = New FileStream(Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine).ToString & "\system32\oobe\info\backgrounds\backgroundDefault.jpg", FileMode.Open, FileAccess.Read)
                    ' The image is decoded from a copy in memory, which it keeps once FS is closed.
                    Dim geheugen As New MemoryStream
                    FS.CopyTo(geheugen)
                    Panel2.BackgroundImage = System.Drawing.Image.FromStream(geheugen)
                    FS.Close()
                End If
            End If

        Catch ex As Exception
            ' Unlike the folder check above, a failure here is fatal because End follows the
            ' message.
            MessageBox.Show(lang.get_lang_line(My.Settings.Taal, 23) & vbNewLine & lang.get_lang_line(My.Settings.Taal, 21), lang.get_lang_line(My.Settings.Taal, 22), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try

    End Sub

#End Region
    '
    ' Haalt de bestandsgrote van de gekozen foto op
    '
#Region "input foto groden"
    ''' <summary>
    ''' Rounds up to whole KB. A file of 263,000 bytes reports 257 and so is over the 256 KB
    ''' limit.
    ''' </summary>
    Private Function GetFileSize(ByVal strFile As String) As Long
        ' FileInfo.Length throws if the file does not exist, so callers pass paths that were just
        ' chosen or just written.
        Dim fi As New FileInfo(strFile)
        ' convert to kb
        Return (fi.Length + 1023) \ 1024
    End Function
#End Region
    '
    'input tekstbox wachtwoord
    '
#Region "input wachtwoord box"


    ''' <summary>
    ''' Any text other than the placeholder switches to masked black text. When TextBox1_leave
    ''' writes the placeholder, this handler fires but leaves the gray, unmasked style alone because
    ''' the text equals that line.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If Not TextBox1.Text = lang.get_lang_line(My.Settings.Taal, 4) Then
            TextBox1.UseSystemPasswordChar = True
            TextBox1.ForeColor = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' Entering always clears the box, so text typed before leaving is lost.
    ''' </summary>
    Private Sub TextBox1_select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Enter

        TextBox1.Text = ""
        TextBox1.UseSystemPasswordChar = True
        TextBox1.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Leaving always replaces the contents with the placeholder and turns masking off so the
    ''' placeholder can be read.
    ''' </summary>
    Private Sub TextBox1_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Leave

        TextBox1.Text = lang.get_lang_line(My.Settings.Taal, 4)
        TextBox1.UseSystemPasswordChar = False
        TextBox1.ForeColor = Color.Gray
    End Sub
#End Region
    '
    'om computer te vergrendelen
    '
#Region "Computer Vergrendelen"
    Private Declare Function LockWorkStation Lib "user32.dll" () As Long
    Private Sub ToolStripButton1_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Locks the session at once. The return value is not checked, so a failure goes
        ' unreported.
        LockWorkStation()

    End Sub
#End Region
    '
    'Testen van Screen
    '
    Private Sub ToolStripButton7_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        ' Label2 on eerste is set before the form is shown.
        eerste.Label2.Text = "Leeg"
        eerste.Show()


    End Sub
    '
    '  Programma afsluiten
    '
#Region "afsluiten programma"
    Private Sub ToolStripButton4_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' Me.Close raises FormClosing, which cancels the close and starts the fade-out.
        Me.Close()
    End Sub
#End Region
    '
    'standaard achtergrond instellen
    '
#Region "standaard achtergrond instellen"
    ''' <summary>
    ''' Restores the default background by writing OEMBackground = 0. The backgroundDefault.jpg in
    ''' the backgrounds folder is not removed. The form's own background is changed before the
    ''' registry write, so it still shows the logon resource if the write then fails.
    ''' </summary>
    Private Sub ToolStripButton3_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Try
            Me.BackgroundImage = My.Resources.logon
            ' If the key cannot be opened, OpenSubKey returns Nothing and SetValue throws into the
            ' Catch, whose message adds ex.Message.
            Dim registerkey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\Background", True)
            registerkey.SetValue("OEMBackground", 0, RegistryValueKind.DWord)
            registerkey.Close()
            Panel2.BackgroundImage = My.Resources.logon
            MessageBox.Show(lang.get_lang_line(My.Settings.Taal, 24), lang.get_lang_line(My.Settings.Taal, 25), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(lang.get_lang_line(My.Settings.Taal, 26) & vbNewLine & lang.get_lang_line(My.Settings.Taal, 22) & " " & ex.Message, lang.get_lang_line(My.Settings.Taal, 22), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region
    '
    'Over ASE
    '
    Private Sub ToolStripButton5_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Over.Show()

    End Sub
    ''' <summary>
    ''' Picks the unit from the base-1024 logarithm. For 1,500,000 bytes, Log gives about 2.05, so
    ''' the exponent is 2 and 1,500,000 / 1,048,576 ≈ 1.43, formatted with "#.0" as "1.4 MB". Zero
    ''' gives a logarithm of minus infinity, which CInt cannot convert, so only positive sizes give
    ''' a result.
    ''' </summary>
    Private Function FormatFileSize(ByVal FileBytes As Long, Optional ByVal DecimalDigits As Integer = 1) As String
        'calculate exponent
        Dim Exponent As Integer = CInt(Math.Floor(Math.Log(FileBytes, 1024)))
        Dim UnitSize As String = Format(FileBytes / Math.Pow(1024, Exponent), _
           "#." & StrDup(Math.Max(DecimalDigits, 0), "0"))
        Dim Suffixes() As String = New String() {"bytes", "KB", "MB", "GB", "TB", "PB", _
           "EB", "ZB", "YB"}
        Return (UnitSize & " " & Suffixes(Exponent))
    End Function
    '
    'input achtergrond instellen
    '
#Region "input afbeelding laden"

    ''' <summary>
    ''' Sizes are in whole KB, rounded up. From 257 KB on, the user is asked whether to shrink;
    ''' answering No changes nothing at all. At 256 KB or less, the file is copied unchanged,
    ''' whatever its format.
    ''' </summary>
    Private Sub ToolStripButton2_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim filesize As Integer
        Dim input As DialogResult
        Dim bestandgroote As Integer
        input = OpenFileDialog1.ShowDialog()

        ' Any dialog result other than Cancel is taken as a chosen file.
        If input <> DialogResult.Cancel Then
            filesize = GetFileSize(OpenFileDialog1.FileName)
            If filesize > 256 Then
                Dim text As String
                Dim MsgBoxResult As DialogResult

                text = lang.get_lang_line(My.Settings.Taal, 27) & vbNewLine & lang.get_lang_line(My.Settings.Taal, 28) & vbNewLine & vbNewLine & lang.get_lang_line(My.Settings.Taal, 31)
                MsgBoxResult = MessageBox.Show(text, "ASE", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If MsgBoxResult = DialogResult.Yes Then

                    resize_count = 100
                    ' Starts the size above the limit so the loop body runs at least once.
                    bestandgroote = 1000

                    Do Until bestandgroote < 257

                        Dim bestandstream = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)

                        ' Every pass rescales the original file, not the previous output. The bitmap
                        ' gets width × height at resize_count percent. For example, 1920 × 1080 at
                        ' 80 gives 1536 × 864, rounded to Integer on assignment.
                        Dim bronimg = System.Drawing.Image.FromStream(bestandstream)
                        ' The / operator divides in floating point, so 1080 / 100 * 80 is 864.0.
                        ' On assignment to Integer, VB rounds halves to even, so a height of 1365
                        ' at 10 percent gives 136.5, which becomes 136.
                        Dim oldysize = bronimg.Height / 100 * resize_count
                        Dim oldxsize = bronimg.Width / 100 * resize_count
                        Dim newimagex As Integer = oldxsize
                        Dim newimagey As Integer = oldysize
                        Dim tempimg As New Drawing.Bitmap(newimagex, newimagey)
                        Using g As Graphics = Graphics.FromImage(tempimg)
                            g.DrawImage(bronimg, 0, 0, tempimg.Width, tempimg.Height)
                        End Using
                        ' The file in the executable's folder is overwritten on every pass, so
                        ' that folder must be writable. Saving as JPEG means a PNG, GIF or BMP
                        ' source ends up as JPEG content.
                        tempimg.Save(My.Application.Info.DirectoryPath & "\resized_image.jpg", Imaging.ImageFormat.Jpeg)
                        bronimg.Dispose()
                        tempimg.Dispose()

                        ' Larger originals shrink in bigger steps per pass. The step is 10 points
                        ' under 1024 KB, 20 between 1025 and 2047, 30 up to 4095, and 40 from
                        ' 4096. A 3000 KB file tries 100%, 70%, 40% and so on, but never under 1%,
                        ' as a bitmap needs a size above 0. The step is applied after the save, so
                        ' the first saved file is always full size.
                        If filesize < 1024 Then
                            resize_count = resize_count - 10
                        ElseIf filesize > 1024 And filesize < 2048 Then
                            resize_count = resize_count - 20
                        ElseIf filesize < 4096 Then
                            resize_count = resize_count - 30
                        ElseIf filesize >= 4096 Then
                            resize_count = resize_count - 40
                        End If
                        If resize_count < 1 Then resize_count = 1

                        ' The size is in whole KB, rounded up. A file of 256.1 KB counts as 257 and
                        ' the loop goes on.
                        bestandgroote = GetFileSize(My.Application.Info.DirectoryPath & "\resized_image.jpg")
                        ' The stream stays open for the whole pass because the image decoded from
                        ' it is read above.
                        bestandstream.Dispose()
                    Loop
                    ' OEMBackground is written 0 and then 1, with the key reopened for each write.
                    ' The value left behind is 1, which Form1_Load reads to decide whether to
                    ' preview backgroundDefault.jpg.
                    Dim registerkey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\Background", True)
                    registerkey.SetValue("OEMBackground", 0, RegistryValueKind.DWord)
                    registerkey.Close()
                    registerkey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\Background", True)
                    registerkey.SetValue("OEMBackground", 1, RegistryValueKind.DWord)
                    registerkey.Close()
                    ' The overwrite flag is True, so an existing backgroundDefault.jpg is
                    ' replaced.
                    File.Copy(My.Application.Info.DirectoryPath & "\resized_image.jpg", Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine).ToString & "\system32\oobe\info\backgrounds\backgroundDefault.jpg", True)

                    ' Panel2's image is decoded from the MemoryStream and not from the file, so
                    ' the temporary file can be closed and deleted straight after.
                    Dim bestandstreams = New FileStream(My.Application.Info.DirectoryPath & "\resized_image.jpg", FileMode.Open, FileAccess.Read)
                    Dim geheugen As New MemoryStream
                    bestandstreams.CopyTo(geheugen)
                    Panel2.BackgroundImage = System.Drawing.Image.FromStream(geheugen)
                    bestandstreams.Dispose()
                    File.Delete(My.Application.Info.DirectoryPath & "\resized_image.jpg")
                    MessageBox.Show(lang.get_lang_line(My.Settings.Taal, 29), lang.get_lang_line(My.Settings.Taal, 25), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If File.Exists(My.Application.Info.DirectoryPath & "\resized_image.jpg") Then File.Delete(My.Application.Info.DirectoryPath & "\resized_image.jpg")
                End If
            Else
                Dim registerkey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\Background", True)
                registerkey.SetValue("OEMBackground", 0, RegistryValueKind.DWord)
                registerkey.Close()
                registerkey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\Background", True)
                registerkey.SetValue("OEMBackground", 1, RegistryValueKind.DWord)
                registerkey.Close()
                File.Copy(OpenFileDialog1.FileName, Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine).ToString & "\system32\oobe\info\backgrounds\backgroundDefault.jpg", True)


                ' Image.FromFile keeps the chosen file open for as long as Panel2 holds the image.
                ' The shrink path avoids this by decoding from a MemoryStream.
                Panel2.BackgroundImage = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                MessageBox.Show(lang.get_lang_line(My.Settings.Taal, 29), lang.get_lang_line(My.Settings.Taal, 25), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub
    Private Sub resize_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region
    '
    'instellingen
    '
#Region "instellingen formulier"
    Private Sub ToolStripButton12_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        schadow.Show()
    End Sub
#End Region
    '
    'animaies
    '
#Region "Animaties"
    '
    'Begin animatie
    '
    Private Sub beginanim_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles beginanim.Tick
        ' Opacity goes up by 0.1 each tick. A Form clamps any Opacity above 1 to 1, so even with
        ' rounding drift the value reaches exactly 1 and the timer switches itself off.
        If Opacity = 1 Then

            beginanim.Enabled = False
        Else
            Opacity = Opacity + 0.1
        End If
    End Sub
    '
    'Eind Animatie
    '
    Private Sub eindanim_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eindanim.Tick
        ' Opacity goes down by 0.1 each tick, and values below 0 are clamped to 0, so this branch
        ' is reached. End then ends the process directly instead of going through the cancelled
        ' close.
        If Opacity = 0 Then
            End
        Else
            Opacity = Opacity - 0.1
        End If
    End Sub
#End Region
    '
    'drag en drop
    '
#Region "drag en drop"
    Private Sub panel2_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel2.DragEnter
        ' Any data is accepted with whatever effect the source allows; the drop handler does the
        ' filtering.
        e.Effect = e.AllowedEffect
    End Sub

    ''' <summary>
    ''' Mirrors ToolStripButton2_click step for step, except that the file comes from the drop. Data
    ''' that is not a file drop, or a file with another extension, is ignored without a message.
    ''' </summary>
    Private Sub panel2_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel2.DragDrop
        Dim ext As String
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim filesize As Integer
            Dim bestandgroote As Integer
            Dim arr() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim item As String
            ' Only the first dropped file is used; any others in the array are ignored.
            item = arr(0)
            ext = IO.Path.GetExtension(item).ToLower
            ' ToLower makes the check case-insensitive, so ".JPG" passes as ".jpg".
            If ext = ".jpg" Or ext = ".jpeg" Or ext = ".png" Or ext = ".bmp" Or ext = ".gif" Or ext = ".tif" Then
                filesize = GetFileSize(item)
                If filesize > 256 Then
                    Dim text As String
                    Dim MsgBoxResult As DialogResult

                    text = lang.get_lang_line(My.Settings.Taal, 27) & vbNewLine & lang.get_lang_line(My.Settings.Taal, 28) & vbNewLine & vbNewLine & lang.get_lang_line(My.Settings.Taal, 31)
                    MsgBoxResult = MessageBox.Show(text, "ASE", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If MsgBoxResult = DialogResult.Yes Then

                        resize_count = 100
                        bestandgroote = 1000

                        Do Until bestandgroote < 257

                            Dim bestandstream = New FileStream(item, FileMode.Open, FileAccess.Read)

                            Dim bronimg = System.Drawing.Image.FromStream(bestandstream)
                            Dim oldysize = bronimg.Height / 100 * resize_count
                            Dim oldxsize = bronimg.Width / 100 * resize_count
                            Dim newimagex As Integer = oldxsize
                            Dim newimagey As Integer = oldysize
                            Dim tempimg As New Drawing.Bitmap(newimagex, newimagey)
                            Using g As Graphics = Graphics.FromImage(tempimg)
                                g.DrawImage(bronimg, 0, 0, tempimg.Width, tempimg.Height)
                            End Using
                            tempimg.Save(My.Application.Info.DirectoryPath & "\resized_image.jpg", Imaging.ImageFormat.Jpeg)
                            bronimg.Dispose()
                            tempimg.Dispose()

                            ' A filesize of exactly 1024 fails both of the first two tests and
                            ' falls through to the 30-point step.
                            If filesize < 1024 Then
                                resize_count = resize_count - 10
                            ElseIf filesize > 1024 And filesize < 2048 Then
                                resize_count = resize_count - 20
                            ElseIf filesize < 4096 Then
                                resize_count = resize_count - 30
                            ElseIf filesize >= 4096 Then
                                resize_count = resize_count - 40
                            End If
                            If resize_count < 1 Then resize_count = 1
                            bestandgroote = GetFileSize(My.Application.Info.DirectoryPath & "\resized_image.jpg")
                            ' The source stream stays open through the pass because bronimg is
                            ' decoded from it.
                            bestandstream.Dispose()

                        Loop
                        Dim registerkey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\Background", True)
                        registerkey.SetValue("OEMBackground", 0, RegistryValueKind.DWord)
                        registerkey.Close()
                        registerkey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\Background", True)
                        registerkey.SetValue("OEMBackground", 1, RegistryValueKind.DWord)
                        registerkey.Close()
                        File.Copy(My.Application.Info.DirectoryPath & "\resized_image.jpg", Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine).ToString & "\system32\oobe\info\backgrounds\backgroundDefault.jpg", True)

                        Dim bestandstreams = New FileStream(My.Application.Info.DirectoryPath & "\resized_image.jpg", FileMode.Open, FileAccess.Read)
                        Dim geheugen As New MemoryStream
                        bestandstreams.CopyTo(geheugen)
                        Panel2.BackgroundImage = System.Drawing.Image.FromStream(geheugen)
                        bestandstreams.Dispose()
                        File.Delete(My.Application.Info.DirectoryPath & "\resized_image.jpg")
                        MessageBox.Show(lang.get_lang_line(My.Settings.Taal, 29), lang.get_lang_line(My.Settings.Taal, 25), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        If File.Exists(My.Application.Info.DirectoryPath & "\resized_image.jpg") Then File.Delete(My.Application.Info.DirectoryPath & "\resized_image.jpg")
                    End If
                Else
                    ' As in the toolbar handler, the final OEMBackground value is 1 and the
                    ' dropped file is copied over backgroundDefault.jpg without being re-encoded.
                    Dim registerkey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\Background", True)
                    registerkey.SetValue("OEMBackground", 0, RegistryValueKind.DWord)
                    registerkey.Close()
                    registerkey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\Background", True)
                    registerkey.SetValue("OEMBackground", 1, RegistryValueKind.DWord)
                    registerkey.Close()

                    File.Copy(item, Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine).ToString & "\system32\oobe\info\backgrounds\backgroundDefault.jpg", True)


                    ' Image.FromFile keeps the dropped file open while Panel2 shows it.
                    Panel2.BackgroundImage = System.Drawing.Image.FromFile(item)
                    MessageBox.Show(lang.get_lang_line(My.Settings.Taal, 29), lang.get_lang_line(My.Settings.Taal, 25), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If


    End Sub

#End Region

End Class
End Namespace
