''' <summary>
''' Exercises the number pad TastieraNumeri. Digit buttons report their digit, while Cancella,
''' Conferma and Avanti report 10, 11 and 12, and all buttons sit in one row. The tests cover the
''' wrapping scan that skips disabled buttons, mouse against timer-driven single-key input, the 1 to
''' 40 range of TempoScansione, and AttivaAvanti and DisattivaAvanti, which enable either Avanti
''' alone or every button except Avanti.
''' </summary>
Public Class TastieraNumeriTest
    <Fact>
    Public Sub ITastiMandanoIlLoroCodiceEStannoInRiga()
        Dim Tastiera As New TastieraNumeri
        Dim Premuti As New List(Of Integer)
        AddHandler Tastiera.ClickSulPulsante, Sub(Indice) Premuti.Add(Indice)
        For Each Tasto In {"Button7", "Button0", "ButtonCancella", "ButtonConferma", "ButtonAvanti"}
            Premi(Tastiera, Tasto)
        Next
        Assert.Equal({7, 0, 10, 11, 12}, Premuti)

        ' At 1560 by 80 the buttons step by 120 pixels, each 100 wide after a 20-pixel gap and 74
        ' high between 3-pixel margins, so Avanti at index 12 sits at 20 + 12 × 120 = 1460.
        Tastiera.Size = New Size(1560, 80)
        Assert.Equal(New Rectangle(20, 3, 100, 74), Tastiera.Controls("Button0").Bounds)
        Assert.Equal(New Rectangle(140, 3, 100, 74), Tastiera.Controls("Button1").Bounds)
        Assert.Equal(New Rectangle(1460, 3, 100, 74), Tastiera.Controls("ButtonAvanti").Bounds)
    End Sub

    <Fact>
    Public Sub LaScansioneGiraAiDueCapiESaltaITastiSpenti()
        Dim Tastiera As New TastieraNumeri
        Tastiera.ImpostaControllo()
        Assert.Equal(Color.Red, Tastiera.Controls("Button0").BackColor)
        ' Moving left from Button0 wraps to the last index, 12.
        Tastiera.CasellaASinistra()
        Assert.Equal(12, Tastiera.PulsanteConfermato)
        Assert.Equal(Color.Red, Tastiera.Controls("ButtonAvanti").BackColor)
        Assert.Equal(Color.FloralWhite, Tastiera.Controls("Button0").BackColor)
        Tastiera.CasellaADestra()
        Assert.Equal(0, Tastiera.PulsanteConfermato)
        Tastiera.Controls("Button1").Enabled = False
        ' With Button1 disabled, moving right from 0 skips it and lands on 2, and moving left from
        ' 2 skips it back to 0.
        Tastiera.CasellaADestra()
        Assert.Equal(2, Tastiera.PulsanteConfermato)
        Tastiera.CasellaASinistra()
        Assert.Equal(0, Tastiera.PulsanteConfermato)
        Tastiera.Enabled = False
        Assert.True(Task.Run(Sub() Tastiera.CasellaADestra()).Wait(2000))
        Assert.True(Task.Run(Sub() Tastiera.CasellaASinistra()).Wait(2000))
        Assert.Equal(0, Tastiera.PulsanteConfermato)
    End Sub

    <Fact>
    Public Sub ImpostaControlloSecondoIlTipoDiInput()
        Dim Tastiera As New TastieraNumeri With {.TipoInput = TastieraNumeri.TipologiaInput.Mouse}
        Tastiera.ImpostaControllo()
        Assert.All(Tastiera.Controls.Cast(Of Control), Sub(Tasto) Assert.Equal(Color.FloralWhite, Tasto.BackColor))
        Assert.False(Timer(Tastiera).Enabled)

        Tastiera.TipoInput = TastieraNumeri.TipologiaInput.MonoTasto
        ' 3 steps of 250 ms give the 750 ms interval checked below; with no ColoreScansione set,
        ' the highlight here is red.
        Tastiera.TempoScansione = 3
        Tastiera.ImpostaControllo()
        Assert.Equal(Color.Red, Tastiera.Controls("Button0").BackColor)
        Assert.Equal(750, Timer(Tastiera).Interval)
        Assert.True(Timer(Tastiera).Enabled)
        ' Stops the timer so the scan does not keep running once the test ends.
        Tastiera.DisattivaScansioneAutomatica()
    End Sub

    <Fact>
    Public Sub TempoScansioneFuoriIntervalloAvvisaETieneIlValore()
        Dim Tastiera As New TastieraNumeri With {.TempoScansione = 1}
        Assert.Equal("Impostare il tempo di scansione", RispondiAlDialogo(Sub() Tastiera.TempoScansione = 0))
        Assert.Equal("Impostare il tempo di scansione", RispondiAlDialogo(Sub() Tastiera.TempoScansione = 41))
        Assert.Equal(1, Tastiera.TempoScansione)
    End Sub

    <Fact>
    Public Sub AvantiSoloOTuttiTranneAvanti()
        Dim Tastiera As New TastieraNumeri
        Tastiera.AttivaAvanti()
        Assert.True(Tastiera.AvantiAttivo)
        Assert.Equal({"ButtonAvanti"}, Tastiera.Controls.Cast(Of Control).Where(Function(Tasto) Tasto.Enabled).Select(Function(Tasto) Tasto.Name))
        ' Only Avanti is enabled, so moving right from 0 passes every other button and stops on
        ' 12.
        Tastiera.CasellaADestra()
        Assert.Equal(12, Tastiera.PulsanteConfermato)
        Tastiera.DisattivaAvanti()
        Assert.False(Tastiera.AvantiAttivo)
        Assert.Equal({"ButtonAvanti"}, Tastiera.Controls.Cast(Of Control).Where(Function(Tasto) Not Tasto.Enabled).Select(Function(Tasto) Tasto.Name))
    End Sub
End Class
