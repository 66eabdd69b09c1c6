''' <summary>
''' Spells a Decimal out in Italian words, either as a plain number or as an amount whose cents stay
''' as two digits after a slash. The integer part is zero-padded to 21 digits and cut into seven
''' three-digit groups. RisolviTerzina spells each non-zero group from the word lists in
''' NumeroInParola, and GruppoInParola then adds the group's scale word. A positive fractional part
''' is spelled as a second number after " e ". The overloads taking EnumFormatoNumeroInLettere set
''' the shared SpazioSeparatore flag first and then change the case of the whole result.
''' </summary>
Public Class ConvertiDaCifreInLettere

    Public Enum EnumFormatoNumeroInLettere As Byte
        Maiuscolo = 0
        Minuscolo = 1
        Capitalizzato = 2
        SpaziatoMaiuscolo = 3
        SpaziatoMinuscolo = 4
    End Enum

    ''' <summary>
    ''' Shared by every call. When True, RisolviTerzina puts a space before each group it spells in
    ''' words, so 2023 becomes " Duemila Ventitre". Only the formatting overloads change it, and it
    ''' keeps its value for later calls of the one-argument functions.
    ''' </summary>
    Private Shared SpazioSeparatore As Boolean = False

    Public Shared Function NumeroInLettere(ByVal Numero As Decimal) As String
        Dim Decimali As Decimal
        Dim PosizioneEsponente As Short
        Dim Contatore As Byte
        Dim Conversione As String = ""
        Dim StrNumero As String = Numero.ToString("G21")
        PosizioneEsponente = StrNumero.IndexOf("E")
        ' A value that G21 can only print with an exponent is rejected, because the group loop
        ' below reads at most 21 digits.
        If PosizioneEsponente <> -1 Then
            Throw New OverflowException("Numero troppo lungo per essere convertito")
        End If
        Decimali = Numero - Decimal.Truncate(Numero)
        Dim PosizioneTerzina As Short
        If Decimali > 0 Then
            ' Drops the leading "0." of the fraction. For 12.5 this leaves "5", so the result is
            ' NumeroInLettere(12) & " e " & NumeroInLettere(5).
            StrNumero = Decimali.ToString.Substring(2)
            Conversione = NumeroInLettere(Decimal.Truncate(Numero)) & " e " & NumeroInLettere(Decimal.Parse(StrNumero))

        ElseIf Numero = 0 Then
            Conversione = "zero"
        Else
            ' Padding to 21 digits lets the loop read seven fixed groups at positions 0, 3, ...
            ' 18. Contatore runs from 1 for the 10^18 group to 7 for units. For 2023 the last two
            ' groups are "002" and "023", giving "Due" & "mila" then "Ventitre" & "", so
            ' "DuemilaVentitre".
            StrNumero = StrNumero.PadLeft(21, "0")
            PosizioneTerzina = 0
            Do
                Contatore += 1
                Dim StrParziale As String = StrNumero.Substring(PosizioneTerzina, 3)
                ' All-zero groups add nothing, so 1000000 yields only "Unmilione". A group equal
                ' to 1 takes its whole word from GruppoInParola, since RisolviTerzina returns an
                ' empty string for it.
                If CInt(StrParziale) > 0 Then _
                    Conversione &= RisolviTerzina(StrParziale) _
                    & GruppoInParola(Contatore, CInt(StrParziale) = 1)
                PosizioneTerzina += 3
            Loop Until PosizioneTerzina > 18
        End If
        Return Conversione
    End Function

    Private Shared Function RisolviTerzina(ByVal Cifre As String) As String
        ' A group of exactly 1 is left to GruppoInParola, which supplies "Uno", "Mille",
        ' "Unmilione" and so on.
        If Integer.Parse(Cifre) = 1 Then Return ""

        Dim Centinaia, Decine, Unita As Byte
        Dim StrRitorno As String = ""
        Dim StrCento As String
        ' Each one-character digit string is converted implicitly to Byte. NumeroInLettere always
        ' passes exactly three characters.
        Centinaia = Cifre.Substring(0, 1) : Decine = Cifre.Substring(1, 1) : Unita = Cifre.Substring(2, 1)
        StrCento = "cento"

        If Centinaia = 1 Then StrRitorno = StrCento
        If Centinaia > 1 Then StrRitorno = NumeroInParola(Centinaia) & StrCento

        ' StrCento is reused here to hold the tens word, e.g. "trenta" when Decine is 3.
        If Decine > 0 Then StrCento = NumeroInParola(CByte(Decine * 10))

        ' Before uno and otto the tens word loses its last vowel, so 31 gives "trent" & "uno".
        If Decine > 1 And (Unita = 1 Or Unita = 8) Then
            StrRitorno &= Left(StrCento, StrCento.Length - 1) 'trentuno
        ElseIf Decine > 1 And Unita > 1 Then
            StrRitorno &= StrCento 'ventotto
        ElseIf Decine > 0 Then
            StrRitorno &= NumeroInParola(CByte(Decine * 10 + Unita))
            Unita = 0
        End If
        If Unita > 0 Then StrRitorno &= NumeroInParola(Unita)
        ' Each group is capitalized on its own, which is why unformatted output reads like
        ' "DuemilaVentitre".
        If SpazioSeparatore Then Return " " & TestoCapitalizzato(StrRitorno) Else Return TestoCapitalizzato(StrRitorno)
    End Function

    ''' <summary>
    ''' Choose is 1-based, and callers never pass 0. Above 19 only whole tens arrive, so Cifra / 10
    ''' is an exact index from 2 ("venti") to 9.
    ''' </summary>
    Private Shared Function NumeroInParola(ByVal Cifra As Byte) As String
        If Cifra <= 19 Then
            Return Choose(Cifra, "uno", "due", "tre", "quattro", "cinque", _
                                            "sei", "sette", "otto", "nove", "dieci", _
                                            "undici", "dodici", "tredici", "quattordici", "quindici", _
                                            "sedici", "diciassette", "diciotto", "diciannove")
        Else
            Return Choose(Cifra / 10, "", "venti", "trenta", "quaranta", "cinquanta", _
                                            "sessanta", "settanta", "ottanta", "novanta")
        End If
    End Function

    ''' <summary>
    ''' Grp is the group position from NumeroInLettere: 1 for the 10^18 group through 7 for units.
    ''' Uno selects the singular form, used when that group is exactly 1.
    ''' </summary>
    Private Shared Function GruppoInParola(ByVal Grp As Byte, ByVal Uno As Boolean) As String
        If Uno Then 'caso in cui nel GRUPPO COMPLESSIVO sia presente SOLO LA CIFRA 1
            Return Choose(Grp, "Unmiliardodimiliardi", "Unmilionedimiliardi", "Millemiliardi", "Unmiliardo", "Unmilione", "Mille", "Uno")
        Else 'caso in cui il GRUPPO COMPLESSIVO sia diverso da 1
            Return Choose(Grp, "miliardidimiliardi", "milionidimiliardi", "milamiliardi", "miliardi", "milioni", "mila", "")
        End If
    End Function


    ''' <summary>
    ''' Sets SpazioSeparatore before converting, then changes the case of the whole string.
    ''' Capitalizzato lowercases everything after the first letter, so 2023 gives "Duemilaventitre".
    ''' </summary>
    Public Shared Function NumeroInLettere(ByVal Numero As Decimal, ByVal FormatoDiOutput As EnumFormatoNumeroInLettere) As String
        Select Case FormatoDiOutput
            Case EnumFormatoNumeroInLettere.Maiuscolo
                SpazioSeparatore = False
                Return NumeroInLettere(Numero).ToUpper
            Case EnumFormatoNumeroInLettere.Capitalizzato
                SpazioSeparatore = False
                Return TestoCapitalizzato(NumeroInLettere(Numero))
            Case EnumFormatoNumeroInLettere.Minuscolo
                SpazioSeparatore = False
                Return NumeroInLettere(Numero).ToLower
            Case EnumFormatoNumeroInLettere.SpaziatoMaiuscolo
                SpazioSeparatore = True
                Return NumeroInLettere(Numero).ToUpper
            Case EnumFormatoNumeroInLettere.SpaziatoMinuscolo
                SpazioSeparatore = True
                Return NumeroInLettere(Numero).ToLower
            Case Else
                Return "" 'mai eseguito
        End Select
    End Function

    ''' <summary>
    ''' Cents are written as two digits after a slash rather than in words: 12.5 gives "Dodici/50",
    ''' and 7 gives "Sette/00".
    ''' </summary>
    Public Shared Function EuroInLettere(ByVal Numero As Decimal) As String
        Dim Decimali As Decimal
        Dim PosizioneEsponente As Short
        Dim Conversione As String = ""
        Dim StrNumero As String = Numero.ToString("G21")
        PosizioneEsponente = StrNumero.IndexOf("E")
        If PosizioneEsponente <> -1 Then
            Throw New OverflowException()
        End If
        Decimali = Numero - Decimal.Truncate(Numero)
        If Decimali > 0 Then 'ci sono decimali
            ' Trailing zeros are dropped, so 12.100 reads as 12.1.
            StrNumero = Decimali.ToString.Substring(2).TrimEnd("0"c)
            ' More than two significant decimals, such as 1.234, raise NotSupportedException.
            If StrNumero.Length > 2 Then
                Throw New NotSupportedException("I decimali non possono essere più di due")
            End If
            ' A single decimal digit means tenths, so "5" is padded to "50" cents.
            StrNumero = StrNumero.PadRight(2, "0")
            Conversione = NumeroInLettere(Decimal.Truncate(Numero)) & "/" & StrNumero
        Else
            Conversione = NumeroInLettere(Decimal.Truncate(Numero)) & "/00"
        End If
        Return Conversione
    End Function

    ''' <summary>
    ''' Same format handling as the NumeroInLettere overload. The "/cents" suffix is made of digits,
    ''' so the case changes leave it unchanged.
    ''' </summary>
    Public Shared Function EuroInLettere(ByVal numero As Decimal, ByVal FormatoDiOutput As EnumFormatoNumeroInLettere) As String
        Select Case FormatoDiOutput
            Case EnumFormatoNumeroInLettere.Maiuscolo
                SpazioSeparatore = False
                Return EuroInLettere(numero).ToUpper
            Case EnumFormatoNumeroInLettere.Capitalizzato
                SpazioSeparatore = False
                Return TestoCapitalizzato(EuroInLettere(numero))
            Case EnumFormatoNumeroInLettere.Minuscolo
                SpazioSeparatore = False
                Return EuroInLettere(numero).ToLower
            Case EnumFormatoNumeroInLettere.SpaziatoMaiuscolo
                SpazioSeparatore = True
                Return EuroInLettere(numero).ToUpper
            Case EnumFormatoNumeroInLettere.SpaziatoMinuscolo
                SpazioSeparatore = True
                Return EuroInLettere(numero).ToLower
            Case Else
                Return "" 'mai eseguito
        End Select
    End Function

    ''' <summary>
    ''' Needs at least one character. Both callers pass the non-empty result of a conversion.
    ''' </summary>
    Private Shared Function TestoCapitalizzato(ByVal Stringa As String) As String
        Return Stringa.Substring(0, 1).ToUpper & Stringa.Substring(1).ToLower
    End Function

End Class
