''' <summary>
''' Drives OpenOffice Writer through its COM automation bridge to build a text document. It finds
''' the office suite, opens a blank, existing or template-based document, and writes formatted
''' strings, tables, digit groups coloured by place and images. It can also replace text and export
''' the result to PDF. All methods share late-bound UNO objects held in fields, so call order
''' matters. ControllaPresenzaOpenOffice runs first to set the service manager, the desktop and the
''' installed flag that many methods check; then a document is created or opened, and
''' CreaTemporaneoSuModello or InserisciData sets the body text and cursor that the write methods
''' use. Cell methods act on the table last made by InserisciTabella.
''' </summary>
Public Class ControlloOpenOfficeTesto
#Region "Proprieta"
    ''' <summary>
    ''' Untyped fields hold late-bound UNO objects kept between calls, so each method works on
    ''' whatever document, text, cursor, table or cell an earlier call left here.
    ''' </summary>
    Dim OggServiceManager
    Dim OggDesktop
    Dim OggDocumento
    Dim OggTesto
    Dim OggSostituzioneTesto
    Dim OggCursoreVisibile
    Dim OggCursoreTesto
    Dim OggTabella
    Dim OggRighe
    Dim OggRiga
    Dim OggCella
    ''' <summary>
    ''' Set only by ControllaPresenzaOpenOffice and cleared by a failed CreaNuovoDocumento; while
    ''' False, many methods return at once without doing anything.
    ''' </summary>
    Private OpenOfficeInstallato As Boolean = False
    ''' <summary>
    ''' Full path of the last PDF written by SalvPDF, empty until the first export.
    ''' </summary>
    Public NomeFileSalvato As String = ""
    ''' <summary>
    ''' Kept between calls so the next SalvPDF prompt shows the previous name as its default.
    ''' </summary>
    Private NomeAlunno As String = ""
#End Region

#Region "Metodi"

#Region "Utilita"
    ''' <summary>
    ''' If the suite is not registered for COM, CreateObject throws, and the catch leaves the flag
    ''' False instead of passing the error on.
    ''' </summary>
    Public Sub ControllaPresenzaOpenOffice()
        Try
            OggServiceManager = CreateObject("com.sun.star.ServiceManager")
            OggDesktop = CreateUnoService("com.sun.star.frame.Desktop")
            OpenOfficeInstallato = True
        Catch ex As Exception
            OpenOfficeInstallato = False
        End Try
    End Sub
    ''' <summary>
    ''' ReDim to -1 gives an empty Object array, which is passed where the UNO calls expect an empty
    ''' sequence of property values.
    ''' </summary>
    Private Function NessunParametro()
        Dim x() As Object
        ReDim x(-1)
        NessunParametro = x
    End Function
    ''' <summary>
    ''' Relies on OggServiceManager having been set, by ControllaPresenzaOpenOffice or another
    ''' creator, before any call.
    ''' </summary>
    Private Function CreateUnoService(ByVal serviceName As String)
        CreateUnoService = OggServiceManager.createInstance(serviceName)
    End Function
    Private Function ConvertToUrl(ByVal strFile As String) As String
        strFile = Replace(strFile, "\", "/")
        strFile = Replace(strFile, ":", "|")
        strFile = Replace(strFile, " ", "%20")
        strFile = "file:///" & strFile
        ConvertToUrl = strFile
    End Function
    ''' <summary>
    ''' Recreates the shared service manager on each call, then asks the COM bridge for an empty
    ''' PropertyValue struct and fills its name and value.
    ''' </summary>
    Private Function MakePropertyValue(ByVal cName, ByVal uValue)
        Dim oStruct

        OggServiceManager = CreateObject("com.sun.star.ServiceManager")
        oStruct = OggServiceManager.Bridge_GetStruct("com.sun.star.beans.PropertyValue")
        oStruct.Name = cName
        oStruct.Value = uValue
        MakePropertyValue = oStruct
    End Function
    ''' <summary>
    ''' The trailing "&amp;" makes Val read the hex text as a Long, e.g. "0080FF" gives 33023; if
    ''' that throws, the text is read again without the suffix.
    ''' </summary>
    Private Function ConvertiEsadecimale(ByVal sHex As String) As Long
        Try
            ConvertiEsadecimale = Val("&H" & sHex & "&")
        Catch
            ConvertiEsadecimale = Val("&H" & sHex)
        End Try
    End Function
    ''' <summary>
    ''' Swaps the first and last byte pairs of the hex text, padded to six digits, e.g. "FF8000"
    ''' gives "0080FF" and "FF" gives "FF0000".
    ''' </summary>
    Private Function ColoreConvertito(ByVal ColoreDaConvertire As Double) As String
        Dim Stringa As String
        ' Padding to six digits before the slices keeps Mid inside the string when the hex text is
        ' shorter.
        Stringa = Hex(ColoreDaConvertire).PadLeft(6, "0"c)
        ColoreConvertito = Mid(Stringa, 5, 2) & Mid(Stringa, 3, 2) & Mid(Stringa, 1, 2)
    End Function

#End Region

#Region "Creazione ed apertura del documento di testo"
    ''' <summary>
    ''' The "private:factory/swriter" URL opens a new empty Writer document in a new frame; OggTesto
    ''' and the cursor are not set here.
    ''' </summary>
    Public Sub CreaNuovoDocumento()
        If Not OpenOfficeInstallato Then Exit Sub
        Try
            OggDocumento = OggDesktop.loadComponentFromURL("private:factory/swriter", "_blank", 0, NessunParametro)
        Catch ex As Exception
            OpenOfficeInstallato = False
        End Try
    End Sub
    Public Sub ApriDocumento(ByVal NomeDocumento As String)
        If Not OpenOfficeInstallato Then Exit Sub
        ' Builds a fresh service manager and desktop instead of reusing the ones from
        ' ControllaPresenzaOpenOffice.
        OggServiceManager = CreateObject("com.sun.star.ServiceManager")
        OggDesktop = OggServiceManager.createInstance("com.sun.star.frame.Desktop")
        NomeDocumento = ConvertToUrl(NomeDocumento)
        OggDocumento = OggDesktop.loadComponentFromURL(NomeDocumento, "_blank", 0, NessunParametro)
    End Sub
    ''' <summary>
    ''' Works on a copy of the template in a "tmp" folder beside the program, so the template file
    ''' itself is never changed. Uses OggDesktop, so ControllaPresenzaOpenOffice must have run
    ''' first.
    ''' </summary>
    Public Sub CreaTemporaneoSuModello(ByVal NomeModello As String)
        If Not IO.Directory.Exists(My.Application.Info.DirectoryPath & "\tmp\") Then
            System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\tmp\")
        End If

        Dim NomeTemporaneo As String = My.Application.Info.DirectoryPath & "\tmp\tmp.odt"
        If IO.File.Exists(NomeTemporaneo) Then
            Try
                IO.File.Delete(NomeTemporaneo)
            Catch ex As Exception
                ' When the old copy cannot be deleted, a name such as "tmp4821.odt" is used
                ' instead, with the number drawn from 1 to 9999.
                Dim Numero As New Random
                Dim Casuale As Integer = Numero.Next(1, 10000)
                NomeTemporaneo = My.Application.Info.DirectoryPath & "\tmp\tmp" & Casuale.ToString.Trim & ".odt"
            End Try
        End If
        My.Computer.FileSystem.CopyFile(NomeModello, NomeTemporaneo)
        NomeTemporaneo = ConvertToUrl(NomeTemporaneo)
        OggDocumento = OggDesktop.loadComponentFromURL(NomeTemporaneo, "_blank", 0, NessunParametro)
        ' Sets the body text and a cursor at its start, which the Inserisci and Scrivi methods
        ' write through.
        OggTesto = OggDocumento.GetText
        OggCursoreTesto = OggTesto.CreateTextCursor
    End Sub
    ''' <summary>
    ''' Loads a new Writer document with the Hidden property so no window appears; it neither checks
    ''' nor sets the installed flag.
    ''' </summary>
    Public Sub CreaDocumentoNascosto()
        Dim ProprietaOp(1) As Object
        ProprietaOp(0) = MakePropertyValue("Hidden", True)
        OggServiceManager = CreateObject("com.sun.star.ServiceManager")
        OggDesktop = CreateUnoService("com.sun.star.frame.Desktop")
        OggDocumento = OggDesktop.loadComponentFromURL("private:factory/swriter", "_blank", 0, ProprietaOp)
    End Sub
#End Region

#Region "Funzioni di Inserimento"
    Public Sub InserisciData()
        If Not OpenOfficeInstallato Then Exit Sub
        ' Day, month and year are joined without zero padding, giving d/m/yyyy followed by a line
        ' break.
        Dim StringaTesto As String = Today.Day & "/" & Today.Month & "/" & Today.Year & vbNewLine

        ' Replaces the shared text and cursor with a fresh cursor at the start of the body, so the
        ' date goes at the top of the document and later writes start from that cursor.
        OggTesto = OggDocumento.Text
        OggCursoreTesto = OggTesto.createTextCursor

        ' Character and paragraph properties set on the cursor apply to the text inserted at it
        ' afterwards.
        OggCursoreTesto.setPropertyValue("CharColor", 0)
        OggCursoreTesto.SetPropertyValue("CharFontName", "Verdana")
        OggCursoreTesto.SetPropertyValue("CharHeight", 11)
        OggCursoreTesto.SetPropertyValue("CharShadowed", False)
        OggCursoreTesto.CharWeight = 100
        OggCursoreTesto.paraAdjust = 2

        OggTesto.insertString(OggCursoreTesto, StringaTesto, False)
    End Sub
    Public Sub InserisciTitolo(ByVal StringaTesto As String)
        If Not OpenOfficeInstallato Then Exit Sub
        StringaTesto = StringaTesto & vbNewLine
        OggCursoreTesto.setPropertyValue("CharColor", 12303291)
        OggCursoreTesto.SetPropertyValue("CharFontName", "Verdana")
        OggCursoreTesto.SetPropertyValue("CharHeight", 15)
        OggCursoreTesto.CharWeight = 150
        OggCursoreTesto.SetPropertyValue("CharShadowed", True)
        OggCursoreTesto.paraAdjust = 3

        OggTesto.insertString(OggCursoreTesto, StringaTesto, False)
    End Sub
    Public Sub InserisciTitoletto(ByVal StringaTesto As String)
        If Not OpenOfficeInstallato Then Exit Sub
        StringaTesto = StringaTesto & vbNewLine
        OggCursoreTesto.setPropertyValue("CharColor", 0)
        OggCursoreTesto.SetPropertyValue("CharFontName", "Verdana")
        OggCursoreTesto.SetPropertyValue("CharHeight", 13)
        OggCursoreTesto.SetPropertyValue("CharShadowed", False)
        OggCursoreTesto.CharWeight = 150
        OggCursoreTesto.paraAdjust = 2

        OggTesto.insertString(OggCursoreTesto, StringaTesto, False)
    End Sub
    Public Sub ScriviTesto(ByVal StringaTesto As String)
        ' Ends with vbCr, a paragraph break, whereas the title methods append vbNewLine.
        StringaTesto = StringaTesto & vbCr
        OggCursoreTesto.setPropertyValue("CharColor", 0)
        OggCursoreTesto.SetPropertyValue("CharFontName", "Verdana")
        OggCursoreTesto.SetPropertyValue("CharHeight", 12)
        OggCursoreTesto.SetPropertyValue("CharShadowed", False)
        OggCursoreTesto.CharWeight = 100
        OggCursoreTesto.paraAdjust = 2

        OggTesto.insertString(OggCursoreTesto, StringaTesto, False)
    End Sub
    Public Sub ScriviTestoGrassetto(ByVal StringaTesto As String)
        StringaTesto = StringaTesto & vbCr
        OggCursoreTesto.setPropertyValue("CharColor", 0)
        OggCursoreTesto.SetPropertyValue("CharFontName", "Verdana")
        OggCursoreTesto.SetPropertyValue("CharHeight", 12)
        OggCursoreTesto.SetPropertyValue("CharShadowed", False)
        OggCursoreTesto.CharWeight = 150
        OggCursoreTesto.paraAdjust = 2

        OggTesto.insertString(OggCursoreTesto, StringaTesto, False)
    End Sub
    ''' <summary>
    ''' The table is placed at the shared cursor and kept in OggTabella for the cell methods that
    ''' follow; initialize takes rows first, then columns.
    ''' </summary>
    Public Sub InserisciTabella(ByVal NumeroColonne As Integer, ByVal NumeroRighe As Integer)
        If Not OpenOfficeInstallato Then Exit Sub
        OggTabella = OggDocumento.createInstance("com.sun.star.text.TextTable")
        OggTabella.initialize(NumeroRighe, NumeroColonne)
        OggTesto.insertTextContent(OggCursoreTesto, OggTabella, False)
    End Sub
    Public Sub InserisciTitoloNellaCella(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer, ByVal StringaTesto As String)
        If Not OpenOfficeInstallato Then Exit Sub
        ' Column number maps to a letter and row to a number, e.g. column 2, row 3 gives "B3";
        ' only columns 1 to 26 map to letters A to Z.
        Dim Coordinata As String = Chr(64 + QualeColonna) & CStr(QualeRiga)
        OggCella = OggTabella.getCellByName(Coordinata)
        ' Leaves the shared cursor inside this cell after the call.
        OggCursoreTesto = OggCella.createTextCursor
        OggCursoreTesto.setPropertyValue("CharColor", 12303291)
        OggCursoreTesto.SetPropertyValue("CharFontName", "Verdana")
        OggCursoreTesto.SetPropertyValue("CharHeight", 12)
        OggCursoreTesto.SetPropertyValue("CharShadowed", True)
        OggCursoreTesto.CharWeight = 150
        OggCursoreTesto.paraAdjust = 3
        OggCella.String = StringaTesto
    End Sub
    Public Sub InserisciTestoNellaCella(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer, ByVal StringaTesto As String)
        If Not OpenOfficeInstallato Then Exit Sub
        Dim Coordinata As String = Chr(64 + QualeColonna) & CStr(QualeRiga)
        OggCella = OggTabella.getCellByName(Coordinata)
        OggCursoreTesto = OggCella.createTextCursor
        OggCursoreTesto.setPropertyValue("CharColor", 0)
        OggCursoreTesto.SetPropertyValue("CharFontName", "Verdana")
        OggCursoreTesto.SetPropertyValue("CharHeight", 12)
        OggCursoreTesto.SetPropertyValue("CharShadowed", False)
        OggCursoreTesto.CharWeight = 100
        OggCursoreTesto.paraAdjust = 2
        OggCella.String = StringaTesto
    End Sub
    Public Sub InserisciTestoCentratoNellaCella(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer, ByVal StringaTesto As String)
        If Not OpenOfficeInstallato Then Exit Sub
        Dim Coordinata As String = Chr(64 + QualeColonna) & CStr(QualeRiga)
        OggCella = OggTabella.getCellByName(Coordinata)
        OggCursoreTesto = OggCella.createTextCursor
        OggCursoreTesto.setPropertyValue("CharColor", 0)
        OggCursoreTesto.SetPropertyValue("CharFontName", "Verdana")
        OggCursoreTesto.SetPropertyValue("CharHeight", 12)
        OggCursoreTesto.SetPropertyValue("CharShadowed", False)
        OggCursoreTesto.CharWeight = 100
        OggCursoreTesto.paraAdjust = 3
        OggCella.String = StringaTesto
    End Sub
    Public Sub InserisciTestoColoratoNellaCella(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer, ByVal StringaTesto As String, ByVal Colore As String)
        If Not OpenOfficeInstallato Then Exit Sub
        Dim Coordinata As String = Chr(64 + QualeColonna) & CStr(QualeRiga)
        OggCella = OggTabella.getCellByName(Coordinata)
        OggCursoreTesto = OggCella.createTextCursor
        OggCursoreTesto.setPropertyValue("CharColor", ConvertiEsadecimale(ColoreConvertito(Colore)))
        OggCursoreTesto.SetPropertyValue("CharFontName", "Verdana")
        OggCursoreTesto.SetPropertyValue("CharHeight", 12)
        OggCursoreTesto.SetPropertyValue("CharShadowed", False)
        OggCursoreTesto.CharWeight = 10
        OggCursoreTesto.paraAdjust = 2
        ' Appends to the cell's existing text instead of replacing it, so repeated calls build up
        ' one cell.
        OggCella.String = OggCella.String & StringaTesto
    End Sub
    Public Sub InserisciDocumento(ByVal NomeDocumento As String)
        If Not OpenOfficeInstallato Then Exit Sub
        NomeDocumento = ConvertToUrl(NomeDocumento)
        ' Places a new body cursor at the on-screen caret so the file's contents go where the view
        ' cursor stands.
        OggCursoreVisibile = OggDocumento.CurrentController.getViewCursor
        OggCursoreTesto = OggDocumento.Text.createTextCursor
        OggCursoreTesto.gotoRange(OggCursoreVisibile, False)
        OggCursoreTesto.insertDocumentFromURL(NomeDocumento, NessunParametro)
    End Sub
    Public Sub ColoraSfondoTabella()
        If Not OpenOfficeInstallato Then Exit Sub
        ' Transparency is turned off so the background colour set next is shown.
        OggTabella.setPropertyValue("BackTransparent", False)
        OggTabella.setPropertyValue("BackColor", 13421823)
    End Sub
    Public Sub InserisciLinea()
        If Not OpenOfficeInstallato Then Exit Sub
        ' Takes the text that owns the current cursor, so the break goes into a table cell when
        ' the cursor was left there.
        OggTesto = OggCursoreTesto.getText()
        ' 1 is com.sun.star.text.ControlCharacter.LINE_BREAK.
        OggTesto.insertControlCharacter(OggCursoreTesto, 1, False)
    End Sub
#End Region

#Region "Immagini"
    Public Sub InserisciImmagine(ByVal NomeImmagine As String, ByVal LarghezzaImmagine As Integer, ByVal AltezzaImmagine As Integer)
        ' Only checks that the file exists on disk; it does not check the installed flag.
        If Not System.IO.File.Exists(NomeImmagine) Then Exit Sub
        Dim oOggImg = OggettoGraficoIncluso(NomeImmagine)

        oOggImg.Width = LarghezzaImmagine
        oOggImg.Height = AltezzaImmagine
        oOggImg.AnchorType = 1

        ' The image is anchored at the shared cursor in the body text held in OggTesto.
        OggTesto.insertTextContent(OggCursoreTesto, oOggImg, False)
    End Sub
    Public Sub InserisciImmagineTabella(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer, ByVal NomeImmagine As String, ByVal LarghezzaImmagine As Integer, ByVal AltezzaImmagine As Integer)
        If Not System.IO.File.Exists(NomeImmagine) Then Exit Sub
        Dim Coordinata As String = Chr(64 + QualeColonna) & CStr(QualeRiga)
        Dim cursore
        Dim testo
        Dim oImg
        ' Uses its own cell cursor, so the shared cursor and text are left unchanged.
        OggCella = OggTabella.getCellByName(Coordinata)
        testo = OggCella.getText()
        cursore = testo.createTextCursor()
        oImg = OggettoGraficoIncluso(NomeImmagine)
        oImg.Width = LarghezzaImmagine
        oImg.Height = AltezzaImmagine
        oImg.AnchorType = 1
        cursore.paraAdjust = 3

        testo.insertTextContent(cursore, oImg, False)
    End Sub
    ''' <summary>
    ''' If the picture cannot be loaded, the Graphic property is set to Nothing and the object is
    ''' still returned.
    ''' </summary>
    Private Function OggettoGraficoIncluso(ByVal IndirizzoImmagine As String)
        Dim TextGraphicObject  ' objet graphique
        ' Creer un objet graphique
        TextGraphicObject = OggDocumento.createInstance("com.sun.star.text.TextGraphicObject")
        ' attribuer a l'objet graphique le chemin de la graphique
        TextGraphicObject.setPropertyValue("Graphic", ImmagineDaIndirizzo(ConvertToUrl(IndirizzoImmagine)))
        ' retourner l'objet graphique
        OggettoGraficoIncluso = TextGraphicObject
    End Function
    'importer et convertir la graphique
    Private Function ImmagineDaIndirizzo(ByVal IndirizzoImmagine As String)
        Dim GraphicProvider
        Dim Propriete(0)          ' tableau contenant les proprietes du provider de graphique
        Try
            ' creer le provider de graphique
            GraphicProvider = CreateUnoService("com.sun.star.graphic.GraphicProvider")
            ' Creer un tableau a un element pour stocker la propriete
            Propriete(0) = MakePropertyValue("URL", IndirizzoImmagine)
            ' importer et retourner la graphique
            ImmagineDaIndirizzo = GraphicProvider.queryGraphic(Propriete)
        Catch ex As Exception
            'si la graphique n'est pas trouvee au lieu d'avoir une erreur bloquante
            'retourner une valeur vide
            ImmagineDaIndirizzo = Nothing
        End Try
    End Function
#End Region

#Region "Funzioni Colorate"
    ''' <summary>
    ''' Writes the trimmed content, then colours the first PrimaParola.Length characters with one
    ''' colour and the last SecondaParola.Length characters with another. E.g. "12 345" with "12"
    ''' and "345" colours both parts; an empty word skips its part.
    ''' </summary>
    Public Sub ScriviNumeroDuePeriodiInTabella(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer, ByVal ContenutoCella As String, ByVal PrimaParola As String, ByVal SecondaParola As String)
        Dim Coordinata As String = Chr(64 + QualeColonna) & CStr(QualeRiga)
        OggCella = OggTabella.getCellByName(Coordinata)
        OggCella.String = ContenutoCella.Trim
        OggCursoreVisibile = OggCella.createTextCursor

        If PrimaParola.Length > 0 Then
            OggCursoreVisibile.goRight(PrimaParola.Length, True)
            OggCursoreVisibile.CharColor = 16753920
        End If
        OggCursoreVisibile.gotoEnd(False)

        If SecondaParola.Length > 0 Then
            OggCursoreVisibile.goLeft(SecondaParola.Length, True)
            OggCursoreVisibile.CharColor = 255
        End If

        ' Selects the whole cell for centring and font; the colours set above stay as they are.
        OggCursoreVisibile.gotoStart(False)
        OggCursoreVisibile.gotoEnd(True)
        OggCursoreVisibile.paraAdjust = 3
        OggCursoreVisibile.CharFontName = "Verdana"
        OggCursoreVisibile.CharHeight = 11
        OggCursoreVisibile.CharWeight = 100
    End Sub
    ''' <summary>
    ''' Colours characters by position from the right: the last with one colour, then the
    ''' second-last and third-last, and the first when there are more than three. "1234" gets four
    ''' colours, while "12345" leaves its second character uncoloured.
    ''' </summary>
    Public Sub ScriviNumeroColoratoInTabella(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer, ByVal ContenutoCella As String)
        Dim Coordinata As String = Chr(64 + QualeColonna) & CStr(QualeRiga)
        OggCella = OggTabella.getCellByName(Coordinata)
        OggCella.String = ContenutoCella.Trim
        OggCursoreVisibile = OggCella.createTextCursor
        OggCursoreVisibile.gotoEnd(False)
        ' Selects the last character by extending leftward from the end.
        OggCursoreVisibile.goLeft(1, True)
        OggCursoreVisibile.CharColor = 197580
        If ContenutoCella.Trim.Length > 1 Then
            ' Collapses one step left of the previous selection and extends right by one, so the
            ' second-last character is selected.
            OggCursoreVisibile.goLeft(1, False)
            OggCursoreVisibile.goRight(1, True)
            OggCursoreVisibile.CharColor = 16711680
        End If
        If ContenutoCella.Trim.Length > 2 Then
            OggCursoreVisibile.goLeft(2, False)
            OggCursoreVisibile.goRight(1, True)
            OggCursoreVisibile.CharColor = 3394560
        End If
        If ContenutoCella.Trim.Length > 3 Then
            OggCursoreVisibile.gotoStart(False)
            OggCursoreVisibile.goRight(1, True)
            OggCursoreVisibile.CharColor = 16776960
        End If
        OggCursoreVisibile.gotoStart(False)
        OggCursoreVisibile.gotoEnd(True)
        OggCursoreVisibile.paraAdjust = 3
        OggCursoreVisibile.CharFontName = "Verdana"
        OggCursoreVisibile.CharHeight = 11
        OggCursoreVisibile.CharWeight = 100
    End Sub
    ''' <summary>
    ''' Colours spelled-out place parts in the order they appear: StrK from the start, then StrH,
    ''' then the tens and units pieces. It uses the same four colour values as
    ''' ScriviNumeroColoratoInTabella, in the same place order.
    ''' </summary>
    Public Sub ScriviNumeroQuattroCifreInTabella(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer, ByVal ContenutoCella As String, ByVal StrK As String, ByVal StrH As String, ByVal StrDa As String, ByVal StrU As String)
        Dim Coordinata As String = Chr(64 + QualeColonna) & CStr(QualeRiga)
        OggCella = OggTabella.getCellByName(Coordinata)
        ContenutoCella = ContenutoCella.Trim()
        OggCella.String = ContenutoCella
        OggCursoreVisibile = OggCella.createTextCursor
        If StrK.Trim.Length > 0 Then
            OggCursoreVisibile.goRight(StrK.Trim.Length, True)
            OggCursoreVisibile.CharColor = 16776960
        End If
        ' Skips one space found among the leading characters by stepping the cursor over it, so
        ' StrH colouring starts after the gap.
        For Contatore As Integer = 1 To ContenutoCella.Trim.Length - 3
            If Mid(ContenutoCella, Contatore, 1) = " " Then
                OggCursoreVisibile.goRight(1, False)
                Exit For
            End If
        Next
        If StrH.Trim.Length > 0 Then
            ' Moving right then left collapses the selection at its end without a net move, ready
            ' for the next part.
            OggCursoreVisibile.goRight(1, False)
            OggCursoreVisibile.goLeft(1, False)
            OggCursoreVisibile.goRight(StrH.Trim.Length, True)
            OggCursoreVisibile.CharColor = 3394560
        End If
        ' For the "dici"/"dicia" forms, the units piece comes before the tens piece for UN to SE,
        ' as in "tredici", and after it for SSETTE, OTTO and NNOVE, as in "diciotto". Other unit
        ' texts colour nothing here.
        If StrDa.Trim().ToUpper = "DICIA" Or StrDa.Trim.ToUpper = "DICI" Then
            Select Case StrU.Trim.ToUpper
                Case "UN", "DO", "TRE", "QUATTOR", "QUIN", "SE"
                    OggCursoreVisibile.goRight(1, False)
                    OggCursoreVisibile.goLeft(1, False)
                    OggCursoreVisibile.goRight(StrU.Trim.Length, True)
                    OggCursoreVisibile.CharColor = 197580
                    OggCursoreVisibile.goRight(1, False)
                    OggCursoreVisibile.goLeft(1, False)
                    OggCursoreVisibile.goRight(StrDa.Trim.Length, True)
                    OggCursoreVisibile.CharColor = 16711680
                Case "SSETTE", "OTTO", "NNOVE"
                    OggCursoreVisibile.goRight(1, False)
                    OggCursoreVisibile.goLeft(1, False)
                    OggCursoreVisibile.goRight(StrDa.Trim.Length, True)
                    OggCursoreVisibile.CharColor = 16711680
                    OggCursoreVisibile.goRight(1, False)
                    OggCursoreVisibile.goLeft(1, False)
                    OggCursoreVisibile.goRight(StrU.Trim.Length, True)
                    OggCursoreVisibile.CharColor = 197580
            End Select
        Else
            ' Outside the teen forms, the tens piece is coloured first, then the units piece, each
            ' only when it is non-empty.
            If StrDa.Trim.Length > 0 Then
                OggCursoreVisibile.goRight(1, False)
                OggCursoreVisibile.goLeft(1, False)
                OggCursoreVisibile.goRight(StrDa.Trim.Length, True)
                OggCursoreVisibile.CharColor = 16711680
            End If
            If StrU.Trim.Length > 0 Then
                OggCursoreVisibile.goRight(1, False)
                OggCursoreVisibile.goLeft(1, False)
                OggCursoreVisibile.goRight(StrU.Trim.Length, True)
                OggCursoreVisibile.CharColor = 197580
            End If
        End If
        OggCursoreVisibile.gotoStart(False)
        OggCursoreVisibile.gotoEnd(True)
        OggCursoreVisibile.paraAdjust = 3
        OggCursoreVisibile.CharFontName = "Verdana"
        OggCursoreVisibile.CharHeight = 11
        OggCursoreVisibile.CharWeight = 100
    End Sub
#End Region

#Region "Funzioni per formattazione e salvataggio"
    Public Sub Rimpiazza(ByVal StringaDaRicercare As String, ByVal StringaDaSostituire As String)
        If Not OpenOfficeInstallato Then Exit Sub
        Try
            OggSostituzioneTesto = OggDocumento.createReplaceDescriptor
            OggSostituzioneTesto.setSearchString(StringaDaRicercare)
            ' Appending "" turns a Nothing argument into an empty string.
            OggSostituzioneTesto.setReplaceString(StringaDaSostituire & "")
            ' replaceAll returns the number of replacements, which is only printed to the debug
            ' output; any error in the search is swallowed.
            Debug.Print(OggDocumento.replaceAll(OggSostituzioneTesto))
        Catch ex As Exception

        End Try
    End Sub
    Public Sub SalvPDF(ByVal Cartella As String)
        ' A blank or cancelled prompt skips the name line, but the export still runs with an empty
        ' name part in the file name.
        NomeAlunno = InputBox("Inserisci il tuo nome", "Stampa report esercizio", NomeAlunno)
        If NomeAlunno.Trim <> "" Then
            ' A fresh cursor at the start of the body puts the name above everything else.
            OggTesto = OggDocumento.Text
            OggCursoreTesto = OggTesto.createTextCursor
            OggCursoreTesto.setPropertyValue("CharColor", 0)
            OggCursoreTesto.SetPropertyValue("CharFontName", "Verdana")
            OggCursoreTesto.SetPropertyValue("CharHeight", 14)
            OggCursoreTesto.SetPropertyValue("CharShadowed", False)
            OggCursoreTesto.CharWeight = 100
            OggCursoreTesto.paraAdjust = 2

            OggTesto.insertString(OggCursoreTesto, NomeAlunno & vbNewLine, False)
        End If

        Dim Proprietaop(1) As Object
        Dim Data As String = Today.Day & "_" & Today.Month & "_" & Today.Year
        Dim i As Integer = 1
        ' Cartella is joined directly, so it must end with a separator. The counter rises from 1
        ' until a free name is found, e.g. if "-1.pdf" exists, "-2.pdf" is used.
        Dim NomeFile As String = Cartella & NomeAlunno & "-" & Data & "-" & i.ToString.Trim & ".pdf"
        Do Until IO.File.Exists(NomeFile) = False
            i = i + 1
            NomeFile = Cartella & NomeAlunno & "-" & Data & "-" & i.ToString.Trim & ".pdf"
        Loop
        Proprietaop(0) = MakePropertyValue("FilterName", "writer_pdf_Export")
        ' storeToURL with the PDF export filter writes a copy and leaves the open document's own
        ' location unchanged.
        OggDocumento.storeToURL(ConvertToUrl(NomeFile), Proprietaop)
        NomeFileSalvato = NomeFile
    End Sub
    ''' <summary>
    ''' Releases the document and service manager; OggDesktop is kept, and a new document must be
    ''' created or opened before further writes.
    ''' </summary>
    Public Sub ChiudiDocumento()
        OggDocumento.Close(True)
        OggDocumento = Nothing
        OggServiceManager = Nothing
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Reports the flag set by ControllaPresenzaOpenOffice, so callers can check for the suite
    ''' before using the other methods.
    ''' </summary>
    Public ReadOnly Property OpenOfficePresente() As Boolean
        Get
            Return OpenOfficeInstallato
        End Get
    End Property
End Class
