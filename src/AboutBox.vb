Public Class AboutBox

    'Show program title and version on load
    Private Sub AboutBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTitle.Text = My.Application.Info.Title
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    'OK button clicked
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
