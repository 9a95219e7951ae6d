' What the tests share: the registry and language file of a Windows 7 machine, and answers to the
' message boxes and dialogs that the program shows.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test starts on the prepared machine and ends with new default forms.
Public MustInherit Class HostTest
    Implements IDisposable

    Sub New()
        Prepare()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class

Friend Module Host
    Friend Const Background As String = "Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\Background"
    Private prepared As Boolean

    ' HKLM and windir lie in a folder of the tests; the program folder holds ASELF.lang as eerste
    ' writes it.
    Sub Prepare(Optional language As String = "English")
        If Not prepared Then
            System.Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Folder)
            System.Environment.SetEnvironmentVariable("windir", Folder)
            prepared = True
        End If
        Using key = Registry.LocalMachine.CreateSubKey(Background)
            key.SetValue("OEMBackground", 0, RegistryValueKind.DWord)
        End Using
        Edition = "Windows 7 Ultimate"
        File.WriteAllText(LanguageFile, Global.My.Resources.ASEL)
        Global.My.MySettings.Default.Taal = language
    End Sub

    ' The edition's name, which Windows 7's My.Computer.Info.OSFullName reads.
    WriteOnly Property Edition As String
        Set(value As String)
            Using key = Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                key.SetValue("ProductName", value)
            End Using
        End Set
    End Property

    ' The tests' own folder: the registry and the pictures they choose.
    Friend ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "App.Tests." & Process.GetCurrentProcess().Id)).FullName

    ' The logon screen's custom background under windir.
    Friend ReadOnly BackgroundFile As String = Path.Combine(Folder, "system32", "oobe", "info", "backgrounds", "backgroundDefault.jpg")

    Function LanguageFile() As String
        Return Path.Combine(Global.My.MyProject.Application.Info.DirectoryPath, "ASELF.lang")
    End Function

    Function OEMBackground() As Integer
        Using key = Registry.LocalMachine.OpenSubKey(Background)
            Return key.GetValue("OEMBackground")
        End Using
    End Function

    ' Runs the action and answers each modal window it opens: a file dialog with Open, a message
    ' box with the answer. Returns their captions. Mono's file dialog deadlocks when it is closed
    ' while it makes the thumbnails of the folder it has listed, so Open waits a tick after the list.
    Function Answering(action As Action, Optional answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim captions As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim listed As New HashSet(Of Form)
        Using timer As New Timer With {.Interval = 500}
            AddHandler timer.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                           If seen.Add(f) Then captions.Add(f.Text) : Continue For
                                           Dim open = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Open")
                                           If open Is Nothing Then
                                               f.DialogResult = answer
                                           ElseIf listed.Contains(f) Then
                                               open.PerformClick()
                                           ElseIf f.Controls.OfType(Of ListView)().Any(Function(l) l.Items.Count > 0) Then
                                               listed.Add(f)
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return captions
    End Function

    ' Raises an event of a control the way the window system does, through its protected On method.
    Sub Raise(control As Control, name As String, e As EventArgs)
        Try
            control.GetType().GetMethod("On" & name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, {e})
        Catch ex As Reflection.TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    ' Disposes the default instances, so the next test starts with new forms.
    Sub CloseAll()
        With Global.My.MyProject.Forms
            .eerste = Nothing
            .Form1 = Nothing
            .Over = Nothing
            .schadow = Nothing
        End With
    End Sub
End Module
