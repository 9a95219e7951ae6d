' Lets the user choose an interface language and then opens Form1. On load, the language file is
' written from an embedded resource if it is missing, and the combo box is filled through the Init
' instance. When Label2 reads "normal", anything other than Windows 7 is refused, and a saved
' language skips the choice entirely. Otherwise Button1 applies and saves the chosen language.
Namespace Windows_7_Account_screen_editor
Public Class eerste
    Dim lang As New Init

    Private Function IsAdmin() As Boolean
        Return My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator)
    End Function

    Private Sub startup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The file beside the executable is created only when absent; both branches then refill
        ' the list the same way.
        If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & "\ASELF.lang") Then
            IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\ASELF.lang", My.Resources.ASEL)
            ComboBox1.Items.Clear()
            lang.get_languages()
        Else
            ComboBox1.Items.Clear()
            lang.get_languages()
        End If
        If Label2.Text = "normal" Then
            Dim stringname As String = My.Computer.Info.OSFullName
            If Not stringname.Contains("Windows 7") Then
                MessageBox.Show("Only Windows 7 is supported." & Chr(13) & Chr(10) & "Alleen Windows 7 word ondersteund.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
            If Not My.Settings.Taal = "" Then
                lang.set_language(My.Settings.Taal)
                ' Form1 is shown at zero opacity with beginanim enabled; Button1_click opens it
                ' the same way.
                Form1.Opacity = 0.0
                Form1.Show()
                Form1.BringToFront()
                Form1.beginanim.Enabled = True
                Me.Close()
            End If
        End If
        ComboBox1.Text = My.Settings.Taal
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Only the two listed names change the button caption.
        If Not ComboBox1.Text = "" Then
            Button1.Enabled = True
        End If
        If ComboBox1.Text = "Dutch (Nederlands)" Then
            Button1.Text = "Doorgaan"
        ElseIf ComboBox1.Text = "English" Then
            Button1.Text = "Continue"
        End If

    End Sub

    Private Sub Button1_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Saving Taal makes the next "normal" start skip this form.
        lang.set_language(ComboBox1.Text)
        My.Settings.Taal = ComboBox1.Text
        My.Settings.Save()
        ' When Label2 reads "Leeg", this form closes without opening Form1.
        If Not Label2.Text = "Leeg" Then
            Form1.Opacity = 0.0
            Form1.Show()
            Form1.BringToFront()
            Form1.beginanim.Enabled = True
        End If
        Me.Close()
    End Sub
End Class
End Namespace
