''' <summary>
''' Checks how ConvertiDaCifreInLettere spells numbers in Italian. NumeroInLettere writes a number
''' in words and joins any decimal part with " E ". EuroInLettere writes the whole euros in words,
''' then a slash and exactly two digits of cents. The tests cover vowel elision, single-word forms
''' for one thousand or one million, zero, the other output formats, and the limits where the
''' converter throws instead of writing.
''' </summary>
Public Class ConvertiDaCifreInLettereTest
    Private Const Formato = ConvertiDaCifreInLettere.EnumFormatoNumeroInLettere.Maiuscolo

    <Fact>
    Public Sub NumeroInLettereScriveLeCifreInParole()
        Assert.Equal("CENTOVENTITREMILAQUATTROCENTOCINQUANTASEI", ConvertiDaCifreInLettere.NumeroInLettere(123456, Formato))
    End Sub

    <Fact>
    Public Sub EuroInLettereAggiungeICentesimi()
        Assert.Equal("DODICI/50", ConvertiDaCifreInLettere.EuroInLettere(12.5D, Formato))
    End Sub

    <Fact>
    Public Sub LeDecineSiElidonoDavantiAUnoEOtto()
        ' Twenty and thirty drop their final vowel before UNO and OTTO, so 21 is VENT+UNO and 38
        ' is TRENT+OTTO, while 23 keeps VENTI.
        Assert.Equal("VENTUNO", ConvertiDaCifreInLettere.NumeroInLettere(21, Formato))
        Assert.Equal("TRENTOTTO", ConvertiDaCifreInLettere.NumeroInLettere(38, Formato))
        Assert.Equal("VENTITRE", ConvertiDaCifreInLettere.NumeroInLettere(23, Formato))
        Assert.Equal("QUARANTA", ConvertiDaCifreInLettere.NumeroInLettere(40, Formato))
        Assert.Equal("DICIASSETTE", ConvertiDaCifreInLettere.NumeroInLettere(17, Formato))
    End Sub

    <Fact>
    Public Sub IGruppiDaUnoUsanoLaParolaIntera()
        ' A group worth exactly one takes the single word, so 1000 is MILLE rather than UNMILA and
        ' 1000000 is UNMILIONE, while 2001 still writes DUEMILA and then UNO.
        Assert.Equal("MILLE", ConvertiDaCifreInLettere.NumeroInLettere(1000, Formato))
        Assert.Equal("UNMILIONE", ConvertiDaCifreInLettere.NumeroInLettere(1000000, Formato))
        Assert.Equal("DUEMILAUNO", ConvertiDaCifreInLettere.NumeroInLettere(2001, Formato))
        Assert.Equal("DUEMILIONITREMILA", ConvertiDaCifreInLettere.NumeroInLettere(2003000, Formato))
    End Sub

    <Fact>
    Public Sub ZeroEParteDecimale()
        Assert.Equal("ZERO", ConvertiDaCifreInLettere.NumeroInLettere(0, Formato))
        Assert.Equal("DODICI E CINQUE", ConvertiDaCifreInLettere.NumeroInLettere(12.5D, Formato))
    End Sub

    <Fact>
    Public Sub ICinqueFormati()
        Try
            Assert.Equal("duemilauno", ConvertiDaCifreInLettere.NumeroInLettere(2001, ConvertiDaCifreInLettere.EnumFormatoNumeroInLettere.Minuscolo))
            Assert.Equal("Duemilauno", ConvertiDaCifreInLettere.NumeroInLettere(2001, ConvertiDaCifreInLettere.EnumFormatoNumeroInLettere.Capitalizzato))
            ' The spaced formats put a space before each group, which also gives the result a
            ' leading space.
            Assert.Equal(" DUEMILIONI TREMILA", ConvertiDaCifreInLettere.NumeroInLettere(2003000, ConvertiDaCifreInLettere.EnumFormatoNumeroInLettere.SpaziatoMaiuscolo))
            Assert.Equal(" duemilioni tremila", ConvertiDaCifreInLettere.NumeroInLettere(2003000, ConvertiDaCifreInLettere.EnumFormatoNumeroInLettere.SpaziatoMinuscolo))
        Finally
            ' This runs even when an assertion fails, so Maiuscolo is the last format passed,
            ' which matters if the converter keeps it for later calls that give none.
            ConvertiDaCifreInLettere.NumeroInLettere(0, Formato)
        End Try
    End Sub

    <Fact>
    Public Sub EuroScriveSempreDueCifreDiCentesimi()
        Assert.Equal("SETTE/00", ConvertiDaCifreInLettere.EuroInLettere(7, Formato))
        Assert.Equal("DODICI/05", ConvertiDaCifreInLettere.EuroInLettere(12.05D, Formato))
        ' 2.20 times 5.50 is the Decimal 12.1000, and its trailing zeros must not count as extra
        ' decimals, so the cents come out as 10.
        Assert.Equal("DODICI/10", ConvertiDaCifreInLettere.EuroInLettere(2.20D * 5.50D, Formato))
    End Sub

    <Fact>
    Public Sub NumeriTroppoLunghiEDecimaliInPiuSonoRifiutati()
        Assert.Throws(Of OverflowException)(Function() ConvertiDaCifreInLettere.NumeroInLettere(1000000000000000000000D))
        Assert.Throws(Of OverflowException)(Function() ConvertiDaCifreInLettere.EuroInLettere(1000000000000000000000D))
        ' The largest accepted value has 21 integer digits, 999 followed by 18 zeros, and one more
        ' digit throws OverflowException; three decimals in euros throw NotSupportedException.
        Assert.Equal("NOVECENTONOVANTANOVEMILIARDIDIMILIARDI", ConvertiDaCifreInLettere.NumeroInLettere(999000000000000000000D, Formato))
        Assert.Throws(Of NotSupportedException)(Function() ConvertiDaCifreInLettere.EuroInLettere(12.345D))
    End Sub
End Class
