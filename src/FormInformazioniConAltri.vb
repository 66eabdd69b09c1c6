''' <summary>
''' Shows a form whose only action is to close itself when its close button is clicked.
''' </summary>
Public Class FormInformazioniConAltri

    Private Sub ButtonChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonChiudi.Click
        Me.Close()
    End Sub
End Class
