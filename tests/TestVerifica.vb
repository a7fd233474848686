' Verifica: the quiz built by START and graded by OK.
Module TestVerifica

    ''' <summary>
    ''' The right form of a question "MODO  TEMPO, persona del verbo VERBO", read from the database.
    ''' </summary>
    Private Function Risposta(domanda As String) As String
        ' For a question such as "INDICATIVO  PRESENTE, P del verbo VEDERE", the three separators
        ' give {"INDICATIVO", "PRESENTE", "P", "VEDERE"}, that is mode, tense, person and verb.
        Dim parti As String() = domanda.Split(New String() {"  ", ", ", " del verbo "}, StringSplitOptions.None)
        ' dammiPersona maps each row's PERSONA value to the wording used in the question; First
        ' throws if no row matches.
        Return RigheDelTempo(parti(3), parti(0), parti(1)).Where(Function(r) Verbi_Bis.dammiPersona(CStr(r.Cells("PERSONA").Value)) = parti(2)).Select(Function(r) CStr(r.Cells("CONIUGATO").Value)).First()
    End Function

    Public Sub ErroriContatiERisposteMostrate()
        Dim menu = Principale().VerificaToolStripMenuItem
        Dim esito As String = Nothing, mostrate As String = Nothing
        Esegui(Sub() menu.PerformClick(),
               Function(f)
                   Dim verifica = TryCast(f, Verbi_Bis.FrmVerifica)
                   If verifica Is Nothing Then Return False
                   verifica.STARTToolStripMenuItem.PerformClick()
                   For i As Integer = 1 To 5
                       Dim pannello As Control = verifica.Controls("Pannello" & i)
                       ' Each panel's question is its one label not named LbRisposta.
                       Dim domanda As String = pannello.Controls.OfType(Of Label)().First(Function(l) Not l.Name.StartsWith("LbRisposta")).Text
                       ' Panels 1 to 3 get the right answer, 4 a wrong one and 5 an empty one, so
                       ' two errors are expected.
                       pannello.Controls("Txt" & i).Text = If(i <= 3, Risposta(domanda), If(i = 4, "SBAGLIATO", ""))
                   Next
                   ' The OK click runs through Esegui, so the grading message it shows ends up in
                   ' Messaggi.
                   Esegui(Sub() verifica.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick())
                   esito = String.Join("|", Messaggi)
                   ' Only the panels answered wrongly or left empty, 4 and 5, should reveal their
                   ' LbRisposta label.
                   mostrate = String.Join(",", Enumerable.Range(1, 5).Where(Function(i) verifica.Controls.Find("LbRisposta" & i, True)(0).Visible))
                   verifica.Close()
                   Return True
               End Function)
        Verifica(esito = "Hai fatto 2 errori" AndAlso mostrate = "4,5", esito & ", shown " & mostrate)
    End Sub

    ''' <summary>Ten questions on a table of six rows, in a process of its own (see Programma).</summary>
    Public Sub DieciDomandeSuSeiRighe()
        Dim file As String = CreaDataBase("Sei.accdb", "('VEDERE', 'SECONDA', 'INDICATIVO', 'PRESENTE', 'IO', 'VEDO'), ('VEDERE', 'SECONDA', 'INDICATIVO', 'PRESENTE', 'TU', 'VEDI'), " &
            "('VEDERE', 'SECONDA', 'INDICATIVO', 'PRESENTE', 'EGLI', 'VEDE'), ('VEDERE', 'SECONDA', 'INDICATIVO', 'PRESENTE', 'NOI', 'VEDIAMO'), " &
            "('VEDERE', 'SECONDA', 'INDICATIVO', 'PRESENTE', 'VOI', 'VEDETE'), ('VEDERE', 'SECONDA', 'INDICATIVO', 'PRESENTE', 'ESSI', 'VEDONO')")
        ' The connection string now points at the six-row file for the rest of this process.
        Verbi_Bis.My.MySettings.Default.StringaDiConnessione = Verbi_Bis.InterrogazioniDB.DammiStringaConnessione(file)
        Dim menu = Principale().VerificaToolStripMenuItem
        Dim pannelli As Integer = 0
        Esegui(Sub() menu.PerformClick(),
               Function(f)
                   Dim verifica = TryCast(f, Verbi_Bis.FrmVerifica)
                   If verifica Is Nothing Then Return False
                   verifica.ToolStripMenuD10.PerformClick()
                   verifica.STARTToolStripMenuItem.PerformClick()
                   pannelli = verifica.Controls.OfType(Of Panel)().Count()
                   verifica.Close()
                   Return True
               End Function)
        IO.File.Delete(file)
        ' The panel count is written to standard output so that the calling process can read it.
        Console.WriteLine(pannelli)
    End Sub

    Public Sub PiuDomandeCheRighe()
        Dim uscita As String = Processo("--sei-righe")
        ' Ten panels are expected even though the table holds only six rows, so questions must be
        ' built beyond the number of rows.
        Verifica(uscita = "10", "panels " & uscita)
    End Sub

End Module
