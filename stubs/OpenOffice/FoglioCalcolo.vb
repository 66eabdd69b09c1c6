' Stand-in for the office suite's spreadsheet document: sheets of cells, columns, rows, merged
' ranges and page styles, kept in memory.

Public Class SpreadsheetDocument
    Inherits Documento
    Private ReadOnly Fogli As New Elenco(Of Sheet)
    Public ReadOnly Property StyleFamilies As New Elenco(Of Elenco(Of PageStyle))

    ''' <summary>
    ''' Contenuto fills the first sheet: a line a row, cells split by tabs.
    ''' </summary>
    Public Sub New(ByVal Contenuto As String)
        Dim Foglio = Fogli.getByIndex(0)
        Dim Righe = Contenuto.Replace(vbCr, "").Split(vbLf)
        For Riga = 0 To Righe.Length - 1
            Dim Celle = Righe(Riga).Split(vbTab)
            For Colonna = 0 To Celle.Length - 1
                If Celle(Colonna) <> "" Then Foglio.getCellByPosition(Colonna, Riga).SetString(Celle(Colonna))
            Next
        Next
    End Sub

    Public Function getSheets() As Elenco(Of Sheet)
        Return Fogli
    End Function
End Class

Public Class Sheet
    Private ReadOnly Celle As New Dictionary(Of (Integer, Integer), Cell)
    Private ReadOnly Colonne As New Elenco(Of Column)
    Private ReadOnly Righe As New Elenco(Of Row)
    Public ReadOnly Unioni As New List(Of CellRange)
    Public ReadOnly Proprieta As New Dictionary(Of String, Object)

    Public Function getCellByPosition(ByVal Colonna As Integer, ByVal Riga As Integer) As Cell
        ' Any column and row give a cell here, made on first use; the real sheet throws
        ' IndexOutOfBoundsException for a position outside its bounds.
        If Not Celle.ContainsKey((Colonna, Riga)) Then Celle((Colonna, Riga)) = New Cell
        Return Celle((Colonna, Riga))
    End Function

    Public Function getCellRangeByPosition(ByVal Colonna1 As Integer, ByVal Riga1 As Integer, ByVal Colonna2 As Integer, ByVal Riga2 As Integer) As CellRange
        ' This stub does no bounds or order check; the real call throws IndexOutOfBoundsException
        ' for a range outside the sheet.
        Return New CellRange(Me, Colonna1, Riga1, Colonna2, Riga2)
    End Function

    ''' <summary>
    ''' A border line is a value: each read gives a new one.
    ''' </summary>
    Public ReadOnly Property LeftBorder As BorderLine
        Get
            Return New BorderLine
        End Get
    End Property

    Public Function getColumns() As Elenco(Of Column)
        Return Colonne
    End Function

    Public Function GetRows() As Elenco(Of Row)
        Return Righe
    End Function

    Public Function Rows(ByVal Riga As Integer) As Row
        Return Righe.getByIndex(Riga)
    End Function

    Public Sub SetPropertyValue(ByVal Nome As String, ByVal Valore As Object)
        ' Any name is stored here; the real sheet throws UnknownPropertyException for a property
        ' it does not have.
        Proprieta(Nome) = Valore
    End Sub
End Class

''' <summary>
''' What is set on a range is set on every cell in it.
''' </summary>
Public Class CellRange
    Private ReadOnly Foglio As Sheet
    Public ReadOnly Colonna1, Riga1, Colonna2, Riga2 As Integer

    Public Sub New(ByVal Foglio As Sheet, ByVal Colonna1 As Integer, ByVal Riga1 As Integer, ByVal Colonna2 As Integer, ByVal Riga2 As Integer)
        Me.Foglio = Foglio
        Me.Colonna1 = Colonna1 : Me.Riga1 = Riga1 : Me.Colonna2 = Colonna2 : Me.Riga2 = Riga2
    End Sub

    Private Iterator Function Celle() As IEnumerable(Of Cell)
        For Colonna = Colonna1 To Colonna2
            For Riga = Riga1 To Riga2
                Yield Foglio.getCellByPosition(Colonna, Riga)
            Next
        Next
    End Function

    Public Sub merge(ByVal Unisci As Boolean)
        ' merge(False) does nothing in this stub, whereas the real merge(False) undoes the merging
        ' of the range.
        If Unisci Then Foglio.Unioni.Add(Me)
    End Sub

    Public WriteOnly Property HoriJustify As Integer
        Set(ByVal Valore As Integer)
            For Each Cella In Celle()
                Cella.HoriJustify = Valore
            Next
        End Set
    End Property

    Public WriteOnly Property VertJustify As Integer
        Set(ByVal Valore As Integer)
            For Each Cella In Celle()
                Cella.VertJustify = Valore
            Next
        End Set
    End Property

    Public Sub SetPropertyValue(ByVal Nome As String, ByVal Valore As Object)
        For Each Cella In Celle()
            Cella.SetPropertyValue(Nome, Valore)
        Next
    End Sub
End Class

''' <summary>
''' A cell's text, with the attributes of each character, and the cell's own properties.
''' </summary>
Public Class Cell
    Inherits Text
    Public CharFontName As String
    Public CharColor As Integer
    Public CharHeight As Single
    Public CharWeight As Single
    Public HoriJustify As Integer
    Public VertJustify As Integer
    Public CellBackColor As Integer = -1
    Public IsTextWrapped As Boolean
    Public ReadOnly Proprieta As New Dictionary(Of String, Object)

    Public Sub SetString(ByVal Testo As String)
        [String] = Testo
    End Sub

    Public Function GetString() As String
        Return [String]
    End Function

    Public Sub SetPropertyValue(ByVal Nome As String, ByVal Valore As Object)
        Proprieta(Nome) = Valore
    End Sub
End Class

Public Class Column
    Public Width As Integer
    Public IsVisible As Boolean = True
End Class

Public Class Row
    Public Height As Integer
    Public OptimalHeight As Boolean
End Class

Public Class BorderLine
    Public OuterLineWidth As Integer
    Public Color As Integer
End Class

Public Class PageStyle
    Public HeaderIsOn, FooterIsOn, IsLandscape As Boolean
    Public Width, Height, LeftMargin, RightMargin, TopMargin, BottomMargin As Integer
End Class
