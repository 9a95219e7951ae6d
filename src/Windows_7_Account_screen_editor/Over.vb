' Fills the about box when it loads, taking its caption from Form1's ToolStripButton5 text and the
' product name and version from the assembly's info, and closes it on Button1.
Namespace Windows_7_Account_screen_editor
Public Class Over
    Private Sub Over_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Form1.ToolStripButton5.Text
        Label1.Text = My.Application.Info.ProductName
        Label2.Text = My.Application.Info.Version.ToString()
    End Sub

    Private Sub Button1_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
End Namespace
