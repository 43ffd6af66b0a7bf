''' <summary>
''' Shows a modal dialog where the user picks the kind of invoice to create and whether to start
''' from the address or from wood, then returns that choice as a code. Run loads the captions,
''' enables the article options only when licensed, shows the form and maps the checked option to
''' 0–4, or -1 if the form was closed without the continue button. The bolOK flag carries the
''' outcome, because only the continue handler sets it.
''' </summary>
Public Class F_NewRech
  Dim bolOK As Boolean

  Public Function Run(ByRef bolKunde As Boolean) As Integer

    Call MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
    Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

    ' All captions come from one lookup and are read back by key; 1977 is the down-payment
    ' caption, so the key list is not in field order.
    Dim am As Microsoft.VisualBasic.Collection = MidetorLocCore.C_Loc.LoadColString(0, "1122,1123,1124,1125,1126,1127,1977", "")
    cbVonAngebot.Text = am.Item("1122")
    cbHolzrechnung.Text = am.Item("1123")
    cbArtikelrechnung.Text = am.Item("1124")
    cbHolzUndArtikelrechnung.Text = am.Item("1125")
    cbAbschlagszahlung.Text = am.Item("1977")
    cbStartUberAdresse.Text = am.Item("1126")
    cbStartUberHolz.Text = am.Item("1127")

    'Hier Artikelrechnung noch deaktivieren, wenn Kassenverwaltung nicht vorhanden
    cbArtikelrechnung.Enabled = (LanviVo.C_SharedData.Lizenz("RECHFA_ARTIKEL") > 0)
    ' Both article options use the same licence count; zero or less disables them.
    cbHolzUndArtikelrechnung.Enabled = (LanviVo.C_SharedData.Lizenz("RECHFA_ARTIKEL") > 0)

    ' Reset before showing so that cancel or the window's close box yields -1.
    bolOK = False
    Me.ShowDialog()

    If bolOK = True Then
      If cbVonAngebot.Checked = True Then
        Run = 0
      ElseIf cbHolzrechnung.Checked = True Then
        Run = 1
      ElseIf cbArtikelrechnung.Checked = True Then
        Run = 2
      ElseIf cbHolzUndArtikelrechnung.Checked = True Then
        Run = 3
      ElseIf cbAbschlagszahlung.Checked = True Then
        Run = 4
      Else
        ' Reached only when no type option is checked; it falls back to the same code as wood plus
        ' article.
        Run = 3
      End If

      ' Written only on continue, so on cancel the caller's variable keeps its value.
      bolKunde = cbStartUberAdresse.Checked
    Else
      Run = -1
    End If


  End Function


  Private Sub F_Rech_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    ' FormClosing runs for continue, cancel and the close box alike, so the position is always
    ' saved.
    LanviVo.C_Position.SaveFormDX(CType(Me, DevExpress.XtraEditors.XtraForm))
  End Sub

  Private Sub bbiAbbrechenWizz_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechenWizz.ItemClick
    Me.Close()
  End Sub

  Private Sub bbiWeiter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWeiter.ItemClick
    bolOK = True
    Me.Close()
  End Sub

  Private Sub cbVonAngebot_CheckedChanged(sender As Object, e As EventArgs) Handles cbVonAngebot.CheckedChanged, cbHolzrechnung.CheckedChanged, cbArtikelrechnung.CheckedChanged, cbHolzUndArtikelrechnung.CheckedChanged, cbAbschlagszahlung.CheckedChanged
    ' For offer, article and down-payment invoices, the start is forced to the address and both
    ' start options are locked. Other types unlock them but keep their current checks.
    If (cbVonAngebot.Checked = True) Or (cbArtikelrechnung.Checked = True) Or (cbAbschlagszahlung.Checked = True) Then
      cbStartUberAdresse.Checked = True
      cbStartUberAdresse.Enabled = False
      cbStartUberHolz.Checked = False
      cbStartUberHolz.Enabled = False
    Else
      cbStartUberAdresse.Enabled = True
      cbStartUberHolz.Enabled = True
    End If
  End Sub

End Class
