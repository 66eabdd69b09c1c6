Imports System.Text

''' <summary>
''' Exception whose message is the winmm text for an MCI error code.
''' </summary>
Public Class ErroriPlayer
    ' Restituisce l'errore in base al codice
    Inherits Exception

    Declare Function mciGetErrorString Lib "winmm.dll" Alias "mciGetErrorString" _
                                    (ByVal dwError As Integer, _
                                    ByVal lpstrBuffer As StringBuilder, _
                                    ByVal uLength As Integer) As Integer

    Public Sub New(ByVal errorCode As Integer)
        ' Passa l'errore alla base Exception
        MyBase.New(GetMCIErrorString(errorCode))
    End Sub

    Private Shared Function GetMCIErrorString(ByVal errorCode As Integer) As String
        ' Chiama la funzione Win32 mciGetErrorString
        Dim buffer As New StringBuilder(256)
        ' Buffer of 256 characters, with its capacity passed as the length limit. The return value
        ' is not checked.
        mciGetErrorString(errorCode, buffer, buffer.Capacity)
        Return buffer.ToString()
    End Function

End Class
