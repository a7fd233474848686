' Shows the conjugation of one verb for a chosen mood and tense, and can read it aloud. Picking a
' verb, mood and tense cascades: each selection reloads the next combo from the database, and
' setting its SelectedIndex to 0 fires the next handler. The chain ends in
' CmbTempo_SelectedIndexChanged, which loads the matching rows into the shared
' InterrogazioniDB.TabellaDati. scriviDati copies those rows into the person labels, but only
' after the tempoVisualizza tick has set inizioVisualizza. The speaker picture's Name holds the
' speech on/off state, and a right-click on a form label lets the user overwrite that form in the
' database.
Public Class FrmVisualizza

    ''' <summary>
    ''' Label chosen by the last right-click; Modifica reads its Name to work out which person to
    ''' update.
    ''' </summary>
    Private oggettoModificare As Label

    ''' <summary>
    ''' Stays False until the first tempoVisualizza tick, so the selection cascade during Load loads
    ''' data without writing it into the labels.
    ''' </summary>
    Public inizioVisualizza As Boolean = False
    Dim LbIo As New Label
    Dim LbTu As New Label
    Dim LbEgli As New Label
    Dim LbNoi As New Label
    Dim LbVoi As New Label
    Dim LbEssi As New Label
    Dim parla As New ClassePcParla

    ''' <summary>
    ''' Reads each caption and then its form, in person order, skipping hidden labels; for
    ''' IMPERATIVO the IO pair is hidden and so is skipped.
    ''' </summary>
    Private Sub Leggi()

        ' Each call has its own Try, so a failure on one label does not stop the rest from being
        ' read.
        Try
            If Label1.Visible = True Then
                parla.LeggiTesto(Label1.Text, Me, "")
            End If
        Catch ex As Exception

        End Try
        Try
            If LabelIO.Visible = True Then
                parla.LeggiTesto(LabelIO.Text, Me, "")
            End If
        Catch ex As Exception

        End Try
        Try
            If Label2.Visible = True Then
                parla.LeggiTesto(Label2.Text, Me, "")
            End If
        Catch ex As Exception

        End Try
        Try
            If LabelTU.Visible = True Then
                parla.LeggiTesto(LabelTU.Text, Me, "")
            End If
        Catch ex As Exception

        End Try
        Try
            If Label3.Visible = True Then
                parla.LeggiTesto(Label3.Text, Me, "")
            End If
        Catch ex As Exception

        End Try
        Try
            If LabelEGLI.Visible = True Then
                parla.LeggiTesto(LabelEGLI.Text, Me, "")
            End If
        Catch ex As Exception

        End Try
        Try
            If Label4.Visible = True Then
                parla.LeggiTesto(Label4.Text, Me, "")
            End If
        Catch ex As Exception

        End Try
        Try
            If LabelNOI.Visible = True Then
                parla.LeggiTesto(LabelNOI.Text, Me, "")
            End If
        Catch ex As Exception

        End Try
        Try
            If Label5.Visible = True Then
                parla.LeggiTesto(Label5.Text, Me, "")
            End If
        Catch ex As Exception

        End Try
        Try
            If LabelVOI.Visible = True Then
                parla.LeggiTesto(LabelVOI.Text, Me, "")
            End If
        Catch ex As Exception

        End Try
        Try
            If Label6.Visible = True Then
                parla.LeggiTesto(Label6.Text, Me, "")
            End If
        Catch ex As Exception

        End Try
        Try
            If LabelESSI.Visible = True Then
                parla.LeggiTesto(LabelESSI.Text, Me, "")
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Recurses into panels and sets Visible only on their children, so a panel itself keeps its
    ''' own visibility; Sender is late-bound, so any object with a Controls collection works.
    ''' </summary>
    Private Sub visualizzaControlli(ByVal Sender As Object, ByVal valore As Boolean)
        For Each ctrl As Control In Sender.Controls
            If TypeOf ctrl Is Panel = True Then
                visualizzaControlli(ctrl, valore)
            Else
                ctrl.Visible = valore
            End If
        Next
    End Sub
    Private Sub FrmVisualizza_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Hides every control except Panel1, which the designer already hides; they reappear when
        ' the tempoVisualizza tick calls visualizzaControlli with True.
        visualizzaControlli(Me, False)
        With ptcAltoparlante
            ' Puts the speaker 10 pixels right of CmbTempo: 610 + 288 + 10 = 908.
            .Location = New Point(CmbTempo.Location.X + CmbTempo.Width + 10, CmbTempo.Location.Y)
        End With

        With Me
            .FormBorderStyle = FormBorderStyle.FixedSingle
            ' Mirrors the left margin on the right: 2 * 9 + 908 + 30 = 956.
            .Width = (2 * cmbVerbi.Location.X) + ptcAltoparlante.Location.X + ptcAltoparlante.Width
            ' For example, a main window 800 high gives 800 * 60 / 100 = 480.
            .Height = FrmMain.Height * 60 / 100
            .MaximizeBox = False
            .MinimizeBox = False
            .Text = "VISUALIZZA"
            .CenterToParent()
            .Icon = FrmMain.Icon
        End With

        Call caricaCmb()
        With Panel1
            ' Centres Panel1 in the window, 10 pixels lower; the halves are Doubles that are
            ' rounded when passed to Point.
            .Location = New Point(Me.Width / 2 - .Width / 2, Me.Height / 2 - .Height / 2 + 10)
        End With

    End Sub

    Private Sub caricaCmb()
        cmbVerbi.Items.Clear()
        ' TabellaDati first holds the verb list; CmbTempo_SelectedIndexChanged later overwrites it
        ' with conjugation rows.
        Call InterrogazioniDB.CaricaTabelleDati(InterrogazioniDB.TabellaDati, InterrogazioniDB.Query.ListaVerbi, My.Settings.StringaDiConnessione) ' carica nella tabella dei dati tutti i verbi trovati disponibili sul db

        For riga As Integer = 0 To InterrogazioniDB.TabellaDati.Rows.Count - 1
            cmbVerbi.Items.Add(InterrogazioniDB.TabellaDati.Rows(riga).Cells.Item("VERBO").Value)
        Next
        Try
            ' Fires cmbVerbi_SelectedIndexChanged, which already reloads the moods; the Try
            ' absorbs the exception when no verbs were found.
            cmbVerbi.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Panel1.Visible = False
        caricaCmbModo()
    End Sub
    Private Sub caricaCmbModo()
        Dim nomeTabella As String = InterrogazioniDB.dammiNomeTabellaDb(My.Settings.StringaDiConnessione)
        ' Single quotes are doubled so a verb containing an apostrophe stays inside the SQL string
        ' literal.
        Dim selezione As String = "SELECT DISTINCT MODO FROM [" & nomeTabella & "] Where [VERBO] = '" & Replace(cmbVerbi.Text, "'", "''") & "'"

        Call InterrogazioniDB.CaricaCmbDaDB(CmbModo, My.Settings.StringaDiConnessione, selezione, "MODO")

        Try
            ' Starts the chain onward through CmbModo_SelectedIndexChanged and caricaCmbTempo; it
            ' fails silently when the verb has no moods.
            CmbModo.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub
    Private Sub cmbVerbi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVerbi.SelectedIndexChanged
        ' Hides the old conjugation and empties both dependent combos, so no mood or tense from
        ' the previous verb stays selected.
        Panel1.Visible = False
        With CmbModo
            .Items.Clear()
            .Text = ""
        End With
        With CmbTempo
            .Items.Clear()
            .Text = ""
        End With
        caricaCmbModo()
    End Sub
    Private Sub CmbModo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbModo.SelectedIndexChanged
        caricaCmbTempo()
    End Sub
    Private Sub caricaCmbTempo()
        Dim nomeTabella As String = InterrogazioniDB.dammiNomeTabellaDb(My.Settings.StringaDiConnessione)
        ' Filters on both mood and verb, because the same mood name occurs for every verb.
        Dim selezione As String = "SELECT DISTINCT TEMPO FROM [" & nomeTabella & "] WHERE MODO = '" & Replace(CStr(CmbModo.SelectedItem), "'", "''") & "' AND [VERBO] = '" & Replace(cmbVerbi.Text, "'", "''") & "'"

        Call InterrogazioniDB.CaricaCmbDaDB(CmbTempo, My.Settings.StringaDiConnessione, selezione, "TEMPO")
        CmbTempo.Text = ""
        Try
            ' Raises CmbTempo_SelectedIndexChanged, which fetches the rows for the new verb, mood
            ' and tense.
            CmbTempo.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CmbTempo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTempo.SelectedIndexChanged

        Panel1.Visible = True

        ' Reads the tense from sender, so Modifica can rerun this handler by passing CmbTempo
        ' directly.
        Dim tempo As String = sender.SelectedItem
        Dim modo As String = CmbModo.SelectedItem
        Dim nomeTabella As String = InterrogazioniDB.dammiNomeTabellaDb(My.Settings.StringaDiConnessione)
        Dim selezione As String
        selezione = "SELECT * FROM [" & nomeTabella & "] WHERE (" & "[TEMPO] = '" & Replace(tempo, "'", "''") & "') AND ([MODO] = '" & Replace(modo, "'", "''") & "') AND " & "([VERBO] = '" & Replace(CStr(cmbVerbi.SelectedItem), "'", "''") & "')"
        ' Replaces TabellaDati with one row per person, holding PERSONA and CONIUGATO.
        Call InterrogazioniDB.CaricaTabelleDati(InterrogazioniDB.TabellaDati, selezione, My.Settings.StringaDiConnessione)

        Application.DoEvents()
        System.Threading.Thread.Sleep(100)
        ' While inizioVisualizza is False, the rows are loaded but left undrawn.
        If inizioVisualizza = True Then
            scriviDati()
        End If
    End Sub
    Private Sub scriviDati()
        ' Me.Controls holds only direct children, so this toggles lbfocus and not the labels
        ' inside Panel1.
        visualizzaLabel(False)

        Cursor = Cursors.WaitCursor
        Dim persona As String
        With InterrogazioniDB.TabellaDati
            For riga As Integer = 0 To .Rows.Count - 1
                persona = .Rows(riga).Cells.Item("PERSONA").Value
                Select Case persona
                    Case "IO"
                        LabelIO.Text = .Rows(riga).Cells.Item("CONIUGATO").Value
                    Case "TU"
                        LabelTU.Text = .Rows(riga).Cells.Item("CONIUGATO").Value
                    ' Rows with an empty PERSONA also land in LabelEGLI, the only form label the
                    ' INFINITO, PARTICIPIO and GERUNDIO case below leaves visible.
                    Case "EGLI", "" ' ho messo anche vuoto non si sa mai
                        LabelEGLI.Text = .Rows(riga).Cells.Item("CONIUGATO").Value
                    Case "NOI"
                        LabelNOI.Text = .Rows(riga).Cells.Item("CONIUGATO").Value
                    Case "VOI"
                        LabelVOI.Text = .Rows(riga).Cells.Item("CONIUGATO").Value
                    Case "ESSI"
                        LabelESSI.Text = .Rows(riga).Cells.Item("CONIUGATO").Value
                End Select
                ' Runs once per row; the result depends only on the mood, so every pass sets the
                ' same visibility.
                Select Case CmbModo.SelectedItem
                    Case "IMPERATIVO"
                        LabelIO.Visible = False
                        LabelTU.Visible = True
                        LabelNOI.Visible = True
                        LabelVOI.Visible = True
                        LabelESSI.Visible = True
                        Label1.Visible = False
                        Label2.Visible = True
                        Label4.Visible = True
                        Label3.Visible = True
                        Label6.Visible = True
                        Label5.Visible = True
                    Case "INFINITO", "PARTICIPIO", "GERUNDIO"
                        Label1.Visible = False
                        Label2.Visible = False
                        Label4.Visible = False
                        Label3.Visible = False
                        Label6.Visible = False

                        Label5.Visible = False
                        For Each ctrl As Control In Panel1.Controls
                            If TypeOf ctrl Is Label = True Then
                                ' Hides every label in Panel1 except LabelEGLI, so these moods
                                ' show one form with no person caption.
                                If CType(ctrl, Label).Name.ToUpper <> "LABELEGLI" Then
                                    DirectCast(ctrl, Label).Visible = False
                                Else
                                    DirectCast(ctrl, Label).Visible = True
                                End If
                            End If
                        Next

                    Case Else
                        For Each ctrl As Control In Panel1.Controls
                            If TypeOf ctrl Is Label = True Then
                                DirectCast(ctrl, Label).Visible = True
                            End If
                        Next
                End Select
            Next
        End With

        Try
            ' Stops any reading still in progress before the new forms may be read.
            parla.Arresta()
            Application.DoEvents()
        Catch ex As Exception

        End Try

        visualizzaLabel(True)
        Cursor = Cursors.Default
        ' "Parla" means speech is on; the picture starts with its designer name and the
        ' crossed-out image, so speech starts off.
        If ptcAltoparlante.Name = "Parla" Then
            Leggi()
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Private Sub visualizzaLabel(ByVal valore As Boolean)
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is Label = True Then
                DirectCast(ctrl, Label).Visible = valore
            End If
        Next
    End Sub
    Private Sub FrmVisualizza_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        parla.Arresta()
    End Sub
    ''' <summary>
    ''' Shared by the six form labels; only a right-click opens the menu, at the cursor's screen
    ''' position.
    ''' </summary>
    Private Sub LabelESSI_MouseClick(sender As Object, e As MouseEventArgs) Handles LabelESSI.MouseClick, LabelEGLI.MouseClick, LabelNOI.MouseClick, LabelVOI.MouseClick, LabelIO.MouseClick, LabelTU.MouseClick

        If e.Button <> Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        Dim posMouse As New Point
        posMouse = Cursor.Position
        contexModifica.Show(posMouse.X, posMouse.Y)

        oggettoModificare = sender

    End Sub
    Private Sub Modifica()
        Dim persona As String = ""
        Dim verboDaModificare As String
        Dim tempo As String = ""
        Dim modo As String = ""
        Dim verbo As String = ""

        ' Works out the person from the label name, e.g. "LabelTU" upper-cased contains "TU", so
        ' persona is "TU"; no shown label name matches more than one test.
        With oggettoModificare
            If .Name.ToUpper.Contains("IO") = True Then
                persona = "IO"
            End If
            If .Name.ToUpper.Contains("TU") = True Then
                persona = "TU"
            End If
            If .Name.ToUpper.Contains("EGLI") = True Then
                persona = "EGLI"
            End If
            If .Name.ToUpper.Contains("NOI") = True Then
                persona = "NOI"
            End If
            If .Name.ToUpper.Contains("VOI") = True Then
                persona = "VOI"
            End If
            If .Name.ToUpper.Contains("ESSI") = True Then
                persona = "ESSI"
            End If
            ' Mood, tense and verb come from the combos' current text, not from the clicked label.
            tempo = CmbTempo.Text
            modo = CmbModo.Text
            verbo = cmbVerbi.Text
        End With

        Dim finestra As New FinestraInput
        ' The entry is upper-cased, and an empty result leaves the database untouched.
        verboDaModificare = finestra.Attiva(False, "Inserisci il verbo esatto ", Me).ToUpper
        If verboDaModificare = "" Then Exit Sub

        Call InterrogazioniDB.modificaDb(My.Settings.StringaDiConnessione, verboDaModificare, verbo, modo, tempo, persona)
        Dim e As New EventArgs
        ' Rerunning the tense handler reloads the rows, so the saved form appears at once.
        CmbTempo_SelectedIndexChanged(CmbTempo, e)
    End Sub
    Private Sub tempoVisualizza_Tick(sender As Object, e As EventArgs) Handles tempoVisualizza.Tick
        ' Disabling first makes this run only once per enabling of the timer.
        tempoVisualizza.Enabled = False
        inizioVisualizza = True
        scriviDati()
        visualizzaControlli(Me, True)
    End Sub
    Private Sub contexModifica_Click(sender As Object, e As EventArgs) Handles contexModifica.Click
        ' This handles Click on the strip itself, so a click anywhere on the menu starts the edit.
        contexModifica.Hide()
        Modifica()
    End Sub
    Private Sub ptcAltoparlante_MouseDown(sender As Object, e As MouseEventArgs) Handles ptcAltoparlante.MouseDown
        With ptcAltoparlante
            ' Shrinking to 25 pixels while pressed, then back to 30 on release, makes the picture
            ' look like a button.
            .Height = 25
            .Width = .Height
        End With

    End Sub

    Private Sub ptcAltoparlante_MouseUp(sender As Object, e As MouseEventArgs) Handles ptcAltoparlante.MouseUp
        With ptcAltoparlante
            .Height = 30
            .Width = .Height


            ' Refresh and DoEvents paint the new size and image before speech starts or stops.
            .Refresh()
            Application.DoEvents()
            ' Toggles the on/off state kept in Name: stopping speech on mute, or reading the
            ' visible forms at once when turned on.
            If .Name = "Parla" Then
                .Name = "Mute"
                .Image = My.Resources.altoparlanteSbarrato
                .Refresh()
                Application.DoEvents()
                parla.Arresta()
            Else
                .Name = "Parla"
                .Image = My.Resources.altoparlante
                .Refresh()
                Application.DoEvents()
                Leggi()
            End If
        End With
    End Sub

End Class
