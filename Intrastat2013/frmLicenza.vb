''' <summary>
''' Form whose only behavior here is closing itself when cmdChiudi is clicked.
''' </summary>
Public Class frmLicenza

    Private Sub cmdChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

End Class
