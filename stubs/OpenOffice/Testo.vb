' Stand-in for the office suite's text, in a text document or in a cell: its characters, each
' with the attributes it was written with, the tables and pictures put into it, and the cursors
' that write, move over and format them.

Public Class Text
    ''' <summary>
    ''' A table or picture stands in the text as one character that holds it.
    ''' </summary>
    Private Const Oggetto As Char = ChrW(&HFFFC)
    Public ReadOnly Caratteri As New List(Of Carattere)
    ''' <summary>
    ''' The paragraph's attributes: what a cursor with nothing selected sets, taken by the text
    ''' that String writes.
    ''' </summary>
    Public ReadOnly Attributi As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Public Property [String] As String
        Get
            Return Valori().Replace(Oggetto, "")
        End Get
        Set(ByVal Valore As String)
            Caratteri.Clear()
            Inserisci(0, Valore, Attributi)
        End Set
    End Property

    Private Function Valori() As String
        Return New String(Caratteri.Select(Function(Car) Car.Valore).ToArray)
    End Function

    Public ReadOnly Property Contenuti As IEnumerable(Of Object)
        Get
            Return Caratteri.Where(Function(Car) Car.Contenuto IsNot Nothing).Select(Function(Car) Car.Contenuto)
        End Get
    End Property

    Public Function getText() As Text
        Return Me
    End Function

    Public Function createTextCursor() As TextCursor
        Return New TextCursor(Me)
    End Function

    ''' <summary>
    ''' Writes at the cursor with the cursor's attributes; the cursor then stands after it.
    ''' </summary>
    Public Sub insertString(ByVal Cursore As TextCursor, ByVal Testo As String, ByVal Assorbi As Boolean)
        Inserisci(Cursore.Posizione, Testo, Cursore.Attributi)
        Cursore.Posizione += Testo.Length
        Cursore.Ancora = Cursore.Posizione
    End Sub

    ''' <summary>
    ''' Carattere is the ControlCharacter code: 0 ends the paragraph, 1 breaks the line.
    ''' </summary>
    Public Sub insertControlCharacter(ByVal Cursore As TextCursor, ByVal Carattere As Short, ByVal Assorbi As Boolean)
        insertString(Cursore, {vbCr, vbLf}(Carattere), Assorbi)
    End Sub

    Public Sub insertTextContent(ByVal Cursore As TextCursor, ByVal Contenuto As Object, ByVal Assorbi As Boolean)
        insertString(Cursore, Oggetto, Assorbi)
        Caratteri(Cursore.Posizione - 1).Contenuto = Contenuto
    End Sub

    Friend Sub Inserisci(ByVal Posizione As Integer, ByVal Testo As String, ByVal Formato As Dictionary(Of String, Object))
        Caratteri.InsertRange(Posizione, Testo.Select(Function(Car) New Carattere(Car, Formato)))
    End Sub

    ''' <summary>
    ''' Replaces every occurrence; the new text takes the attributes of the first character it
    ''' replaces. Returns how many were replaced.
    ''' </summary>
    Friend Function Sostituisci(ByVal Cerca As String, ByVal Metti As String) As Integer
        If Cerca = "" Then Return 0
        Dim Quante = 0
        Dim Posizione = Valori().IndexOf(Cerca, StringComparison.Ordinal)
        Do While Posizione >= 0
            Dim Formato = Caratteri(Posizione).Attributi
            Caratteri.RemoveRange(Posizione, Cerca.Length)
            Inserisci(Posizione, Metti, Formato)
            Quante += 1
            Posizione = Valori().IndexOf(Cerca, Posizione + Metti.Length, StringComparison.Ordinal)
        Loop
        Return Quante
    End Function

    ''' <summary>
    ''' The plain text, with each table's cells in rows of tab-separated cells.
    ''' </summary>
    Friend Function TestoSemplice() As String
        Return String.Concat(Caratteri.Select(Function(Car) If(TypeOf Car.Contenuto Is TextTable, CType(Car.Contenuto, TextTable).TestoSemplice(), If(Car.Contenuto Is Nothing, Car.Valore.ToString, ""))))
    End Function
End Class

Public Class Carattere
    Public ReadOnly Valore As Char
    Public ReadOnly Attributi As Dictionary(Of String, Object)
    Public Contenuto As Object

    Public Sub New(ByVal Valore As Char, ByVal Attributi As Dictionary(Of String, Object))
        Me.Valore = Valore
        Me.Attributi = New Dictionary(Of String, Object)(Attributi, StringComparer.OrdinalIgnoreCase)
    End Sub
End Class

''' <summary>
''' Stands at Posizione; the characters between Ancora and Posizione are its selection.
''' </summary>
Public Class TextCursor
    Private ReadOnly Testo As Text
    Public Ancora, Posizione As Integer
    Public ReadOnly Attributi As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ByVal Testo As Text)
        Me.Testo = Testo
    End Sub

    Public Function getText() As Text
        Return Testo
    End Function

    ''' <summary>
    ''' Formats the selected characters and what is next written at the cursor; with nothing
    ''' selected, the paragraph too.
    ''' </summary>
    Public Sub setPropertyValue(ByVal Nome As String, ByVal Valore As Object)
        Attributi(Nome) = Valore
        If Ancora = Posizione Then Testo.Attributi(Nome) = Valore
        For Indice = Math.Min(Ancora, Posizione) To Math.Max(Ancora, Posizione) - 1
            Testo.Caratteri(Indice).Attributi(Nome) = Valore
        Next
    End Sub

    Public WriteOnly Property CharColor As Object
        Set(ByVal Valore As Object)
            setPropertyValue("CharColor", Valore)
        End Set
    End Property

    Public WriteOnly Property CharFontName As Object
        Set(ByVal Valore As Object)
            setPropertyValue("CharFontName", Valore)
        End Set
    End Property

    Public WriteOnly Property CharHeight As Object
        Set(ByVal Valore As Object)
            setPropertyValue("CharHeight", Valore)
        End Set
    End Property

    Public WriteOnly Property CharWeight As Object
        Set(ByVal Valore As Object)
            setPropertyValue("CharWeight", Valore)
        End Set
    End Property

    Public WriteOnly Property CharShadowed As Object
        Set(ByVal Valore As Object)
            setPropertyValue("CharShadowed", Valore)
        End Set
    End Property

    Public WriteOnly Property ParaAdjust As Object
        Set(ByVal Valore As Object)
            setPropertyValue("ParaAdjust", Valore)
        End Set
    End Property

    Public Sub goRight(ByVal Quanti As Integer, ByVal Estendi As Boolean)
        Vai(Posizione + Quanti, Estendi)
    End Sub

    Public Sub goLeft(ByVal Quanti As Integer, ByVal Estendi As Boolean)
        Vai(Posizione - Quanti, Estendi)
    End Sub

    Public Sub gotoStart(ByVal Estendi As Boolean)
        Vai(0, Estendi)
    End Sub

    Public Sub gotoEnd(ByVal Estendi As Boolean)
        Vai(Testo.Caratteri.Count, Estendi)
    End Sub

    Public Sub gotoRange(ByVal Altro As TextCursor, ByVal Estendi As Boolean)
        Vai(Altro.Posizione, Estendi)
    End Sub

    Private Sub Vai(ByVal Dove As Integer, ByVal Estendi As Boolean)
        Posizione = Math.Max(0, Math.Min(Dove, Testo.Caratteri.Count))
        If Not Estendi Then Ancora = Posizione
    End Sub

    ''' <summary>
    ''' Writes the file's plain text at the cursor.
    ''' </summary>
    Public Sub insertDocumentFromURL(ByVal Url As String, ByVal Argomenti As Object())
        Testo.insertString(Me, IO.File.ReadAllText(Desktop.Percorso(Url)), False)
    End Sub
End Class
