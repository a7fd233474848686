' Builds the SELECT statements that CaricaTabelleDati and CaricaCmbDaDB run, without running them
' itself. Each statement targets the table that NomeTabella names at call time. Each user value is
' quoted with every apostrophe doubled, so a form such as po' stays inside the SQL literal.
Imports Verbi_Bis.InterrogazioniDb

Public Class Interrogazioni
    Public Function Tutti() As String
        Return ("SELECT * FROM [" & InterrogazioniDB.NomeTabella & "]")
    End Function

    Public Function TuttiVerbo(Verbo As String) As String
        Return "SELECT * FROM [" & InterrogazioniDB.NomeTabella & "] WHERE [VERBO] = '" & Replace(Verbo, "'", "''") & "'"
    End Function

    Public Function ListaVerbi() As String
        Return "SELECT DISTINCT VERBO FROM [" & InterrogazioniDB.NomeTabella & "]"
    End Function

    Public Function ListaTempi(Verbo As String) As String
        Return "SELECT DISTINCT TEMPO FROM [" & InterrogazioniDB.NomeTabella & "] WHERE [VERBO] = '" & Replace(Verbo, "'", "''") & "'"
    End Function

    ''' <summary>
    ''' Matches verb, tense and mood together, so the result holds the rows for every person of that
    ''' tense.
    ''' </summary>
    Public Function GiaInserito(Verbo As String, Modo As String, Tempo As String) As String
        Return "SELECT *FROM [" & InterrogazioniDB.NomeTabella & "] WHERE [VERBO] = '" & Replace(Verbo, "'", "''") & "' AND [TEMPO] = '" & Replace(Tempo, "'", "''") & "' AND [MODO] = '" & Replace(Modo, "'", "''") & "'"
    End Function

    Public Function TrovaDaConiugato(ByVal Verbo As String) As String
        Return "SELECT * FROM [" & InterrogazioniDB.NomeTabella & "] WHERE [CONIUGATO] = '" & Replace(Verbo, "'", "''") & "'"
    End Function

End Class
