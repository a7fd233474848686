' Runs every test of the program in turn and prints how many passed and failed; the exit code is
' the number of failures. The tests use the program's own windows and the database built beside
' it, so they run on one thread with a message loop, as the program does.
Module Programma

    Private ReadOnly tests As New List(Of KeyValuePair(Of String, Action)) From {
        Prova("the main form starts through My.Application with its title", AddressOf TestAvvio.FinestraPrincipale),
        Prova("a missing database gives the start-up message, not a crash", AddressOf TestDatabase.DatabaseMancante),
        Prova("Visualizza lists verbs, moods and forms from the database", AddressOf TestDatabase.VisualizzaElenca),
        Prova("a right-click edit changes one stored form", AddressOf TestDatabase.ModificaConTastoDestro),
        Prova("Interroga finds a stored form and reports an unknown one", AddressOf TestDatabase.InterrogaTrovaENonTrova),
        Prova("Cambia Data Base: the saved connection string brings another file's verbs", AddressOf TestDatabase.CambiaDataBase),
        Prova("Inserimento stores five IMPERATIVO rows and one INFINITO row", AddressOf TestInserimento.TempoInserito),
        Prova("Inserimento refuses missing data and a tense already stored", AddressOf TestInserimento.DatiMancantiEGiaInserito),
        Prova("Verifica counts a wrong and an empty answer and shows only their forms", AddressOf TestVerifica.ErroriContatiERisposteMostrate),
        Prova("Verifica asks ten questions of a table of six rows", AddressOf TestVerifica.PiuDomandeCheRighe),
        Prova("LeggiTesto ends in SpeakCompleted", AddressOf TestParla.LeggiTestoFinisce),
        Prova("Arresta stops the reading", AddressOf TestParla.ArrestaFerma),
        Prova("the player window plays, pauses, resumes, ends at PLAY and plays again after STOP", AddressOf TestParla.LettorePlayPausaRiprendi),
        Prova("Esci closes the main form", AddressOf TestParla.EsciChiude)
    }

    Private Function Prova(nome As String, corpo As Action) As KeyValuePair(Of String, Action)
        Return New KeyValuePair(Of String, Action)(nome, corpo)
    End Function

    <STAThread>
    Function Main(argomenti As String()) As Integer
        ' These switches are used when the test program is started again in a child process: each
        ' runs one scenario alone, prints its result for the parent to read, returns 0 and skips
        ' the list below.
        If argomenti.Contains("--sei-righe") Then
            TestVerifica.DieciDomandeSuSeiRighe()
            Return 0
        End If
        If argomenti.Contains("--senza-db") Then
            TestDatabase.AvvioSenzaDatabase()
            Return 0
        End If
        Dim riusciti As Integer = 0
        Dim falliti As Integer = 0
        ' Tests run in list order in this one process and thread, so a window or setting left by
        ' one test is what the next one sees.
        For Each t In tests
            ' Any exception counts as a failure, including the one Verifica throws, and the loop
            ' goes on to the next test.
            Try
                t.Value.Invoke()
                riusciti += 1
                Console.WriteLine("PASS " & t.Key)
            Catch ex As Exception
                falliti += 1
                Console.WriteLine("FAIL " & t.Key & ": " & ex.ToString())
            End Try
        Next
        Console.WriteLine(riusciti & " passed, " & falliti & " failed")
        ' The program's windows are disposed here: Mono finalizing them at exit fails.
        Dim moduli = Verbi_Bis.My.MyProject.Forms
        ' Reflection reaches every field of My.MyProject.Forms, private ones included; TryCast
        ' skips fields that are empty or hold no form.
        For Each campo In moduli.GetType().GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim f = TryCast(campo.GetValue(moduli), Form)
            If f IsNot Nothing Then f.Dispose()
        Next
        ' The exit code is the count of failures: 0 means every test passed, and with 2 failures
        ' out of 14 it is 2.
        Return falliti
    End Function

    ''' <summary>
    ''' A failed check becomes an exception whose message Main prints after FAIL and the test's
    ''' name.
    ''' </summary>
    Public Sub Verifica(condizione As Boolean, messaggio As String)
        If Not condizione Then Throw New Exception(messaggio)
    End Sub

End Module
