' Draws a five-key arrow pad inside a square control, with confirm in the centre and up, right,
' down and left around it, and reports mouse presses through ClickSulPulsante with the key index 0
' to 4. The buttons are gathered into PulsantiTastiera when child controls are added, and every
' other method reads them through that array, so it must be filled before use. Property setters
' only store colours, mode and timing; ImpostaControllo applies them to the buttons and starts or
' stops the scan timer. In the two switch modes a highlighted key marks the current choice, moved
' by CasellaADestra, CasellaASinistra or the timer, and its index is read through
' PulsanteConfermato.
Imports System.Drawing

Public Class TastieraFrecce

    Public Enum TipologiaInput
        Mouse = 0
        Tastiera = 1
        BiTasto = 2
        MonoTasto = 3
    End Enum

    ''' <summary>
    ''' Indices 0 to 4 hold confirm, up, right, down and left, the same numbers that
    ''' ClickSulPulsante and PulsanteConfermato use, and Resize places each key by its index.
    ''' </summary>
    Private PulsantiTastiera(4) As Button
    Private m_TipoInput As TipologiaInput = TipologiaInput.BiTasto
    ''' <summary>
    ''' Scan period in quarter-seconds: ImpostaControllo multiplies it by 250, so the default 4
    ''' gives a 1000 ms tick.
    ''' </summary>
    Private m_TempoScansione As Integer = 4
    Private m_ColorePulsante As Color = Color.FloralWhite
    Private m_ColoreScansione As Color = Color.Red
    Private m_ColoreTestoPulsante As Color = Color.Black
    Private m_ColoreTestoScansione As Color = Color.Black
    Private m_RipartiDaZero As Boolean = False
    ''' <summary>
    ''' Index of the highlighted key, kept between 0 and 4 by the wrap-around in the two stepping
    ''' methods.
    ''' </summary>
    Private m_PulsanteControlloSelezionato As Integer = 0

    Public Event ClickSulPulsante(ByVal PulsantePremuto As Integer)

    ''' <summary>
    ''' Runs for every child control added, so the array is filled again each time with the same
    ''' five buttons.
    ''' </summary>
    Private Sub Me_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        Call ImpostaMatrici()
    End Sub

    ''' <summary>
    ''' Call this after changing any property. Every key first gets the normal colours, so only one
    ''' key can stay highlighted, and then the current key is highlighted in the two switch modes.
    ''' Only MonoTasto runs the timer; every other mode stops it, so leaving MonoTasto halts
    ''' scanning.
    ''' </summary>
    Public Sub ImpostaControllo()

        For i = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(i).BackColor = m_ColorePulsante
            PulsantiTastiera(i).ForeColor = m_ColoreTestoPulsante
        Next

        If m_TipoInput = TipologiaInput.BiTasto Or m_TipoInput = TipologiaInput.MonoTasto Then
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
        End If

        If (m_TipoInput = TipologiaInput.MonoTasto) Then
            ' Example: TempoScansione 6 gives 1500 ms, and the allowed range 1 to 40 spans 250 ms
            ' to 10 s.
            TimerScansione.Interval = m_TempoScansione * 250
            Call AttivaScansioneAutomatica()
        Else
            TimerScansione.Stop()
        End If

    End Sub

    Private Sub ImpostaMatrici()

        PulsantiTastiera(0) = ButtonConferma
        PulsantiTastiera(1) = ButtonSu
        PulsantiTastiera(2) = ButtonDestra
        PulsantiTastiera(3) = ButtonGiu
        PulsantiTastiera(4) = ButtonSinistra

    End Sub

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
            ' An out-of-range value shows a message box and keeps the previous value.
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

    Public Property ColorePulsante() As System.Drawing.Color
        Get
            Return m_ColorePulsante
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_ColorePulsante = value
        End Set
    End Property

    Public Property ColoreTestoPulsante() As System.Drawing.Color
        Get
            Return m_ColoreTestoPulsante
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_ColoreTestoPulsante = value
        End Set
    End Property

    Public Property ColoreScansione() As System.Drawing.Color
        Get
            Return m_ColoreScansione
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_ColoreScansione = value
        End Set
    End Property

    Public Property ColoreTestoScansione() As System.Drawing.Color
        Get
            Return m_ColoreTestoScansione
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_ColoreTestoScansione = value
        End Set
    End Property

    Public Sub AttivaScansioneAutomatica()
        TimerScansione.Start()
    End Sub

    Public Sub DisattivaScansioneAutomatica()
        TimerScansione.Stop()
    End Sub

    ''' <summary>
    ''' Returns the highlighted key's index, not the last key clicked with the mouse.
    ''' </summary>
    Public ReadOnly Property PulsanteConfermato() As Integer
        Get
            Return m_PulsanteControlloSelezionato
        End Get
    End Property

    ''' <summary>
    ''' Each tick steps forward once, so in MonoTasto the highlight cycles 0, 1, 2, 3, 4, 0 and
    ''' passes over disabled keys.
    ''' </summary>
    Private Sub TimerScansione_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick
        Call CasellaADestra()
    End Sub

    ''' <summary>
    ''' Moves the highlight one step forward in index order, wrapping from 4 to 0 and skipping
    ''' disabled keys; with every key disabled it stays where it is. The timer uses this to scan
    ''' in single-switch mode.
    ''' </summary>
    Public Sub CasellaADestra()

        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoPulsante

        ' Example: starting at index 1 with key 2 disabled, the loop passes over 2 and stops on 3.
        Dim Partenza As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato += 1
            If m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then
                m_PulsanteControlloSelezionato = 0
            End If
        Loop While Not PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And m_PulsanteControlloSelezionato <> Partenza

        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
        PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione

    End Sub

    ''' <summary>
    ''' Mirrors CasellaADestra: it moves the highlight one key back in index order, wrapping from 0
    ''' to 4 and skipping disabled keys, and ends on the starting key when no other key is enabled.
    ''' </summary>
    Public Sub CasellaASinistra()

        ' The old key is restored before the move, so if the search comes back to the start, the
        ' lines below highlight it again.
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoPulsante

        Dim Partenza As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato -= 1
            If m_PulsanteControlloSelezionato < 0 Then
                m_PulsanteControlloSelezionato = PulsantiTastiera.Length - 1
            End If
        Loop While Not PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And m_PulsanteControlloSelezionato <> Partenza

        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
        PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione

    End Sub

    Private Sub PictureBoxConferma_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        RaiseEvent ClickSulPulsante(0)
    End Sub

    ''' <summary>
    ''' Presses are reported on MouseUp with the fixed index of each button, whatever the mode or
    ''' the highlight.
    ''' </summary>
    Private Sub ButtonConferma_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonConferma.MouseUp
        RaiseEvent ClickSulPulsante(0)
    End Sub

    Private Sub ButtonSu_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonSu.MouseUp
        RaiseEvent ClickSulPulsante(1)
    End Sub

    Private Sub ButtonDestra_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonDestra.MouseUp
        RaiseEvent ClickSulPulsante(2)
    End Sub

    Private Sub ButtonGiu_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonGiu.MouseUp
        RaiseEvent ClickSulPulsante(3)
    End Sub

    Private Sub ButtonSinistra_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonSinistra.MouseUp
        RaiseEvent ClickSulPulsante(4)
    End Sub

    ''' <summary>
    ''' Forces the control to be square, then splits it into a three-by-three grid and fills the
    ''' middle cross, leaving the corners empty. Example: a width of 300 gives 100-pixel keys, with
    ''' confirm at (100,100), up at top 0, right at left 200, down at top 200 and left at left 0.
    ''' CInt rounds the size, so a width of 100 gives 33-pixel keys and leaves a 1-pixel margin.
    ''' </summary>
    Private Sub TastieraFrecce_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Me.Height = Me.Width

        Dim DimensionePulsante As Integer = CInt(Me.Width / 3)

        For i = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(i).Width = DimensionePulsante
            PulsantiTastiera(i).Height = DimensionePulsante
        Next

        PulsantiTastiera(0).Top = DimensionePulsante
        PulsantiTastiera(0).Left = DimensionePulsante

        PulsantiTastiera(1).Top = 0
        PulsantiTastiera(1).Left = DimensionePulsante

        PulsantiTastiera(2).Top = DimensionePulsante
        PulsantiTastiera(2).Left = DimensionePulsante * 2

        PulsantiTastiera(3).Top = DimensionePulsante * 2
        PulsantiTastiera(3).Left = DimensionePulsante

        PulsantiTastiera(4).Top = DimensionePulsante
        PulsantiTastiera(4).Left = 0


    End Sub


End Class
