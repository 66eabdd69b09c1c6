Imports System.Drawing
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TastieraFrecce
    Inherits System.Windows.Forms.UserControl

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TimerScansione = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonSu = New System.Windows.Forms.Button
        Me.ButtonConferma = New System.Windows.Forms.Button
        Me.ButtonDestra = New System.Windows.Forms.Button
        Me.ButtonGiu = New System.Windows.Forms.Button
        Me.ButtonSinistra = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TimerScansione
        '
        '
        'ButtonSu
        '
        Me.ButtonSu.Font = New System.Drawing.Font("Wingdings", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ButtonSu.Location = New System.Drawing.Point(73, 0)
        Me.ButtonSu.Name = "ButtonSu"
        Me.ButtonSu.Size = New System.Drawing.Size(75, 75)
        Me.ButtonSu.TabIndex = 0
        Me.ButtonSu.Text = ChrW(&HF0E9)
        Me.ButtonSu.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSu.UseVisualStyleBackColor = True
        '
        'ButtonConferma
        '
        Me.ButtonConferma.Font = New System.Drawing.Font("Wingdings", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ButtonConferma.Location = New System.Drawing.Point(73, 64)
        Me.ButtonConferma.Name = "ButtonConferma"
        Me.ButtonConferma.Size = New System.Drawing.Size(75, 75)
        Me.ButtonConferma.TabIndex = 1
        Me.ButtonConferma.Text = ChrW(&HF0FC)
        Me.ButtonConferma.UseVisualStyleBackColor = True
        '
        'ButtonDestra
        '
        Me.ButtonDestra.Font = New System.Drawing.Font("Wingdings", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ButtonDestra.Location = New System.Drawing.Point(143, 64)
        Me.ButtonDestra.Name = "ButtonDestra"
        Me.ButtonDestra.Size = New System.Drawing.Size(75, 75)
        Me.ButtonDestra.TabIndex = 2
        Me.ButtonDestra.Text = ChrW(&HF0E8)
        Me.ButtonDestra.UseVisualStyleBackColor = True
        '
        'ButtonGiu
        '
        Me.ButtonGiu.Font = New System.Drawing.Font("Wingdings", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ButtonGiu.Location = New System.Drawing.Point(73, 135)
        Me.ButtonGiu.Name = "ButtonGiu"
        Me.ButtonGiu.Size = New System.Drawing.Size(75, 75)
        Me.ButtonGiu.TabIndex = 3
        Me.ButtonGiu.Text = ChrW(&HF0EA)
        Me.ButtonGiu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonGiu.UseVisualStyleBackColor = True
        '
        'ButtonSinistra
        '
        Me.ButtonSinistra.Font = New System.Drawing.Font("Wingdings", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ButtonSinistra.Location = New System.Drawing.Point(2, 64)
        Me.ButtonSinistra.Name = "ButtonSinistra"
        Me.ButtonSinistra.Size = New System.Drawing.Size(75, 75)
        Me.ButtonSinistra.TabIndex = 4
        Me.ButtonSinistra.Text = ChrW(&HF0E7)
        Me.ButtonSinistra.UseVisualStyleBackColor = True
        '
        'TastieraFrecce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ButtonSinistra)
        Me.Controls.Add(Me.ButtonGiu)
        Me.Controls.Add(Me.ButtonDestra)
        Me.Controls.Add(Me.ButtonConferma)
        Me.Controls.Add(Me.ButtonSu)
        Me.Name = "TastieraFrecce"
        Me.Size = New System.Drawing.Size(219, 212)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimerScansione As System.Windows.Forms.Timer
    Friend WithEvents ButtonSu As System.Windows.Forms.Button
    Friend WithEvents ButtonConferma As System.Windows.Forms.Button
    Friend WithEvents ButtonDestra As System.Windows.Forms.Button
    Friend WithEvents ButtonGiu As System.Windows.Forms.Button
    Friend WithEvents ButtonSinistra As System.Windows.Forms.Button

End Class
