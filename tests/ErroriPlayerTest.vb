''' <summary>
''' Checks that an ErroriPlayer built from code 263 reports "Errore MCI 263".
''' </summary>
Public Class ErroriPlayerTest
    <Fact>
    Public Sub IlMessaggioEQuelloDiWinmmPerIlCodice()
        Assert.Equal("Errore MCI 263", New ErroriPlayer(263).Message)
    End Sub
End Class
