''' <summary>The About box: the program's name and version.</summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        lbAbout.Text = My.Application.Info.Title & vbNewLine & "Version " & My.Application.Info.Version.ToString & vbNewLine & My.Application.Info.Description
    End Sub

End Class
