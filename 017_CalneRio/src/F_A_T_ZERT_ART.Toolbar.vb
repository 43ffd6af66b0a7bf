' Maintains the certification type table (T_ZERT_ART) in a ribbon dialog: a grid lists all rows
' and a group box of editors shows the focused row. The form is always in one of two modes, browse
' or edit, and EnableButtons switches every toolbar button, the editor box and the logo menu
' together. The New, Edit, Save and Cancel handlers pass the insert-or-update decision through the
' "NEW" value in bbiNeu.Tag. After each save or delete, the grid is reloaded and refocused on a
' row ID.
Imports CalbeTra
Imports JalviVia
Imports LanviVo
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports ObraBex
Imports DevExpress.XtraEditors
Imports DorlaVex

Partial Public Class F_A_T_ZERT_ART
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  ''' <summary>
  ''' Shows the form modally and returns True when it was opened writable. gvMem is created before
  ''' the first EnableButtons call because that call uses it.
  ''' </summary>
  Function Run(ByVal pReadOnly As Boolean) As Boolean

    bolReadOnly = pReadOnly
    gvMem = New C_GridView_Menu(gvZertArt)

    MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

    Dim objForm As New C_FormAction(Me)
    objForm.InitCustomActionMenu()

    RefreshGrid(0)
    EnableButtons(True)

    'Load-Speicherort DLG
    LanviVo.C_Position.LoadFormDX(Me, {gcZertArt})

    Me.ShowDialog()

    Return Not bolReadOnly
  End Function

#Region "Methods"
  ''' <summary>
  ''' pValue True means browse mode and False means edit mode. The editor box is enabled only while
  ''' editing. Edit and Delete also need a real focused row, because a negative handle means there
  ''' is no data row.
  ''' </summary>
  Private Sub EnableButtons(ByVal pValue As Boolean)
    Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcZert)

    bbiNeu.Enabled = Not bolReadOnly And pValue
    bbiBearbeiten.Enabled = Not bolReadOnly And pValue And (gvZertArt.FocusedRowHandle >= 0)
    bbiSpeichern.Enabled = Not pValue
    bbiAbbrechen.Enabled = Not pValue
    bbiLoschen.Enabled = Not bolReadOnly And pValue And (gvZertArt.FocusedRowHandle >= 0)
    bbiClose.Enabled = pValue
    bbiExport.Enabled = pValue
    bbiPrintPreview.Enabled = pValue

    bbiLogoAdd.Enabled = Not pValue
    bbiLogoDel.Enabled = Not pValue
    peZertLogo.Properties.ShowMenu = Not pValue

    gvMem.SetValue(pValue)

    'Focus
    If pValue Then gvZertArt.Focus()
  End Sub

  ''' <summary>
  ''' Reloads the grid from midetor_T_ZERT_ART_SEL and copies each column caption from the matching
  ''' editor's caption, so grid headers match the form labels. Columns not listed, such as LOGO, are
  ''' hidden.
  ''' </summary>
  Private Sub RefreshGrid(ByVal pSelID As Integer)
    Dim intRow As Integer

    gcZertArt.DataSource = DorlaVex.C_Data.Table("midetor_T_ZERT_ART_SEL")

    With gvZertArt
      For i = 0 To .Columns.Count - 1
        Select Case .Columns(i).FieldName
          Case "ID" : .Columns(i).Caption = ucnID.ValueCaption
          Case "NUMMER" : .Columns(i).Caption = ucnNummer.ValueCaption
          Case "KURZ" : .Columns(i).Caption = uctKurz.ValueCaption
          Case "LANG" : .Columns(i).Caption = uctLang.ValueCaption
          Case "LDNR" : .Columns(i).Caption = ucnLDNR.ValueCaption
          Case "STANDART" : .Columns(i).Caption = uccStandart.ValueCaption
          Case "UNZULASSIG" : .Columns(i).Caption = uccUnzulassig.ValueCaption
          Case "IST_FSC" : .Columns(i).Caption = uccFSC.ValueCaption
          Case "IST_FSC_100" : .Columns(i).Caption = uccFSC_100.ValueCaption
          Case "IST_FSC_CW" : .Columns(i).Caption = uccFSC_CW.ValueCaption
          Case "IST_PEFC" : .Columns(i).Caption = uccPEFC.ValueCaption
          Case "IST_PEFC_COC" : .Columns(i).Caption = uccPEFC_COC.ValueCaption
          Case "IST_PEFC_CS" : .Columns(i).Caption = uccPEFC_CS.ValueCaption
          Case "IST_NZ" : .Columns(i).Caption = uccNZ.ValueCaption
          Case "IST_SURE_FE" : .Columns(i).Caption = uccSURE.ValueCaption
          Case Else : .Columns(i).Visible = False
        End Select
      Next

      .ClearGrouping()
    End With

    gcZertArt.ForceInitialize()

    gvZertArt.OptionsSelection.EnableAppearanceFocusedCell = False

    ' For an Integer, Nothing is 0, so passing 0 keeps the default focus. The search starts at row
    ' 0, and Integer.MinValue means the ID was not found.
    If pSelID <> Nothing Then
      intRow = gvZertArt.LocateByDisplayText(intRow, gvZertArt.Columns("ID"), CStr(pSelID))
      If Not intRow = Integer.MinValue Then
        gvZertArt.FocusedRowHandle = intRow
        ' Called directly because the focused handle may not change after a reload, and the
        ' editors still have to show the row.
        gvZertArt_FocusedRowChanged(Nothing, Nothing)
      End If
    End If

    ucnID.ValueLock = True
  End Sub

  ''' <summary>
  ''' Also called with Nothing arguments from RefreshGrid and Abbrechen, so it must not use sender
  ''' or e. A negative handle has no data row, which is why dr is read only in the Else branch.
  ''' Every call ends in browse mode.
  ''' </summary>
  Private Sub gvZertArt_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvZertArt.FocusedRowChanged
    Dim dr As DataRow
    dr = gvZertArt.GetDataRow(gvZertArt.FocusedRowHandle)

    If gvZertArt.FocusedRowHandle < 0 Then
      JalviVia.C_Layout.ClearGroupBoxControlsValue(gcZert)
    Else
      ucnID.Value = dr.Item("ID").ToString
      ucnNummer.Value = dr.Item("NUMMER").ToString
      uctKurz.Value = dr.Item("KURZ").ToString
      uctLang.Value = dr.Item("LANG").ToString
      ucnLDNR.Value = dr.Item("LDNR").ToString
      uccUnzulassig.ValueChecked = dr.Item("UNZULASSIG")
      uccStandart.ValueChecked = dr.Item("STANDART")
      peZertLogo.EditValue = dr.Item("LOGO")

      'Zertifizierungsgruppe
      uccFSC.ValueChecked = dr.Item("IST_FSC")
      uccFSC_100.ValueChecked = dr.Item("IST_FSC_100")
      uccFSC_CW.ValueChecked = dr.Item("IST_FSC_CW")
      uccPEFC.ValueChecked = dr.Item("IST_PEFC")
      uccPEFC_COC.ValueChecked = dr.Item("IST_PEFC_COC")
      uccPEFC_CS.ValueChecked = dr.Item("IST_PEFC_CS")
      uccNZ.ValueChecked = dr.Item("IST_NZ")
      uccSURE.ValueChecked = dr.Item("IST_SURE_FE")

    End If

    dr = Nothing

    Call EnableButtons(True)
  End Sub

  Private Sub bbiNeu_ItemClick(sender As System.Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
    Call EnableButtons(False)

    ' "NEW" marks insert mode. Save and UniqueKurz read this flag, and Bearbeiten, save and cancel clear it.
    bbiNeu.Tag = "NEW" 'Neueintrag
    Call JalviVia.C_Layout.ClearGroupBoxControlsValue(gcZert)

    ' Next ID is the highest existing ID plus one, or 1 when the table is empty. Example: with IDs
    ' 1, 2 and 7, the proposal is 8.
    Dim strSel As String = "SELECT CASE WHEN  MAX(T_ZERT_ART.ID) IS NULL THEN 1 ELSE MAX(T_ZERT_ART.ID) + 1 END AS NEW_ID FROM T_ZERT_ART"
    ucnID.Value = DorlaVex.C_Data.Table(strSel).Rows(0).Item("NEW_ID")
    ucnID.ValueLock = False
    ucnID.Focus()
  End Sub

  Private Sub bbiBearbeiten_ItemClick(sender As System.Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
    Call EnableButtons(False)

    ' An empty tag sends Save down the update path for the focused row.
    bbiNeu.Tag = ""

    ucnID.Focus()
  End Sub

  ''' <summary>
  ''' The checks run in order, and any failure leaves edit mode active. FormClosing relies on this
  ''' by reading bbiSpeichern.Enabled after PerformClick.
  ''' </summary>
  Private Sub bbiSpeichern_ItemClick(sender As System.Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
    Dim intID As Integer
    Dim strSQL As String

    If Not LanviVo.C_Layout.RequiredCheckDX("", gcZert) Then Exit Sub

    If UniqueKurz() Then
      C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Information, "", "")
      uctKurz.Focus()
      Exit Sub
    End If

    If UniqueID() Then
      C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Information, "", "")
      ucnID.Focus()
      Exit Sub
    End If

    ' The insert procedure receives only the base fields and the logo. The certification-group
    ' flags reach a new row only through the UPDATE below, which runs for both new and existing
    ' rows.
    If bbiNeu.Tag = "NEW" Then  '---Neueintrag
      Dim strSelectCommand As String = "midetor_T_ZERT_ART_INS"
      Dim SqlPar(7) As SqlParameter
      SqlPar(0) = DorlaVex.C_Data.ParBindInt32("ID", ucnID.Value)
      SqlPar(1) = DorlaVex.C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value)
      SqlPar(2) = DorlaVex.C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value)
      SqlPar(3) = DorlaVex.C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value)
      SqlPar(4) = DorlaVex.C_Data.ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value))
      SqlPar(5) = DorlaVex.C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked = True, 1, 0))
      SqlPar(6) = DorlaVex.C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked = True, 1, 0))

      SqlPar(7) = DorlaVex.C_Data.ParBindVarBinary("@logo", peZertLogo.EditValue)

      DorlaVex.C_Data.Table(strSelectCommand, SqlPar)

      intID = ucnID.Value
    Else
      ' The WHERE clause uses the ID as loaded, while the SET clause writes the editor's ID.
      intID = gvZertArt.GetDataRow(gvZertArt.FocusedRowHandle).Item("ID").ToString
    End If

    '--Bestehender Eintrag

    strSQL = " UPDATE T_ZERT_ART SET " &
             " T_ZERT_ART.ID = " & Replace(ucnID.Value, ",", ".") & "," &
             " T_ZERT_ART.NUMMER = " & IIf(ucnNummer.Value = "", "NULL", Replace(ucnNummer.Value, ",", ".")) & "," &
             " T_ZERT_ART.KURZ = @kurz," &
             " T_ZERT_ART.LANG = @lang," &
             " T_ZERT_ART.LDNR = " & IIf(ucnLDNR.Value = "", "NULL", Replace(ucnLDNR.Value, ",", ".")) & "," &
             " T_ZERT_ART.STANDART = " & (IIf(uccStandart.ValueChecked = True, 1, 0)) & "," &
             " T_ZERT_ART.UNZULASSIG = " & (IIf(uccUnzulassig.ValueChecked = True, 1, 0)) & "," &
             " T_ZERT_ART.IST_FSC = " & (IIf(uccFSC.ValueChecked = True, 1, 0)) & "," &
             " T_ZERT_ART.IST_FSC_100 = " & (IIf(uccFSC_100.ValueChecked = True, 1, 0)) & "," &
             " T_ZERT_ART.IST_FSC_CW = " & (IIf(uccFSC_CW.ValueChecked = True, 1, 0)) & "," &
             " T_ZERT_ART.IST_PEFC = " & (IIf(uccPEFC.ValueChecked = True, 1, 0)) & "," &
             " T_ZERT_ART.IST_PEFC_COC = " & (IIf(uccPEFC_COC.ValueChecked = True, 1, 0)) & "," &
             " T_ZERT_ART.IST_PEFC_CS = " & (IIf(uccPEFC_CS.ValueChecked = True, 1, 0)) & "," &
             " T_ZERT_ART.IST_NZ = " & (IIf(uccNZ.ValueChecked = True, 1, 0)) & "," &
             " T_ZERT_ART.IST_SURE_FE = " & (IIf(uccSURE.ValueChecked = True, 1, 0)) & "," &
             " T_ZERT_ART.LOGO = @logo " &
             " WHERE T_ZERT_ART.ID = " & intID

    Dim sqlparupl(2) As SqlParameter
    sqlparupl(0) = DorlaVex.C_Data.ParBindVarBinary("@logo", peZertLogo.EditValue)
    sqlparupl(1) = New SqlParameter("@kurz", SqlDbType.NVarChar) With {.Value = If(uctKurz.Value = "", CObj(DBNull.Value), uctKurz.Value)}
    sqlparupl(2) = New SqlParameter("@lang", SqlDbType.NVarChar) With {.Value = If(uctLang.Value = "", CObj(DBNull.Value), uctLang.Value)}

    DorlaVex.C_Data.ExecuteSQL(strSQL, sqlparupl)


    'Standart = checked --> remove from other all
    If uccStandart.ValueChecked = True Then
      Call DorlaVex.C_Data.ExecuteSQL("UPDATE T_ZERT_ART SET STANDART = 0 WHERE ID <> " & intID)
    End If

    bbiNeu.Tag = ""
    Call EnableButtons(True)

    'Refesh
    Call RefreshGrid(intID)
  End Sub

  Private Sub bbiLoschen_ItemClick(sender As System.Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
    Dim dr As DataRow
    Dim intID As Integer

    ' C_Delete.T_ZERT_ART decides whether the delete happens. The grid row is removed only when it
    ' returns True.
    intID = gvZertArt.GetDataRow(gvZertArt.FocusedRowHandle).Item("ID").ToString

    If C_Delete.T_ZERT_ART(CStr(intID)) Then
      gvZertArt.GetFocusedDataRow.Delete()
      ' Lets the grid move focus to a neighbouring row before its ID is read. That ID, or 0 when
      ' no row remains, is what RefreshGrid refocuses.
      Application.DoEvents()

      dr = gvZertArt.GetDataRow(gvZertArt.FocusedRowHandle)

      If gvZertArt.FocusedRowHandle < 0 Then
        intID = 0
      Else
        intID = dr.Item("ID").ToString
      End If

      dr = Nothing

      Call RefreshGrid(intID)
      Call EnableButtons(True)
    End If
  End Sub

  Private Sub bbiClose_ItemClick(sender As System.Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
    Me.Close()
  End Sub

  Private Sub bbiAbbrechen_ItemClick(sender As System.Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
    bbiNeu.Tag = ""
    ' Reloads the editors from the focused row, which throws away any unsaved input.
    Call gvZertArt_FocusedRowChanged(Nothing, Nothing)
    ucnID.ValueLock = True
    Call EnableButtons(True)
  End Sub

  ''' <summary>
  ''' While editing, bbiClose is disabled, so the user cannot move to another row with unsaved
  ''' changes.
  ''' </summary>
  Private Sub gvZertArt_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvZertArt.BeforeLeaveRow
    e.Allow = bbiClose.Enabled
  End Sub

  ''' <summary>
  ''' Yes tries to save, and the form stays open if Save is still enabled because validation stopped
  ''' it. No discards the edits, and Cancel keeps the form open. Grid layout and position are saved
  ''' only when the form really closes.
  ''' </summary>
  Private Sub F_A_T_ZERT_ART_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    If bbiSpeichern.Enabled Then
      Dim msg = C_MsgboxMeldung.Show("SI-GL-22")
      Select Case msg
        Case MsgBoxResult.Yes
          bbiSpeichern.PerformClick()
          If bbiSpeichern.Enabled Then
            e.Cancel = True
            Exit Sub
          End If
        Case MsgBoxResult.No : bbiAbbrechen.PerformClick()
        Case MsgBoxResult.Cancel : e.Cancel = True : Exit Sub
      End Select
    End If

    'Save-Speicherort DLG
    LanviVo.C_Position.SaveFormDX(Me, {gcZertArt})
  End Sub

  ''' <summary>
  ''' Returns True when another row already has the same KURZ with the same UNZULASSIG value, so one
  ''' KURZ may exist once as allowed and once as not allowed. In edit mode, the current row is
  ''' excluded. Example: KURZ "FSC" stored once with UNZULASSIG 0, entered again unchecked as new,
  ''' gives a count of 1, which is True. The check is skipped when KURZ is empty or no row is
  ''' focused.
  ''' </summary>
  Private Function UniqueKurz() As Boolean
    Dim strSelectCommand As String
    Dim strUpdate As String

    UniqueKurz = False
    If uctKurz.Value = "" Or gvZertArt.FocusedRowHandle < 0 Then Exit Function

    If bbiNeu.Tag = "NEW" Then
      strUpdate = ""
    Else
      strUpdate = " AND T_ZERT_ART.ID <> " & gvZertArt.GetDataRow(gvZertArt.FocusedRowHandle).Item("ID").ToString
    End If

    strSelectCommand = "SELECT COUNT(T_ZERT_ART.KURZ) AS POCET " &
                       " FROM T_ZERT_ART " &
                       " WHERE T_ZERT_ART.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "' AND T_ZERT_ART.UNZULASSIG = " & (IIf(uccUnzulassig.ValueChecked = True, 1, 0)) & strUpdate

    ' A count of 0 converts to False and any other count converts to True.
    UniqueKurz = DorlaVex.C_Data.Table(strSelectCommand).Rows(0).Item("POCET")

  End Function

  ''' <summary>
  ''' Warns as soon as KURZ changes but does not block the input. Save runs the same check again
  ''' before writing.
  ''' </summary>
  Private Sub uctZertKurz_ValueChanged() Handles uctKurz.ValueChanged
    If UniqueKurz() Then
      C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Information, "", "")
      uctKurz.Focus()
    End If
  End Sub
#End Region

End Class
