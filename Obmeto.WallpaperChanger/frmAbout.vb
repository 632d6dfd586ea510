''' <summary>
''' Shows the application's title and version from its assembly info when loaded, and closes itself
''' when OK is clicked.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        Me.LblTitle.Text = My.Application.Info.Title
        ' ToString prints all four version parts, such as 1.2.0.0.
        Me.LblVersion.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub

End Class
