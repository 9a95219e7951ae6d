Imports Microsoft.Win32

Namespace Windows_7_Account_screen_editor
Public Class schadow
    ' ButtonSet is the logon screen's text shadow and button style; its value is the index of the
    ' item in ComboBox1.
    Dim sleutel As String = "Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI"

    Private Sub schadow_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Visible Then
            Dim registerkey = Registry.LocalMachine.OpenSubKey(sleutel)
            ComboBox1.SelectedIndex = registerkey.GetValue("ButtonSet", 0)
            registerkey.Close()
        End If
    End Sub

    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        Dim registerkey = Registry.LocalMachine.OpenSubKey(sleutel, True)
        registerkey.SetValue("ButtonSet", ComboBox1.SelectedIndex, RegistryValueKind.DWord)
        registerkey.Close()
    End Sub

    ' Init.set_language fills the items of this instance, so closing only hides it.
    Private Sub schadow_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub
End Class
End Namespace
