' Shows one quiz question: the caller fills the five public strings before the form loads, and
' Load copies them into the labels, with the word upper-cased and the person passed through
' dammiPersona.
Public Class FrmInterrogazione
    Public Parola, Modo, Tempo, Persona, VoceDelVerbo As String

    Private Sub LbPersona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPersona.Click

    End Sub

    Private Sub FrmInterrogazione_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            .MaximizeBox = False
            .MinimizeBox = False

            .Text = "INTERROGAZIONE"
            .CenterToParent()
            .Icon = FrmMain.Icon
        End With

        ' Parola must be set before the form is shown, since ToUpper on Nothing throws.
        LbParola.Text = Parola.ToUpper

        LbVoceDelVerbo.Text = "Voce del Verbo " & VoceDelVerbo
        LbModo.Text = "Modo " & Modo
        LbTempo.Text = "Tempo " & Tempo
        LbPersona.Text = dammiPersona(Persona)
    End Sub

End Class
