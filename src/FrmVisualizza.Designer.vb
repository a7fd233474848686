<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVisualizza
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
    'Può essere modificata usando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmbVerbi = New System.Windows.Forms.ComboBox()
        Me.lbfocus = New System.Windows.Forms.Label()
        Me.CmbModo = New System.Windows.Forms.ComboBox()
        Me.CmbTempo = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelESSI = New System.Windows.Forms.Label()
        Me.LabelVOI = New System.Windows.Forms.Label()
        Me.LabelNOI = New System.Windows.Forms.Label()
        Me.LabelEGLI = New System.Windows.Forms.Label()
        Me.LabelTU = New System.Windows.Forms.Label()
        Me.LabelIO = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tempoVisualizza = New System.Windows.Forms.Timer(Me.components)
        Me.contexModifica = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MODIFICAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ptcAltoparlante = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.contexModifica.SuspendLayout()
        CType(Me.ptcAltoparlante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbVerbi
        '
        Me.cmbVerbi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVerbi.FormattingEnabled = True
        Me.cmbVerbi.Location = New System.Drawing.Point(9, 24)
        Me.cmbVerbi.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbVerbi.Name = "cmbVerbi"
        Me.cmbVerbi.Size = New System.Drawing.Size(288, 28)
        Me.cmbVerbi.TabIndex = 0
        '
        'lbfocus
        '
        Me.lbfocus.AutoSize = True
        Me.lbfocus.Location = New System.Drawing.Point(17, 7)
        Me.lbfocus.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbfocus.Name = "lbfocus"
        Me.lbfocus.Size = New System.Drawing.Size(0, 13)
        Me.lbfocus.TabIndex = 1
        '
        'CmbModo
        '
        Me.CmbModo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModo.FormattingEnabled = True
        Me.CmbModo.Location = New System.Drawing.Point(310, 24)
        Me.CmbModo.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbModo.Name = "CmbModo"
        Me.CmbModo.Size = New System.Drawing.Size(288, 28)
        Me.CmbModo.TabIndex = 2
        '
        'CmbTempo
        '
        Me.CmbTempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTempo.FormattingEnabled = True
        Me.CmbTempo.Location = New System.Drawing.Point(610, 24)
        Me.CmbTempo.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbTempo.Name = "CmbTempo"
        Me.CmbTempo.Size = New System.Drawing.Size(288, 28)
        Me.CmbTempo.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabelESSI)
        Me.Panel1.Controls.Add(Me.LabelVOI)
        Me.Panel1.Controls.Add(Me.LabelNOI)
        Me.Panel1.Controls.Add(Me.LabelEGLI)
        Me.Panel1.Controls.Add(Me.LabelTU)
        Me.Panel1.Controls.Add(Me.LabelIO)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(9, 74)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(587, 353)
        Me.Panel1.TabIndex = 4
        Me.Panel1.Visible = False
        '
        'LabelESSI
        '
        Me.LabelESSI.AutoSize = True
        Me.LabelESSI.Font = New System.Drawing.Font("Tempus Sans ITC", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelESSI.ForeColor = System.Drawing.Color.Red
        Me.LabelESSI.Location = New System.Drawing.Point(105, 193)
        Me.LabelESSI.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelESSI.Name = "LabelESSI"
        Me.LabelESSI.Size = New System.Drawing.Size(0, 35)
        Me.LabelESSI.TabIndex = 11
        '
        'LabelVOI
        '
        Me.LabelVOI.AutoSize = True
        Me.LabelVOI.Font = New System.Drawing.Font("Tempus Sans ITC", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVOI.ForeColor = System.Drawing.Color.Red
        Me.LabelVOI.Location = New System.Drawing.Point(105, 162)
        Me.LabelVOI.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelVOI.Name = "LabelVOI"
        Me.LabelVOI.Size = New System.Drawing.Size(0, 35)
        Me.LabelVOI.TabIndex = 10
        '
        'LabelNOI
        '
        Me.LabelNOI.AutoSize = True
        Me.LabelNOI.Font = New System.Drawing.Font("Tempus Sans ITC", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNOI.ForeColor = System.Drawing.Color.Red
        Me.LabelNOI.Location = New System.Drawing.Point(105, 132)
        Me.LabelNOI.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelNOI.Name = "LabelNOI"
        Me.LabelNOI.Size = New System.Drawing.Size(0, 35)
        Me.LabelNOI.TabIndex = 9
        '
        'LabelEGLI
        '
        Me.LabelEGLI.AutoSize = True
        Me.LabelEGLI.Font = New System.Drawing.Font("Tempus Sans ITC", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEGLI.ForeColor = System.Drawing.Color.Red
        Me.LabelEGLI.Location = New System.Drawing.Point(105, 101)
        Me.LabelEGLI.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelEGLI.Name = "LabelEGLI"
        Me.LabelEGLI.Size = New System.Drawing.Size(0, 35)
        Me.LabelEGLI.TabIndex = 8
        '
        'LabelTU
        '
        Me.LabelTU.AutoSize = True
        Me.LabelTU.Font = New System.Drawing.Font("Tempus Sans ITC", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTU.ForeColor = System.Drawing.Color.Red
        Me.LabelTU.Location = New System.Drawing.Point(105, 72)
        Me.LabelTU.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelTU.Name = "LabelTU"
        Me.LabelTU.Size = New System.Drawing.Size(0, 35)
        Me.LabelTU.TabIndex = 7
        '
        'LabelIO
        '
        Me.LabelIO.AutoSize = True
        Me.LabelIO.Font = New System.Drawing.Font("Tempus Sans ITC", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIO.ForeColor = System.Drawing.Color.Red
        Me.LabelIO.Location = New System.Drawing.Point(105, 41)
        Me.LabelIO.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelIO.Name = "LabelIO"
        Me.LabelIO.Size = New System.Drawing.Size(23, 35)
        Me.LabelIO.TabIndex = 6
        Me.LabelIO.Text = " "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tempus Sans ITC", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(22, 193)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 35)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "ESSI"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tempus Sans ITC", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 162)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 35)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "VOI"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tempus Sans ITC", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 132)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 35)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "NOI"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tempus Sans ITC", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(22, 101)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 35)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "EGLI"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tempus Sans ITC", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 72)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 35)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "TU"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tempus Sans ITC", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 41)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 35)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IO"
        '
        'tempoVisualizza
        '
        Me.tempoVisualizza.Interval = 4000
        '
        'contexModifica
        '
        Me.contexModifica.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MODIFICAToolStripMenuItem})
        Me.contexModifica.Name = "contexModifica"
        Me.contexModifica.Size = New System.Drawing.Size(131, 26)
        '
        'MODIFICAToolStripMenuItem
        '
        Me.MODIFICAToolStripMenuItem.Name = "MODIFICAToolStripMenuItem"
        Me.MODIFICAToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.MODIFICAToolStripMenuItem.Text = "MODIFICA"
        '
        'ptcAltoparlante
        '
        Me.ptcAltoparlante.Image = My.Resources.Resources.altoparlanteSbarrato
        Me.ptcAltoparlante.Location = New System.Drawing.Point(1021, 24)
        Me.ptcAltoparlante.Name = "ptcAltoparlante"
        Me.ptcAltoparlante.Size = New System.Drawing.Size(30, 30)
        Me.ptcAltoparlante.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ptcAltoparlante.TabIndex = 6
        Me.ptcAltoparlante.TabStop = False
        '
        'FrmVisualizza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1061, 481)
        Me.Controls.Add(Me.ptcAltoparlante)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CmbTempo)
        Me.Controls.Add(Me.CmbModo)
        Me.Controls.Add(Me.lbfocus)
        Me.Controls.Add(Me.cmbVerbi)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FrmVisualizza"
        Me.Text = "FrmVisualizza"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.contexModifica.ResumeLayout(False)
        CType(Me.ptcAltoparlante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbVerbi As System.Windows.Forms.ComboBox
    Friend WithEvents lbfocus As System.Windows.Forms.Label
    Friend WithEvents CmbModo As System.Windows.Forms.ComboBox
    Friend WithEvents CmbTempo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelESSI As System.Windows.Forms.Label
    Friend WithEvents LabelVOI As System.Windows.Forms.Label
    Friend WithEvents LabelNOI As System.Windows.Forms.Label
    Friend WithEvents LabelEGLI As System.Windows.Forms.Label
    Friend WithEvents LabelTU As System.Windows.Forms.Label
    Friend WithEvents LabelIO As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tempoVisualizza As System.Windows.Forms.Timer
    Friend WithEvents contexModifica As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MODIFICAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ptcAltoparlante As System.Windows.Forms.PictureBox
End Class
