''' <summary>
''' Runs the same scenarios on the horizontal and the vertical answer panel. Esatto and Errato
''' increase their counters, rewrite each label as its prefix text plus the count, and show ImgSi or
''' ImgNo for the latest answer. NessunaFaccia hides both faces, Azzera clears counts and faces, and
''' ImpostaImmagini given missing files keeps the current images.
''' </summary>
Public Class EsattiErratiTest
    ''' <summary>
    ''' Returned as Object so that the loops reach both panel types through late binding.
    ''' </summary>
    Private Shared Function Pannelli() As Object()
        Return New Object() {New EsattiErratiOrizzontale, New EsattiErratiVerticale}
    End Function

    <Fact>
    Public Sub IPannelliContanoLeRisposte()
        For Each Pannello In Pannelli()
            Pannello.StringaEsatti = "Giuste"
            Pannello.StringaErrati = "Sbagliate"
            Pannello.Esatto()
            Pannello.Esatto()
            Pannello.Errato()
            Assert.Equal(2, Pannello.QuantiEsatti)
            Assert.Equal(1, Pannello.QuantiErrati)
            Assert.Equal("Giuste 2", Pannello.EtichettaEsatti.Text)
            Assert.Equal("Sbagliate 1", Pannello.EtichettaErrati.Text)
            ' The last answer was wrong, so ImgNo shows and ImgSi hides, and one more Esatto swaps
            ' them back.
            Assert.False(Pannello.ImgSi.Visible)
            Assert.True(Pannello.ImgNo.Visible)
            Pannello.Esatto()
            Assert.True(Pannello.ImgSi.Visible)
            Assert.False(Pannello.ImgNo.Visible)
        Next
    End Sub

    <Fact>
    Public Sub InizioAzzeramentoNessunaFacciaEImmaginiMancanti()
        For Each Pannello In Pannelli()
            Assert.Equal("Esatti 0", Pannello.EtichettaEsatti.Text)
            Assert.Equal("Errati 0", Pannello.EtichettaErrati.Text)
            Assert.True(Pannello.ImgSi.Visible)
            Assert.False(Pannello.ImgNo.Visible)

            Pannello.Errato()
            Pannello.NessunaFaccia()
            ' NessunaFaccia only hides the faces, so the error count stays 1.
            Assert.Equal(1, Pannello.QuantiErrati)
            Assert.False(Pannello.ImgSi.Visible Or Pannello.ImgNo.Visible)

            Pannello.Esatto()
            Pannello.Azzera()
            Assert.Equal(0, Pannello.QuantiEsatti + Pannello.QuantiErrati)
            Assert.Equal("Esatti 0", Pannello.EtichettaEsatti.Text)
            Assert.Equal("Errati 0", Pannello.EtichettaErrati.Text)
            Assert.False(Pannello.ImgSi.Visible Or Pannello.ImgNo.Visible)

            Dim Si = Pannello.ImgSi.Image, No = Pannello.ImgNo.Image
            Pannello.ImpostaImmagini("manca-si.png", "manca-no.png")
            Assert.Same(Si, Pannello.ImgSi.Image)
            Assert.Same(No, Pannello.ImgNo.Image)
        Next
    End Sub
End Class
