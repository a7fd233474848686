<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InserimentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InterrogaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerificaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiaDataBaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.InserimentoToolStripMenuItem, Me.VisualizzaToolStripMenuItem, Me.InterrogaToolStripMenuItem, Me.VerificaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(736, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CambiaDataBaseToolStripMenuItem, Me.EsciToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        Me.EsciToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.EsciToolStripMenuItem.Text = "Esci"
        '
        'InserimentoToolStripMenuItem
        '
        Me.InserimentoToolStripMenuItem.Name = "InserimentoToolStripMenuItem"
        Me.InserimentoToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        Me.InserimentoToolStripMenuItem.Text = "Inserimento"
        '
        'VisualizzaToolStripMenuItem
        '
        Me.VisualizzaToolStripMenuItem.Name = "VisualizzaToolStripMenuItem"
        Me.VisualizzaToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.VisualizzaToolStripMenuItem.Text = "Visualizza"
        '
        'InterrogaToolStripMenuItem
        '
        Me.InterrogaToolStripMenuItem.Name = "InterrogaToolStripMenuItem"
        Me.InterrogaToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.InterrogaToolStripMenuItem.Text = "Interroga"
        '
        'VerificaToolStripMenuItem
        '
        Me.VerificaToolStripMenuItem.Name = "VerificaToolStripMenuItem"
        Me.VerificaToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.VerificaToolStripMenuItem.Text = "Verifica"
        '
        'CambiaDataBaseToolStripMenuItem
        '
        Me.CambiaDataBaseToolStripMenuItem.Name = "CambiaDataBaseToolStripMenuItem"
        Me.CambiaDataBaseToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CambiaDataBaseToolStripMenuItem.Text = "Cambia Data Base"
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(736, 330)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "FrmMain"
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InserimentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisualizzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterrogaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerificaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiaDataBaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
