''' <summary>
''' Shows a list of images in DataGridViewLista. The export button passes that grid and the fixed
''' text "Elenco immagini" to ModuloStampaGrigliaImmagini.StampaGriglia, and the close button closes
''' the form.
''' </summary>
Public Class FormListaImmagini
    Private Sub ButtonChiudi_Click(sender As Object, e As EventArgs) Handles ButtonChiudi.Click
        Me.Close()
    End Sub

    Private Sub ButtonEsportaLista_Click(sender As Object, e As EventArgs) Handles ButtonEsportaLista.Click
        Dim NomeCartella As String = ""
        NomeCartella = "Elenco immagini"
        ModuloStampaGrigliaImmagini.StampaGriglia(Me.DataGridViewLista, NomeCartella)
    End Sub

    Private Sub FormListaImmagini_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Makes the export button the same size as the close button once the form first appears.
        Me.ButtonEsportaLista.Size = Me.ButtonChiudi.Size
    End Sub
End Class
