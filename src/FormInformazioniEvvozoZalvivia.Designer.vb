<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormInformazioniEvvozoZalvivia
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelNomeSw = New System.Windows.Forms.Label
        Me.LabelVersione = New System.Windows.Forms.Label
        Me.LabelInfo = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelNomeSw
        '
        Me.LabelNomeSw.AutoSize = True
        Me.LabelNomeSw.Font = New System.Drawing.Font("Comic Sans MS", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNomeSw.Location = New System.Drawing.Point(12, 9)
        Me.LabelNomeSw.Name = "LabelNomeSw"
        Me.LabelNomeSw.TabIndex = 0
        Me.LabelNomeSw.Text = "LabelNomeSw"
        '
        'LabelVersione
        '
        Me.LabelVersione.AutoSize = True
        Me.LabelVersione.Font = New System.Drawing.Font("Comic Sans MS", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersione.Location = New System.Drawing.Point(14, 48)
        Me.LabelVersione.Name = "LabelVersione"
        Me.LabelVersione.TabIndex = 1
        Me.LabelVersione.Text = "LabelVersione"
        '
        'LabelInfo
        '
        Me.LabelInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo.Location = New System.Drawing.Point(12, 90)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(426, 100)
        Me.LabelInfo.TabIndex = 2
        Me.LabelInfo.Text = "LabelInfo"
        '
        'FormInformazioniEvvozoZalvivia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 200)
        Me.Controls.Add(Me.LabelInfo)
        Me.Controls.Add(Me.LabelVersione)
        Me.Controls.Add(Me.LabelNomeSw)
        Me.Name = "FormInformazioniEvvozoZalvivia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormInformazioni"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelNomeSw As System.Windows.Forms.Label
    Friend WithEvents LabelVersione As System.Windows.Forms.Label
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
End Class
