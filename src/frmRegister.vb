''' <summary>
''' The registration notice shown at every start, before the main window. It grants nothing.
''' </summary>
Public Class frmRegister

    Public Sub New(ByVal appName As String)
        InitializeComponent()
        Me.Text = appName & " registration"
        lbNotice.Text = "This copy of " & appName & " is not registered."
    End Sub

End Class
