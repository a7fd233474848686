' Hosts the main window: on load it maximises itself and places the shared data grid from
' InterrogazioniDB on its surface, hidden. Each menu item opens another window modally through its
' default instance, or hands off to Interroga. Choosing another database saves a connection string
' built from the picked file into the user settings, then restarts the application so the new
' string is read from startup.
Public Class FrmMain

    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With Me
            .FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            .MaximizeBox = False
            .MinimizeBox = False

            .WindowState = FormWindowState.Maximized
            .Text = "VERBI Talnelin"

            .Controls.Add(InterrogazioniDB.TabellaDati)
        End With


        formattaTabella(InterrogazioniDB.TabellaDati, Me)
        InterrogazioniDB.TabellaDati.Visible = False
    End Sub

    Private Sub InserimentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserimentoToolStripMenuItem.Click
        FrmInserimento.ShowDialog()
    End Sub

    Private Sub VisualizzaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaToolStripMenuItem.Click
        ' Both values are set before every ShowDialog because the default instance of
        ' FrmVisualizza keeps its fields from one opening to the next.
        Cursor.Current = Cursors.WaitCursor

        With FrmVisualizza
            .inizioVisualizza = False
            .tempoVisualizza.Enabled = True
            .ShowDialog()
        End With

    End Sub

    Private Sub InterrogaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterrogaToolStripMenuItem.Click
        Interroga(Me)
    End Sub

    Private Sub VerificaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerificaToolStripMenuItem.Click
        FrmVerifica.ShowDialog()
    End Sub

    Private Sub CambiaDataBaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiaDataBaseToolStripMenuItem.Click
        Dim cambiaDB As New OpenFileDialog
        With cambiaDB
            ' Cancelling the dialog leaves both the saved settings and the running session
            ' unchanged.
            If (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                With My.Settings
                    .StringaDiConnessione = DammiStringaConnessione(cambiaDB.FileName)
                    ' Save must come before Restart, otherwise the new connection string would be
                    ' lost when the process ends.
                    .Save()
                End With
                Application.Restart()
            End If
        End With
    End Sub

    Private Sub EsciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsciToolStripMenuItem.Click
        Me.Close()
    End Sub

End Class
