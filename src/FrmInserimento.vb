' Asks for a verb, its coniugazione, mood and tense, then hands them to FrmConiugazione, which
' writes the forms. The choices keep the words "coniugazione", "Modo" and "Tempo" because
' FrmConiugazione strips exactly those words before saving.
Public Class FrmInserimento

    Private Sub FrmInserimento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Me
            .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            .MaximizeBox = False
            .MinimizeBox = False
            .Text = "INSERIMENTO"
            .CenterToParent()
            .Icon = FrmMain.Icon
        End With
    End Sub

    Private Sub BtConferma_Click(sender As Object, e As EventArgs) Handles BtConferma.Click
        TxtVerbo.Text = TxtVerbo.Text.Trim
        If TxtVerbo.Text = "" Or CmbConiugazione.SelectedIndex < 0 Or CmbModo.SelectedIndex < 0 Or CmbTempo.SelectedIndex < 0 Then
            MsgBox("Dati mancanti")
            Exit Sub
        End If

        Dim modo As String = CmbModo.Text.Replace("Modo", "").Trim()
        Dim tempo As String = CmbTempo.Text.Replace("Tempo", "").Trim()
        InterrogazioniDB.CaricaTabelleDati(InterrogazioniDB.TabellaDati, InterrogazioniDB.Query.GiaInserito(TxtVerbo.Text, modo, tempo), My.Settings.StringaDiConnessione)
        If InterrogazioniDB.TabellaDati.Rows.Count > 0 Then
            MsgBox("Tempo già inserito")
            Exit Sub
        End If

        With FrmConiugazione
            .MVerbo = TxtVerbo.Text
            .MConiugazione = CmbConiugazione.Text
            .MModo = CmbModo.Text
            .MTempo = CmbTempo.Text
            .ShowDialog()
        End With
    End Sub

End Class
