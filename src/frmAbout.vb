''' <summary>
''' Shows the application title followed by its version in the title label when the box loads.
''' </summary>
Public Class frmAbout
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString
    End Sub
End Class
