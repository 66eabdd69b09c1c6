<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EsattiErratiVerticale
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form.  
    'Non modificarla nell'Editor del codice.
    Public WithEvents EtichettaErrati As System.Windows.Forms.Label
    Public WithEvents EtichettaEsatti As System.Windows.Forms.Label
    Public WithEvents ImgSi As System.Windows.Forms.PictureBox
    Public WithEvents ImgNo As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EsattiErratiVerticale))
        Me.EtichettaErrati = New System.Windows.Forms.Label
        Me.EtichettaEsatti = New System.Windows.Forms.Label
        Me.ImgSi = New System.Windows.Forms.PictureBox
        Me.ImgNo = New System.Windows.Forms.PictureBox
        CType(Me.ImgSi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EtichettaErrati
        '
        Me.EtichettaErrati.BackColor = System.Drawing.Color.Transparent
        Me.EtichettaErrati.Cursor = System.Windows.Forms.Cursors.Default
        Me.EtichettaErrati.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EtichettaErrati.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EtichettaErrati.Location = New System.Drawing.Point(31, 135)
        Me.EtichettaErrati.Name = "EtichettaErrati"
        Me.EtichettaErrati.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EtichettaErrati.Size = New System.Drawing.Size(122, 19)
        Me.EtichettaErrati.TabIndex = 40
        Me.EtichettaErrati.Text = " Errati"
        '
        'EtichettaEsatti
        '
        Me.EtichettaEsatti.BackColor = System.Drawing.Color.Transparent
        Me.EtichettaEsatti.Cursor = System.Windows.Forms.Cursors.Default
        Me.EtichettaEsatti.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EtichettaEsatti.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EtichettaEsatti.Location = New System.Drawing.Point(31, 104)
        Me.EtichettaEsatti.Name = "EtichettaEsatti"
        Me.EtichettaEsatti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EtichettaEsatti.Size = New System.Drawing.Size(122, 22)
        Me.EtichettaEsatti.TabIndex = 39
        Me.EtichettaEsatti.Text = " Esatti"
        '
        'ImgSi
        '
        Me.ImgSi.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgSi.Image = CType(resources.GetObject("ImgSi.Image"), System.Drawing.Image)
        Me.ImgSi.Location = New System.Drawing.Point(51, 18)
        Me.ImgSi.Name = "ImgSi"
        Me.ImgSi.Size = New System.Drawing.Size(72, 72)
        Me.ImgSi.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgSi.TabIndex = 38
        Me.ImgSi.TabStop = False
        '
        'ImgNo
        '
        Me.ImgNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgNo.Image = CType(resources.GetObject("ImgNo.Image"), System.Drawing.Image)
        Me.ImgNo.Location = New System.Drawing.Point(51, 18)
        Me.ImgNo.Name = "ImgNo"
        Me.ImgNo.Size = New System.Drawing.Size(72, 72)
        Me.ImgNo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgNo.TabIndex = 37
        Me.ImgNo.TabStop = False
        Me.ImgNo.Visible = False
        '
        'EsattiErratiVerticale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.EtichettaErrati)
        Me.Controls.Add(Me.EtichettaEsatti)
        Me.Controls.Add(Me.ImgSi)
        Me.Controls.Add(Me.ImgNo)
        Me.Name = "EsattiErratiVerticale"
        Me.Size = New System.Drawing.Size(184, 179)
        CType(Me.ImgSi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
