<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVerifica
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
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OpzioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinutiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomandeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuD5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuD7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuD10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostraTempoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.STARTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LbTempo = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.INTERROGAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpzioniToolStripMenuItem, Me.STARTToolStripMenuItem, Me.INTERROGAToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1924, 28)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OpzioniToolStripMenuItem
        '
        Me.OpzioniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MinutiToolStripMenuItem, Me.DomandeToolStripMenuItem, Me.MostraTempoToolStripMenuItem})
        Me.OpzioniToolStripMenuItem.Name = "OpzioniToolStripMenuItem"
        Me.OpzioniToolStripMenuItem.Size = New System.Drawing.Size(73, 24)
        Me.OpzioniToolStripMenuItem.Text = "Opzioni"
        '
        'MinutiToolStripMenuItem
        '
        Me.MinutiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.MinutiToolStripMenuItem.Name = "MinutiToolStripMenuItem"
        Me.MinutiToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
        Me.MinutiToolStripMenuItem.Text = "Tempo"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(154, 26)
        Me.ToolStripMenuItem2.Text = "3 MINUTI"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Checked = True
        Me.ToolStripMenuItem3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(154, 26)
        Me.ToolStripMenuItem3.Text = "7 MINUTI"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(154, 26)
        Me.ToolStripMenuItem4.Text = "10 MINUTI"
        '
        'DomandeToolStripMenuItem
        '
        Me.DomandeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuD5, Me.ToolStripMenuD7, Me.ToolStripMenuD10})
        Me.DomandeToolStripMenuItem.Name = "DomandeToolStripMenuItem"
        Me.DomandeToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
        Me.DomandeToolStripMenuItem.Text = "Domande"
        '
        'ToolStripMenuD5
        '
        Me.ToolStripMenuD5.Checked = True
        Me.ToolStripMenuD5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuD5.Name = "ToolStripMenuD5"
        Me.ToolStripMenuD5.Size = New System.Drawing.Size(100, 26)
        Me.ToolStripMenuD5.Text = "5"
        '
        'ToolStripMenuD7
        '
        Me.ToolStripMenuD7.Name = "ToolStripMenuD7"
        Me.ToolStripMenuD7.Size = New System.Drawing.Size(100, 26)
        Me.ToolStripMenuD7.Text = "7"
        '
        'ToolStripMenuD10
        '
        Me.ToolStripMenuD10.Name = "ToolStripMenuD10"
        Me.ToolStripMenuD10.Size = New System.Drawing.Size(100, 26)
        Me.ToolStripMenuD10.Text = "10"
        '
        'MostraTempoToolStripMenuItem
        '
        Me.MostraTempoToolStripMenuItem.Checked = True
        Me.MostraTempoToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MostraTempoToolStripMenuItem.Name = "MostraTempoToolStripMenuItem"
        Me.MostraTempoToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
        Me.MostraTempoToolStripMenuItem.Text = "Mostra Tempo"
        '
        'STARTToolStripMenuItem
        '
        Me.STARTToolStripMenuItem.Name = "STARTToolStripMenuItem"
        Me.STARTToolStripMenuItem.Size = New System.Drawing.Size(62, 24)
        Me.STARTToolStripMenuItem.Text = "START"
        '
        'LbTempo
        '
        Me.LbTempo.AutoSize = True
        Me.LbTempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTempo.ForeColor = System.Drawing.Color.Red
        Me.LbTempo.Location = New System.Drawing.Point(1381, 9)
        Me.LbTempo.Name = "LbTempo"
        Me.LbTempo.Size = New System.Drawing.Size(124, 46)
        Me.LbTempo.TabIndex = 1
        Me.LbTempo.Text = "07:00"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'INTERROGAToolStripMenuItem
        '
        Me.INTERROGAToolStripMenuItem.Name = "INTERROGAToolStripMenuItem"
        Me.INTERROGAToolStripMenuItem.Size = New System.Drawing.Size(101, 24)
        Me.INTERROGAToolStripMenuItem.Text = "INTERROGA"
        '
        'FrmVerifica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1924, 685)
        Me.Controls.Add(Me.LbTempo)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmVerifica"
        Me.Text = "FrmVerifica"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents OpzioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinutiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LbTempo As System.Windows.Forms.Label
    Friend WithEvents STARTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents DomandeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuD5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuD7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuD10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MostraTempoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents INTERROGAToolStripMenuItem As ToolStripMenuItem
End Class
