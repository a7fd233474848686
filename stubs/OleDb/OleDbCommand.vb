' Stand-in for the Access (ACE) OLE DB provider and System.Data.OleDb: a command turns the Access
' SQL it is given into SQLite's and runs it on the connection's SQLite database.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Values in the order they were added: OLE DB binds its markers by position, not by name.
    ''' </summary>
    Public Class OleDbParameterCollection
        Friend ReadOnly Valori As New List(Of Object)

        Public Sub AddWithValue(parameterName As String, value As Object)
            Valori.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Friend Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>
        ''' Rewrites Access SQL for SQLite outside quoted text and [names]: DELETE * FROM becomes
        ''' DELETE FROM, &amp; joining strings becomes ||, and each @name or ? marker becomes @p1,
        ''' @p2, ... in the order it appears.
        ''' </summary>
        Friend Shared Function TraduciSql(sql As String, ByRef marcatori As Integer) As String
            Dim risultato As New Text.StringBuilder
            marcatori = 0
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c OrElse c = "["c Then
                    Dim chiusura As Char = If(c = "'"c, "'"c, "]"c)
                    Dim fine As Integer = sql.IndexOf(chiusura, i + 1)
                    If fine < 0 Then fine = sql.Length - 1
                    risultato.Append(sql, i, fine - i + 1)
                    i = fine + 1
                ElseIf c = "&"c Then
                    risultato.Append("||")
                    i += 1
                ElseIf c = "?"c OrElse (c = "@"c AndAlso i + 1 < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i + 1)) OrElse sql(i + 1) = "_"c)) Then
                    marcatori += 1
                    risultato.Append("@p" & marcatori)
                    i += 1
                    If c = "@"c Then
                        While i < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c)
                            i += 1
                        End While
                    End If
                Else
                    risultato.Append(c)
                    i += 1
                End If
            End While
            Return Text.RegularExpressions.Regex.Replace(risultato.ToString(), "^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", Text.RegularExpressions.RegexOptions.IgnoreCase)
        End Function

        Friend Function ComandoSqlite() As SqliteCommand
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then Throw New InvalidOperationException("The connection is not open")
            Dim marcatori As Integer
            Dim comando As New SqliteCommand(TraduciSql(CommandText, marcatori), Connection.Sqlite)
            If marcatori > Parameters.Valori.Count Then Throw New InvalidOperationException("No value given for one or more required parameters")
            For n As Integer = 1 To marcatori
                comando.Parameters.AddWithValue("@p" & n, Parameters.Valori(n - 1))
            Next
            Return comando
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using comando As SqliteCommand = ComandoSqlite()
                Return comando.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ComandoSqlite().ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    Public Class OleDbDataReader
        Private ReadOnly lettore As SqliteDataReader

        Friend Sub New(lettore As SqliteDataReader)
            Me.lettore = lettore
        End Sub

        Public ReadOnly Property FieldCount As Integer
            Get
                Return lettore.FieldCount
            End Get
        End Property

        Public Function GetName(ordinal As Integer) As String
            Return lettore.GetName(ordinal)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Using comando As SqliteCommand = SelectCommand.ComandoSqlite()
                Using adattatore As New SqliteDataAdapter(comando)
                    Return adattatore.Fill(dataSet, srcTable)
                End Using
            End Using
        End Function

        ''' <summary>
        ''' No insert, update or delete commands are ever set, so there is nothing to write back:
        ''' unchanged rows give 0, and changed rows are an error.
        ''' </summary>
        Public Function Update(dataSet As DataSet, srcTable As String) As Integer
            If dataSet.Tables(srcTable)?.GetChanges() IsNot Nothing Then Throw New InvalidOperationException("Update requires a command for changed rows")
            Return 0
        End Function
    End Class

End Namespace
