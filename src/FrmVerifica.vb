' Builds a timed quiz at run time. START clears earlier question panels, loads the data table,
' adds one panel per question plus an OK button, and starts a one-second countdown. The answers
' are kept in ListaRisposte, and each answer is linked to its controls by a shared number: TextBox
' "Txt" & i and hidden Label "LbRisposta" & i go with list index i - 1. Grading runs from the OK
' button or when the countdown reaches zero; it walks the form recursively, counts mismatches and
' reveals the matching correct answers.
Public Class FrmVerifica

    ''' <summary>
    ''' Number of questions built on the next START; the default of 5 matches the item checked in
    ''' the designer.
    ''' </summary>
    Dim Npannelli As Integer = 5
    Dim Errori As Integer
    ''' <summary>
    ''' Seconds left in the countdown; 7 * 60 matches the designer's checked "7 MINUTI" item and the
    ''' "07:00" label.
    ''' </summary>
    Dim Tempo As Integer = 7 * 60
    ''' <summary>
    ''' Index i - 1 holds the expected answer for panel i; it is replaced on each START so indices
    ''' restart at 0.
    ''' </summary>
    Dim ListaRisposte As New List(Of String)


    Private Sub FrmVerifica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With Me
            .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            .MaximizeBox = False
            .MinimizeBox = False
            .WindowState = FormWindowState.Maximized
            ' FrmMain is read here for size and icon, so it must exist before this form loads.
            .Height = (FrmMain.Height * 85 / 100)
            .Text = "VERIFICA"
            .CenterToParent()
            .Icon = FrmMain.Icon
        End With

        With LbTempo
            .Location = New Point(Me.Width - .Width - 20, 15)
        End With

    End Sub
    ''' <summary>
    ''' Rereads the checked time item at START, because a previous run may have counted Tempo down;
    ''' if no item is checked, Tempo keeps its current value.
    ''' </summary>
    Private Sub regolaTempo()
        If ToolStripMenuItem2.Checked Then
            LbTempo.Text = "03:00"
            Tempo = 3 * 60
        ElseIf ToolStripMenuItem3.Checked Then
            LbTempo.Text = "07:00"
            Tempo = 7 * 60
        ElseIf ToolStripMenuItem4.Checked Then
            LbTempo.Text = "10:00"
            Tempo = 10 * 60
        End If
    End Sub

    ''' <summary>
    ''' Makes the three time items behave as a single choice: stop the clock, uncheck all of them,
    ''' then check and apply only the one that was clicked.
    ''' </summary>
    Private Sub MinutiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click, ToolStripMenuItem3.Click, ToolStripMenuItem4.Click
        Timer1.Enabled = False
        ToolStripMenuItem2.Checked = False
        ToolStripMenuItem3.Checked = False
        ToolStripMenuItem4.Checked = False
        Dim temp = CType(sender, ToolStripMenuItem)
        temp.Checked = True
        Select Case temp.Name
            Case ToolStripMenuItem2.Name
                LbTempo.Text = "03:00"
                Tempo = 3 * 60
            Case ToolStripMenuItem3.Name
                LbTempo.Text = "07:00"
                Tempo = 7 * 60
            Case ToolStripMenuItem4.Name
                LbTempo.Text = "10:00"
                Tempo = 10 * 60
        End Select
    End Sub

    ''' <summary>
    ''' Walks backwards so each Dispose, which also removes the control, does not shift indices
    ''' still to visit; index 0 is never reached, and given the designer order that is LbTempo.
    ''' MenuStrip1 is kept by name.
    ''' </summary>
    Private Sub svuotaTutto()
        Try
            For indice = Me.Controls.Count - 1 To 1 Step -1
                If Not Controls(indice).Name = MenuStrip1.Name Then
                    Me.Controls(indice).Dispose()
                End If
            Next
        Catch ex As Exception
            'qualcosa è andato storto
        End Try

    End Sub

    Private Sub STARTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles STARTToolStripMenuItem.Click
        'controlli e creazione pannelli
        svuotaTutto()
        ' Lets the removals repaint before the new panels are built.
        Application.DoEvents()
        ListaRisposte = New List(Of String)
        CreaPannelli()
        regolaTempo()
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Fires every 1000 ms as set in the designer; grading runs only when Tempo lands exactly on 0.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Tempo -= 1
        LbTempo.Text = trasformaTempo()
        If Tempo = 0 Then
            Timer1.Enabled = False
            OKCliccato()
        End If
    End Sub

    ''' <summary>
    ''' Formats Tempo as mm:ss, e.g. 125 gives s1 = Int(125/60) = 2 and s2 = 125 - 120 = 5, padded
    ''' to "02:05"; 45 gives "00:45".
    ''' </summary>
    Private Function trasformaTempo() As String
        Dim s1, s2 As String
        If Tempo < 60 Then
            s1 = "00"
            s2 = Tempo.ToString
        Else
            s1 = Int(Tempo / 60)
            s2 = Tempo - (60 * s1)
        End If
        If s1.Length = 1 Then
            s1 = "0" & s1
        End If
        If s2.Length = 1 Then
            s2 = "0" & s2
        End If
        Return s1 & ":" & s2
    End Function
    Private Sub CreaPannelli()
        ' Vertical gap between panels; panel i's top is 25*i + 35*i = 60*i, so panel 1 sits at 60
        ' and panel 5 at 300.
        Dim InterV As Integer = 25
        Dim mylistaRandom As New List(Of Integer)

        InterrogazioniDB.CaricaTabelleDati(InterrogazioniDB.TabellaDati, InterrogazioniDB.Query.Tutti, My.Settings.StringaDiConnessione)

        For i = 1 To Npannelli

            Dim myPan As New Panel
            With myPan
                .Name = "Pannello" & i.ToString
                .Width = (Me.Width * 95 / 100)
                .Height = 35
                .BorderStyle = BorderStyle.FixedSingle
                .Location = New Point(Me.Width / 2 - (.Width / 2) - 10, InterV * i + (.Height * i))
            End With

            ' Draws come from 0..NbRow, every row of the table; if NbRow is 1 or less, RandomRow
            ' stays 0 and row 0 is used.
            Dim NbRow = InterrogazioniDB.TabellaDati.Rows.Count - 1
            Dim RandomRow As Integer
            If NbRow > 1 Then
                Randomize()
                ' Redraws until the row is unused; once every row is used, a row is asked again.
                Do
                    RandomRow = CInt(Int((NbRow + 1) * Rnd()))
                Loop While mylistaRandom.Contains(RandomRow) And mylistaRandom.Count <= NbRow
                mylistaRandom.Add(RandomRow)
            End If

            Dim myCurrentRow = InterrogazioniDB.TabellaDati.Rows(RandomRow)
            Dim MODO = CStr(myCurrentRow.Cells("MODO").Value)
            ' Inside this loop, this local shadows the countdown field Tempo, since names are
            ' case-insensitive.
            Dim TEMPO = CStr(myCurrentRow.Cells("TEMPO").Value)
            Dim PERSONA = dammiPersona(CStr(myCurrentRow.Cells("PERSONA").Value))
            Dim VERBO = CStr(myCurrentRow.Cells("VERBO").Value)
            Dim CONIUGATO = CStr(myCurrentRow.Cells("CONIUGATO").Value)
            ' Added in loop order, so this answer's index is i - 1, matching the "Txt" & i name
            ' below.
            ListaRisposte.Add(CONIUGATO)

            Dim myLb As New Label
            With myLb
                .AutoSize = True
                .Font = New Font("ARIAL", 12, FontStyle.Bold)
                .Text = MODO & "  " & TEMPO & ", " & PERSONA & " del verbo " & VERBO
                .Location = New Point(10, myPan.Height / 2 - .Height / 2)
            End With

            Dim myTxt As New TextBox
            With myTxt
                .TabIndex = i
                ' Input is forced to upper case before it is compared with CONIUGATO.
                .CharacterCasing = CharacterCasing.Upper
                .Name = "Txt" & i.ToString
                .Height = 50
                .Width = 200
                .Font = New Font("ARIAL", 12, FontStyle.Bold)
                .Location = New Point(myPan.Width - .Width - 270, myPan.Height / 2 - .Height / 2)
            End With

            Dim NewLabel As New Label
            With NewLabel
                .Name = "LbRisposta" & i.ToString
                .AutoSize = True
                .Font = New Font("ARIAL", 12, FontStyle.Bold)
                .Location = New Point(myTxt.Location.X + myTxt.Width + 20, myPan.Height / 2 - .Height / 2)
                .Text = CONIUGATO
                .ForeColor = Color.Red
                .Visible = False 'visulizza poi le risposte corrette
            End With

            myPan.Controls.Add(NewLabel)
            myPan.Controls.Add(myTxt)
            myPan.Controls.Add(myLb)
            Me.Controls.Add(myPan)
        Next

        Dim btn As New Button
        With btn
            .Font = New Font("ARIAL", 12, FontStyle.Bold)
            .AutoSize = True
            .Text = "OK"
            .Width = 200
            .Location = New Point(Me.Width / 2 - .Width / 2, Me.Height - .Height - 50)
            ' OKCliccato takes no parameters; relaxed delegate conversion lets it handle Click.
            AddHandler .Click, AddressOf OKCliccato
        End With
        Me.Controls.Add(btn)
    End Sub

    ''' <summary>
    ''' Recurses into panels; each TextBox's numeric suffix, minus one, selects its expected answer,
    ''' and the comparison ignores surrounding spaces.
    ''' </summary>
    Private Sub Controlla(ByVal sender)
        For Each mycontrol As Control In sender.Controls
            If TypeOf mycontrol Is Panel Then
                Controlla(mycontrol)
            ElseIf TypeOf mycontrol Is TextBox Then
                Dim txtName = CType(mycontrol, TextBox).Name
                txtName = txtName.Replace("Txt", "")
                Dim myPointerIndexRisposte As Integer = CInt(txtName) - 1
                If Not CType(mycontrol, TextBox).Text.Trim = ListaRisposte(myPointerIndexRisposte).Trim Then
                    Errori += 1
                    ' Passes the suffix string, which is converted to the Integer panel number.
                    visualizzaRisposta(txtName)

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Searches the whole form again for the label whose suffix equals i and shows it; labels from
    ''' earlier gradings stay visible.
    ''' </summary>
    Private Sub ControllaRisposta(ByVal sender As Object, ByVal i As Integer)
        For Each mycontrol As Control In sender.Controls
            If TypeOf mycontrol Is Panel Then
                ControllaRisposta(mycontrol, i)
            ElseIf TypeOf mycontrol Is Label Then
                Dim lbName = CType(mycontrol, Label).Name
                If lbName.Contains("LbRisposta") Then
                    lbName = lbName.Replace("LbRisposta", "")
                    Dim lbIndex As Integer = CInt(lbName)
                    If lbIndex = i Then
                        CType(mycontrol, Label).Visible = True
                    End If
                End If
            End If
        Next

    End Sub

    Public Sub visualizzaRisposta(ByVal i As Integer)
        ControllaRisposta(Me, i)
    End Sub

    Private Sub OKCliccato()
        Timer1.Enabled = False
        ' Reset first so a second press of OK recounts instead of adding to the last total.
        Errori = 0
        Controlla(Me)
        MsgBox("Hai fatto " & Errori.ToString & " errori")
    End Sub


    Private Sub FrmVerifica_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Stops the clock before disposing so no Tick runs on a disposed form.
        Timer1.Enabled = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Changes only Npannelli; the panels on screen stay until the next START rebuilds them.
    ''' </summary>
    Private Sub ToolStripMenuD5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuD5.Click, ToolStripMenuD7.Click, ToolStripMenuD10.Click
        Timer1.Enabled = False
        ToolStripMenuD5.Checked = False
        ToolStripMenuD7.Checked = False
        ToolStripMenuD10.Checked = False
        Dim temp = CType(sender, ToolStripMenuItem)
        temp.Checked = True
        Select Case temp.Name
            Case ToolStripMenuD5.Name
                Npannelli = 5
            Case ToolStripMenuD7.Name
                Npannelli = 7
            Case ToolStripMenuD10.Name
                Npannelli = 10
        End Select

    End Sub

    Private Sub MostraTempoToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles MostraTempoToolStripMenuItem.CheckedChanged
        If CType(sender, ToolStripMenuItem).Checked = True Then
            LbTempo.Visible = True
        Else
            LbTempo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Toggles Checked by hand, which raises CheckedChanged to show or hide LbTempo; the countdown
    ''' itself keeps running either way.
    ''' </summary>
    Private Sub MostraTempoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostraTempoToolStripMenuItem.Click
        With CType(sender, ToolStripMenuItem)
            If .Checked = True Then
                .Checked = False
            Else
                .Checked = True
            End If
        End With
    End Sub

    Private Sub INTERROGAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles INTERROGAToolStripMenuItem.Click
        Modulo_Formatta_Tabella.Interroga(Me)
    End Sub
End Class
