<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInterrogazione
    Inherits System.Windows.Forms.Form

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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LbModo = New System.Windows.Forms.Label()
        Me.LbTempo = New System.Windows.Forms.Label()
        Me.LbPersona = New System.Windows.Forms.Label()
        Me.LbVoceDelVerbo = New System.Windows.Forms.Label()
        Me.LbParola = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LbModo
        '
        Me.LbModo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbModo.Location = New System.Drawing.Point(12, 164)
        Me.LbModo.Name = "LbModo"
        Me.LbModo.Size = New System.Drawing.Size(620, 47)
        Me.LbModo.TabIndex = 0
        Me.LbModo.Text = "Label1"
        '
        'LbTempo
        '
        Me.LbTempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTempo.Location = New System.Drawing.Point(12, 229)
        Me.LbTempo.Name = "LbTempo"
        Me.LbTempo.Size = New System.Drawing.Size(620, 47)
        Me.LbTempo.TabIndex = 1
        Me.LbTempo.Text = "Label1"
        '
        'LbPersona
        '
        Me.LbPersona.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPersona.Location = New System.Drawing.Point(12, 298)
        Me.LbPersona.Name = "LbPersona"
        Me.LbPersona.Size = New System.Drawing.Size(620, 47)
        Me.LbPersona.TabIndex = 2
        Me.LbPersona.Text = "Label1"
        '
        'LbVoceDelVerbo
        '
        Me.LbVoceDelVerbo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVoceDelVerbo.Location = New System.Drawing.Point(12, 98)
        Me.LbVoceDelVerbo.Name = "LbVoceDelVerbo"
        Me.LbVoceDelVerbo.Size = New System.Drawing.Size(620, 47)
        Me.LbVoceDelVerbo.TabIndex = 3
        Me.LbVoceDelVerbo.Text = "Label1"
        '
        'LbParola
        '
        Me.LbParola.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbParola.ForeColor = System.Drawing.Color.Red
        Me.LbParola.Location = New System.Drawing.Point(12, 25)
        Me.LbParola.Name = "LbParola"
        Me.LbParola.Size = New System.Drawing.Size(620, 47)
        Me.LbParola.TabIndex = 4
        Me.LbParola.Text = "Label1"
        Me.LbParola.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrmInterrogazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(644, 353)
        Me.Controls.Add(Me.LbParola)
        Me.Controls.Add(Me.LbVoceDelVerbo)
        Me.Controls.Add(Me.LbPersona)
        Me.Controls.Add(Me.LbTempo)
        Me.Controls.Add(Me.LbModo)
        Me.Name = "FrmInterrogazione"
        Me.Text = "FrmInterrogazione"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LbModo As System.Windows.Forms.Label
    Friend WithEvents LbTempo As System.Windows.Forms.Label
    Friend WithEvents LbPersona As System.Windows.Forms.Label
    Friend WithEvents LbVoceDelVerbo As System.Windows.Forms.Label
    Friend WithEvents LbParola As System.Windows.Forms.Label
End Class
