' Drives the program's modal windows from a test: while a body runs, a timer looks at the open
' windows; message boxes are recorded and closed, and every other window is handed to a handler
' until the handler says it is done with it.
Module Finestre

    ''' <summary>The texts of the message boxes shown during the last Esegui, in order.</summary>
    Public Messaggi As New List(Of String)

    Public Sub Esegui(corpo As Action, Optional gestore As Func(Of Form, Boolean) = Nothing)
        Dim fatti As New List(Of Form)
        Dim orologio As New Timer With {.Interval = 200}
        AddHandler orologio.Tick, Sub()
                                      For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          If fatti.Contains(f) OrElse Not f.Visible Then Continue For
                                          ' This timer does not tick again while its handler runs,
                                          ' so a handler opens a modal window through BeginInvoke.
                                          fatti.Add(f)
                                          Dim testo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                          If testo IsNot Nothing Then
                                              Messaggi.Add(CStr(testo.GetValue(f)))
                                              f.Close()
                                          ElseIf gestore Is Nothing OrElse Not gestore(f) Then
                                              fatti.Remove(f)
                                          End If
                                      Next
                                  End Sub
        Messaggi.Clear()
        orologio.Start()
        Try
            corpo()
        Finally
            orologio.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Types into the INPUT window of FinestraInput and presses Enter; other windows are left.
    ''' </summary>
    Public Function Scrivi(f As Form, testo As String) As Boolean
        If f.Text <> "INPUT" Then Return False
        Dim casella As TextBox = f.Controls.OfType(Of TextBox)().First()
        casella.Text = testo
        Premi(casella, "OnKeyDown", New KeyEventArgs(Keys.Return))
        Return True
    End Function

    ''' <summary>Raises a control's own event as a user's key or mouse would.</summary>
    Public Sub Premi(controllo As Object, metodo As String, argomenti As EventArgs)
        controllo.GetType().GetMethod(metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Type() {argomenti.GetType()}, Nothing).Invoke(controllo, New Object() {argomenti})
    End Sub

    ''' <summary>The main window, loaded and shown, as the program has it while its menu is used.</summary>
    Public Function Principale() As Verbi_Bis.FrmMain
        Dim finestra As Verbi_Bis.FrmMain = Verbi_Bis.My.MyProject.Forms.FrmMain
        If Not finestra.Visible Then finestra.Show()
        Application.DoEvents()
        Return finestra
    End Function

End Module
