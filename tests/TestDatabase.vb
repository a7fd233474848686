' The database jobs: Visualizza, the edit of a stored form, Interroga, Cambia Data Base, and a
' missing database.
Module TestDatabase

    Private Const Manca As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=|DataDirectory|\DB\Manca.accdb"

    ''' <summary>
    ''' Opens Visualizza from the menu and waits for its timer to draw the first verb's forms.
    ''' </summary>
    Private Sub ApriVisualizza(azione As Action(Of Verbi_Bis.FrmVisualizza))
        Dim menu = Principale().VisualizzaToolStripMenuItem
        Esegui(Sub() menu.PerformClick(),
               Function(f)
                   Dim vista = TryCast(f, Verbi_Bis.FrmVisualizza)
                   If vista Is Nothing OrElse Not vista.inizioVisualizza Then Return False
                   azione(vista)
                   vista.Close()
                   Return True
               End Function)
    End Sub

    ''' <summary>The stored rows of a tense, read through the program's own query.</summary>
    Public Function RigheDelTempo(verbo As String, modo As String, tempo As String) As List(Of DataGridViewRow)
        Verbi_Bis.InterrogazioniDB.CaricaTabelleDati(Verbi_Bis.InterrogazioniDB.TabellaDati, Verbi_Bis.InterrogazioniDB.Query.GiaInserito(verbo, modo, tempo), Verbi_Bis.My.MySettings.Default.StringaDiConnessione)
        Return Verbi_Bis.InterrogazioniDB.TabellaDati.Rows.Cast(Of DataGridViewRow)().ToList()
    End Function

    ''' <summary>The stored form of one person of a tense.</summary>
    Public Function Forma(verbo As String, modo As String, tempo As String, persona As String) As String
        Return RigheDelTempo(verbo, modo, tempo).Where(Function(r) CStr(r.Cells("PERSONA").Value) = persona).Select(Function(r) CStr(r.Cells("CONIUGATO").Value)).FirstOrDefault()
    End Function

    ''' <summary>Runs SQL on a database file through sqlite3.</summary>
    Public Sub Sqlite(file As String, sql As String)
        Dim processo = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("sqlite3", """" & file & """") With {.UseShellExecute = False, .RedirectStandardInput = True})
        processo.StandardInput.Write(sql)
        processo.StandardInput.Close()
        processo.WaitForExit()
    End Sub

    ''' <summary>A new file in DB with the program's table and the given rows; returns its path.</summary>
    Public Function CreaDataBase(nome As String, righe As String) As String
        Dim file As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DB", nome)
        Dim schema As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Verbi.sql")).Split(New String() {"INSERT"}, StringSplitOptions.None)(0)
        IO.File.Delete(file)
        Sqlite(file, schema & "INSERT INTO VERBI (VERBO, CONIUGAZIONE, MODO, TEMPO, PERSONA, CONIUGATO) VALUES " & righe & ";")
        Return file
    End Function

    ''' <summary>Runs this test program again with one argument; returns what it printed.</summary>
    Public Function Processo(argomento As String) As String
        Dim info As New Diagnostics.ProcessStartInfo("mono", """" & Reflection.Assembly.GetExecutingAssembly().Location & """ " & argomento) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim avviato = Diagnostics.Process.Start(info)
        If Not avviato.WaitForExit(60000) Then avviato.Kill()
        Return avviato.StandardOutput.ReadToEnd().Trim()
    End Function

    Public Sub VisualizzaElenca()
        Dim verbi As New List(Of String), modi As New List(Of String), scelta As String() = Nothing, tu As String = Nothing, imperativo As String = Nothing
        ApriVisualizza(Sub(vista)
                           verbi = vista.cmbVerbi.Items.Cast(Of String)().OrderBy(Function(v) v).ToList()
                           modi = vista.CmbModo.Items.Cast(Of String)().OrderBy(Function(m) m).ToList()
                           scelta = {vista.cmbVerbi.Text, vista.CmbModo.Text, vista.CmbTempo.Text}
                           tu = vista.LabelTU.Text
                           ' The imperative after the infinitive, which shows one form alone.
                           vista.cmbVerbi.SelectedItem = "AMARE"
                           vista.CmbModo.SelectedItem = "INFINITO"
                           vista.CmbModo.SelectedItem = "IMPERATIVO"
                           imperativo = String.Join(",", {vista.LabelIO, vista.LabelTU, vista.LabelEGLI, vista.LabelNOI, vista.LabelVOI, vista.LabelESSI}.Where(Function(l) l.Visible).Select(Function(l) l.Text))
                       End Sub)
        Verifica(verbi.SequenceEqual({"AMARE", "DORMIRE", "TEMERE"}), "verbs " & String.Join(",", verbi))
        Verifica(modi.SequenceEqual({"IMPERATIVO", "INDICATIVO", "INFINITO"}), "moods " & String.Join(",", modi))
        Verifica(tu = Forma(scelta(0), scelta(1), scelta(2), "TU"), "TU shows " & tu & " for " & String.Join(" ", scelta))
        Verifica(imperativo = "AMA,AMI,AMIAMO,AMATE,AMINO", "IMPERATIVO shows " & imperativo)
    End Sub

    Public Sub ModificaConTastoDestro()
        Dim scelta As String() = Nothing, prima As String = Nothing, dopo As String = Nothing
        ApriVisualizza(Sub(vista)
                           scelta = {vista.cmbVerbi.Text, vista.CmbModo.Text, vista.CmbTempo.Text}
                           prima = vista.LabelTU.Text
                           Premi(vista.LabelTU, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                           Esegui(Sub() Premi(vista.contexModifica, "OnClick", EventArgs.Empty), Function(f) Scrivi(f, prima.ToLower() & "!"))
                           dopo = vista.LabelTU.Text
                       End Sub)
        Dim ancora As String = Nothing
        ApriVisualizza(Sub(vista) ancora = vista.LabelTU.Text)
        Dim salvata = Forma(scelta(0), scelta(1), scelta(2), "TU")
        Verbi_Bis.InterrogazioniDB.modificaDb(Verbi_Bis.My.MySettings.Default.StringaDiConnessione, prima, scelta(0), scelta(1), scelta(2), "TU")
        Verifica(dopo = prima & "!" AndAlso ancora = dopo AndAlso salvata = dopo, prima & " > " & dopo & " > " & ancora & " > " & salvata)
    End Sub

    Public Sub InterrogaTrovaENonTrova()
        Dim menu = Principale().InterrogaToolStripMenuItem
        Dim trovato As Verbi_Bis.FrmInterrogazione = Nothing
        Esegui(Sub() menu.PerformClick(),
               Function(f)
                   If TypeOf f Is Verbi_Bis.FrmInterrogazione Then
                       trovato = f
                       f.Close()
                       Return True
                   End If
                   Return Scrivi(f, "temete")
               End Function)
        Verifica(trovato IsNot Nothing AndAlso trovato.VoceDelVerbo = "TEMERE" AndAlso trovato.Modo = "INDICATIVO" AndAlso trovato.Persona = "VOI", "found " & If(trovato Is Nothing, "nothing", trovato.VoceDelVerbo & " " & trovato.Persona))
        Verifica(Messaggi.Count = 0, "messages " & String.Join("|", Messaggi))
        Esegui(Sub() menu.PerformClick(), Function(f) Scrivi(f, "XYZ"))
        Verifica(Messaggi.SequenceEqual({"Non presente in archivio!"}), "messages " & String.Join("|", Messaggi))
    End Sub

    ''' <summary>
    ''' Cambia Data Base after its file dialog: the connection string of another file is saved in
    ''' the settings, and once they are read again Visualizza lists that file's verbs.
    ''' </summary>
    Public Sub CambiaDataBase()
        Dim file As String = CreaDataBase("Altro.accdb", "('VEDERE', 'SECONDA', 'INDICATIVO', 'PRESENTE', 'IO', 'VEDO'), ('PARTIRE', 'TERZA', 'INDICATIVO', 'PRESENTE', 'IO', 'PARTO')")
        Dim impostazioni = Verbi_Bis.My.MySettings.Default
        Dim prima As String = impostazioni.StringaDiConnessione
        Dim verbi As New List(Of String)
        Try
            impostazioni.StringaDiConnessione = Verbi_Bis.InterrogazioniDB.DammiStringaConnessione(file)
            impostazioni.Save()
            impostazioni.Reload()
            ApriVisualizza(Sub(vista) verbi = vista.cmbVerbi.Items.Cast(Of String)().OrderBy(Function(v) v).ToList())
        Finally
            impostazioni.StringaDiConnessione = prima
            impostazioni.Save()
            IO.File.Delete(file)
        End Try
        Verifica(verbi.SequenceEqual({"PARTIRE", "VEDERE"}), "verbs " & String.Join(",", verbi))
    End Sub

    ''' <summary>
    ''' Run in a process of its own (see Programma): the program starts on a database file that
    ''' is not there.
    ''' </summary>
    Public Sub AvvioSenzaDatabase()
        Verbi_Bis.My.MySettings.Default.StringaDiConnessione = Manca
        Dim applicazione = Verbi_Bis.My.MyProject.Application
        applicazione.SaveMySettingsOnExit = False
        Dim titolo As String = Nothing
        Esegui(Sub() applicazione.Run(New String() {}),
               Function(f)
                   ' The main window is left until the message, shown while it loads, is gone.
                   If Messaggi.Count = 0 Then Return False
                   titolo = f.Text
                   f.Close()
                   Return True
               End Function)
        Console.WriteLine(String.Join("|", Messaggi) & "|" & titolo)
    End Sub

    Public Sub DatabaseMancante()
        Dim uscita As String = Processo("--senza-db")
        Verifica(uscita = "Impossibile connettersi al DB|VERBI Talnelin", "output " & uscita)
        ' A second failed lookup still names the error, with no second message.
        Dim nomi As New List(Of String)
        Esegui(Sub()
                   nomi.Add(Verbi_Bis.InterrogazioniDB.dammiNomeTabellaDb(Manca))
                   nomi.Add(Verbi_Bis.InterrogazioniDB.dammiNomeTabellaDb(Manca))
               End Sub)
        Verifica(String.Join("|", nomi) = "ERRORE|ERRORE" AndAlso Messaggi.Count = 1, "tables " & String.Join("|", nomi) & ", messages " & Messaggi.Count)
    End Sub

End Module
