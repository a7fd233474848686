<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInserimento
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
        Me.LbVerbo = New System.Windows.Forms.Label()
        Me.LbConiugazione = New System.Windows.Forms.Label()
        Me.LbModo = New System.Windows.Forms.Label()
        Me.LbTempo = New System.Windows.Forms.Label()
        Me.TxtVerbo = New System.Windows.Forms.TextBox()
        Me.CmbConiugazione = New System.Windows.Forms.ComboBox()
        Me.CmbModo = New System.Windows.Forms.ComboBox()
        Me.CmbTempo = New System.Windows.Forms.ComboBox()
        Me.BtConferma = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LbVerbo
        '
        Me.LbVerbo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVerbo.Location = New System.Drawing.Point(12, 20)
        Me.LbVerbo.Name = "LbVerbo"
        Me.LbVerbo.Size = New System.Drawing.Size(160, 30)
        Me.LbVerbo.TabIndex = 0
        Me.LbVerbo.Text = "VERBO"
        Me.LbVerbo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbConiugazione
        '
        Me.LbConiugazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbConiugazione.Location = New System.Drawing.Point(12, 70)
        Me.LbConiugazione.Name = "LbConiugazione"
        Me.LbConiugazione.Size = New System.Drawing.Size(160, 30)
        Me.LbConiugazione.TabIndex = 1
        Me.LbConiugazione.Text = "CONIUGAZIONE"
        Me.LbConiugazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbModo
        '
        Me.LbModo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbModo.Location = New System.Drawing.Point(12, 120)
        Me.LbModo.Name = "LbModo"
        Me.LbModo.Size = New System.Drawing.Size(160, 30)
        Me.LbModo.TabIndex = 2
        Me.LbModo.Text = "MODO"
        Me.LbModo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbTempo
        '
        Me.LbTempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTempo.Location = New System.Drawing.Point(12, 170)
        Me.LbTempo.Name = "LbTempo"
        Me.LbTempo.Size = New System.Drawing.Size(160, 30)
        Me.LbTempo.TabIndex = 3
        Me.LbTempo.Text = "TEMPO"
        Me.LbTempo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtVerbo
        '
        Me.TxtVerbo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVerbo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVerbo.Location = New System.Drawing.Point(178, 20)
        Me.TxtVerbo.Name = "TxtVerbo"
        Me.TxtVerbo.Size = New System.Drawing.Size(300, 30)
        Me.TxtVerbo.TabIndex = 4
        '
        'CmbConiugazione
        '
        Me.CmbConiugazione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbConiugazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbConiugazione.FormattingEnabled = True
        Me.CmbConiugazione.Items.AddRange(New Object() {"PRIMA coniugazione", "SECONDA coniugazione", "TERZA coniugazione"})
        Me.CmbConiugazione.Location = New System.Drawing.Point(178, 70)
        Me.CmbConiugazione.Name = "CmbConiugazione"
        Me.CmbConiugazione.Size = New System.Drawing.Size(300, 33)
        Me.CmbConiugazione.TabIndex = 5
        '
        'CmbModo
        '
        Me.CmbModo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModo.FormattingEnabled = True
        Me.CmbModo.Items.AddRange(New Object() {"Modo INDICATIVO", "Modo CONGIUNTIVO", "Modo CONDIZIONALE", "Modo IMPERATIVO", "Modo INFINITO", "Modo PARTICIPIO", "Modo GERUNDIO"})
        Me.CmbModo.Location = New System.Drawing.Point(178, 120)
        Me.CmbModo.Name = "CmbModo"
        Me.CmbModo.Size = New System.Drawing.Size(300, 33)
        Me.CmbModo.TabIndex = 6
        '
        'CmbTempo
        '
        Me.CmbTempo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTempo.FormattingEnabled = True
        Me.CmbTempo.Items.AddRange(New Object() {"Tempo PRESENTE", "Tempo IMPERFETTO", "Tempo PASSATO PROSSIMO", "Tempo PASSATO REMOTO", "Tempo TRAPASSATO PROSSIMO", "Tempo TRAPASSATO REMOTO", "Tempo FUTURO SEMPLICE", "Tempo FUTURO ANTERIORE", "Tempo PASSATO", "Tempo TRAPASSATO"})
        Me.CmbTempo.Location = New System.Drawing.Point(178, 170)
        Me.CmbTempo.Name = "CmbTempo"
        Me.CmbTempo.Size = New System.Drawing.Size(300, 33)
        Me.CmbTempo.TabIndex = 7
        '
        'BtConferma
        '
        Me.BtConferma.Location = New System.Drawing.Point(190, 225)
        Me.BtConferma.Name = "BtConferma"
        Me.BtConferma.Size = New System.Drawing.Size(110, 38)
        Me.BtConferma.TabIndex = 8
        Me.BtConferma.Text = "CONFERMA"
        Me.BtConferma.UseVisualStyleBackColor = True
        '
        'FrmInserimento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 276)
        Me.Controls.Add(Me.BtConferma)
        Me.Controls.Add(Me.CmbTempo)
        Me.Controls.Add(Me.CmbModo)
        Me.Controls.Add(Me.CmbConiugazione)
        Me.Controls.Add(Me.TxtVerbo)
        Me.Controls.Add(Me.LbTempo)
        Me.Controls.Add(Me.LbModo)
        Me.Controls.Add(Me.LbConiugazione)
        Me.Controls.Add(Me.LbVerbo)
        Me.Name = "FrmInserimento"
        Me.Text = "FrmInserimento"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbVerbo As System.Windows.Forms.Label
    Friend WithEvents LbConiugazione As System.Windows.Forms.Label
    Friend WithEvents LbModo As System.Windows.Forms.Label
    Friend WithEvents LbTempo As System.Windows.Forms.Label
    Friend WithEvents TxtVerbo As System.Windows.Forms.TextBox
    Friend WithEvents CmbConiugazione As System.Windows.Forms.ComboBox
    Friend WithEvents CmbModo As System.Windows.Forms.ComboBox
    Friend WithEvents CmbTempo As System.Windows.Forms.ComboBox
    Friend WithEvents BtConferma As System.Windows.Forms.Button
End Class
