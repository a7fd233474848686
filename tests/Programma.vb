' Runs every test of the program in turn and prints how many passed and failed; the exit code is
' the number of failures. The tests use the program's own windows and the database built beside
' it, so they run on one thread with a message loop, as the program does.
Module Programma

    Private ReadOnly tests As New List(Of KeyValuePair(Of String, Action)) From {
        Prova("the main form starts through My.Application with its title", AddressOf TestAvvio.FinestraPrincipale)
    }

    Private Function Prova(nome As String, corpo As Action) As KeyValuePair(Of String, Action)
        Return New KeyValuePair(Of String, Action)(nome, corpo)
    End Function

    <STAThread>
    Function Main() As Integer
        Dim riusciti As Integer = 0
        Dim falliti As Integer = 0
        For Each t In tests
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
        Return falliti
    End Function

    Public Sub Verifica(condizione As Boolean, messaggio As String)
        If Not condizione Then Throw New Exception(messaggio)
    End Sub

End Module
