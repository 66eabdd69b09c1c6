''' <summary>
''' Exports a grid into a new spreadsheet, in landscape so a list that fills a maximised window fits
''' the page.
''' </summary>
Public Module ModuloStampaGrigliaImmagini
    Public Sub StampaGriglia(ByVal Griglia As DataGridView, ByVal Titolo As String)
        Dim FoglioCalcolo As New ControlloOpenOfficeCalcolo
        FoglioCalcolo.ControllaPresenzaOpenOffice()
        If Not FoglioCalcolo.OpenOfficePresente Then
            MsgBox("Non trovo OpenOffice su questo computer", vbCritical, "Azione annullata")
            Exit Sub
        End If
        FoglioCalcolo.NuovoFoglioCalcolo()
        FoglioCalcolo.StampaGriglia(Griglia, Titolo, True)
    End Sub
End Module
