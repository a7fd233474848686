' Shows a fixed-size modal prompt and returns what the user typed. Attiva records the caller form,
' message and masking choice, builds the dialog through PrimaVolta, then blocks on ShowDialog,
' reads the text box and disposes the dialog. Enter closes through Arresta and keeps the text.
' Escape clears the text first. Closing the window any other way leaves Xpremuta set, so Chiuso
' clears the text.
Imports System.Drawing
Imports System.Windows.Forms

Public Class FinestraInput

    Dim FrmChiamante As Object
    Dim FrmBeppe As Form = New Form
    Dim Txt As New TextBox
    Dim Lb As New Label
    Dim Testo As String
    ''' <summary>
    ''' Stays True from Attiva until Arresta runs, so it tells Chiuso whether the window was closed
    ''' some other way.
    ''' </summary>
    Dim Xpremuta As Boolean
    Dim Asterisco As Boolean

    Private Sub PrimaVolta()
        With FrmBeppe
            ' Reads the icon from FrmChiamante, which Attiva sets before calling this.
            .Width = 350 : .Height = 200 : .Text = "INPUT" : .StartPosition = FormStartPosition.CenterScreen : .Icon = FrmChiamante.Icon : .MaximizeBox = False : .MinimizeBox = False : .FormBorderStyle = FormBorderStyle.FixedDialog : AddHandler .FormClosed, AddressOf Chiuso
        End With

        Application.DoEvents()

        With Txt
            ' Width is 350*80/100 = 280, so X = 175 - 140 - 10 = 25; the label reuses this X.
            .Text = "" : .TextAlign = HorizontalAlignment.Center : .Width = FrmBeppe.Width * 80 / 100 : .Font = New Font("Arial", 13, FontStyle.Bold) : .Location = New Point((FrmBeppe.Width / 2) - (.Width / 2) - 10, (FrmBeppe.Height / 2) - (.Height / 2) - 10)
            If Asterisco = True Then .UseSystemPasswordChar = True Else .UseSystemPasswordChar = False
            AddHandler .KeyDown, AddressOf TxtPremuto
        End With

        Application.DoEvents()

        With Lb
            .Text = Testo : .Font = New Font("Arial", 9, FontStyle.Bold) : .Width = Txt.Width : .TextAlign = ContentAlignment.TopCenter : .Location = New Point(Txt.Location.X, 25)
        End With

        FrmBeppe.Controls.Add(Txt)
        FrmBeppe.Controls.Add(Lb)
    End Sub

    Private Sub TxtPremuto(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Return
                Arresta()
            Case Keys.Escape
                Txt.Text = ""
                Arresta()
        End Select
    End Sub

    Public Function Attiva(ByVal Criptato As Boolean, ByVal Tx As String, ByVal Contenitore As Form) As String
        FrmChiamante = Contenitore
        Xpremuta = True : Asterisco = Criptato : Testo = Tx
        PrimaVolta()
        FrmBeppe.ShowDialog()
        Attiva = Txt.Text
        FrmBeppe.Dispose()
    End Function

    Private Sub Chiuso(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        If Xpremuta = True Then Txt.Text = ""
    End Sub

    Public Sub Arresta()
        ' Clearing the flag before Close lets Chiuso keep the typed text.
        Xpremuta = False : FrmBeppe.Close()
    End Sub

End Class
