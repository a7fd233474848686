' Inserimento: a verb's tense through FrmInserimento and FrmConiugazione into the database.
Module TestInserimento

    ''' <summary>
    ''' Opens Inserimento from the menu, fills it and confirms; the forms given are typed into
    ''' FrmConiugazione's visible boxes in order, and the messages shown are left in Messaggi.
    ''' </summary>
    Private Sub Inserisci(verbo As String, modo As String, tempo As String, ParamArray forme As String())
        ' The menu item is taken from the main form so that the click runs Inserimento the way a
        ' user opens it.
        Dim menu = Principale().InserimentoToolStripMenuItem
        ' The callback answers every form Esegui shows: it fills FrmInserimento or FrmConiugazione
        ' when one appears, ignores any other form, and returns True in each case.
        Esegui(Sub() menu.PerformClick(),
               Function(f)
                   If TypeOf f Is Verbi_Bis.FrmInserimento Then
                       Dim inserimento = DirectCast(f, Verbi_Bis.FrmInserimento)
                       inserimento.TxtVerbo.Text = verbo
                       ' The first conjugation entry is always chosen, since the tests only check
                       ' mode, tense and the stored forms.
                       inserimento.CmbConiugazione.SelectedIndex = 0
                       ' Mode and tense are matched by their full display text, e.g. "Modo
                       ' IMPERATIVO"; RigheDelTempo is later given only "IMPERATIVO".
                       inserimento.CmbModo.SelectedItem = modo
                       inserimento.CmbTempo.SelectedItem = tempo
                       ' The confirm click is queued on the form's message loop, so it runs after
                       ' this callback returns; Close follows the click, so the form is shut once
                       ' confirming has finished.
                       inserimento.BeginInvoke(Sub()
                                                   inserimento.BtConferma.PerformClick()
                                                   inserimento.Close()
                                               End Sub)
                   ElseIf TypeOf f Is Verbi_Bis.FrmConiugazione Then
                       Dim coniugazione = DirectCast(f, Verbi_Bis.FrmConiugazione)
                       ' Only visible boxes take a form, in the order IO to ESSI; forme must hold
                       ' at least one entry per visible box, because n indexes both lists
                       ' together.
                       Dim caselle = {coniugazione.TxtIO, coniugazione.TxtTu, coniugazione.TxtEgli, coniugazione.TxtNoi, coniugazione.TxtVoi, coniugazione.TxtEssi}.Where(Function(c) c.Visible).ToList()
                       For n As Integer = 0 To caselle.Count - 1
                           caselle(n).Text = forme(n)
                       Next
                       ' Saving is also queued, so it happens after the boxes are filled and the
                       ' callback has returned.
                       coniugazione.BeginInvoke(Sub() coniugazione.BtSalva.PerformClick())
                   End If
                   Return True
               End Function)
    End Sub

    ''' <summary>Takes the rows of a tense out again, so that the test can run once more.</summary>
    Private Sub Cancella(verbo As String, modo As String, tempo As String)
        ' ToList reads every ID before the first delete, so rows are never removed while the grid
        ' rows are still being enumerated.
        For Each riga In RigheDelTempo(verbo, modo, tempo).Select(Function(r) CInt(r.Cells("ID").Value)).ToList()
            Verbi_Bis.InterrogazioniDB.cancellaDalDb(Verbi_Bis.My.MySettings.Default.StringaDiConnessione, riga)
        Next
    End Sub

    Public Sub TempoInserito()
        Inserisci("CANTARE", "Modo IMPERATIVO", "Tempo PRESENTE", "CANTA", "CANTI", "CANTIAMO", "CANTATE", "CANTINO")
        Inserisci("CANTARE", "Modo INFINITO", "Tempo PRESENTE", "CANTARE")
        ' Both counts are taken before cleanup; five forms were given for IMPERATIVO and one for
        ' INFINITO, so five and one rows are expected, one per form.
        Dim imperativo = RigheDelTempo("CANTARE", "IMPERATIVO", "PRESENTE").Count, infinito = RigheDelTempo("CANTARE", "INFINITO", "PRESENTE").Count
        ' The rows are deleted before Verifica runs, so a failing check still leaves the database
        ' as it was.
        Cancella("CANTARE", "IMPERATIVO", "PRESENTE")
        Cancella("CANTARE", "INFINITO", "PRESENTE")
        Verifica(imperativo = 5 AndAlso infinito = 1, "IMPERATIVO rows " & imperativo & ", INFINITO rows " & infinito)
        Verifica(Messaggi.Count = 0, "messages " & String.Join("|", Messaggi))
    End Sub

    Public Sub DatiMancantiEGiaInserito()
        ' A verb made of spaces must count as missing, and Messaggi must hold exactly that one
        ' message; no forms are passed because the test expects the flow to stop there.
        Inserisci("  ", "Modo IMPERATIVO", "Tempo PRESENTE")
        Verifica(Messaggi.SequenceEqual({"Dati mancanti"}), "empty verb: " & String.Join("|", Messaggi))
        ' AMARE's present imperative is expected to be stored already, so this second insertion
        ' must produce one message other than "Dati mancanti".
        Inserisci("AMARE", "Modo IMPERATIVO", "Tempo PRESENTE", "X", "X", "X", "X", "X")
        Verifica(Messaggi.Count = 1 AndAlso Messaggi(0) <> "Dati mancanti", "stored tense: " & String.Join("|", Messaggi))
        ' The count staying at five shows the "X" forms were not added; no Cancella follows,
        ' because these rows belong to the database.
        Verifica(RigheDelTempo("AMARE", "IMPERATIVO", "PRESENTE").Count = 5, "IMPERATIVO rows")
        ' The database refuses the NOI row: the other five are stored and the user is told.
        Dim file As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DB", "Verbi.accdb")
        ' The trigger aborts any insert whose PERSONA is 'NOI', so exactly one of the six rows
        ' fails.
        Sqlite(file, "CREATE TRIGGER Rifiuta BEFORE INSERT ON VERBI WHEN NEW.PERSONA = 'NOI' BEGIN SELECT RAISE(ABORT, 'rifiutato'); END;")
        ' Finally removes the trigger even if Inserisci throws, so later insertions of NOI rows
        ' are not refused.
        Try
            Inserisci("CANTARE", "Modo INDICATIVO", "Tempo PRESENTE", "CANTO", "CANTI", "CANTA", "CANTIAMO", "CANTATE", "CANTANO")
        Finally
            Sqlite(file, "DROP TRIGGER Rifiuta;")
        End Try
        Dim salvate = RigheDelTempo("CANTARE", "INDICATIVO", "PRESENTE").Count
        Cancella("CANTARE", "INDICATIVO", "PRESENTE")
        ' Six forms minus the refused NOI row gives five stored rows, and the single message must
        ' name NOI.
        Verifica(salvate = 5 AndAlso Messaggi.Count = 1 AndAlso Messaggi(0).Contains("NOI"), salvate & " rows, messages " & String.Join("|", Messaggi))
    End Sub

End Module
