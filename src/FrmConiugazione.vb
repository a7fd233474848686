' Collects the forms of one verb tense and saves each one through inserisciNelDb. The caller sets
' the four public M fields before the form loads. The Load handler calls Prepara, which hides or
' moves fields based on the mood, and then copies the M fields into the header labels. On click,
' possoSalvare checks the visible text boxes, the label words are stripped from the M strings, and
' one row is written per visible person, or a single row for non-finite moods.
Public Class FrmConiugazione
  ''' <summary>
  ''' These must be set before Load, because Prepara and BtSalva_Click call Contains and Replace on
  ''' them and a Nothing value would throw.
  ''' </summary>
  Public MVerbo As String
  Public MModo As String
  Public MConiugazione As String
  Public MTempo As String

  ''' <summary>
  ''' Fails at the first visible TextBox with empty text; hidden boxes are skipped, so non-finite
  ''' moods need only TxtEgli.
  ''' </summary>
  Private Function possoSalvare() As Boolean
    possoSalvare = True
    For Each ctrl As Control In Me.Controls
      If TypeOf ctrl Is TextBox Then
        If CType(ctrl, TextBox).Text = "" And CType(ctrl, TextBox).Visible Then
          possoSalvare = False
          Exit For
        End If
      End If
    Next
  End Function

  ''' <summary>
  ''' Trims once focus leaves a box, so a field holding only spaces becomes empty and fails
  ''' possoSalvare.
  ''' </summary>
  Private Sub TxtIO_Validated(sender As Object, e As EventArgs) Handles TxtEssi.Validated, TxtTu.Validated, TxtVoi.Validated, TxtNoi.Validated, TxtIO.Validated, TxtEgli.Validated
    CType(sender, TextBox).Text = CType(sender, TextBox).Text.Trim
  End Sub
  Private Sub BtSalva_Click(sender As Object, e As EventArgs) Handles BtSalva.Click
    If possoSalvare() Then
      Dim nonSalvati As String = ""
      ' For example, "Modo INDICATIVO" becomes "INDICATIVO" once the word is removed and the
      ' result trimmed.
      MConiugazione = MConiugazione.Replace("coniugazione", "").Trim()
      MModo = MModo.Replace("Modo", "").Trim()
      MTempo = MTempo.Replace("Tempo", "").Trim()

      ' The imperative branch is empty, so the IO row is skipped and the five following inserts
      ' still run.
      If MModo.Contains("IMPERATIVO") Then
      ElseIf MModo.Contains("INFINITO") Or MModo.Contains("PARTICIPIO") Or MModo.Contains("GERUNDIO") Then
        With My.Settings
          ' Writes one row with an empty person, read from TxtEgli because Prepara leaves only
          ' that box visible, then closes before reaching the per-person inserts.
          inserisciNelDb(.StringaDiConnessione, MVerbo, MConiugazione, MModo, MTempo, "", TxtEgli.Text)
        End With
        My.Application.DoEvents()
        Me.Close()

        Exit Sub
      Else
        ' Each insert has its own Try, so a failure for one person does not stop the rest; the
        ' persons not saved are named in one message before the form closes.
        Try
          With My.Settings
            ' The person value is the label's Text, so renaming a label changes what is stored.
            inserisciNelDb(.StringaDiConnessione, MVerbo, MConiugazione, MModo, MTempo, Label1.Text, TxtIO.Text)
          End With
        Catch ex As Exception
          nonSalvati &= " " & Label1.Text

        End Try

      End If
      Try
        With My.Settings
          inserisciNelDb(.StringaDiConnessione, MVerbo, MConiugazione, MModo, MTempo, Label2.Text, TxtTu.Text)
        End With
      Catch ex As Exception
        nonSalvati &= " " & Label2.Text

      End Try
      Try
        With My.Settings
          inserisciNelDb(My.Settings.StringaDiConnessione, MVerbo, MConiugazione, MModo, MTempo, Label3.Text, TxtEgli.Text)
        End With
      Catch ex As Exception
        nonSalvati &= " " & Label3.Text

      End Try
      Try
        With My.Settings
          inserisciNelDb(.StringaDiConnessione, MVerbo, MConiugazione, MModo, MTempo, Label4.Text, TxtNoi.Text)
        End With
      Catch ex As Exception
        nonSalvati &= " " & Label4.Text

      End Try
      Try
        With My.Settings
          inserisciNelDb(.StringaDiConnessione, MVerbo, MConiugazione, MModo, MTempo, Label5.Text, TxtVoi.Text)
        End With
      Catch ex As Exception
        nonSalvati &= " " & Label5.Text

      End Try
      Try
        With My.Settings
          inserisciNelDb(.StringaDiConnessione, MVerbo, MConiugazione, MModo, MTempo, Label6.Text, TxtEssi.Text)
        End With

      Catch ex As Exception
        nonSalvati &= " " & Label6.Text

      End Try
      If nonSalvati <> "" Then MsgBox("Dati non salvati:" & nonSalvati)
      My.Application.DoEvents()
      Me.Close()
    Else
      MsgBox("Dati mancanti")
    End If
  End Sub

  ''' <summary>
  ''' Makes every control visible first, so each call starts from the full layout whatever a
  ''' previous mood hid.
  ''' </summary>
  Private Sub Prepara()
    For Each ctrl As Control In Me.Controls
      ctrl.Visible = True
    Next
    If MModo.Contains("IMPERATIVO") Then
      Label1.Visible = False
      TxtIO.Visible = False
    ElseIf MModo.Contains("INFINITO") Or MModo.Contains("PARTICIPIO") Or MModo.Contains("GERUNDIO") Then
      Label1.Visible = False
      Label2.Visible = False
      Label3.Visible = False
      Label4.Visible = False
      Label5.Visible = False
      Label6.Visible = False
      For Each ctrl As Control In Me.Controls
        If TypeOf ctrl Is TextBox Then

          If CType(ctrl, TextBox).Name.ToUpper <> "TXTEGLI" Then
            CType(ctrl, TextBox).Visible = False
          Else
            With CType(ctrl, TextBox)
              ' Centres the single box on the outer form width, borders included.
              .Location = New Point(Me.Width / 2 - .Width / 2, .Location.Y)
            End With
          End If
        End If
      Next
    Else
      ' Places TxtEgli one row under TxtTu with a 7-pixel gap: 209 + 27 + 7 = 243.
      TxtEgli.Location = New Point(TxtIO.Location.X, TxtTu.Location.Y + TxtTu.Height + 7)
    End If
  End Sub
  Private Sub FrmConiugazione_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Prepara()
    With Me
      .FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      .MaximizeBox = False
      .MinimizeBox = False
      .Text = "INSERIMENTO CAMPI"
      .CenterToParent()
      .Icon = FrmMain.Icon
    End With
    LbConiugazione.Text = MConiugazione
    LbModo.Text = MModo
    LbTempo.Text = MTempo
    LbVerbo.Text = MVerbo
    ' Runs after Prepara and empties every box, hidden ones too.
    For Each ctrl As Control In Me.Controls
      If TypeOf ctrl Is TextBox Then
        CType(ctrl, TextBox).Text = ""
      End If
    Next
  End Sub
End Class
