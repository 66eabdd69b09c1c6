' Stand-in for the office suite's text document: its body text with the tables and pictures in
' it, search and replace, and a copy of its text saved to a file, kept in memory.

Public Class TextDocument
    Inherits Documento
    Public ReadOnly Property Text As New Text
    Public ReadOnly Property CurrentController As Controller

    Public Sub New(ByVal Contenuto As String)
        Text.String = Contenuto
        CurrentController = New Controller(Text)
    End Sub

    Public Function GetText() As Text
        Return Text
    End Function

    Public Function createInstance(ByVal Servizio As String) As Object
        Select Case Servizio
            Case "com.sun.star.text.TextTable"
                Return New TextTable
            Case "com.sun.star.text.TextGraphicObject"
                Return New GraphicObject
        End Select
        Throw New ArgumentException("Servizio sconosciuto: " & Servizio)
    End Function

    Public Function createReplaceDescriptor() As ReplaceDescriptor
        Return New ReplaceDescriptor
    End Function

    ''' <summary>
    ''' Replaces in the body and in the cells of its tables.
    ''' </summary>
    Public Function replaceAll(ByVal Descrittore As ReplaceDescriptor) As Integer
        Dim Testi = {Text}.Concat(Text.Contenuti.OfType(Of TextTable).SelectMany(Function(Tabella) Tabella.Celle.Values))
        Return Testi.Sum(Function(Testo) Testo.Sostituisci(Descrittore.Cerca, Descrittore.Metti))
    End Function

    ''' <summary>
    ''' Writes the document's plain text to the file: the filter is taken, but no real PDF is made.
    ''' </summary>
    Public Sub storeToURL(ByVal Url As String, ByVal Argomenti As Object())
        IO.File.WriteAllText(Desktop.Percorso(Url), Text.TestoSemplice())
    End Sub
End Class

Public Class Controller
    Private ReadOnly Testo As Text

    Public Sub New(ByVal Testo As Text)
        Me.Testo = Testo
    End Sub

    ''' <summary>
    ''' The view cursor stands at the start of the body.
    ''' </summary>
    Public Function getViewCursor() As TextCursor
        Return Testo.createTextCursor()
    End Function
End Class

Public Class ReplaceDescriptor
    Public Cerca, Metti As String

    Public Sub setSearchString(ByVal Testo As String)
        Cerca = Testo
    End Sub

    Public Sub setReplaceString(ByVal Testo As String)
        Metti = Testo
    End Sub
End Class

''' <summary>
''' Cells named from A1, a letter a column and a number a row, within the size it was given.
''' </summary>
Public Class TextTable
    Public Righe, Colonne As Integer
    Public ReadOnly Celle As New Dictionary(Of String, Text)
    Public ReadOnly Proprieta As New Dictionary(Of String, Object)

    Public Sub initialize(ByVal Righe As Integer, ByVal Colonne As Integer)
        Me.Righe = Righe
        Me.Colonne = Colonne
    End Sub

    Public Function getCellByName(ByVal Nome As String) As Text
        Dim Colonna = AscW(Nome(0)) - AscW("A"c) + 1
        Dim Riga = CInt(Nome.Substring(1))
        If Colonna < 1 OrElse Colonna > Colonne OrElse Riga < 1 OrElse Riga > Righe Then Throw New ArgumentException("Cella fuori dalla tabella: " & Nome)
        If Not Celle.ContainsKey(Nome) Then Celle(Nome) = New Text
        Return Celle(Nome)
    End Function

    Public Sub setPropertyValue(ByVal Nome As String, ByVal Valore As Object)
        Proprieta(Nome) = Valore
    End Sub

    Friend Function TestoSemplice() As String
        Return String.Concat(Enumerable.Range(1, Righe).Select(Function(Riga) String.Join(vbTab, Enumerable.Range(1, Colonne).Select(Function(Colonna) If(Celle.ContainsKey(ChrW(64 + Colonna) & Riga), Celle(ChrW(64 + Colonna) & Riga).String, ""))) & vbLf))
    End Function
End Class

Public Class GraphicObject
    Public Graphic As Object
    Public Width, Height, AnchorType As Integer

    Public Sub setPropertyValue(ByVal Nome As String, ByVal Valore As Object)
        If Nome = "Graphic" Then Graphic = Valore
    End Sub
End Class
