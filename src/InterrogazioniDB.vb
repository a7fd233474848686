' Shared database layer for the verb table. Each database routine opens its own OLE DB connection,
' runs its work and closes it, then either binds the result to a DataGridView or ComboBox or
' returns a value. The table name is never fixed: dammiNomeTabellaDb reads it from the schema, and
' AggiornaQuery rebuilds the module's query strings from it. ErroreConnessioneDB links
' dammiNomeTabellaDb and the grid loaders, which stop when the lookup returned "ERRORE". Inserts,
' updates and the word search use positional parameters, while the other reads splice quoted text
' into the SQL.
Imports System.Data.OleDb

Module InterrogazioniDB

    Public Query As New Interrogazioni
    ''' <summary>
    ''' Grid that Interroga fills with lookup results before reading its first row.
    ''' </summary>
    Public TabellaDati As DataGridView = New DataGridView
    Public cartellaVerbi As String = Application.StartupPath & "\DB" 'All'interno della directory dell'eseguibile, c'è una cartella con tutti i file Audio 

    Public ErroreConnessioneDB As Boolean = False

    ''' <summary>
    ''' Replaces the whole |DataDirectory| data source with f, so f must be the complete path of the
    ''' .accdb file; the provider and the other options stay as written.
    ''' </summary>
    Public Function DammiStringaConnessione(f As String) As String
        Dim stringaConnessione As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=|DataDirectory|\DbStudioTalnelin.accdb;Persist Security Info=false"
        stringaConnessione = stringaConnessione.Replace("|DataDirectory|\DbStudioTalnelin.accdb", f)
        Return stringaConnessione
    End Function

    ''' <summary>
    ''' Returns the first path from GetFiles whose full text contains verbo, or an empty string when
    ''' none does. The test is a case-sensitive substring match on the whole path, so a short verb
    ''' such as "are" matches any file holding those letters. GetFiles gives no guaranteed order and
    ''' throws if the folder is missing.
    ''' </summary>
    Public Function percorsoVerbo(verbo As String) As String 'Restituisce il percorso dell'audio dato il nome del verbo
        Dim risultato As String = ""
        Dim elencoDB As String() = IO.Directory.GetFiles(cartellaVerbi)

        For Each tmp As String In elencoDB 'Analizzo tutti i file all'interno della cartella
            If tmp.Contains(verbo) Then
                Return tmp
            End If
        Next
        Return risultato

    End Function

    ''' <summary>
    ''' Module fields initialize in declaration order, so ErroreConnessioneDB, which the lookup
    ''' reads, is set first, and NomeTabella is looked up before the two query strings that embed
    ''' it.
    ''' </summary>
    Public NomeTabella As String = dammiNomeTabellaDb(My.Settings.StringaDiConnessione)
    Public queryTitolo As String = "SELECT * FROM [" & NomeTabella & "] WHERE [PERSONA] = 'IO'"
    ''' <summary>
    ''' Ends mid-condition: callers append a parameter marker and the closing parenthesis, so
    ''' RacDaCercare A gives ... WHERE (Raccoglitore = ?) with A as the value.
    ''' </summary>
    Public queryRaccoglitore As String = "SELECT * FROM [" & NomeTabella & "] WHERE (Raccoglitore = "

    ''' <summary>
    ''' Rebuilds NomeTabella and both query strings from the connection string saved in My.Settings,
    ''' so later loads follow the currently configured database.
    ''' </summary>
    Private Sub AggiornaQuery(StringaDiConnessione As String)
        NomeTabella = dammiNomeTabellaDb(My.Settings.StringaDiConnessione)
        queryTitolo = "SELECT * FROM [" & NomeTabella & "] WHERE [PERSONA] = 'IO'"
        queryRaccoglitore = "SELECT * FROM [" & NomeTabella & "] WHERE (Raccoglitore = "
    End Sub

    ''' <summary>
    ''' Runs queryTitolo but reads only the reader's schema, so the column names come back even when
    ''' no row has PERSONA IO.
    ''' </summary>
    Public Function DammiListaCampi(stringaDiConnessione As String) As List(Of String)
        AggiornaQuery(stringaDiConnessione)
        Dim resultList As New List(Of String)
        Dim oleDbConn As New OleDbConnection(stringaDiConnessione)
        oleDbConn.Open()
        Dim cmd As New OleDbCommand(queryTitolo, oleDbConn)
        Dim lettore As OleDbDataReader = cmd.ExecuteReader() ' recupera i dati provenienti dal comando SQL
        For i = 0 To lettore.FieldCount - 1
            resultList.Add(lettore.GetName(i))

        Next
        oleDbConn.Close()
        Return resultList
    End Function
    ''' <summary>
    ''' Any exception from Open, such as a missing file or provider, becomes False instead of
    ''' propagating.
    ''' </summary>
    Public Function TestConnessione(StringaDiConnessione As String) As Boolean
        Dim oleDbConn As New OleDbConnection(stringaDiConnessione)
        Try
            oleDbConn.Open()
        Catch ex As Exception
            Return False
        End Try
        oleDbConn.Close()
        Return True
    End Function

    ''' <summary>
    ''' Replaces the items of cmb with the nomeColonna value of each returned row. Sorted then
    ''' orders the items as text, so any ORDER BY in the query does not decide the display order.
    ''' </summary>
    Public Sub CaricaCmbDaDB(ByRef cmb As ComboBox, stringaDiConnessione As String, ByVal query As String, nomeColonna As String)
        Dim tmpCmb As New ComboBox
        Dim nomeTabella As String = dammiNomeTabellaDb(stringaDiConnessione)
        Dim oleDbConn As New OleDbConnection(stringaDiConnessione)
        oleDbConn.Open()
        Dim oleDbComm As New OleDbCommand(query, oleDbConn)
        Dim oleDbDataAdper As New OleDbDataAdapter
        oleDbDataAdper.SelectCommand = oleDbComm
        Dim ds As New DataSet(nomeTabella)
        ds.Clear()
        oleDbDataAdper.Fill(ds, nomeTabella)
        oleDbDataAdper.Update(ds, nomeTabella)
        ds.AcceptChanges()

        With cmb
            .Items.Clear()

            For i = 0 To ds.Tables(nomeTabella).Rows.Count - 1
                .Items.Add(ds.Tables(nomeTabella).Rows(i).Item(nomeColonna))
            Next

            .Sorted = True
        End With
        oleDbConn.Close()


    End Sub

    ''' <summary>
    ''' Runs against the database in My.Settings; the argument serves only to find the table name.
    ''' When no row has this id, Rows(0) throws and the Catch returns an empty string.
    ''' </summary>
    Public Function DammiNomeRaccoglitore(ByVal id As Integer, stringaDiConnessione As String) As String
        Dim nomeTabella As String = dammiNomeTabellaDb(stringaDiConnessione)
        Dim query As String = "SELECT DISTINCT Raccoglitore FROM " & nomeTabella & " WHERE id=" & id
        Dim nomeColonna As String = "Raccoglitore"
        Dim oleDbConn As New OleDbConnection(My.Settings.StringaDiConnessione)
        oleDbConn.Open()
        Dim oleDbComm As New OleDbCommand(query, oleDbConn)
        Dim oleDbDataAdper As New OleDbDataAdapter
        oleDbDataAdper.SelectCommand = oleDbComm
        Dim ds As New DataSet(nomeTabella)
        ds.Clear()
        oleDbDataAdper.Fill(ds, nomeTabella)
        oleDbDataAdper.Update(ds, nomeTabella)
        ds.AcceptChanges()
        oleDbConn.Close()

        Dim valore As String
        Try
            valore = ds.Tables(nomeTabella).Rows(0).Item(nomeColonna)
        Catch ex As Exception
            valore = ""
        End Try
        Return valore

    End Function


    ''' <summary>
    ''' True when at least one row has this tense and mood, whatever the verb or person. It queries
    ''' the database in My.Settings and closes the connection on both paths.
    ''' </summary>
    Public Function ElementoEsistente(ByRef Modo As String, ByRef Tempo As String, stringaDiConnessione As String) As Boolean
        Dim nomeTabella As String = dammiNomeTabellaDb(stringaDiConnessione)
        Dim query As String = "SELECT * FROM [" & nomeTabella & "] WHERE ([TEMPO] = '" & Replace(Tempo, "'", "''") & "') AND ([MODO] = '" & Replace(Modo, "'", "''") & "')"
        Dim oleDbConn As New OleDbConnection(My.Settings.StringaDiConnessione)
        oleDbConn.Open()
        Dim oleDbComm As New OleDbCommand(query, oleDbConn)
        Dim oleDbDataAdper As New OleDbDataAdapter
        oleDbDataAdper.SelectCommand = oleDbComm
        Dim ds As New DataSet(nomeTabella)
        ds.Clear()
        oleDbDataAdper.Fill(ds, nomeTabella)
        oleDbDataAdper.Update(ds, nomeTabella)
        ds.AcceptChanges()

        If ds.Tables(nomeTabella).Rows.Count > 0 Then
            oleDbConn.Close()
            Return True
        End If
        oleDbConn.Close()
        Return False

    End Function

    ''' <summary>
    ''' On a failed table lookup, sets ErroreConnessioneDB and returns without touching the grid.
    ''' Otherwise it binds the rows that query selects, with RacDaCercare as the value of its
    ''' closing marker when one is given.
    ''' </summary>
    Public Sub caricaDataGridView(ByRef Tabella As DataGridView, ByVal query As String, ByRef stringaDiConnessione As String, Optional ByVal RacDaCercare As String = "")
        AggiornaQuery(stringaDiConnessione)
        If NomeTabella = "ERRORE" Then
            ErroreConnessioneDB = True
            Exit Sub
        End If
        If RacDaCercare <> "" Then
            query &= "?)"
        End If
        Dim oleDbConn As New OleDbConnection(stringaDiConnessione)
        oleDbConn.Open()
        Dim oleDbComm As New OleDbCommand(query, oleDbConn)
        If RacDaCercare <> "" Then oleDbComm.Parameters.AddWithValue("@A", RacDaCercare)

        Dim oleDbDataAdper As New OleDbDataAdapter
        oleDbDataAdper.SelectCommand = oleDbComm
        Dim ds As New DataSet(NomeTabella)
        ds.Clear()
        oleDbDataAdper.Fill(ds, NomeTabella)
        oleDbDataAdper.Update(ds, NomeTabella)

        ds.AcceptChanges()
        ' A binding error is swallowed, so the grid keeps its previous data source.
        Try
            Tabella.DataSource = ds.Tables(NomeTabella)
        Catch ex As Exception

        End Try
        oleDbConn.Close()

    End Sub

    ''' <summary>
    ''' Checks only the result of the last table-name lookup. The SQL in query already names its
    ''' table, so no lookup happens here.
    ''' </summary>
    Public Sub CaricaTabelleDati(ByRef Tabella As DataGridView, ByVal query As String, ByRef stringaDiConnessione As String)
        If NomeTabella = "ERRORE" Then
            ErroreConnessioneDB = True
            Exit Sub
        End If
        Dim oleDbConn As New OleDbConnection(stringaDiConnessione)
        oleDbConn.Open()
        Dim oleDbComm As New OleDbCommand(query, oleDbConn)
        Dim oleDbDataAdper As New OleDbDataAdapter
        oleDbDataAdper.SelectCommand = oleDbComm
        Dim ds As New DataSet(NomeTabella)
        ds.Clear()
        oleDbDataAdper.Fill(ds, NomeTabella)
        oleDbDataAdper.Update(ds, NomeTabella)
        ds.AcceptChanges()
        Try
            Tabella.DataSource = ds.Tables(NomeTabella)
        Catch ex As Exception

        End Try
        oleDbConn.Close()

    End Sub

    Public Sub RicercaParola(ByRef Tabella As DataGridView, ByRef stringaDiConnessione As String, ByVal parola As String)
        Dim nomeTabella As String = dammiNomeTabellaDb(stringaDiConnessione)
        ' Access joins '%' & value & '%' into a contains pattern, so a search for ar matches any
        ' Titolo, Raccoglitore or Allegati holding those letters.
        Dim query As String = "SELECT * FROM [" & nomeTabella & "] WHERE (Titolo LIKE '%' & ? & '%') OR (Raccoglitore LIKE '%' & ? & '%') OR (Allegati LIKE '%' & ? & '%')"
        Dim oleDbConn As New OleDbConnection(stringaDiConnessione)
        oleDbConn.Open()
        Dim oleDbComm As New OleDbCommand(query, oleDbConn)
        ' OLE DB binds ? markers by position, not by name, so the three identical values must be
        ' added in marker order.
        oleDbComm.Parameters.AddWithValue("@A", parola)
        oleDbComm.Parameters.AddWithValue("@B", parola)
        oleDbComm.Parameters.AddWithValue("@C", parola)
        oleDbComm.ExecuteNonQuery()
        Dim oleDbDataAdper As New OleDbDataAdapter
        oleDbDataAdper.SelectCommand = oleDbComm
        Dim ds As New DataSet(nomeTabella)
        ds.Clear()
        oleDbDataAdper.Fill(ds, nomeTabella)
        oleDbDataAdper.Update(ds, nomeTabella)
        ds.AcceptChanges()
        Try
            Tabella.DataSource = ds.Tables(nomeTabella)
        Catch ex As Exception

        End Try
        oleDbConn.Close()

    End Sub

    ''' <summary>
    ''' The TABLE restriction keeps only user tables, and the method returns the name of the first
    ''' one the provider lists.
    ''' </summary>
    Public Function dammiNomeTabellaDb(stringaDiConnessione As Object) As String
        Dim oleDbConn As New OleDbConnection()
        oleDbConn.ConnectionString = stringaDiConnessione
        Try
            oleDbConn.Open()
        Catch ex As Exception
            ' The first failure shows a message, sets the flag and returns ERRORE. A following
            ' failure, while the flag is still set, returns ERRORE with no message.
            If ErroreConnessioneDB Then
                Return "ERRORE"
            End If
            MsgBox("Impossibile connettersi al DB")
            ErroreConnessioneDB = True
            Return "ERRORE"
        End Try

        Dim db As DataTable = oleDbConn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
        oleDbConn.Close()

        ' Throws when the database has no user table, because Rows(0) does not exist.
        Return db.Rows(0).Item("Table_Name")
    End Function

    Public Sub inserisciNelDb(ByRef stringaDiConnessione As String, Verbo As String, Coniugazione As String, Modo As String, Tempo As String, Persona As String, Coniugato As String)
        Dim NomeTabella As String = dammiNomeTabellaDb(stringaDiConnessione)
        Dim query As String = "INSERT INTO [" & NomeTabella & "] ([Verbo],[Coniugazione], [Modo], [Tempo], [Persona], [Coniugato]) VALUES (@A, @B, @C, @D, @E,@F)"
        Dim oleDbConn As New OleDbConnection(stringaDiConnessione)
        oleDbConn.Open()

        Dim oleDbComm As New OleDbCommand(query, oleDbConn)
        oleDbComm.Parameters.AddWithValue("@A", Verbo)
        oleDbComm.Parameters.AddWithValue("@B", Coniugazione)
        oleDbComm.Parameters.AddWithValue("@C", Modo)
        oleDbComm.Parameters.AddWithValue("@D", Tempo)
        oleDbComm.Parameters.AddWithValue("@E", Persona)
        oleDbComm.Parameters.AddWithValue("@F", Coniugato)

        oleDbComm.ExecuteNonQuery()
        oleDbConn.Close()

    End Sub

    ''' <summary>
    ''' Removes the row with this ID; an unknown id deletes nothing and raises no error.
    ''' </summary>
    Public Sub cancellaDalDb(ByRef stringaDiConnessione As String, ByRef id As Integer)
        Dim NomeTabella As String = dammiNomeTabellaDb(stringaDiConnessione)
        Dim query As String = "DELETE * FROM [" & NomeTabella & "] WHERE ID=" & id
        Dim oleDbConn As New OleDbConnection(stringaDiConnessione)
        oleDbConn.Open()

        Dim oleDbComm As New OleDbCommand(query, oleDbConn)
        oleDbComm.ExecuteNonQuery()

        oleDbConn.Close()

    End Sub

    ''' <summary>
    ''' Rewrites CONIUGATO on every row that matches verb, mood, tense and person. Parameters are
    ''' added in ? order: the SET value first, then the four WHERE values.
    ''' </summary>
    Public Sub modificaDb(ByRef stringaDiConnessione As String, coniugato As String, verbo As String, modo As String, tempo As String, persona As String)
        Dim nomeTabella As String = dammiNomeTabellaDb(stringaDiConnessione)
        Dim sql As String = "UPDATE [" & nomeTabella & "] SET [CONIUGATO] = ? Where [VERBO] = ? AND [MODO] = ? AND [TEMPO] = ? AND [PERSONA] = ?"
        Dim oleDbConn As New OleDbConnection(stringaDiConnessione)
        oleDbConn.Open()
        Using oleDbComm As New OleDbCommand(sql, oleDbConn)
            oleDbComm.Parameters.AddWithValue("@p1", coniugato)
            oleDbComm.Parameters.AddWithValue("@p2", verbo)
            oleDbComm.Parameters.AddWithValue("@p3", modo)
            oleDbComm.Parameters.AddWithValue("@p4", tempo)
            oleDbComm.Parameters.AddWithValue("@p5", persona)
            oleDbComm.ExecuteNonQuery()
        End Using
        oleDbConn.Close()

    End Sub

End Module
