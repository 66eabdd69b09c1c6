Imports OpenOffice

''' <summary>
''' xUnit makes a new instance, and so a new ControlloOpenOfficeCalcolo, for each test.
''' Desktop.Componenti is shared across tests, so each test finds the document it created as the
''' last item.
''' </summary>
Public Class ControlloOpenOfficeCalcoloTest
    Private ReadOnly Calcolo As New ControlloOpenOfficeCalcolo

    ''' <summary>
    ''' Returns the first sheet of the document that NuovoFoglioCalcolo just loaded. Detection must
    ''' run first and succeed, or NuovoFoglioCalcolo has no suite to talk to.
    ''' </summary>
    Private Function NuovoFoglio() As Sheet
        Calcolo.ControllaPresenzaOpenOffice()
        Assert.True(Calcolo.OpenOfficePresente)
        Calcolo.NuovoFoglioCalcolo()
        Return Desktop.Componenti.Last().getSheets().getByIndex(0)
    End Function

    <Fact>
    Public Sub UnNuovoFoglioScrittoEFormattato()
        Dim Foglio = NuovoFoglio()
        Calcolo.CellaIntestazione(0, 0, "Intestazione")
        Calcolo.ScriviCellaSinistra(0, 1, "Sinistra")
        Calcolo.ScriviTitoletto(1, 1, "Titoletto")
        Calcolo.ScriviCarattereGrande(2, 1, "Grande")
        Calcolo.ColoraCella(0, 2)
        Calcolo.CellaGrigia(1, 2)
        Calcolo.UnisciCelle(0, 3, 2, 3)
        Calcolo.Riquadra(0, 4, 1, 5)
        Calcolo.ImpostaLarghezzaColonna(1, 3000)
        Calcolo.ImpostaAltezzaRiga(2, 800)

        Assert.Equal("Intestazione", Calcolo.StringaContenutoCella(0, 0))
        Assert.Equal("Grande", Calcolo.StringaContenutoCella(2, 1))
        Dim Intestazione = Foglio.getCellByPosition(0, 0)
        ' The header cell's font, colour, height, weight and both justifications are checked as
        ' raw values on the stub cell's fields.
        Assert.Equal({"Verdana", 12303291, 13.0F, 150.0F, 2, 2}, {Intestazione.CharFontName, Intestazione.CharColor, Intestazione.CharHeight, Intestazione.CharWeight, Intestazione.HoriJustify, Intestazione.VertJustify})
        Assert.Equal(0, Foglio.getCellByPosition(0, 1).HoriJustify)
        Assert.Equal(11, Foglio.getCellByPosition(1, 1).CharHeight)
        ' ScriviCarattereGrande formats through a text cursor, not through the cell's fields, so
        ' the font and height are found on each character's attributes.
        Assert.All(Foglio.getCellByPosition(2, 1).Caratteri, Sub(Car) Assert.Equal({"Verdana", 14}, {Car.Attributi("CharFontName"), Car.Attributi("CharHeight")}))
        Assert.Equal(65280, Foglio.getCellByPosition(0, 2).CellBackColor)
        Assert.Equal(15724527, Foglio.getCellByPosition(1, 2).CellBackColor)
        Dim Unione = Assert.Single(Foglio.Unioni)
        Assert.Equal({0, 3, 2, 3}, {Unione.Colonna1, Unione.Riga1, Unione.Colonna2, Unione.Riga2})
        ' UnisciCelle also sets justification on the merged range, and the stub spreads it to
        ' every cell in the range, so the middle cell (1,3) carries it.
        Assert.Equal(2, Foglio.getCellByPosition(1, 3).HoriJustify)
        ' Riquadra covers columns 0 to 1 and rows 4 to 5. The box's right edge is checked as the
        ' left border of column 2, the cell beside it, and inner cell (1,5) must have no left
        ' border.
        For Each Bordo In {("TopBorder", 0, 4), ("TopBorder", 1, 4), ("LeftBorder", 0, 5), ("LeftBorder", 2, 5), ("BottomBorder", 1, 5)}
            ' The range's SetPropertyValue stores the BorderLine object in each cell's property
            ' bag, and each side is read back from there. Every side is expected with width 1 and
            ' colour 0.
            Dim Linea As BorderLine = Foglio.getCellByPosition(Bordo.Item2, Bordo.Item3).Proprieta(Bordo.Item1)
            Assert.Equal({1, 0}, {Linea.OuterLineWidth, Linea.Color})
        Next
        Assert.False(Foglio.getCellByPosition(1, 5).Proprieta.ContainsKey("LeftBorder"))
        Assert.Equal(3000, Foglio.getColumns().getByIndex(1).Width)
        Assert.Equal(800, Foglio.GetRows().getByIndex(2).Height)

        Dim Documento = Desktop.Componenti.Last()
        Calcolo.ChiudiDocumento()
        Assert.True(Documento.Closed)
    End Sub

    <Fact>
    Public Sub UnFoglioEsistenteSiApreESiRilegge()
        ' The .csv extension makes the stub desktop parse the file as tab-separated rows. The
        ' space in the name checks that the %20 in the URL is turned back into a space.
        Dim Percorso = IO.Path.Combine(IO.Path.GetTempPath(), "foglio di prova.csv")
        IO.File.WriteAllText(Percorso, "a1" & vbTab & "b1" & vbLf & "a2" & vbTab & "b2")
        Calcolo.ControllaPresenzaOpenOffice()
        Calcolo.ApriFoglioCalcolo(Percorso)
        Assert.Equal("b2", Calcolo.StringaContenutoCella(1, 1))
        ' A cell that was never written reads as an empty string.
        Assert.Equal("", Calcolo.StringaContenutoCella(2, 1))
        ' A missing file fails inside the stub's ReadAllText, and ApriFoglioCalcolo is expected to
        ' let that IOException through to the caller.
        Assert.ThrowsAny(Of IO.IOException)(Sub() Calcolo.ApriFoglioCalcolo(Percorso & ".manca.csv"))
    End Sub

    <Fact>
    Public Sub StampaGrigliaRiportaTitoloIntestazioniDatiELarghezze()
        Dim Griglia As New DataGridView
        Griglia.Columns.Add("Nome", "Nome")
        Griglia.Columns.Add("Nascosta", "Nascosta")
        Griglia.Columns.Add("Voto", "Voto")
        Griglia.Columns(0).Width = 100
        Griglia.Columns(1).Visible = False
        Griglia.Columns(2).Width = 300
        For Each Riga In {"Anna", "Bruno", "Carla"}
            Griglia.Rows.Add(Riga, "x", Riga.Length)
        Next
        Dim Foglio = NuovoFoglio()
        ' The third argument False keeps the page portrait, as the IsLandscape check below shows;
        ' ModuloStampaGrigliaImmagini passes True to get landscape.
        Calcolo.StampaGriglia(Griglia, "Classe", False)

        Dim Unione = Assert.Single(Foglio.Unioni)
        ' The title is merged across row 0 over all three grid columns, the hidden one included.
        ' Headers go in row 2 and data starts in row 3, so row 1 stays empty.
        Assert.Equal({0, 0, 2, 0}, {Unione.Colonna1, Unione.Riga1, Unione.Colonna2, Unione.Riga2})
        Assert.Equal("Classe", Calcolo.StringaContenutoCella(0, 0))
        Assert.Equal({"Nome", "Nascosta", "Voto"}, {0, 1, 2}.Select(Function(Colonna) Calcolo.StringaContenutoCella(Colonna, 2)))
        ' The hidden column gets its header but not its values. Numbers arrive as text, so Anna's
        ' name length is written as "4".
        Assert.Equal({"Anna", "", "4", "Bruno", "", "5", "Carla", "", "5"}, {3, 4, 5}.SelectMany(Function(Riga) {0, 1, 2}.Select(Function(Colonna) Calcolo.StringaContenutoCella(Colonna, Riga))))
        Assert.False(Foglio.getColumns().getByIndex(1).IsVisible)
        ' Worked: a grid width of 100 becomes 4875 and 300 becomes 14625, which is 48.75 per unit.
        ' The hidden column's width is not checked.
        Assert.Equal({4875, 14625}, {Foglio.getColumns().getByIndex(0).Width, Foglio.getColumns().getByIndex(2).Width})
        ' Only the second data row (row 4) gets the grey; rows 3 and 5 keep the stub's default of
        ' -1.
        Assert.Equal({-1, 15724527, -1}, {3, 4, 5}.Select(Function(Riga) Foglio.getCellByPosition(0, Riga).CellBackColor))
        Dim Pagina As PageStyle = Desktop.Componenti.Last().StyleFamilies.getByName("PageStyles").getByName("Default")
        ' The page is 21000 by 29700 with a left margin of 700, in the API's hundredths of a
        ' millimetre.
        Assert.Equal({False, 21000, 29700, 700}, {Pagina.IsLandscape, Pagina.Width, Pagina.Height, Pagina.LeftMargin})
    End Sub

    <Fact>
    Public Sub LaListaImmaginiSiEsportaInUnNuovoFoglio()
        Dim Lista As New FormListaImmagini
        Lista.DataGridViewLista.Rows.Add("1", "mare.png", "1024 x 768")
        Lista.DataGridViewLista.Rows.Add("2", "lago.png", "640 x 480")
        Lista.Show()
        Try
            ' The export is reached through the form's own button, which is searched for by name
            ' through nested controls. Close runs in Finally, so a failing export does not leave
            ' the window open.
            DirectCast(Lista.Controls.Find("ButtonEsportaLista", True).Single(), Button).PerformClick()
        Finally
            Lista.Close()
        End Try
        Dim Documento = Desktop.Componenti.Last()
        Dim Foglio As Sheet = Documento.getSheets().getByIndex(0)
        Assert.Equal("Elenco immagini", Foglio.getCellByPosition(0, 0).GetString())
        Assert.Equal({"2", "lago.png", "640 x 480"}, {0, 1, 2}.Select(Function(Colonna) Foglio.getCellByPosition(Colonna, 4).GetString()))
        Assert.True(Documento.StyleFamilies.getByName("PageStyles").getByName("Default").IsLandscape)
        ' The six column widths must add up to 27500, give or take 6, whatever widths the form's
        ' grid has.
        Assert.InRange(Enumerable.Range(0, 6).Sum(Function(Colonna) Foglio.getColumns().getByIndex(Colonna).Width), 27494, 27506)
    End Sub
End Class
