''' <summary>
''' A numeric on-screen keypad control with thirteen keys: ten digits, a delete key, a confirm key
''' and a forward key. The keys are kept in one array, which is filled in this control's own
''' ControlAdded handler; WinForms raises that event when child controls are added to it. A
''' highlight index marks the current key. CasellaADestra and CasellaASinistra move the highlight,
''' skipping disabled keys and wrapping around, and each timer tick moves it one step right for
''' automatic scanning. ImpostaControllo applies the colour properties and starts or stops the
''' timer, so it should be called after those properties are set. Mouse releases raise
''' ClickSulPulsante with the key's number.
''' </summary>
Public Class TastieraNumeri

    'N.B.
    'Per attivare la scansione automatica basta inserire "TimerScansione.Enabled = True".


    'Matrici dei pulsanti e dei simboli
    Dim PulsantiTastiera(12) As Button

    'Proprietà
    Dim m_TipoInput As TipologiaInput = TipologiaInput.BiTasto
    ''' <summary>
    ''' The scan time is in quarter seconds: ImpostaControllo multiplies it by 250, so the default 4
    ''' gives a 1000 ms timer interval.
    ''' </summary>
    Dim m_TempoScansione As Integer = 4


    Dim m_ColorePulsante As Color = Color.FloralWhite
    Dim m_ColoreScansione As Color = Color.Red
    Dim m_ColoreTestoPulsante As Color = Color.Black
    Dim m_ColoreTestoScansione As Color = Color.Black
    Dim m_RipartiDaZero As Boolean = False

    ''' <summary>
    ''' Array index, from 0 to 12, of the highlighted key. The scan methods move it, and
    ''' PulsanteConfermato exposes it.
    ''' </summary>
    Dim m_PulsanteControlloSelezionato As Integer = 0

    ''' <summary>
    ''' For digit keys the argument is the digit; delete, confirm and forward send 10, 11 and 12,
    ''' which match their array indices.
    ''' </summary>
    Event ClickSulPulsante(ByVal PulsantePremuto As Integer)

    Private Sub TastieraNumeri_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        'Popola le matrci dopo che il controllo è stato aggiungeto alla form
        ImpostaMatrici()
    End Sub
    ''' <summary>
    ''' First resets every key to the normal colours, then paints only the current key with the scan
    ''' colours. The highlight appears only in BiTasto and MonoTasto modes, and only MonoTasto runs
    ''' the timer.
    ''' </summary>
    Public Sub ImpostaControllo()
        For i As Integer = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(i).BackColor = m_ColorePulsante
            PulsantiTastiera(i).ForeColor = m_ColoreTestoPulsante
        Next

        If m_TipoInput = TipologiaInput.BiTasto Or m_TipoInput = TipologiaInput.MonoTasto Then
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
        End If

        If m_TipoInput = TipologiaInput.MonoTasto Then
            ' The range 1 to 40 gives intervals from 250 ms to 10 s.
            TimerScansione.Interval = m_TempoScansione * 250
            AttivaScansioneAutomatica()
        Else
            TimerScansione.Stop()
        End If
    End Sub
    ''' <summary>
    ''' Index order matters: the indices 0 to 9 equal the digits, and index 12 is the forward key
    ''' that AvantiAttivo, AttivaAvanti and DisattivaAvanti address directly.
    ''' </summary>
    Private Sub ImpostaMatrici()
        PulsantiTastiera(0) = Button0
        PulsantiTastiera(1) = Button1
        PulsantiTastiera(2) = Button2
        PulsantiTastiera(3) = Button3
        PulsantiTastiera(4) = Button4
        PulsantiTastiera(5) = Button5
        PulsantiTastiera(6) = Button6
        PulsantiTastiera(7) = Button7
        PulsantiTastiera(8) = Button8
        PulsantiTastiera(9) = Button9
        PulsantiTastiera(10) = ButtonCancella
        PulsantiTastiera(11) = ButtonConferma
        PulsantiTastiera(12) = ButtonAvanti
    End Sub

    Public ReadOnly Property AvantiAttivo() As Boolean
        Get
            Return PulsantiTastiera(12).Enabled
        End Get
    End Property

    Public Enum TipologiaInput
        Mouse
        Tastiera
        BiTasto
        MonoTasto
    End Enum

    Public Property TipoInput() As TipologiaInput
        Get
            Return m_TipoInput
        End Get
        Set(ByVal value As TipologiaInput)
            m_TipoInput = value
        End Set
    End Property

    Public Property TempoScansione() As Integer
        Get
            Return m_TempoScansione
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range values only show a message box, and the previous scan time is kept.
            If value < 1 Or value > 40 Then
                MsgBox("Inserire un numero da 1 a 40", MsgBoxStyle.Information, "Impostare il tempo di scansione")
            Else
                m_TempoScansione = value
            End If
        End Set
    End Property

    Public Property RipartiDaZero() As Boolean
        Get
            Return m_RipartiDaZero
        End Get
        Set(ByVal value As Boolean)
            m_RipartiDaZero = value
        End Set
    End Property

    Public Property ColorePulsante() As Color
        Get
            Return m_ColorePulsante
        End Get
        Set(ByVal value As Color)
            m_ColorePulsante = value
        End Set
    End Property
    Public Property ColoreTestoPulsante() As Color
        Get
            Return m_ColoreTestoPulsante
        End Get
        Set(ByVal value As Color)
            m_ColoreTestoPulsante = value
        End Set
    End Property

    Public Property ColoreScansione() As Color
        Get
            Return m_ColoreScansione
        End Get
        Set(ByVal value As Color)
            m_ColoreScansione = value
        End Set
    End Property
    Public Property ColoreTestoScansione() As Color
        Get
            Return m_ColoreTestoScansione
        End Get
        Set(ByVal value As Color)
            m_ColoreTestoScansione = value
        End Set
    End Property


    ''' <summary>
    ''' Only switches the timer on; the interval is whatever ImpostaControllo or the designer last
    ''' set.
    ''' </summary>
    Public Sub AttivaScansioneAutomatica()
        TimerScansione.Enabled = True
    End Sub

    Public Sub DisattivaScansioneAutomatica()
        TimerScansione.Enabled = False
    End Sub


    Public ReadOnly Property PulsanteConfermato() As Integer
        Get
            Return m_PulsanteControlloSelezionato
        End Get
    End Property

    ''' <summary>
    ''' Length - 2 is 11, so the loop disables every key except the forward key at index 12.
    ''' DisattivaAvanti reverses this.
    ''' </summary>
    Public Sub AttivaAvanti()
        For i As Integer = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(i).Enabled = False
        Next
        PulsantiTastiera(12).Enabled = True
    End Sub

    Public Sub DisattivaAvanti()
        For i As Integer = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(i).Enabled = True
        Next
        PulsantiTastiera(12).Enabled = False
    End Sub

    '--------------------------------------------------------'
    '   Gestione dei verbi dell'utente                        '
    '--------------------------------------------------------'
    Private Sub TastieraNumeri_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any exception is swallowed and the layout is left as it was, for example when a resize
        ' comes before the array holds the buttons.
        Try

        
            Dim intialTop As Integer = PulsantiTastiera(0).Top
            ' Splits the width into 78 units, six per key: one unit of gap and five of button. For
            ' a width of 780, margine is 10 and each key is 50 wide. Key 0 starts at 10, key 1 at
            ' 70, and key 12 ends at 780.
            Dim margine As Integer = Me.Width / (PulsantiTastiera.Length * 6)
            Dim newWidth As Integer = margine * 5

            For i As Integer = 0 To PulsantiTastiera.Length - 1
                PulsantiTastiera(i).Top = intialTop
                ' Keeps a bottom gap equal to the first key's top gap.
                PulsantiTastiera(i).Height = Me.Height - intialTop * 2
                PulsantiTastiera(i).Width = newWidth

                PulsantiTastiera(i).Left = margine * (i + 1) + newWidth * i

            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TimerScansione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick
        CasellaADestra()
    End Sub


    'ricordati che non e' possibile spostare le voci che non sono attive!

    Public Sub CasellaADestra()
        ' The old key gets its normal colours back before the index moves, so only one key stays
        ' highlighted.
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoPulsante
        ' Skips disabled keys and wraps from 12 to 0. With every key disabled the highlight stays
        ' where it is.
        Dim Partenza As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato += 1
            If m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then
                m_PulsanteControlloSelezionato = 0
            End If
        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled = True Or m_PulsanteControlloSelezionato = Partenza
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
        PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
    End Sub


    Public Sub CasellaASinistra()
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoPulsante
        ' Mirrors CasellaADestra but steps backwards, wrapping from 0 to 12. Disabled keys are
        ' skipped, and if every key is disabled the search stops back at the starting key.
        Dim Partenza As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato -= 1
            If m_PulsanteControlloSelezionato < 0 Then
                m_PulsanteControlloSelezionato = PulsantiTastiera.Length - 1
            End If
        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled = True Or m_PulsanteControlloSelezionato = Partenza
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
        PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
    End Sub

    Private Sub ButtonCancella_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonCancella.MouseUp
        RaiseEvent ClickSulPulsante(10)
    End Sub
    Private Sub ButtonConferma_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonConferma.MouseUp
        RaiseEvent ClickSulPulsante(11)
    End Sub
    Private Sub ButtonAvanti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonAvanti.MouseUp
        RaiseEvent ClickSulPulsante(12)
    End Sub

    Private Sub PulsanteCifre_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseUp, Button9.MouseUp, Button8.MouseUp, Button7.MouseUp, Button6.MouseUp, Button5.MouseUp, Button4.MouseUp, Button3.MouseUp, Button2.MouseUp, Button0.MouseUp
        ' The caption is read through late binding and converted to Integer, so each digit key's
        ' text must be its digit.
        RaiseEvent ClickSulPulsante(sender.text)
    End Sub


End Class
