' Stand-in for the Access (ACE) OLE DB provider and System.Data.OleDb, which Mono on Linux lacks.
' The connection reads the file named by "Data Source=" and hands all work to SQLite through
' Mono.Data.Sqlite. Only the members that the program calls are here.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = Guid.NewGuid()
    End Class

    Public Class OleDbConnection

        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' The path after "Data Source=": |DataDirectory| is the program's folder, and Windows
        ''' backslashes become this system's separators.
        ''' </summary>
        Friend Function PercorsoFile() As String
            For Each parte As String In ConnectionString.Split(";"c)
                Dim coppia As String() = parte.Split(New Char() {"="c}, 2)
                If coppia.Length = 2 AndAlso coppia(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Dim percorso As String = coppia(1).Trim().Replace("|DataDirectory|", AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c))
                    Return percorso.Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
            Throw New ArgumentException("No Data Source in the connection string")
        End Function

        ''' <summary>
        ''' Like Access, a missing database file is an error rather than a new empty database.
        ''' </summary>
        Public Sub Open()
            Dim percorso As String = PercorsoFile()
            If Not IO.File.Exists(percorso) Then Throw New IO.FileNotFoundException("Database not found", percorso)
            Sqlite = New SqliteConnection("Data Source=" & percorso)
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then
                Sqlite.Close()
                Sqlite = Nothing
            End If
        End Sub

        ''' <summary>
        ''' Lists the user tables by name in TABLE_NAME; the fourth restriction, when given, must
        ''' be the table type TABLE.
        ''' </summary>
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            If schema <> OleDbSchemaGuid.Tables Then Throw New NotSupportedException("Only OleDbSchemaGuid.Tables is supported")
            Dim tabella As New DataTable("Tables")
            tabella.Columns.Add("TABLE_NAME", GetType(String))
            tabella.Columns.Add("TABLE_TYPE", GetType(String))
            Dim tipo As Object = If(restrictions IsNot Nothing AndAlso restrictions.Length > 3, restrictions(3), Nothing)
            If tipo IsNot Nothing AndAlso Not "TABLE".Equals(tipo) Then Return tabella
            Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite\_%' ESCAPE '\' ORDER BY name", Sqlite)
                Using lettore As SqliteDataReader = cmd.ExecuteReader()
                    While lettore.Read()
                        tabella.Rows.Add(lettore.GetString(0), "TABLE")
                    End While
                End Using
            End Using
            Return tabella
        End Function

    End Class

End Namespace
