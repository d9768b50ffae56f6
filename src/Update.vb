''' <summary>
''' Window that simply closes itself when its OK button is clicked.
''' </summary>
Public Class Update

    'OK button clicked
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
