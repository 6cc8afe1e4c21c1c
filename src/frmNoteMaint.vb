''' <summary>
''' A note's text and priority. OK hands them on in Detail and Priority; Cancel leaves Detail "".
''' </summary>
Public Class frmNoteMaint

    Public Detail As String = ""
    Public Priority As Contacts.enumNotePriority = Contacts.enumNotePriority.Normal

    Private Sub frmNoteMaint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cbPriority.Items.AddRange([Enum].GetNames(GetType(Contacts.enumNotePriority)))
        cbPriority.SelectedItem = Priority.ToString
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Detail = tbDetail.Text
        Priority = [Enum].Parse(GetType(Contacts.enumNotePriority), cbPriority.SelectedItem)
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
