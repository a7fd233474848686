' The start of the program and its main window.
Module TestAvvio

    Public Sub FinestraPrincipale()
        Dim titolo As String = Nothing
        ' The timer fires once, 500 ms after the message loop starts. It reads the first open
        ' window's title, then closes that window, which ends Run.
        Dim orologio As New Timer With {.Interval = 500}
        AddHandler orologio.Tick, Sub()
                                      orologio.Stop()
                                      titolo = Application.OpenForms(0).Text
                                      Application.OpenForms(0).Close()
                                  End Sub
        orologio.Start()
        Verbi_Bis.My.MyProject.Application.Run(New String() {})
        Verifica(titolo = "VERBI Talnelin", "title was " & titolo)
    End Sub

End Module
