' Stand-in for the office suite's automation, which this machine lacks: the service manager that
' CreateObject("com.sun.star.ServiceManager") gives, and the desktop that loads documents. It keeps
' every document it loads in Desktop.Componenti, in memory, so a caller can read back what was done.
Imports System.Runtime.InteropServices

<ProgId("com.sun.star.ServiceManager")>
Public Class ServiceManager
    Public Function createInstance(ByVal Servizio As String) As Object
        Select Case Servizio
            Case "com.sun.star.frame.Desktop"
                Return New Desktop
            Case "com.sun.star.graphic.GraphicProvider"
                Return New GraphicProvider
        End Select
        Throw New ArgumentException("Servizio sconosciuto: " & Servizio)
    End Function

    Public Function Bridge_GetStruct(ByVal Struttura As String) As Object
        If Struttura <> "com.sun.star.beans.PropertyValue" Then Throw New ArgumentException("Struttura sconosciuta: " & Struttura)
        Return New PropertyValue
    End Function
End Class

Public Class PropertyValue
    Public Name As String
    Public Value As Object
End Class

Public Class Desktop
    Public Shared ReadOnly Componenti As New List(Of Object)

    ''' <summary>
    ''' A factory URL gives a new empty document; a file URL opens that file, a spreadsheet as rows
    ''' of tab-separated cells and any other file as a text document.
    ''' </summary>
    Public Function loadComponentFromURL(ByVal Url As String, ByVal Cornice As String, ByVal Ricerca As Integer, ByVal Argomenti As Object()) As Object
        Dim Componente As Documento
        If Url = "private:factory/scalc" Then
            Componente = New SpreadsheetDocument("")
        ElseIf Url = "private:factory/swriter" Then
            Componente = New TextDocument("")
        Else
            Dim File As String = Percorso(Url)
            Select Case IO.Path.GetExtension(File).ToLower
                Case ".ods", ".xls", ".xlsx", ".csv"
                    Componente = New SpreadsheetDocument(IO.File.ReadAllText(File))
                Case Else
                    Componente = New TextDocument(IO.File.ReadAllText(File))
            End Select
        End If
        Componente.Hidden = Argomenti.Any(Function(Argomento) Argomento IsNot Nothing AndAlso Argomento.Name = "Hidden" AndAlso Argomento.Value)
        Componenti.Add(Componente)
        Return Componente
    End Function

    ''' <summary>
    ''' The path of a file URL as ConvertToUrl makes it: file:/// before the path, | for :, %20 for
    ''' a space.
    ''' </summary>
    Public Shared Function Percorso(ByVal Url As String) As String
        Return Url.Substring("file:///".Length).Replace("|", ":").Replace("%20", " ")
    End Function
End Class

Public Class GraphicProvider
    ''' <summary>
    ''' The picture in the file that the URL among the properties names; a missing file throws.
    ''' </summary>
    Public Function queryGraphic(ByVal Proprieta As Object()) As Object
        Return System.Drawing.Image.FromFile(Desktop.Percorso(Proprieta.Single(Function(Voce) Voce.Name = "URL").Value))
    End Function
End Class

Public MustInherit Class Documento
    Public Hidden As Boolean
    Public Closed As Boolean

    Public Sub Close(ByVal DaChiudere As Boolean)
        Closed = True
    End Sub
End Class

''' <summary>
''' Items of a collection, each made on first use, found by index or by name.
''' </summary>
Public Class Elenco(Of T As New)
    Private ReadOnly Voci As New Dictionary(Of Object, T)

    Public Function getByIndex(ByVal Indice As Integer) As T
        Return Voce(Indice)
    End Function

    Public Function getByName(ByVal Nome As String) As T
        Return Voce(Nome)
    End Function

    Private Function Voce(ByVal Chiave As Object) As T
        If Not Voci.ContainsKey(Chiave) Then Voci(Chiave) = New T
        Return Voci(Chiave)
    End Function
End Class
