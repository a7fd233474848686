<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConiugazione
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtIO = New System.Windows.Forms.TextBox()
        Me.TxtTu = New System.Windows.Forms.TextBox()
        Me.TxtEgli = New System.Windows.Forms.TextBox()
        Me.TxtEssi = New System.Windows.Forms.TextBox()
        Me.TxtVoi = New System.Windows.Forms.TextBox()
        Me.TxtNoi = New System.Windows.Forms.TextBox()
        Me.BtSalva = New System.Windows.Forms.Button()
        Me.LbVerbo = New System.Windows.Forms.Label()
        Me.LbConiugazione = New System.Windows.Forms.Label()
        Me.LbModo = New System.Windows.Forms.Label()
        Me.LbTempo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 179)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "IO"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(28, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "TU"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(28, 251)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "EGLI"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(28, 361)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 20)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "ESSI"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(28, 326)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "VOI"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(28, 289)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "NOI"
        '
        'TxtIO
        '
        Me.TxtIO.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIO.Location = New System.Drawing.Point(123, 172)
        Me.TxtIO.Name = "TxtIO"
        Me.TxtIO.Size = New System.Drawing.Size(273, 27)
        Me.TxtIO.TabIndex = 7
        '
        'TxtTu
        '
        Me.TxtTu.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTu.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTu.Location = New System.Drawing.Point(123, 209)
        Me.TxtTu.Name = "TxtTu"
        Me.TxtTu.Size = New System.Drawing.Size(273, 27)
        Me.TxtTu.TabIndex = 8
        '
        'TxtEgli
        '
        Me.TxtEgli.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEgli.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEgli.Location = New System.Drawing.Point(123, 244)
        Me.TxtEgli.Name = "TxtEgli"
        Me.TxtEgli.Size = New System.Drawing.Size(273, 27)
        Me.TxtEgli.TabIndex = 9
        '
        'TxtEssi
        '
        Me.TxtEssi.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEssi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEssi.Location = New System.Drawing.Point(123, 354)
        Me.TxtEssi.Name = "TxtEssi"
        Me.TxtEssi.Size = New System.Drawing.Size(273, 27)
        Me.TxtEssi.TabIndex = 12
        '
        'TxtVoi
        '
        Me.TxtVoi.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVoi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVoi.Location = New System.Drawing.Point(123, 319)
        Me.TxtVoi.Name = "TxtVoi"
        Me.TxtVoi.Size = New System.Drawing.Size(273, 27)
        Me.TxtVoi.TabIndex = 11
        '
        'TxtNoi
        '
        Me.TxtNoi.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNoi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNoi.Location = New System.Drawing.Point(123, 282)
        Me.TxtNoi.Name = "TxtNoi"
        Me.TxtNoi.Size = New System.Drawing.Size(273, 27)
        Me.TxtNoi.TabIndex = 10
        '
        'BtSalva
        '
        Me.BtSalva.Location = New System.Drawing.Point(167, 401)
        Me.BtSalva.Name = "BtSalva"
        Me.BtSalva.Size = New System.Drawing.Size(100, 38)
        Me.BtSalva.TabIndex = 13
        Me.BtSalva.Text = "SALVA"
        Me.BtSalva.UseVisualStyleBackColor = True
        '
        'LbVerbo
        '
        Me.LbVerbo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVerbo.Location = New System.Drawing.Point(34, 29)
        Me.LbVerbo.Name = "LbVerbo"
        Me.LbVerbo.Size = New System.Drawing.Size(362, 26)
        Me.LbVerbo.TabIndex = 14
        Me.LbVerbo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbConiugazione
        '
        Me.LbConiugazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbConiugazione.Location = New System.Drawing.Point(34, 55)
        Me.LbConiugazione.Name = "LbConiugazione"
        Me.LbConiugazione.Size = New System.Drawing.Size(362, 26)
        Me.LbConiugazione.TabIndex = 15
        Me.LbConiugazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbModo
        '
        Me.LbModo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbModo.Location = New System.Drawing.Point(34, 81)
        Me.LbModo.Name = "LbModo"
        Me.LbModo.Size = New System.Drawing.Size(362, 26)
        Me.LbModo.TabIndex = 16
        Me.LbModo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbTempo
        '
        Me.LbTempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTempo.Location = New System.Drawing.Point(34, 107)
        Me.LbTempo.Name = "LbTempo"
        Me.LbTempo.Size = New System.Drawing.Size(362, 26)
        Me.LbTempo.TabIndex = 17
        Me.LbTempo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmConiugazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 446)
        Me.Controls.Add(Me.LbTempo)
        Me.Controls.Add(Me.LbModo)
        Me.Controls.Add(Me.LbConiugazione)
        Me.Controls.Add(Me.LbVerbo)
        Me.Controls.Add(Me.BtSalva)
        Me.Controls.Add(Me.TxtEssi)
        Me.Controls.Add(Me.TxtVoi)
        Me.Controls.Add(Me.TxtNoi)
        Me.Controls.Add(Me.TxtEgli)
        Me.Controls.Add(Me.TxtTu)
        Me.Controls.Add(Me.TxtIO)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmConiugazione"
        Me.Text = "FrmConiugazione"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtIO As System.Windows.Forms.TextBox
    Friend WithEvents TxtTu As System.Windows.Forms.TextBox
    Friend WithEvents TxtEgli As System.Windows.Forms.TextBox
    Friend WithEvents TxtEssi As System.Windows.Forms.TextBox
    Friend WithEvents TxtVoi As System.Windows.Forms.TextBox
    Friend WithEvents TxtNoi As System.Windows.Forms.TextBox
    Friend WithEvents BtSalva As System.Windows.Forms.Button
    Friend WithEvents LbVerbo As System.Windows.Forms.Label
    Friend WithEvents LbConiugazione As System.Windows.Forms.Label
    Friend WithEvents LbModo As System.Windows.Forms.Label
    Friend WithEvents LbTempo As System.Windows.Forms.Label
End Class
