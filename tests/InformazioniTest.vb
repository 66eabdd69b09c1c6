''' <summary>
''' Opens each about window through its Informazioni method and checks the form type shown, its back
''' colour, and the name, version and conditions text copied into it, then checks that it closes.
''' Apri passes fixed arguments and returns the newest open form, so each call must return with its
''' window still open. The second test shows that without modifiable archives the text keeps two
''' lines, and that two windows of one form type hold their own labels.
''' </summary>
Public Class InformazioniTest
    Private Const Condizioni = "Questo software può essere copiato, distribuito ed utilizzato liberamente." & vbCrLf & "Se ne esclude la decompilazione e qualsiasi utilizzo a scopo di lucro."

    Private Shared Function Apri(ByVal Chiamata As Action(Of Color, String, String, Boolean), Optional ByVal ArchiviModificabili As Boolean = True) As Form
        Chiamata(Color.Teal, "Programma", "Versione 2.1", ArchiviModificabili)
        ' The last entry of OpenForms is taken as the window the call just opened.
        Return Application.OpenForms(Application.OpenForms.Count - 1)
    End Function

    <Fact>
    Public Sub OgniFinestraMostraNomeVersioneECondizioniESiChiude()
        ' The Drarilin and Garvovex methods both open the same FormInformazioniConAltri type.
        Dim Finestre As New Dictionary(Of Action(Of Color, String, String, Boolean), String) From {
            {AddressOf Informazioni.InformazioniMie, "FormInformazioniMie"},
            {AddressOf Informazioni.InformazioniMieLargo, "FormInformazioniMieLargo"},
            {AddressOf Informazioni.InformazioniEvvozoZalvivia, "FormInformazioniEvvozoZalvivia"},
            {AddressOf Informazioni.InformazioniZalvivia, "FormInformazioniZalvivia"},
            {AddressOf Informazioni.InformazioniDrarilin, "FormInformazioniConAltri"},
            {AddressOf Informazioni.InformazioniGarvovex, "FormInformazioniConAltri"},
            {AddressOf Informazioni.InformazioniDralezoZalvivia, "FormInformazioniDralezoZalvivia"}}
        For Each Finestra In Finestre
            Dim Aperta = Apri(Finestra.Key)
            Assert.Equal(Finestra.Value, Aperta.GetType().Name)
            Assert.True(Aperta.Visible)
            Assert.Equal(Color.Teal, Aperta.BackColor)
            Assert.Equal("Programma", Aperta.Controls("LabelNomeSw").Text)
            Assert.Equal("Versione 2.1", Aperta.Controls("LabelVersione").Text)
            ' With ArchiviModificabili True, the conditions gain a third line that allows changes
            ' to the external archives.
            Assert.Equal(Condizioni & vbCrLf & "E' ammessa la modifica di tutti gli archivi esterni.", Aperta.Controls("LabelInfo").Text)
            ' Windows that have a ButtonChiudi are closed through it, so the button itself must
            ' remove the form from OpenForms.
            If Aperta.Controls.ContainsKey("ButtonChiudi") Then
                DirectCast(Aperta.Controls("ButtonChiudi"), Button).PerformClick()
            Else
                Aperta.Close()
            End If
            Assert.DoesNotContain(Aperta, Application.OpenForms.Cast(Of Form))
        Next
    End Sub

    <Fact>
    Public Sub SenzaArchiviModificabiliDueRigheEGarvovexCambiaSoloLaSua()
        Dim Garvovex = Apri(AddressOf Informazioni.InformazioniGarvovex, False)
        Dim Drarilin = Apri(AddressOf Informazioni.InformazioniDrarilin)
        Try
            Assert.Equal(Condizioni, Garvovex.Controls("LabelInfo").Text)
            ' Garvovex sets its own Label3 text and hides LinkLabel2 on its instance, while the
            ' Drarilin window of the same type keeps its own text and visible link, so the change
            ' stays with one window.
            Assert.Equal("Paola Rinaldi", Garvovex.Controls("Label3").Text)
            Assert.False(Garvovex.Controls("LinkLabel2").Visible)
            Assert.Equal("Drarilin Galmevex", Drarilin.Controls("Label3").Text)
            Assert.True(Drarilin.Controls("LinkLabel2").Visible)
        Finally
            Garvovex.Close()
            Drarilin.Close()
        End Try
    End Sub
End Class
