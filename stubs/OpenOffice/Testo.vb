' Stand-in for the office suite's text, in a text document or in a cell: its characters, each
' with the attributes it was written with, and the cursors that write and format them.

Public Class Text
    Public ReadOnly Caratteri As New List(Of Carattere)
    ''' <summary>
    ''' The paragraph's attributes: what a cursor with nothing selected sets, taken by the text
    ''' that String writes.
    ''' </summary>
    Public ReadOnly Attributi As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Public Property [String] As String
        Get
            Return New String(Caratteri.Select(Function(Car) Car.Valore).ToArray)
        End Get
        Set(ByVal Valore As String)
            Caratteri.Clear()
            Inserisci(0, Valore, Attributi)
        End Set
    End Property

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

    Friend Sub Inserisci(ByVal Posizione As Integer, ByVal Testo As String, ByVal Formato As Dictionary(Of String, Object))
        Caratteri.InsertRange(Posizione, Testo.Select(Function(Car) New Carattere(Car, Formato)))
    End Sub
End Class

Public Class Carattere
    Public ReadOnly Valore As Char
    Public ReadOnly Attributi As Dictionary(Of String, Object)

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
End Class
