''' <summary>
''' Exercises the five-button arrow pad TastieraFrecce. Each button raises ClickSulPulsante with its
''' index, and the pad stays square with its buttons laid out as a cross. The scan highlight moves
''' and wraps at both ends, skipping disabled buttons. ImpostaControllo switches between plain mouse
''' input and a timer-driven single-key scan whose step is TempoScansione times 250 ms.
''' </summary>
Public Class TastieraFrecceTest
    ''' <summary>
    ''' Position in this array is the index each button reports, from 0 for Conferma through 4 for
    ''' Sinistra.
    ''' </summary>
    Private ReadOnly Tasti As String() = {"ButtonConferma", "ButtonSu", "ButtonDestra", "ButtonGiu", "ButtonSinistra"}

    <Fact>
    Public Sub ITastiMandanoIlLoroIndiceELaTastieraRestaQuadrata()
        Dim Tastiera As New TastieraFrecce
        Dim Premuti As New List(Of Integer)
        AddHandler Tastiera.ClickSulPulsante, Sub(Indice) Premuti.Add(Indice)
        For Each Tasto In Tasti
            Premi(Tastiera, Tasto)
        Next
        Assert.Equal({0, 1, 2, 3, 4}, Premuti)

        Tastiera.Width = 300
        Assert.Equal(300, Tastiera.Height)
        ' Width 300 forces height 300, split into a 3 by 3 grid of 100-pixel cells, with Conferma
        ' in the centre and the arrows on its four sides.
        Dim Posti = {New Point(100, 100), New Point(100, 0), New Point(200, 100), New Point(100, 200), New Point(0, 100)}
        For i = 0 To 4
            Assert.Equal(New Rectangle(Posti(i), New Size(100, 100)), Tastiera.Controls(Tasti(i)).Bounds)
        Next
    End Sub

    <Fact>
    Public Sub LaScansioneGiraAiDueCapiESaltaITastiSpenti()
        Dim Tastiera As New TastieraFrecce
        Tastiera.ImpostaControllo()
        Assert.Equal(Color.Red, Tastiera.Controls("ButtonConferma").BackColor)
        ' Moving left from index 0 wraps to 4, repainting the old button FloralWhite and the new
        ' one red.
        Tastiera.CasellaASinistra()
        Assert.Equal(4, Tastiera.PulsanteConfermato)
        Assert.Equal(Color.Red, Tastiera.Controls("ButtonSinistra").BackColor)
        Assert.Equal(Color.FloralWhite, Tastiera.Controls("ButtonConferma").BackColor)
        Tastiera.CasellaADestra()
        Assert.Equal(0, Tastiera.PulsanteConfermato)
        Tastiera.Controls("ButtonSu").Enabled = False
        Tastiera.CasellaADestra()
        Assert.Equal(2, Tastiera.PulsanteConfermato)
        Tastiera.CasellaASinistra()
        Assert.Equal(0, Tastiera.PulsanteConfermato)
        Tastiera.Enabled = False
        ' With the whole pad disabled no button can be reached; running each move as a task with a
        ' two-second wait catches a search that never ends, and the selection stays at 0.
        Assert.True(Task.Run(Sub() Tastiera.CasellaADestra()).Wait(2000))
        Assert.True(Task.Run(Sub() Tastiera.CasellaASinistra()).Wait(2000))
        Assert.Equal(0, Tastiera.PulsanteConfermato)
    End Sub

    <Fact>
    Public Sub ImpostaControlloSecondoIlTipoDiInput()
        Dim Tastiera As New TastieraFrecce With {.TipoInput = TastieraFrecce.TipologiaInput.Mouse, .ColoreScansione = Color.Blue}
        Tastiera.ImpostaControllo()
        Assert.All(Tasti, Sub(Tasto) Assert.Equal(Color.FloralWhite, Tastiera.Controls(Tasto).BackColor))
        Assert.False(Timer(Tastiera).Enabled)

        Tastiera.TipoInput = TastieraFrecce.TipologiaInput.MonoTasto
        Tastiera.TempoScansione = 1
        Tastiera.ImpostaControllo()
        Assert.Equal(Color.Blue, Tastiera.Controls("ButtonConferma").BackColor)
        ' TempoScansione 1 gives a 250 ms timer; the loop pumps messages so the timer can tick and
        ' move the scan to 1.
        Assert.Equal(250, Timer(Tastiera).Interval)
        Assert.True(Timer(Tastiera).Enabled)
        Dim Fine = Now.AddSeconds(2)
        Do While Tastiera.PulsanteConfermato = 0 And Now < Fine
            Application.DoEvents()
        Loop
        Assert.Equal(1, Tastiera.PulsanteConfermato)
        Tastiera.DisattivaScansioneAutomatica()
    End Sub

    <Fact>
    Public Sub TempoScansioneFuoriIntervalloAvvisaETieneIlValore()
        Dim Tastiera As New TastieraFrecce With {.TempoScansione = 40}
        ' Only 1 to 40 is accepted: 41 and 0 bring up this warning, and the value stays 40.
        Assert.Equal("Impostare il tempo di scansione", RispondiAlDialogo(Sub() Tastiera.TempoScansione = 41))
        Assert.Equal("Impostare il tempo di scansione", RispondiAlDialogo(Sub() Tastiera.TempoScansione = 0))
        Assert.Equal(40, Tastiera.TempoScansione)
    End Sub
End Class
