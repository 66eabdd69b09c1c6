''' <summary>
''' The library's example: both keypads count their presses on the two panels, confirm and digits
''' as right, the other keys as wrong.
''' </summary>
Public Class FormEsempio
    Inherits Form

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to the two keypads' ClickSulPulsante
    ''' events; the two panels are only called into, so they are plain fields.
    ''' </summary>
    Private WithEvents Frecce As New TastieraFrecce
    Private WithEvents Numeri As New TastieraNumeri
    Private Orizzontale As New EsattiErratiOrizzontale
    Private Verticale As New EsattiErratiVerticale
    Private WithEvents ButtonInformazioni As New Button With {.Text = "Informazioni", .Location = New Point(260, 150), .Width = 150}
    Private WithEvents ButtonLista As New Button With {.Text = "Lista immagini", .Location = New Point(260, 190), .Width = 150}

    Public Shared Sub Main()
        Application.Run(New FormEsempio)
    End Sub

    Public Sub New()
        Text = "Esempio ControlliBririvex"
        ClientSize = New Size(806, 400)
        Frecce.Location = New Point(10, 10)
        Orizzontale.Location = New Point(260, 10)
        Verticale.Location = New Point(540, 10)
        Numeri.Location = New Point(10, 330)
        Controls.AddRange(New Control() {Frecce, Orizzontale, Verticale, Numeri, ButtonInformazioni, ButtonLista})
        ' Sized once they are on the form, after their font scaling, so the keypads lay out their keys.
        Frecce.Width = 240
        Numeri.Size = New Size(786, 58)
    End Sub

    Private Sub Frecce_ClickSulPulsante(ByVal PulsantePremuto As Integer) Handles Frecce.ClickSulPulsante
        ' Only key index 0 of the arrow pad counts as right on the horizontal panel; every other
        ' index counts as wrong.
        If PulsantePremuto = 0 Then Orizzontale.Esatto() Else Orizzontale.Errato()
    End Sub

    Private Sub Numeri_ClickSulPulsante(ByVal PulsantePremuto As Integer) Handles Numeri.ClickSulPulsante
        ' Indices up to 9 count as right on the vertical panel and any higher index as wrong, so
        ' the numeric pad's extra keys must come after the ten digits.
        If PulsantePremuto <= 9 Then Verticale.Esatto() Else Verticale.Errato()
    End Sub

    Private Sub ButtonInformazioni_Click(sender As Object, e As EventArgs) Handles ButtonInformazioni.Click
        Informazioni.InformazioniMie(Color.YellowGreen, "Esempio", "Versione 1.0")
    End Sub

    Private Sub ButtonLista_Click(sender As Object, e As EventArgs) Handles ButtonLista.Click
        ' Each click builds its own list window and fills it with fixed sample rows. Show opens it
        ' modeless, so the example form stays usable while it is open.
        Dim Lista As New FormListaImmagini
        Lista.LabelNomeCartella.Text = "Immagini di prova"
        Lista.DataGridViewLista.Rows.Add("1", "mare.png", "1024 x 768", "215 KB", "JPEG", "2026")
        Lista.DataGridViewLista.Rows.Add("2", "monti.png", "800 x 600", "120 KB", "PNG", "2025")
        Lista.DataGridViewLista.Rows.Add("3", "lago.png", "640 x 480", "98 KB", "PNG", "2024")
        Lista.Show()
    End Sub
End Class
