' Reading aloud through ClassePcParla, its player window, and Esci.
Module TestParla

    ''' <summary>Lets the window's events run until the condition holds or the time is over.</summary>
    Private Function Attendi(condizione As Func(Of Boolean), millisecondi As Integer) As Boolean
        Dim orologio = Diagnostics.Stopwatch.StartNew()
        ' DoEvents lets window messages and completion events run while waiting; the loop checks
        ' again every 20 ms until the time runs out.
        While Not condizione() AndAlso orologio.ElapsedMilliseconds < millisecondi
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        ' The condition is tested once more, so a condition that becomes true just as time expires
        ' still counts; Attendi(Function() False, 200) just pumps events for about 200 ms.
        Return condizione()
    End Function

    ''' <summary>
    ''' Reads a text through LeggiTesto, as Visualizza does, stopping it through Arresta after the
    ''' given time when one is given; returns whether the reading ended cancelled, or Nothing if it
    ''' had not ended within the time allowed.
    ''' </summary>
    Private Function Leggi(testo As String, Optional arrestaDopo As Integer = 0) As Boolean?
        Dim parla As New Verbi_Bis.ClassePcParla
        ' The private _Parla field is read by reflection to reach the SpeechSynthesizer and
        ' observe when speaking completes.
        Dim sintetizzatore = DirectCast(GetType(Verbi_Bis.ClassePcParla).GetField("_Parla", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(parla), System.Speech.Synthesis.SpeechSynthesizer)
        Dim esito As Boolean? = Nothing
        ' e.Cancelled is True when the reading was stopped and False when it finished on its own;
        ' esito stays Nothing until either happens.
        AddHandler sintetizzatore.SpeakCompleted, Sub(s, e) esito = e.Cancelled
        parla.LeggiTesto(testo, Principale())
        ' Arresta is called only if a stop time was given and the reading has not already ended
        ' within it.
        If arrestaDopo > 0 AndAlso Not Attendi(Function() esito IsNot Nothing, arrestaDopo) Then parla.Arresta()
        ' Whether or not it was stopped, the reading gets up to 15 seconds to report completion.
        Attendi(Function() esito IsNot Nothing, 15000)
        Return esito
    End Function

    Public Sub LeggiTestoFinisce()
        ' A Nothing result makes the comparison Nothing, so the test passes only when the reading
        ' completed without being cancelled.
        Verifica(Leggi("amo") = False, "no completion")
    End Sub

    Public Sub ArrestaFerma()
        ' Twenty repeats of the phrase make the reading last well beyond the 500 ms before Arresta
        ' is called.
        Dim lungo As String = String.Join(" ", Enumerable.Repeat("noi amiamo, voi amate, essi amano", 20))
        Verifica(Leggi(lungo, 500) = True, "not stopped")
    End Sub

    Public Sub LettorePlayPausaRiprendi()
        Dim passi As New List(Of String)
        Esegui(Sub() Call New Verbi_Bis.ClassePcParla().LeggiTestoInFinestra("io amo, tu ami, egli ama, noi amiamo, voi amate, essi amano", Principale()),
               Function(f)
                   ' Returning False leaves any form other than the player window to Esegui's
                   ' default handling.
                   If Not f.Text.StartsWith("Leggi File") Then Return False
                   Dim pulsante = f.Controls.OfType(Of Button)().First(Function(b) b.Text = "PLAY")
                   Dim barra = f.Controls.OfType(Of ProgressBar)().First()
                   pulsante.PerformClick()
                   ' The button label is read after each click, so each step records the label
                   ' together with whether the bar advanced.
                   passi.Add(pulsante.Text & If(Attendi(Function() barra.Value > 0, 10000), " moves", " still"))
                   pulsante.PerformClick()
                   ' Progress updates already queued are allowed to arrive before the paused value
                   ' is sampled, so they are not taken for movement.
                   Attendi(Function() False, 200)
                   Dim fermo As Integer = barra.Value
                   passi.Add(pulsante.Text & If(Attendi(Function() barra.Value <> fermo, 1000), " moves", " still"))
                   pulsante.PerformClick()
                   passi.Add(pulsante.Text & If(Attendi(Function() barra.Value <> fermo, 10000), " moves", " still"))
                   ' The reading is complete when the button returns to PLAY; the bar is then
                   ' expected to be at Maximum.
                   Attendi(Function() pulsante.Text = "PLAY", 15000)
                   passi.Add(pulsante.Text & If(barra.Value = barra.Maximum, " end", " " & barra.Value))
                   ' PLAY again after a pause ended by STOP.
                   pulsante.PerformClick()
                   pulsante.PerformClick()
                   f.Controls.OfType(Of Button)().First(Function(b) b.Text = "STOP").PerformClick()
                   pulsante.PerformClick()
                   passi.Add(pulsante.Text & If(Attendi(Function() barra.Value > 0, 10000), " moves", " still"))
                   f.Close()
                   Return True
               End Function)
        ' The expected label cycle is PLAY to PAUSA, PAUSA to RIPRENDI, RIPRENDI back to PAUSA,
        ' and PLAY again at the end.
        Verifica(passi.SequenceEqual({"PAUSA moves", "RIPRENDI still", "PAUSA moves", "PLAY end", "PAUSA moves"}), String.Join(", ", passi))
    End Sub

    Public Sub EsciChiude()
        Dim finestra = Principale()
        finestra.EsciToolStripMenuItem.PerformClick()
        ' Disposal alone is not enough: the form must also be gone from Application.OpenForms.
        Verifica(finestra.IsDisposed AndAlso Not Application.OpenForms.Cast(Of Form)().Contains(finestra), "main form still open")
    End Sub

End Module
