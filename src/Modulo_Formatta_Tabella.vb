' Lays out and styles the verb grid and runs the quiz lookup. formattaTabella sizes the grid from
' the row settings and centres it on its form, and InizializzaTabella applies it to FrmMain.
' dammiPersona turns a stored person code into a label. Interroga finds a typed conjugated form
' through InterrogazioniDB and passes the first matching row to FrmInterrogazione.
Imports Verbi_Bis.InterrogazioniDB

Module Modulo_Formatta_Tabella
    ''' <summary>
    ''' Read at start-up and again on each formattaTabella call, so a changed setting takes effect
    ''' at the next formatting.
    ''' </summary>
    Public MAX_RIGHE_TABELLA As Integer = My.Settings.MaxRigheTabella
    Public Const SIZE_CERCA As Integer = 25 'Dimensione caselle sotto la tabella

    ''' <summary>
    ''' Styles only the columns the grid already has, so it must run after the data source is bound.
    ''' </summary>
    Public Sub formattaTabella(ByRef Tabella As DataGridView, ByRef frmContenitore As Form)
        With Tabella
            MAX_RIGHE_TABELLA = My.Settings.MaxRigheTabella
            .AllowUserToAddRows = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .RowTemplate.Height = My.Settings.AltezzaRighe
            .EnableHeadersVisualStyles = False
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' For example, a 1000-pixel-wide form gives an 800-pixel grid.
            .Width = frmContenitore.Width * 80 / 100 'Estesa fino al'80% dello schermo
            For Each col As DataGridViewColumn In .Columns
                With col
                    If .HeaderText <> "ID" Then
                        .Visible = True
                    Else
                        .Visible = False
                    End If

                    With .HeaderCell().Style
                        .ForeColor = Color.Red
                        .BackColor = Color.AliceBlue
                        .Font = New Font("Arial", 15, FontStyle.Bold)
                        .Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With

                    With .DefaultCellStyle
                        .Font = New Font("Arial", 15, FontStyle.Bold)
                    End With

                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                End With
            Next
            ' With the default settings of 25-pixel rows and 20 rows, this is 500 pixels plus the
            ' header height plus 2, which sizes the grid for that many rows.
            .Height = .RowTemplate.Height * MAX_RIGHE_TABELLA + .ColumnHeadersHeight + 2 'Perchè tengo conto anche dell'header delle colonne!
            ' Centres the grid on the form: on a 1000 by 700 form, an 800 by 560 grid lands at x
            ' 100, y 70.
            .Location = New Point((frmContenitore.Width / 2) - (.Width / 2), (frmContenitore.Height / 2) - (.Height / 2))
            .Refresh()
        End With
    End Sub

    Public Sub InizializzaTabella(ByRef Tabella As DataGridView)
        formattaTabella(Tabella, FrmMain)

    End Sub

    ''' <summary>
    ''' Maps the pronoun codes stored in PERSONA to readable labels; any other value gives an empty
    ''' string.
    ''' </summary>
    Public Function dammiPersona(ByVal s As String) As String
        Select Case s
            Case "IO"
                Return "Prima persona singolare"
            Case "TU"
                Return "Seconda persona singolare"
            Case "EGLI"
                Return "Terza persona singolare"
            Case "NOI"
                Return "Prima persona plurale"
            Case "VOI"
                Return "Seconda persona plurale"
            Case "ESSI"
                Return "Terza persona plurale"
            Case Else

        End Select
        Return ""


    End Function


    ''' <summary>
    ''' Trims the typed form and stops on empty input; otherwise it loads each row whose CONIUGATO
    ''' equals that form into TabellaDati. When several rows share the form, only the first supplies
    ''' the mood, tense, person and verb given to the modal quiz form.
    ''' </summary>
    Public Sub Interroga(sender As Object)
        Dim finestra As New FinestraInput
        Dim verboDaInterrogare As String = finestra.Attiva(False, "Insersci il verbo Coniugato", sender).Trim()
        If verboDaInterrogare = "" Then Exit Sub
        CaricaTabelleDati(TabellaDati, Query.TrovaDaConiugato(verboDaInterrogare), My.Settings.StringaDiConnessione)
        If TabellaDati.Rows.Count > 0 Then

            With FrmInterrogazione
                .Modo = TabellaDati.Rows(0).Cells("MODO").Value 'Passo il modo
                .Tempo = TabellaDati.Rows(0).Cells("TEMPO").Value 'Passo il tempo
                .Persona = TabellaDati.Rows(0).Cells("PERSONA").Value 'Passo la persona
                .Parola = verboDaInterrogare
                .VoceDelVerbo = TabellaDati.Rows(0).Cells("VERBO").Value
                .ShowDialog()
            End With
        Else
            MsgBox("Non presente in archivio!")
        End If

    End Sub


End Module
