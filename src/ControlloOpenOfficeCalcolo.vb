''' <summary>
''' Drives an OpenOffice or LibreOffice Calc spreadsheet through COM automation to build formatted
''' printouts. ControllaPresenzaOpenOffice must run first: it creates the service manager and
''' desktop, and it sets the flag that ApriFoglioCalcolo and NuovoFoglioCalcolo check before they
''' load a document and keep its first sheet. The cell, border and size methods all work on that
''' shared sheet. The border methods also work on the shared range, so ImpostaIntervalloCelle,
''' UnisciCelle or StampaGriglia must set the range first. StampaGriglia copies a DataGridView into
''' the sheet, with the title in row 0, headers in row 2 and data from row 3.
''' </summary>
Public Class ControlloOpenOfficeCalcolo

    'nome generico delle variabili
    Dim OggServiceManager
    Dim OggDesktop
    Dim OggDocumento

    Dim OggTesto
    Dim OggCursore

    Dim OpenOfficeInstallato As Boolean = False

    Dim OggFoglio
    Dim IntervalloDiCelle
    Dim OggCella

    Dim OggColonnaFC
    Dim OggRigaFC
    Public ReadOnly Property OpenOfficePresente() As Boolean
        Get
            OpenOfficePresente = OpenOfficeInstallato
        End Get
    End Property
    ''' <summary>
    ''' Any failure to reach the service manager or the desktop leaves the flag False, and the two
    ''' document-loading methods then quietly do nothing. Later methods do not check the flag.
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
    ''' A VB array with upper bound -1 has zero elements, which gives loadComponentFromURL an empty
    ''' argument list.
    ''' </summary>
    Private Function NessunParametro()
        Dim ParamaterArray(-1)
        NessunParametro = ParamaterArray
    End Function

    ''' <summary>
    ''' Depends on OggServiceManager having been created already, as ControllaPresenzaOpenOffice
    ''' does just before calling this.
    ''' </summary>
    Private Function CreateUnoService( _
     ByVal serviceName As String _
    ) As Object
        CreateUnoService = OggServiceManager.createInstance(serviceName)
    End Function

    Private Function ConvertToUrl( _
    ByVal strFile As String _
) As String
        strFile = Replace(strFile, "\", "/")
        strFile = Replace(strFile, ":", "|")
        strFile = Replace(strFile, " ", "%20")
        strFile = "file:///" & strFile
        ConvertToUrl = strFile
    End Function

    'Dichiaro la struttura PropertyValue
    Private Function MakePropertyValue( _
    ByVal cName, _
    ByVal uValue _
) As Object
        Dim oLibreStruct
        ' Assigns a newly created service manager to the shared field, replacing whichever one was
        ' stored there before.
        OggServiceManager = CreateObject("com.sun.star.ServiceManager")
        oLibreStruct = OggServiceManager.Bridge_GetStruct("com.sun.star.beans.PropertyValue")
        oLibreStruct.Name = cName
        oLibreStruct.Value = uValue
        MakePropertyValue = oLibreStruct
    End Function

    'convertitore stringa esadecimale
    Private Function ConvertiEsadecimale(ByVal sHex As String) As Long
        Try
            ' The "&H" prefix makes Val read the text as hexadecimal. If the first form throws,
            ' the catch retries without the trailing "&".
            ConvertiEsadecimale = Val("&H" & sHex & "&")
        Catch ex As Exception
            ConvertiEsadecimale = Val("&H" & sHex)
        End Try
    End Function

    'converte colore
    Private Function ColoreConvertito(ByVal ColoreDaConvertire As Double) As String
        Dim StringaEsa As String
        ' Hex of a Double rounds it to a whole number first. Values shorter than six digits get
        ' leading zeros before the pairs are reordered.
        StringaEsa = Hex(ColoreDaConvertire).PadLeft(6, "0"c)
        ' Hex gives RRGGBB for a colour value, padded to six digits, so the pairs are swapped.
        ' Example: "123456" becomes "563412", and "FF" becomes "FF0000".
        ColoreConvertito = Mid(StringaEsa, 5, 2) & Mid(StringaEsa, 3, 2) & Mid(StringaEsa, 1, 2)
    End Function

    Public Sub ApriFoglioCalcolo(ByVal NomeFileFoglioCalcolo As String)
        If Not OpenOfficeInstallato Then Exit Sub
        NomeFileFoglioCalcolo = ConvertToUrl(NomeFileFoglioCalcolo)

        ' "_blank" opens the file in a new frame. The class then always works on the first sheet,
        ' index 0.
        OggDocumento = OggDesktop.loadComponentFromURL(NomeFileFoglioCalcolo, "_blank", 0, NessunParametro)
        OggFoglio = OggDocumento.getSheets().getByIndex(0)
    End Sub
    Public Sub NuovoFoglioCalcolo()
        If Not OpenOfficeInstallato Then Exit Sub

        Try

            ' "private:factory/scalc" creates a new, empty Calc document instead of loading a
            ' file.
            OggDocumento = OggDesktop.loadComponentFromURL("private:factory/scalc", "_blank", 0, NessunParametro)
            OggFoglio = OggDocumento.getSheets().getByIndex(0)
        Catch ex As Exception

            MsgBox("Non trovo OpenOffice su questo computer", vbCritical, "Azione annullata")
        End Try
    End Sub
    ''' <summary>
    ''' Draws a box from four border calls. The right edge is drawn as the left border of column
    ''' Col2 + 1. For example, Riquadra(1, 2, 3, 5) puts a top line over columns 1–3 of row 2, left
    ''' lines on columns 4 and 1 for rows 2–5, and a bottom line under row 5.
    ''' </summary>
    Public Sub Riquadra(ByVal Col1 As Integer, ByVal Riga1 As Integer, ByVal Col2 As Integer, ByVal Riga2 As Integer)
        ImpostaIntervalloCelle(Col1, Riga1, Col2, Riga1)
        InserisciBordoSopra()
        ImpostaIntervalloCelle(Col2 + 1, Riga1, Col2 + 1, Riga2)
        InserisciBordoSinistra()
        ImpostaIntervalloCelle(Col1, Riga1, Col1, Riga2)
        InserisciBordoSinistra()
        ImpostaIntervalloCelle(Col1, Riga2, Col2, Riga2)
        InserisciBordoSotto()
    End Sub
    Public Sub UnisciCelle(ByVal Col1 As Integer, ByVal Riga1 As Integer, ByVal Col2 As Integer, ByVal Riga2 As Integer)

        ' Leaves the merged range in IntervalloDiCelle, so a border call made afterwards applies
        ' to the whole merged block.
        IntervalloDiCelle = OggFoglio.getCellRangeByPosition(Col1, Riga1, Col2, Riga2)
        IntervalloDiCelle.merge(True)
        IntervalloDiCelle.HoriJustify = 2
        IntervalloDiCelle.VertJustify = 2
    End Sub
    Public Sub CellaIntestazione(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer, ByVal ContenutoCella As String)
        OggCella = OggFoglio.getCellByPosition(QualeColonna, QualeRiga)
        OggCella.CharFontName = "Verdana"
        OggCella.CharColor = 12303291
        OggCella.CharHeight = 13
        OggCella.CharWeight = 150
        ' Font properties are set on the cell before the text, and the same settings are repeated
        ' in ScriviTitoletto with a smaller height.
        OggCella.SetString(ContenutoCella)
        OggCella.HoriJustify = 2
        OggCella.VertJustify = 2
    End Sub

    Public Sub ScriviCellaSinistra(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer, ByVal ContenutoCella As String)
        ' Writes the text and then fetches the same cell again to change only its horizontal
        ' justification.
        OggFoglio.getCellByPosition(QualeColonna, QualeRiga).SetString(ContenutoCella)
        OggCella = OggFoglio.getCellByPosition(QualeColonna, QualeRiga)
        OggCella.HoriJustify = 0
    End Sub
    Public Sub ColoraCella(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer)
        OggCella = OggFoglio.getCellByPosition(QualeColonna, QualeRiga)
        OggCella.CellBackColor = 65280
    End Sub
    Public Sub CellaGrigia(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer)
        OggCella = OggFoglio.getCellByPosition(QualeColonna, QualeRiga)
        OggCella.CellBackColor = 15724527
    End Sub
    ''' <summary>
    ''' Relies on IntervalloDiCelle already holding a range. Each side uses the same one-unit black
    ''' line.
    ''' </summary>
    Public Sub InserisciBordi()
        InserisciBordoDestra()
        InserisciBordoSopra()
        InserisciBordoSotto()
        InserisciBordoSinistra()
    End Sub
    Public Sub InserisciBordoSinistra()
        Dim PuntarePenna
        ' The sheet's own LeftBorder struct serves only as a template. Its width and colour are
        ' overwritten before it is applied to the range under each border name.
        PuntarePenna = OggFoglio.LeftBorder
        PuntarePenna.OuterLineWidth = 1
        PuntarePenna.Color = 0
        IntervalloDiCelle.SetPropertyValue("LeftBorder", PuntarePenna)
    End Sub
    Public Sub InserisciBordoDestra()
        Dim PuntarePenna
        PuntarePenna = OggFoglio.LeftBorder
        PuntarePenna.OuterLineWidth = 1
        PuntarePenna.Color = 0
        IntervalloDiCelle.SetPropertyValue("RightBorder", PuntarePenna)
    End Sub
    Public Sub InserisciBordoSopra()
        Dim PuntarePenna
        PuntarePenna = OggFoglio.LeftBorder
        PuntarePenna.OuterLineWidth = 1
        PuntarePenna.Color = 0
        IntervalloDiCelle.SetPropertyValue("TopBorder", PuntarePenna)
    End Sub
    Public Sub InserisciBordoSotto()
        Dim PuntarePenna
        PuntarePenna = OggFoglio.LeftBorder
        PuntarePenna.OuterLineWidth = 1
        PuntarePenna.Color = 0
        IntervalloDiCelle.SetPropertyValue("BottomBorder", PuntarePenna)
    End Sub

    Public Sub ImpostaLarghezzaColonna(ByVal LocQualeColonna As Integer, ByVal LocLarghezzaColonna As Object)
        OggColonnaFC = OggFoglio.getColumns.getByIndex(LocQualeColonna)
        ' The value goes straight to the UNO Width property, which is in hundredths of a
        ' millimetre.
        OggColonnaFC.Width = LocLarghezzaColonna
    End Sub
    Public Sub ImpostaAltezzaRiga(ByVal LocQualeRiga As Integer, ByVal LocAltezzaRiga As Object)
        OggRigaFC = OggFoglio.GetRows.getByIndex(LocQualeRiga)
        OggRigaFC.Height = LocAltezzaRiga
    End Sub
    Public Sub ImpostaIntervalloCelle(ByVal Col1 As Integer, ByVal Riga1 As Integer, ByVal Col2 As Integer, ByVal Riga2 As Integer)
        IntervalloDiCelle = OggFoglio.getCellRangeByPosition(Col1, Riga1, Col2, Riga2)
    End Sub
    Public Sub ScriviCarattereGrande(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer, ByVal ContenutoCella As String)
        Dim Cursore
        OggCella = OggFoglio.getCellByPosition(QualeColonna, QualeRiga)
        ' Properties set on the cursor before insertString apply to the inserted text. ParaAdjust
        ' is set afterwards, on the same cursor.
        Cursore = OggCella.createTextCursor
        Cursore.setPropertyValue("CharColor", 0)
        Cursore.SetPropertyValue("CharFontName", "Verdana")
        Cursore.SetPropertyValue("CharHeight", 14)
        OggCella.insertString(Cursore, ContenutoCella, False)
        Cursore.SetPropertyValue("ParaAdjust", 2)
        OggCella.HoriJustify = 2
        OggCella.VertJustify = 2

    End Sub
    Public Function StringaContenutoCella(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer) As String
        ' Appending "" turns a Nothing result into an empty string.
        StringaContenutoCella = OggFoglio.getCellByPosition(QualeColonna, QualeRiga).GetString & ""
    End Function
    Public Sub ChiudiDocumento()
        ' Passes True to Close and then clears the field, so a new document must be opened before
        ' further calls.
        OggDocumento.Close(True)
        OggDocumento = Nothing
    End Sub
    Public Sub ScriviTitoletto(ByVal QualeColonna As Integer, ByVal QualeRiga As Integer, ByVal ContenutoCella As String)
        OggCella = OggFoglio.getCellByPosition(QualeColonna, QualeRiga)
        OggCella.CharFontName = "Verdana"
        OggCella.CharColor = 12303291
        OggCella.CharHeight = 11
        OggCella.CharWeight = 150
        OggCella.SetString(ContenutoCella)
        OggCella.HoriJustify = 2
        OggCella.VertJustify = 2
    End Sub
    ''' <summary>
    ''' Needs OggDocumento to be loaded first, but it re-reads sheet 0 itself.
    ''' </summary>
    Public Sub StampaGriglia(ByRef DataGridViewDaStampare As DataGridView, ByVal Titolo As String, ByVal Orizzontale As Boolean)
        Dim OggStyleFamilies As Object
        Dim OggStyleFamily As Object
        Dim OggStyle As Object
        Dim Riga As Integer
        Dim Colonna As Integer
        OggFoglio = OggDocumento.getSheets().getByIndex(0)

        OggFoglio.SetPropertyValue("CharFontName", "Verdana")
        OggFoglio.SetPropertyValue("CharHeight", 10)
        OggStyleFamilies = OggDocumento.StyleFamilies
        OggStyleFamily = OggStyleFamilies.getByName("PageStyles")
        OggStyle = OggStyleFamily.getByName("Default")
        ' Changes go to the "Default" page style, which affects every sheet that uses it.
        OggStyle.HeaderIsOn = False
        OggStyle.FooterIsOn = False

        Dim LarghezzaMaxFoglioCalcolo As Integer
        LarghezzaMaxFoglioCalcolo = 0
        If Orizzontale Then
            OggStyle.IsLandscape = True
            ' Page sizes are in hundredths of a millimetre, 297 × 210 mm here.
            ' LarghezzaMaxFoglioCalcolo is the total width that the visible columns are scaled to
            ' fill.
            OggStyle.Width = 29700
            OggStyle.Height = 21000
            LarghezzaMaxFoglioCalcolo = 27500
        Else
            OggStyle.IsLandscape = False
            OggStyle.Width = 21000
            OggStyle.Height = 29700
            LarghezzaMaxFoglioCalcolo = 19500
        End If
        OggStyle.LeftMargin = 700
        OggStyle.RightMargin = 700
        OggStyle.BottomMargin = 700
        OggStyle.TopMargin = 700
        ' Row 0 is merged across as many columns as the grid has, hidden ones included, and is
        ' boxed with borders before the title is written into it.
        IntervalloDiCelle = OggFoglio.getCellRangeByPosition(0, 0, DataGridViewDaStampare.ColumnCount - 1, 0)
        IntervalloDiCelle.merge(True)
        IntervalloDiCelle.VertJustify = 2
        InserisciBordi()
        CellaIntestazione(0, 0, Titolo)
        Dim Testo As String
        Dim larghezzaTotaleColonneTabellaDiPartenza As Integer
        larghezzaTotaleColonneTabellaDiPartenza = 0
        Dim Colonna2 As Integer
        Dim Riga2 As Integer

        'scrivi i titoletti
        Try

            ' Headers go to row 2 for every column, visible or not. Only visible columns add to
            ' the width total used for scaling.
            For Colonna2 = 0 To DataGridViewDaStampare.ColumnCount - 1
                Testo = DataGridViewDaStampare.Columns(Colonna2).HeaderText
                ScriviTitoletto(Colonna2, 2, Testo)
                If DataGridViewDaStampare.Columns(Colonna2).Visible Then
                    larghezzaTotaleColonneTabellaDiPartenza = larghezzaTotaleColonneTabellaDiPartenza + DataGridViewDaStampare.Columns(Colonna2).Width
                End If
            Next
        Catch ex As Exception

        End Try

        'larghe le colonne da stampare
        Colonna = 0
        Riga = 0
        Try
            ' Only row 0 gets automatic height. The data rows rely on text wrapping.
            OggRigaFC = OggFoglio.Rows(Riga)
            OggRigaFC.optimalHeight = True
            For Colonna = 0 To DataGridViewDaStampare.ColumnCount - 1
                OggColonnaFC = OggFoglio.getColumns.getByIndex(Colonna)
                If Not DataGridViewDaStampare.Columns(Colonna).Visible Then
                    OggColonnaFC.IsVisible = False
                Else

                ' Scales each visible grid width in proportion to the page. For example, with
                ' visible widths 100 and 300 in landscape, the total is 400, so the sheet widths
                ' are 27500·100/400 = 6875 and 27500·300/400 = 20625.
                OggColonnaFC.Width = (LarghezzaMaxFoglioCalcolo * DataGridViewDaStampare.Columns(Colonna).Width) / larghezzaTotaleColonneTabellaDiPartenza
                End If
            Next Colonna
        Catch ex As Exception

        End Try

        'scrivi i dati della griglia
        Dim pari As Boolean
        Dim Cella As DataGridViewCell 'usato solo per far scorrere le celle a schermo, altrimenti non vedo i valori
        Dim TestoDellaCella As String
        Try
            TestoDellaCella = ""
            pari = True
            ' Reading Item(0, 0) throws when the grid has no rows or columns, and the outer catch
            ' then skips all data output.
            Cella = DataGridViewDaStampare.Item(0, 0)
            For Riga = 0 To DataGridViewDaStampare.RowCount - 1
                ' Each grid row has its own try block, so an exception in one row ends only that
                ' row and the next row still runs.
                Try
                    ' pari begins True and is flipped before each row, so grid rows 1, 3, 5 and so
                    ' on (sheet rows 4, 6, 8) are shaded by CellaGrigia.
                    pari = Not pari
                    For Colonna = 0 To DataGridViewDaStampare.ColumnCount - 1
                        If DataGridViewDaStampare.Columns(Colonna).Visible Then
                            Cella = DataGridViewDaStampare.Item(Colonna, Riga)
                            ' The text is read through CurrentCell.FormattedValue, so the grid's
                            ' display formatting is what gets printed.
                            DataGridViewDaStampare.CurrentCell = Cella
                            Colonna2 = Colonna
                            ' The offset of 3 places data below the title row, an empty row 1 and
                            ' the header row 2.
                            Riga2 = Riga + 3
                            OggCella = OggFoglio.getCellByPosition(Colonna2, Riga2)
                            OggCella.CharFontName = "Verdana"
                            OggCella.CharHeight = 9
                            OggCella.CharWeight = 100
                            OggCella.IsTextWrapped = True
                            OggCella.VertJustify = 2
                            TestoDellaCella = DataGridViewDaStampare.CurrentCell.FormattedValue
                            OggFoglio.getCellByPosition(Colonna2, Riga2).SetString(TestoDellaCella)
                            If pari Then
                                CellaGrigia(Colonna2, Riga2)
                            End If
                        End If

                    Next Colonna
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Column visibility works through the same column object that ImpostaLarghezzaColonna uses,
    ''' with IsVisible in place of Width.
    ''' </summary>
    Private Sub RendiInvisibileColonna(ByVal LocQualeColonna As Integer)
        OggColonnaFC = OggFoglio.getColumns.getByIndex(LocQualeColonna)
        OggColonnaFC.IsVisible = False
    End Sub
End Class
