''' <summary>
''' Shows a form that closes itself when its close button is clicked; its load handler does no work
''' when the form opens.
''' </summary>
Public Class FormInformazioniMie

    Private Sub ButtonChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonChiudi.Click
        Me.Close()
    End Sub


    Private Sub FormInformazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
