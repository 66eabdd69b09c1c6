' Stand-in for the office suite's text document: its body text, kept in memory.

Public Class TextDocument
    Inherits Documento
    Public ReadOnly Property Text As New Text

    Public Sub New(ByVal Contenuto As String)
        Text.String = Contenuto
    End Sub
End Class
