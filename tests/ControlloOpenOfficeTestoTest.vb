Imports OpenOffice

''' <summary>
''' xUnit makes a new instance for each test, so each test gets its own temporary folder from the
''' constructor and loses it again in Dispose. The documents themselves stay in the shared
''' Desktop.Componenti list.
''' </summary>
Public Class ControlloOpenOfficeTestoTest
    Implements IDisposable
    Private ReadOnly Testo As New ControlloOpenOfficeTesto
    ''' <summary>
    ''' The trailing slash is needed because File and the expected PDF names join Cartella and the
    ''' file name by plain concatenation.
    ''' </summary>
    Private ReadOnly Cartella As String = IO.Path.Combine(IO.Path.GetTempPath(), "testo " & Guid.NewGuid().ToString()) & "/"
    ''' <summary>
    ''' Day, month and year are written without leading zeros, as in the expected file names. The
    ''' date line in the document shows the same parts joined by slashes.
    ''' </summary>
    Private ReadOnly Data As String = Today.Day & "_" & Today.Month & "_" & Today.Year

    Public Sub New()
        IO.Directory.CreateDirectory(Cartella)
        Testo.ControllaPresenzaOpenOffice()
        Assert.True(Testo.OpenOfficePresente)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(Cartella, True)
    End Sub

    Private Function NuovoDocumento() As TextDocument
        Testo.CreaNuovoDocumento()
        Testo.InserisciData()
        ' The document that CreaNuovoDocumento just loaded is the last one the stub desktop kept.
        Return Desktop.Componenti.Last()
    End Function

    Private Function File(ByVal Nome As String, ByVal Contenuto As String) As String
        IO.File.WriteAllText(Cartella & Nome, Contenuto)
        Return Cartella & Nome
    End Function

    Private Shared Function Attributo(ByVal Dove As Text, ByVal Parola As String, ByVal Nome As String) As Object
        ' Reads the attribute from the word's first character. String drops the object characters,
        ' so its index matches Caratteri only while no table or picture comes before the word.
        Return Dove.Caratteri(Dove.String.IndexOf(Parola)).Attributi(Nome)
    End Function

    Private Shared Function Colori(ByVal Cella As Text) As Object()
        ' Characters with no colour give Nothing, which is how uncoloured spaces appear in the
        ' expected arrays.
        Return Cella.Caratteri.Select(Function(Car) If(Car.Attributi.ContainsKey("CharColor"), Car.Attributi("CharColor"), Nothing)).ToArray()
    End Function

    <Fact>
    Public Sub UnNuovoDocumentoScritto()
        Dim Documento = NuovoDocumento()
        Testo.InserisciTitolo("Titolo")
        Testo.InserisciTitoletto("Titoletto")
        Testo.ScriviTesto("Normale")
        Testo.ScriviTestoGrassetto("Grassetto")
        Testo.InserisciLinea()
        ' The expected text fixes what each call writes at the end of its line: CR LF after the
        ' date, the title and the subtitle, CR alone after plain and bold text, and a single LF
        ' for the line.
        Assert.Equal(Data.Replace("_", "/") & vbCrLf & "Titolo" & vbCrLf & "Titoletto" & vbCrLf & "Normale" & vbCr & "Grassetto" & vbCr & vbLf, Documento.Text.String)
        ' Attributes are read from each word's first character, so they show what was in force
        ' when the word was written.
        Assert.Equal({12303291, 15, 150, True, 3}, {"CharColor", "CharHeight", "CharWeight", "CharShadowed", "ParaAdjust"}.Select(Function(Nome) Attributo(Documento.Text, "Titolo", Nome)))
        Assert.Equal({13, 150, False}, {"CharHeight", "CharWeight", "CharShadowed"}.Select(Function(Nome) Attributo(Documento.Text, "Titoletto", Nome)))
        Assert.Equal(100, Attributo(Documento.Text, "Normale", "CharWeight"))
        Assert.Equal(150, Attributo(Documento.Text, "Grassetto", "CharWeight"))
    End Sub

    <Fact>
    Public Sub UnaTabellaRiempita()
        Dim Documento = NuovoDocumento()
        Testo.InserisciTabella(3, 2)
        Testo.InserisciTitoloNellaCella(1, 1, "Nome")
        Testo.InserisciTestoNellaCella(1, 2, "Anna")
        Testo.InserisciTestoCentratoNellaCella(2, 2, "dieci")
        Testo.InserisciTestoColoratoNellaCella(3, 2, "blu", CStr(RGB(0, 0, 255)))
        Testo.InserisciTestoColoratoNellaCella(3, 2, "!", CStr(RGB(0, 128, 255)))
        Testo.InserisciTestoColoratoNellaCella(2, 1, "rosso", CStr(RGB(255, 0, 0)))
        Testo.ColoraSfondoTabella()

        Dim Tabella As TextTable = Documento.Text.Contenuti.Single()
        ' InserisciTabella(3, 2) gives 2 rows and 3 columns. The cell calls take column and then
        ' row, so (3, 2) is C2 and (2, 1) is B1.
        Assert.Equal({2, 3}, {Tabella.Righe, Tabella.Colonne})
        Assert.Equal({"Nome", "Anna", "dieci", "blu!"}, {"A1", "A2", "B2", "C2"}.Select(Function(Nome) Tabella.getCellByName(Nome).String))
        Assert.Equal({12303291, 150, 3}, {"CharColor", "CharWeight", "ParaAdjust"}.Select(Function(Nome) Attributo(Tabella.getCellByName("A1"), "Nome", Nome)))
        Assert.Equal({0, 2}, {"CharColor", "ParaAdjust"}.Select(Function(Nome) Attributo(Tabella.getCellByName("A2"), "Anna", Nome)))
        Assert.Equal(3, Attributo(Tabella.getCellByName("B2"), "dieci", "ParaAdjust"))
        ' Worked: RGB(0,128,255) is &HFF8000 as a VB value but is expected as &H0080FF, with the
        ' red and blue bytes swapped. The second write into C2 also recolours the earlier "blu",
        ' so all four characters carry it.
        Assert.Equal(Enumerable.Repeat(Of Object)(CLng(&H0080FF), 4), Colori(Tabella.getCellByName("C2")))
        ' RGB(255,0,0) is 255 as a VB value, but it lands as &HFF0000 on each of the five
        ' characters.
        Assert.Equal(Enumerable.Repeat(Of Object)(CLng(&HFF0000), 5), Colori(Tabella.getCellByName("B1")))
        Assert.Equal({False, 13421823}, {Tabella.Proprieta("BackTransparent"), Tabella.Proprieta("BackColor")})
    End Sub

    <Fact>
    Public Sub NumeriColoratiCifraPerCifra()
        Dim Documento = NuovoDocumento()
        Testo.InserisciTabella(3, 1)
        ' The spaces around the number are dropped, and each of the four digits gets its own
        ' colour.
        Testo.ScriviNumeroColoratoInTabella(1, 1, " 1234 ")
        Testo.ScriviNumeroDuePeriodiInTabella(2, 1, "tre mila", "tre", "mila")
        Testo.ScriviNumeroQuattroCifreInTabella(3, 1, "mille duecentotrentaquattro", "mille", "duecento", "trenta", "quattro")

        Dim Tabella As TextTable = Documento.Text.Contenuti.Single()
        Dim Cifre = Tabella.getCellByName("A1")
        Assert.Equal("1234", Cifre.String)
        Assert.Equal({16776960, 3394560, 16711680, 197580}, Colori(Cifre))
        Assert.All(Cifre.Caratteri, Sub(Car) Assert.Equal({3, 11}, {Car.Attributi("ParaAdjust"), Car.Attributi("CharHeight")}))
        Dim Periodi = Tabella.getCellByName("B1")
        ' Worked: "tre mila" gives three characters in one colour, an uncoloured space, then four
        ' characters in another colour.
        Assert.Equal({16753920, 16753920, 16753920, Nothing, 255, 255, 255, 255}, Colori(Periodi))
        Dim Parole = Tabella.getCellByName("C1")
        ' Four words get four colours: 5 characters, an uncoloured space, then 8, 6 and 7
        ' characters run together, matching mille, duecento, trenta and quattro.
        Assert.Equal(Enumerable.Repeat(Of Object)(16776960, 5).Concat({Nothing}).Concat(Enumerable.Repeat(Of Object)(3394560, 8)).Concat(Enumerable.Repeat(Of Object)(16711680, 6)).Concat(Enumerable.Repeat(Of Object)(197580, 7)), Colori(Parole))
    End Sub

    <Fact>
    Public Sub UnDocumentoDaUnModelloSalvatoInPdf()
        Dim Modello = File("modello.odt", "Gentile NOME, ecco il report di NOME.")
        Testo.CreaTemporaneoSuModello(Modello)
        Dim Documento = Desktop.Componenti.Last()
        ' Only the loaded copy is changed; the next assertion shows that the template file on disk
        ' keeps its placeholders.
        Testo.Rimpiazza("NOME", "Anna")
        Assert.Equal("Gentile Anna, ecco il report di Anna.", Documento.Text.String)
        Assert.Equal("Gentile NOME, ecco il report di NOME.", IO.File.ReadAllText(Modello))

        ' SalvPDF asks for a name in a modal dialog. RispondiAlDialogo answers it with Bruno and
        ' returns the dialog's title.
        Assert.Equal("Stampa report esercizio", RispondiAlDialogo(Sub() Testo.SalvPDF(Cartella), "Bruno"))
        ' The file name is made of the folder, the answered name, the date and a counter that
        ' starts at 1.
        Assert.Equal(Cartella & "Bruno-" & Data & "-1.pdf", Testo.NomeFileSalvato)
        ' The stub saves plain text, so the file shows that the answered name was put in as a
        ' first line above the body.
        Assert.Equal("Bruno" & vbCrLf & "Gentile Anna, ecco il report di Anna.", IO.File.ReadAllText(Testo.NomeFileSalvato))
        Testo.ChiudiDocumento()
        Assert.True(Documento.Closed)
    End Sub

    <Fact>
    Public Sub UnDocumentoApertoConUnAltroDentroEUnoNascosto()
        Testo.ApriDocumento(File("lettera.txt", "Caro Mario,"))
        Dim Documento = Desktop.Componenti.Last()
        Testo.InserisciDocumento(File("saluti.txt", "Ciao! "))
        ' InserisciDocumento writes at the view cursor, which stands at the start of the opened
        ' text, so the inserted file comes first.
        Assert.Equal("Ciao! Caro Mario,", Documento.Text.String)
        Assert.False(Documento.Hidden)

        Testo.CreaDocumentoNascosto()
        Assert.IsType(Of TextDocument)(Desktop.Componenti.Last())
        Assert.True(Desktop.Componenti.Last().Hidden)
    End Sub

    <Fact>
    Public Sub ImmaginiNelTestoENellaTabellaEImmaginiMancantiSaltate()
        Dim Immagine = Cartella & "foto.png"
        Using Foto As New Bitmap(4, 3)
            Foto.Save(Immagine, Imaging.ImageFormat.Png)
        End Using
        Dim Documento = NuovoDocumento()
        Testo.InserisciImmagine(Immagine, 2000, 1500)
        ' A missing picture is skipped without an error; the count of two contents below (the
        ' picture and the table) confirms nothing was added.
        Testo.InserisciImmagine(Cartella & "manca.png", 10, 10)
        Testo.InserisciTabella(1, 1)
        Testo.InserisciImmagineTabella(1, 1, Immagine, 500, 400)
        Testo.InserisciImmagineTabella(1, 1, Cartella & "manca.png", 10, 10)

        Dim Figura As GraphicObject = Documento.Text.Contenuti.First()
        Assert.Equal({2000, 1500, 1}, {Figura.Width, Figura.Height, Figura.AnchorType})
        Assert.Equal(New Size(4, 3), Figura.Graphic.Size)
        Dim Tabella As TextTable = Documento.Text.Contenuti.Last()
        Dim NellaCella As GraphicObject = Tabella.getCellByName("A1").Contenuti.Single()
        Assert.Equal({500, 400}, {NellaCella.Width, NellaCella.Height})
        Assert.Equal(2, Documento.Text.Contenuti.Count())
    End Sub

    <Fact>
    Public Sub IlPdfPrendeIlPrimoNumeroLibero()
        Testo.CreaTemporaneoSuModello(File("modello.odt", "Report"))
        ' This file takes counter 1 for an empty name, so the empty answers below get 2 and then
        ' 3. A name made of one space still finds its own counter 1 free.
        File("-" & Data & "-1.pdf", "")
        RispondiAlDialogo(Sub() Testo.SalvPDF(Cartella), " ")
        Assert.Equal(Cartella & " -" & Data & "-1.pdf", Testo.NomeFileSalvato)
        ' The blank answer puts no name line into the saved text, which holds only the template's
        ' body.
        Assert.Equal("Report", IO.File.ReadAllText(Testo.NomeFileSalvato))
        RispondiAlDialogo(Sub() Testo.SalvPDF(Cartella), "")
        Assert.Equal(Cartella & "-" & Data & "-2.pdf", Testo.NomeFileSalvato)
        RispondiAlDialogo(Sub() Testo.SalvPDF(Cartella), "")
        Assert.Equal(Cartella & "-" & Data & "-3.pdf", Testo.NomeFileSalvato)
    End Sub

    <Fact>
    Public Sub RimpiazzaConNothingTogliEContaLeSostituzioni()
        Testo.CreaTemporaneoSuModello(File("modello.odt", "a-b-c"))
        Dim Documento = Desktop.Componenti.Last()
        Dim Uscita As New IO.StringWriter
        Dim Ascolto As New TextWriterTraceListener(Uscita)
        Trace.Listeners.Add(Ascolto)
        Try
            ' Nothing as the replacement removes each match. Rimpiazza reports the count, 2 for
            ' "a-b-c", through Trace. The test's listener is removed in Finally, so later output
            ' does not reach it.
            Testo.Rimpiazza("-", Nothing)
        Finally
            Trace.Listeners.Remove(Ascolto)
        End Try
        Assert.Equal("abc", Documento.Text.String)
        Assert.Equal("2", Uscita.ToString().Trim())
    End Sub
End Class
