' Reads a text aloud with System.Speech, either at once through LeggiTesto or inside a modal window
' that LeggiTestoInFinestra builds with PreparaForm. The progress bar's value is the character
' offset into the text. SpeakProgress sets it to the synthesizer's position plus Indice, and Riparti
' restarts speech from it by cancelling and speaking the rest of the text. The skip buttons, clicks
' on the bar, and changes of voice, rate and volume all move the bar or a setting and then call
' Riparti. The caption of BtPausa ("PLAY", "PAUSA", "RIPRENDI") is the player state that these
' handlers test.
Imports System.Speech.Synthesis
Imports System.Windows.Forms
Imports System
Public Class ClassePcParla

    Dim NomeFileLetto As String
    ''' <summary>
    ''' Skip step in characters. It starts at 10, each timer tick adds 2 while a skip button is
    ''' held, and release resets it to 10. So three ticks move 10, 12 and 14, which is 36
    ''' characters.
    ''' </summary>
    Dim Incremento As Integer = 10
    WithEvents Parla As New SpeechSynthesizer
    ''' <summary>
    ''' StringaDaLeggere is the whole text. SottostringaDaLeggere is its tail from Indice, which is
    ''' what Riparti actually speaks.
    ''' </summary>
    Dim StringaDaLeggere, SottostringaDaLeggere As String
    WithEvents FrmLeggi As New Form
    ''' <summary>
    ''' Holds the calling form, and only its Icon is read.
    ''' </summary>
    Dim Contenitore As New Form
    WithEvents Barra As New ProgressBar
    WithEvents VolumeTalnelin As New TrackBar
    ''' <summary>
    ''' Used as the start volume when it is 10 or more, the lowest value the volume slider allows.
    ''' </summary>
    Dim VolumeIniziale As Integer = 80
    WithEvents LbVolumeAttuale As New Label
    ''' <summary>
    ''' Set to True by Riparti only while it cancels the running speech, so SpeakCompleted can tell
    ''' a restart from a real end.
    ''' </summary>
    Dim Annullato As Boolean = True
    ''' <summary>
    ''' Offset in the full text where the last spoken substring starts. SpeakProgress positions
    ''' count from that substring, so adding Indice maps them back onto the bar.
    ''' </summary>
    Dim Indice As Integer
    Dim BtPausa As New Button
    WithEvents CmbLingua As New ComboBox
    WithEvents CmbRate As New ComboBox
    Dim Voci As New List(Of VoiceInfo)
    ''' <summary>
    ''' True from LeggiTestoInFinestra until every control is on the form. Filling the combos raises
    ''' SelectedIndexChanged, and this flag makes Riparti ignore those events.
    ''' </summary>
    Dim inizio As Boolean
    ''' <summary>
    ''' While a skip button is held these timers repeat at their default interval, and each tick
    ''' moves the bar and restarts speech.
    ''' </summary>
    WithEvents TempoAvantiSchiacciato As New Timer
    WithEvents TempoIndietroSchiacciato As New Timer
    Dim BottoneSchiacciato As Boolean = False
    ''' <summary>
    ''' Lays out the window in two passes: first rough positions, then alignment to the edges of the
    ''' bar. SpostaSottoDi then shifts everything, and ShowDialog blocks the caller until the window
    ''' closes.
    ''' </summary>
    Private Sub PreparaForm()
        With FrmLeggi
            .Text = "Leggi File - " & NomeFileLetto
            .Icon = Contenitore.Icon
            .MaximizeBox = False
            .MinimizeBox = False
            .Height = 250
            .Width = 700
            .FormBorderStyle = FormBorderStyle.FixedSingle
        End With
        With BtPausa
            .Text = "PLAY"
            .Width = 100
            .TextAlign = ContentAlignment.MiddleCenter
            .Location = New Point(50, FrmLeggi.Height / 2 - .Height / 2 - 10)
            AddHandler .Click, AddressOf BtPausaSchiacciato
        End With
        FrmLeggi.Controls.Add(BtPausa)
        Dim BtStop As New Button
        With BtStop
            .Text = "STOP"
            .Width = 100
            .TextAlign = ContentAlignment.MiddleCenter
            .Location = New Point(FrmLeggi.Width - 150, BtPausa.Location.Y)
            AddHandler .Click, AddressOf BtStopSchiacciato
        End With
        With Barra
            .Height = 10
            .Minimum = 0
            ' Reaching this maximum counts as the end of the text: a 1000 character text gives a
            ' range of 0 to 989, and one of 11 characters or fewer a range of 0 to 0.
            .Maximum = Math.Max(StringaDaLeggere.Length - 11, 0)
            .Value = 0
            ' With the 700 pixel form the bar is 560 pixels wide, which centers it at X = 70
            ' before SpostaSottoDi moves it.
            .Width = FrmLeggi.Width * 80 / 100
            .Location = New Point(FrmLeggi.Width / 2 - .Width / 2, BtPausa.Location.Y - .Height - 40)
            AddHandler .Click, AddressOf BarraCliccato
        End With
        Dim LbVolume As New Label
        With LbVolume
            .Height = 20
            .Width = 50
            .Text = "Volume: "
            .Location = New Point(Barra.Location.X, FrmLeggi.Height - .Height - 50)
        End With
        With VolumeTalnelin
            .Width = Barra.Width * 60 / 100
            .Location = New Point(Barra.Location.X + LbVolume.Width, FrmLeggi.Height - .Height - 30)
            .Minimum = 10
            .Maximum = 100
            .Value = VolumeIniziale
        End With
        'qua la label per la visualizzazione
        With LbVolumeAttuale
            .Height = 20
            .Width = 20
            .Text = VolumeTalnelin.Value
            .TextAlign = ContentAlignment.MiddleRight
            .Location = New Point(Barra.Location.X + VolumeTalnelin.Width + 50, FrmLeggi.Height - .Height - 50)
        End With
        'la parte bassa ha uno sviluppo simile 
        Dim LbLingua As New Label
        Dim LbRate As New Label
        With LbLingua
            .AutoSize = True
            .Text = "Lingua : "
            .Location = New Point(50, 20)
        End With
        With CmbLingua
            .Width = 130
            .Location = New Point(LbLingua.Location.X + LbLingua.Width - 50, 16)
        End With
        With LbRate
            .AutoSize = True
            .Text = "Rate: "
            .Location = New Point(CmbLingua.Location.X + CmbLingua.Width + 5, 20)
        End With
        With CmbRate
            .Width = 90
            .Location = New Point(LbRate.Location.X + LbRate.Width - 50, 16)
        End With
        'qua il lettore avanti avanti indietro indietro

        Dim BtAvanti As New Button
        Dim BtIndietro As New Button
        With BtAvanti
            .Text = ">>"
            .Width = 50
            .TextAlign = ContentAlignment.MiddleCenter
            .Location = New Point(Barra.Location.X + Barra.Width - .Width, Barra.Location.Y + .Height - 10)
            AddHandler .MouseDown, AddressOf AvantiCliccato
            AddHandler .MouseUp, AddressOf AvantiMollato
        End With
        With BtIndietro
            .Text = "<<"
            .Width = 50
            .TextAlign = ContentAlignment.MiddleCenter
            .Location = New Point(Barra.Location.X, Barra.Location.Y + .Height - 10)
            AddHandler .MouseDown, AddressOf IndietroCliccato
            AddHandler .MouseUp, AddressOf IndietroMollato
        End With
        FrmLeggi.Controls.Add(BtAvanti)
        FrmLeggi.Controls.Add(BtIndietro)
        FrmLeggi.Controls.Add(LbLingua)
        FrmLeggi.Controls.Add(LbRate)
        FrmLeggi.Controls.Add(CmbLingua)
        FrmLeggi.Controls.Add(CmbRate)
        FrmLeggi.Controls.Add(LbVolume)
        FrmLeggi.Controls.Add(LbVolumeAttuale)
        FrmLeggi.Controls.Add(BtStop)
        FrmLeggi.Controls.Add(VolumeTalnelin)
        FrmLeggi.Controls.Add(Barra)
        ' From here on, changes to the combos and the volume restart speech.
        inizio = False
        With BtPausa
            .Location = New Point(BtIndietro.Location.X, BtIndietro.Location.Y + 10)
        End With
        With BtStop
            .Location = New Point(BtAvanti.Location.X - BtStop.Width + BtAvanti.Width, BtStop.Location.Y + 10)
        End With
        With LbLingua
            .Location = New Point(Barra.Location.X, LbLingua.Location.Y)
        End With
        With CmbLingua
            .Location = New Point(LbLingua.Location.X + LbLingua.Width + 5, CmbLingua.Location.Y)
        End With
        With CmbRate
            .Location = New Point(Barra.Location.X + Barra.Width - CmbRate.Width, CmbRate.Location.Y)
        End With
        With LbRate
            .Location = New Point(CmbRate.Location.X - 5 - LbRate.Width, LbRate.Location.Y)
        End With
        With LbVolume
            .Location = New Point(Barra.Location.X, LbVolume.Location.Y)
        End With
        With LbVolumeAttuale
            .Location = New Point(Barra.Location.X + Barra.Width - LbVolumeAttuale.Width, LbVolumeAttuale.Location.Y)
        End With
        With VolumeTalnelin
            ' Stretches the slider across the gap between the two volume labels: 560 - 20 - 50 -
            ' 20 = 470 pixels.
            .Width = Barra.Width - 20 - LbVolume.Width - LbVolumeAttuale.Width
        End With
        SpostaSottoDi(20)
        FrmLeggi.ShowDialog()
    End Sub
    ''' <summary>
    ''' Moves every control down by N, grows the form by the same amount, then shifts all controls
    ''' sideways by one offset. With a 700 pixel form and a 560 pixel bar the bar's left edge ends
    ''' at 60.
    ''' </summary>
    Private Sub SpostaSottoDi(ByVal N As Integer)
        For Each Elemento As Control In FrmLeggi.Controls
            Elemento.Location = New Point(Elemento.Location.X, Elemento.Location.Y + N)
        Next
        FrmLeggi.Height += N
        Dim Sposta As Integer
        Sposta = (FrmLeggi.Width - Barra.Width) / 2
        Sposta = Barra.Location.X - Sposta + 10
        For Each Elemento As Control In FrmLeggi.Controls
            Elemento.Location = New Point(Elemento.Location.X - Sposta, Elemento.Location.Y)
        Next
    End Sub
    ''' <summary>
    ''' Only takes focus. Seeking is done in Barra_MouseClick.
    ''' </summary>
    Private Sub BarraCliccato(ByVal sender As Object, ByVal e As System.EventArgs)
        Barra.Focus()
    End Sub

    ''' <summary>
    ''' When the player is stopped no timer starts, and the release then reaches Riparti, which also
    ''' exits on PLAY. A press shorter than one tick moves nothing and only restarts from the
    ''' current bar value.
    ''' </summary>
    Private Sub IndietroCliccato()
        BottoneSchiacciato = True
        If BtPausa.Text = "PLAY" Then Exit Sub
        TempoIndietroSchiacciato.Enabled = True
    End Sub
    Private Sub IndietroMollato()
        BottoneSchiacciato = False
        TempoIndietroSchiacciato.Enabled = False
        Incremento = 10
        Riparti()
    End Sub
    ''' <summary>
    ''' Clamps at 0, then restarts speech from the new position on every tick.
    ''' </summary>
    Private Sub PortaIndietro()
        If Barra.Value - Incremento < 0 Then
            Barra.Value = 0
        Else
            Barra.Value = Barra.Value - Incremento
        End If
        Riparti()
    End Sub
    ''' <summary>
    ''' Going past the end clamps to the maximum, silences speech, shows PLAY and stops the timer.
    ''' The Riparti call after it then exits because of PLAY.
    ''' </summary>
    Private Sub PortaAvanti()
        If Barra.Value + Incremento > Barra.Maximum Then
            Barra.Value = Barra.Maximum
            Parla.SpeakAsyncCancelAll()
            BtPausa.Text = "PLAY"
            TempoAvantiSchiacciato.Enabled = False
        Else
            Barra.Value = Barra.Value + Incremento

        End If
        Riparti()
    End Sub
    Private Sub AvantiCliccato()
        BottoneSchiacciato = True
        If BtPausa.Text = "PLAY" Then Exit Sub
        TempoAvantiSchiacciato.Enabled = True
    End Sub
    Private Sub AvantiMollato()
        BottoneSchiacciato = False
        TempoAvantiSchiacciato.Enabled = False
        Incremento = 10
        Riparti()
    End Sub
    ''' <summary>
    ''' Fills 24 captions: 0.000001 to 0.000010, 0.100 to 1.000, then 1.000 to 4.000, so 1.000
    ''' appears twice. The first entry is selected.
    ''' </summary>
    Private Sub CaricaRate()
        CmbRate.Items.Clear()
        Dim Count As Integer
        Dim Valore As Double
        Valore = 0.0
        For Count = 0 To 9
            Valore += 0.000001
            CmbRate.Items.Add(Format(Valore, "##0.000000"))
        Next
        Valore = 0.0
        For Count = 0 To 9
            Valore += 0.1
            CmbRate.Items.Add(Format(Valore, "##0.000"))
        Next
        Valore = 0.0
        For Count = 0 To 3
            Valore += 1
            CmbRate.Items.Add(Format(Valore, "##0.000"))
        Next
        CmbRate.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Resets to the start, so the next PLAY reads from the first character.
    ''' </summary>
    Private Sub BtStopSchiacciato(ByVal sender As Object, ByVal e As System.EventArgs)
        Parla.SpeakAsyncCancelAll()
        BtPausa.Text = "PLAY"
        Barra.Value = 0
        Indice = 0
    End Sub
    ''' <summary>
    ''' The button caption is the state. PLAY always starts the full text from offset 0, ending a
    ''' pause that STOP or a skip to the end left behind, and PAUSA and RIPRENDI toggle the
    ''' synthesizer's pause.
    ''' </summary>
    Private Sub BtPausaSchiacciato(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.text = "PAUSA" Then
            sender.text = "RIPRENDI"
            Parla.Pause()
        ElseIf sender.text = "RIPRENDI" Then
            Parla.Resume()
            sender.text = "PAUSA"
        ElseIf sender.text = "PLAY" Then
            sender.text = "PAUSA"
            Parla.SpeakAsyncCancelAll()
            Parla.Resume()
            ' Rate is an integer, so the caption is converted and rounded: 0.000001 to 0.500 give
            ' 0, 0.600 to 1.000 give 1, then 2, 3 and 4.
            Parla.Rate = CmbRate.SelectedItem
            Parla.Volume = VolumeTalnelin.Value
            Parla.SelectVoice(DammiNomeLingua)
            With Barra
                .Value = 0
                .Maximum = Math.Max(StringaDaLeggere.Length - 11, 0)
            End With
            Indice = 0
            Parla.SpeakAsync(StringaDaLeggere)
        End If
    End Sub
    ''' <summary>
    ''' Returns the name of the first installed voice whose culture display name equals the selected
    ''' language. If two voices share a culture, the later one cannot be chosen.
    ''' </summary>
    Private Function DammiNomeLingua() As String
        Dim Nome As String = ""
        For Each Linguaggio In Voci
            If Linguaggio.Culture.DisplayName = CmbLingua.SelectedItem Then
                Nome = Linguaggio.Name
                Exit For
            End If
        Next
        Return Nome
    End Function
    ''' <summary>
    ''' Order matters here. Voices and rates must be loaded before a voice and rate can be picked,
    ''' and PreparaForm comes last because it blocks until the window closes. On Error Resume Next
    ''' skips any failing setting and goes on.
    ''' </summary>
    Public Sub LeggiTestoInFinestra(ByVal Testo As String, ByVal FrmChiamante As Form, Optional ByVal NomeFile As String = "")
        Annullato = False
        inizio = True
        NomeFileLetto = NomeFile  'nome del file che viene chiuso 21.03.14
        Contenitore = FrmChiamante
        StringaDaLeggere = Testo
        SottostringaDaLeggere = Testo
        StampaVoci()
        CaricaRate()
        On Error Resume Next
        Parla.SelectVoice(DammiNomeLingua)
        Parla.Rate = CmbRate.SelectedItem
        'verificare prima se per qualchemotivo il volume iniziale è 0, se si leggere quello del track 
        If VolumeIniziale < 10 Then Parla.Volume = VolumeTalnelin.Value Else Parla.Volume = VolumeIniziale
        PreparaForm()
    End Sub
    ''' <summary>
    ''' Speaks Testo at once at rate 1, with no window. DammiNomeLingua only finds a voice after
    ''' StampaVoci has filled Voci, and any error is skipped.
    ''' </summary>
    Public Sub LeggiTesto(ByVal Testo As String, ByVal FrmChiamante As Form, Optional ByVal NomeFile As String = "")
        On Error Resume Next
        Parla.SelectVoice(DammiNomeLingua)
        Parla.Rate = 1
        'verificare prima se per qualchemotivo il volume iniziale è 0, se si leggere quello del track 
        If VolumeIniziale < 10 Then Parla.Volume = VolumeTalnelin.Value Else Parla.Volume = VolumeIniziale
        Parla.SpeakAsync(Testo)
    End Sub
    Public Sub Arresta()
        Parla.SpeakAsyncCancelAll()
    End Sub
    ''' <summary>
    ''' Copies each installed voice's VoiceInfo into Voci and its culture name into CmbLingua in the
    ''' same order. Selecting index 0 triggers Riparti, which inizio stops.
    ''' </summary>
    Private Sub StampaVoci()
        For Each Voce In Parla.GetInstalledVoices
            Voci.Add(Voce.VoiceInfo)
        Next
        For Each TmpVoci In Voci
            CmbLingua.Items.Add(TmpVoci.Culture.DisplayName)
        Next
        CmbLingua.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' When the reading was not cancelled by a restart, or no skip button is held, and the bar is
    ''' at its end, the player shows PLAY. Otherwise the cancel flag is cleared.
    ''' </summary>
    Private Sub Parla_SpeakCompleted(ByVal sender As Object, ByVal e As System.Speech.Synthesis.SpeakCompletedEventArgs) Handles Parla.SpeakCompleted
        If Annullato = False Or Not BottoneSchiacciato Then
            If Barra.Value >= Barra.Maximum Then
                Barra.Value = Barra.Maximum
                BtPausa.Text = "PLAY"
            End If
        Else
            Annullato = False
        End If
    End Sub

    ''' <summary>
    ''' Example: after a restart at Indice 300, position 45 puts the bar at 345. Reaching the
    ''' maximum shows PLAY even though the last characters are still spoken.
    ''' </summary>
    Private Sub Parla_SpeakProgress(ByVal sender As Object, ByVal e As System.Speech.Synthesis.SpeakProgressEventArgs) Handles Parla.SpeakProgress
        If (e.CharacterPosition + Indice) >= Barra.Maximum Then
            Barra.Value = Barra.Maximum
            BtPausa.Text = "PLAY"
        Else
            Barra.Value = e.CharacterPosition + Indice
        End If
    End Sub
    ''' <summary>
    ''' Stops speech so it does not go on after the dialog is gone.
    ''' </summary>
    Private Sub FrmLeggi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles FrmLeggi.FormClosing
        Parla.SpeakAsyncCancelAll()
    End Sub
    ''' <summary>
    ''' Pauses speech while the slider is dragged. On release speech goes on unless the player was
    ''' paused (RIPRENDI), and the label text changes; its TextChanged handler calls Riparti, which
    ''' restarts from the bar with the new volume.
    ''' </summary>
    Private Sub VolumeTalnelin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VolumeTalnelin.MouseDown
        Parla.Pause()
    End Sub
    Private Sub VolumeTalnelin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VolumeTalnelin.MouseUp
        If BtPausa.Text <> "RIPRENDI" Then Parla.Resume()
        LbVolumeAttuale.Text = VolumeTalnelin.Value
    End Sub

    ''' <summary>
    ''' Restarts reading from the bar's value with the current rate, volume and voice. It does
    ''' nothing during setup, while stopped, or at the end.
    ''' </summary>
    Private Sub Riparti()
        If inizio Or BtPausa.Text = "PLAY" Then Exit Sub
        If Barra.Value = Barra.Maximum Then Exit Sub
        Indice = Barra.Value
        ' If Substring fails because the offset is past the end of the text, control jumps to L0
        ' and nothing is spoken.
        On Error GoTo L0
        SottostringaDaLeggere = StringaDaLeggere.Substring(Indice)
        Annullato = True
        Parla.SpeakAsyncCancelAll()
        Annullato = False
        Parla.Rate = CmbRate.SelectedItem
        Parla.Volume = VolumeTalnelin.Value
        Parla.SelectVoice(DammiNomeLingua)
        With Barra
            .Value = Indice
        End With
        ' Lets pending window messages run before the new SpeakAsync starts.
        Application.DoEvents()
        Parla.SpeakAsync(SottostringaDaLeggere)
        Barra.Focus() 'quando l'applicazione è focalizzata si disturba 
L0:
        'si va qua se la stringa è finita
    End Sub
    Private Sub LbVolumeAttuale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LbVolumeAttuale.TextChanged
        Riparti()
    End Sub
    Private Sub CmbLingua_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbLingua.SelectedIndexChanged
        Riparti()
    End Sub
    Private Sub CmbRate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbRate.SelectedIndexChanged
        Riparti()
    End Sub
    ''' <summary>
    ''' Centers the window on the screen.
    ''' </summary>
    Private Sub FrmLeggi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrmLeggi.Load
        sender.location = New Point(My.Computer.Screen.Bounds.Width / 2 - sender.width / 2, My.Computer.Screen.Bounds.Height / 2 - sender.height / 2)
    End Sub
    ''' <summary>
    ''' Moves first and then widens the step, so holding the button accelerates the skip.
    ''' </summary>
    Private Sub TempoAvantiSchiacciato_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TempoAvantiSchiacciato.Tick
        PortaAvanti()
        Incremento += 2
    End Sub

    Private Sub TempoIndietroSchiacciato_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TempoIndietroSchiacciato.Tick
        PortaIndietro()
        Incremento += 2
    End Sub

    ''' <summary>
    ''' Maps the click's X to a character offset: on a 560 pixel bar with maximum 989, a click at X
    ''' = 280 gives 494.5, which is stored as 494. Setting PAUSA makes Riparti start reading from
    ''' there even when the player was stopped.
    ''' </summary>
    Private Sub Barra_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Barra.MouseClick
        Barra.Value = e.X * Barra.Maximum / Barra.Width
        BtPausa.Text = "PAUSA"
        Riparti()
    End Sub
End Class
