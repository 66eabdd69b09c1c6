''' <summary>
''' User control that keeps counts of correct and wrong answers, each shown in a label as caption
''' plus number, with one of two pictures marking the latest outcome. Esatto and Errato increment
''' their own counter, refresh that label and switch which picture is visible. Azzera resets both
''' counts and hides the pictures, and NessunaFaccia hides them without touching the counts.
''' StringaEsatti, StringaErrati and ImpostaImmagini let the host set captions and images.
''' </summary>
Public Class EsattiErratiVerticale

    'La chiamata a InitializeComponent è richiesta da Progettazione Windows Form.
    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Dim m_Esatti As Integer = 0
    Dim m_Errati As Integer = 0

    Public ReadOnly Property QuantiEsatti() As Integer
        Get
            Return m_Esatti
        End Get
    End Property

    Public ReadOnly Property QuantiErrati() As Integer
        Get
            Return m_Errati
        End Get
    End Property

    ''' <summary>
    ''' Although named after the horizontal control, the Handles clause ties it to this control's
    ''' own ControlAdded event, refreshing both labels and showing ImgSi.
    ''' </summary>
    Private Sub EsattiErratiOrizzontale_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        EtichettaEsatti.Text = StringaEsatti & " " & m_Esatti.ToString
        EtichettaErrati.Text = StringaErrati & " " & m_Errati.ToString
        ImgSi.Visible = True
        ImgNo.Visible = False
    End Sub

    Dim m_StringaEsatti As String = "Esatti"

    ''' <summary>
    ''' The setter only stores the text; labels pick it up at the next Esatto, Errato, Azzera or
    ''' ControlAdded.
    ''' </summary>
    Public Property StringaEsatti() As String
        Get
            Return m_StringaEsatti
        End Get
        Set(ByVal Value As String)
            m_StringaEsatti = Value
        End Set
    End Property

    Dim m_StringaErrati As String = "Errati"
    Public Property StringaErrati() As String
        Get
            Return m_StringaErrati
        End Get
        Set(ByVal Value As String)
            m_StringaErrati = Value
        End Set
    End Property

    ''' <summary>
    ''' Exceptions are discarded. A failure on the first file leaves both images as they were, and a
    ''' failure on the second leaves ImgSi updated.
    ''' </summary>
    Public Sub ImpostaImmagini(ByVal NomeFileImmagineSi As String, ByVal NomeFileImmagineNo As String)
        Try
            ImgSi.Image = New Bitmap(NomeFileImmagineSi)
            ImgNo.Image = New Bitmap(NomeFileImmagineNo)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Esatto()
        m_Esatti += 1
        EtichettaEsatti.Text = StringaEsatti & " " & m_Esatti.ToString
        ImgSi.Visible = True
        ImgNo.Visible = False
    End Sub

    Public Sub Errato()
        m_Errati += 1
        EtichettaErrati.Text = StringaErrati & " " & m_Errati.ToString
        ImgSi.Visible = False
        ImgNo.Visible = True
    End Sub

    Public Sub NessunaFaccia()
        ImgSi.Visible = False
        ImgNo.Visible = False
    End Sub

    Public Sub Azzera()
        m_Esatti = 0 : m_Errati = 0
        EtichettaEsatti.Text = StringaEsatti & " " & m_Esatti.ToString
        EtichettaErrati.Text = StringaErrati & " " & m_Errati.ToString
        ImgSi.Visible = False
        ImgNo.Visible = False
    End Sub
End Class
