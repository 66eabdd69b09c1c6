''' <summary>
''' Form whose only shown behavior is closing itself when ButtonChiudi is clicked.
''' </summary>
Public Class FormInformazioniMieLargo

    Private Sub ButtonChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonChiudi.Click
        Me.Close()
    End Sub
End Class
