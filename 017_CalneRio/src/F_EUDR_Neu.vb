''' <summary>
''' Runs a two-step wizard as a modal dialog. The first page offers two tiles, acting for oneself or
''' as a representative, and the second page picks the represented address. Run localizes the
''' captions, restores the saved form position, shows the dialog and, on OK, returns the choice
''' through its ByRef parameters. RefreshButtons is called after every page or selection change to
''' keep Back and Next consistent.
''' </summary>
Public Class F_EUDR_Neu

  Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(1, "753,754,5514,5515", "")
  Private idAdrVertreten As Integer = 0

  ''' <summary>
  ''' Returns False and leaves both ByRef parameters untouched unless the dialog closes with OK.
  ''' </summary>
  Public Function Run(ByRef pIstVertreter As Boolean, ByRef pIdAdrVertreten As Integer) As Boolean
    MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

    nbBack.Caption = ColString("753")
    nbNext.Caption = ColString("754")

    With tiSelbst
      .Elements(0).Text = ColString("5514")
      .Elements(1).Text = MidetorLocCore.C_Loc.MeldungText("IN-SE-01")
    End With
    With tiVertreter
      .Elements(0).Text = ColString("5515")
      .Elements(1).Text = MidetorLocCore.C_Loc.MeldungText("IN-SE-02")
    End With
    nfMain.SelectedPage = npModus
    RefreshButtons()

    LanviVo.C_Position.LoadFormDX(Me)

    Dim result As Boolean = False
    If ShowDialog() = DialogResult.OK Then
      result = True
      pIstVertreter = tiVertreter.Checked
      ' An address chosen earlier is dropped (reported as 0) if the user switched back to the self
      ' tile.
      pIdAdrVertreten = If(pIstVertreter, idAdrVertreten, 0)
    End If

    Return result
  End Function

  Private Sub RefreshButtons()
    ' Back is hidden on the first page. Next needs a checked tile there, and a chosen address id
    ' above 0 on the address page.
    Dim istModus As Boolean = (nfMain.SelectedPage Is npModus)
    nbBack.Visible = Not istModus
    If istModus Then
      nbNext.Enabled = tiSelbst.Checked Or tiVertreter.Checked
    Else
      nbNext.Enabled = (idAdrVertreten > 0)
    End If
  End Sub

  Private Sub SelectAdresse()
    Dim IdStr As String = If(idAdrVertreten > 0, idAdrVertreten.ToString, "")
    Dim F As New F_Adresse_Suchen
    If F.Run(IdStr, "ADR_WALDB_HELP", LanviVo.C_SharedData.ID_ACL) Then
      ' The "0" prefix makes an empty result convert to 0 instead of failing, e.g. "" becomes "0"
      ' (0) and "42" becomes "042" (42).
      idAdrVertreten = CInt("0" & IdStr)
    End If
    F.Dispose()
    lcAdrInfo.Text = If(idAdrVertreten > 0, C_EUDR.GetAdrInfo(idAdrVertreten), "")
    RefreshButtons()
  End Sub

  Private Sub tcModus_ItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs) Handles tcModus.ItemClick
    e.Item.Checked = True
    RefreshButtons()
  End Sub

  Private Sub tcModus_ItemDoubleClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs) Handles tcModus.ItemDoubleClick
    e.Item.Checked = True
    RefreshButtons()
    ' Double-clicking a tile acts as an immediate Next. The handler never reads its arguments, so
    ' Nothing is passed.
    nbNext_ElementClick(Nothing, Nothing)
  End Sub

  Private Sub bAdrAendern_Click(sender As Object, e As EventArgs) Handles bAdrAendern.Click
    SelectAdresse()
  End Sub

  Private Sub nbNext_ElementClick(sender As Object, e As DevExpress.XtraBars.Navigation.NavElementEventArgs) Handles nbNext.ElementClick
    ' This guard matters because the double-click handler calls this method directly rather than
    ' through the button.
    If Not nbNext.Enabled Then Exit Sub
    If (nfMain.SelectedPage Is npModus) AndAlso tiVertreter.Checked Then
      nfMain.SelectedPage = npAdresse
      RefreshButtons()
      ' The search opens automatically only while no address is chosen, so coming back to this
      ' page keeps the earlier choice.
      If idAdrVertreten = 0 Then SelectAdresse()
    Else
      DialogResult = DialogResult.OK
    End If
  End Sub

  Private Sub nbBack_ElementClick(sender As Object, e As DevExpress.XtraBars.Navigation.NavElementEventArgs) Handles nbBack.ElementClick
    nfMain.SelectedPage = npModus
    RefreshButtons()
  End Sub

  Private Sub F_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Escape Then DialogResult = DialogResult.Cancel
  End Sub

  Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    LanviVo.C_Position.SaveFormDX(Me)
  End Sub

End Class
