' Maintains relation-table records in a master/detail form: the grid lists T_RELTABLE rows joined
' to their type and ACL, and the focused row is copied into the edit controls inside gcMain.
' EnableButtons switches between browse mode (True) and edit mode (False), while bbiNeu.Tag =
' "NEW" tells the save and uniqueness checks whether a record is being inserted or updated. Saving
' validates required fields and the uniqueness of KURZ and ID, inserts new rows through a stored
' procedure, writes all fields with ExecuteFormatSQL, then reloads the grid focused on the saved
' ID. When bolHelp is set the form works as a picker: the list is limited to allowed rows of one
' type and ACL, new rows are prefilled with them, and Auswahl hands the chosen ID to the caller.
' Closing during editing asks whether to save first.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia.ucHELP_FRM
Imports ObraBex
Imports DorlaVex
Imports DorlaVex.C_Data
Imports LanreTo
Imports MidetorNGgen
Imports JaldeRio
Imports MidetorNGrep


Partial Public Class F_A_T_RELTABLE
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  ''' <summary>
  ''' pValue True means browse mode and False means edit mode. The detail group box is enabled
  ''' opposite to pValue, Save and Cancel are the inverse of the other buttons, and edit and delete
  ''' also need a focused data row and no bolReadOnly. Delete is never offered in help mode.
  ''' bbiClose.Enabled later serves as the mode flag for BeforeLeaveRow, and bbiSpeichern.Enabled
  ''' does the same for FormClosing.
  ''' </summary>
  Private Sub EnableButtons(ByVal pValue As Boolean)

    Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

    bbiNeu.Enabled = (Not bolReadOnly) And pValue
    bbiBearbeiten.Enabled = (Not bolReadOnly) And pValue And gvReltable.FocusedRowHandle >= 0
    bbiSpeichern.Enabled = Not pValue
    bbiAbbrechen.Enabled = Not pValue
    bbiLoschen.Enabled = Not bolHelp And Not bolReadOnly And pValue And gvReltable.FocusedRowHandle >= 0
    bbiAuswahl.Visibility = If(bolHelp, BarItemVisibility.Always, BarItemVisibility.Never)
    bbiAuswahl.Enabled = pValue
    bbiClose.Enabled = pValue
    bbiExport.Enabled = pValue
    bbiPrintPreview.Enabled = pValue

    ' Column menu, filtering and sorting are switched off while editing, so the rows are not
    ' reordered or filtered away under the record being edited.
    gvReltable.OptionsMenu.EnableColumnMenu = pValue
    gvReltable.OptionsCustomization.AllowFilter = pValue
    gvReltable.OptionsCustomization.AllowSort = pValue

    gvMem.SetValue(pValue)

    If pValue Then
      gvReltable.Focus()
    End If
  End Sub

  Private Sub ValueData()

    ' Offers only allowed ACLs assigned to the current user, or to the substitute user when
    ' ID_USER_VERTRETER is non-zero.
    C_Comm.uchSQL(uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID IN (SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(LanviVo.C_SharedData.ID_USER_VERTRETER = 0, LanviVo.C_SharedData.ID_User, LanviVo.C_SharedData.ID_USER_VERTRETER) & ")" & " ORDER BY ACL.KURZ")
    ' A NULL UNZULASSIG counts as allowed here; types are listed in LDNR order.
    C_Comm.uchSQL(uchReltableTyp, "SELECT ID,KURZ,LANG FROM T_RELTABLE_TYP WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")

  End Sub

  ''' <summary>
  ''' Reloads the grid, sets captions from the edit controls and refocuses the row whose ID equals
  ''' pSelID; with pSelID 0 the grid keeps its own focus.
  ''' </summary>
  Private Sub RefreshGrid(ByVal pSelID As Integer)
    Dim I As Integer
    Dim StrSQL As String = ""
    Dim StrSQLMain As String = " SELECT T_RELTABLE.ID " & _
         " ,T_RELTABLE.ID_T_RELTABLE_TYP, T_RELTABLE_TYP.KURZ AS T_RELTABLE_TYP_KURZ, T_RELTABLE_TYP.LANG AS T_RELTABLE_TYP_LANG " & _
         " ,T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG " & _
         " ,T_RELTABLE.ID_ACL,ACL.KURZ AS ACL_KURZ,ACL.LANG AS ACL_LANG " & _
         " ,T_RELTABLE.IST_STAMMDATEN_EXPORT " & _
         " ,T_RELTABLE.LDNR, T_RELTABLE.STANDART, T_RELTABLE.UNZULASSIG FROM T_RELTABLE " & _
         " LEFT JOIN T_RELTABLE_TYP ON T_RELTABLE_TYP.ID = T_RELTABLE.ID_T_RELTABLE_TYP" & _
         " LEFT JOIN ACL ON ACL.ID = T_RELTABLE.ID_ACL "

    ' In help mode only allowed rows of the caller's type and ACL are shown, ordered by LDNR;
    ' otherwise every row, disallowed ones included, is shown by ID.
    If bolHelp Then
      ' The literal 0 before IdT_ReltableTyp keeps the SQL valid when the value is empty; with 7
      ' the text becomes =07, which SQL compares as 7.
      StrSQL = StrSQLMain & " WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " & _
               " AND T_RELTABLE.ID_T_RELTABLE_TYP =0" & IdT_ReltableTyp & C_Selection.ACL("T_RELTABLE", IdACL) & " ORDER BY T_RELTABLE.LDNR "
    Else
      StrSQL = StrSQLMain & " ORDER BY T_RELTABLE.ID "
    End If

    gcReltable.DataSource = C_Data.Table(StrSQL)

    With gvReltable
      'optionen einstellen
      For I = 0 To .Columns.Count - 1
        ' Headers reuse the captions of the matching edit controls. Columns not listed (type and
        ' ACL IDs, long texts) are hidden but stay in the DataRow, where FocusedRowChanged reads
        ' them.
        Select Case .Columns(I).FieldName
          Case "ID" : .Columns(I).Caption = ucnID.ValueCaption
          Case "T_RELTABLE_TYP_KURZ" : .Columns(I).Caption = uchReltableTyp.ValueCaption
          Case "KURZ" : .Columns(I).Caption = uctKurz.ValueCaption
          Case "LANG" : .Columns(I).Caption = uctLang.ValueCaption
          Case "BESCHREIBUNG" : .Columns(I).Caption = ucrBeschreibung.ValueCaption
          Case "ACL_KURZ" : .Columns(I).Caption = uchACL.ValueCaption
          Case "IST_STAMMDATEN_EXPORT" : .Columns(I).Caption = uccIstStammExp.ValueCaption
          Case "LDNR" : .Columns(I).Caption = ucnLDNR.ValueCaption
          Case "STANDART" : .Columns(I).Caption = uccStandart.ValueCaption
          Case "UNZULASSIG" : .Columns(I).Caption = uccUnzulassig.ValueCaption
          Case Else
            .Columns(I).Visible = False
        End Select
      Next I
    End With

    ' gruppieren in der grid ausschalten

    gvReltable.ClearGrouping()

    ' Forces the view to build its rows now, so the search below can find the reloaded row.
    gcReltable.ForceInitialize()

    gvReltable.OptionsSelection.EnableAppearanceFocusedCell = False

    If pSelID <> 0 Then
      ' Searches the ID column by display text from row 0; Integer.MinValue is the handle returned
      ' when no row matches.
      I = gvReltable.LocateByDisplayText(0, gvReltable.Columns.Item("ID"), pSelID)
      If I <> Integer.MinValue Then
        gvReltable.FocusedRowHandle = I
        ' Called directly so the detail controls show the located row even when the focused handle
        ' did not change.
        Call gvReltable_FocusedRowChanged(Nothing, Nothing)
      End If
    End If

    ucnID.ValueLock = True 'focus auf erste ctl. feld

  End Sub

  ''' <summary>
  ''' Copies the focused DataRow into the detail controls, or clears them when the handle is
  ''' negative (no data row). It always ends in browse mode, which is why Cancel calls it to discard
  ''' edits. CBool expects the three flag columns to hold non-NULL values.
  ''' </summary>
  Private Sub gvReltable_FocusedRowChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvReltable.FocusedRowChanged

    Dim row As DataRow = gvReltable.GetDataRow(gvReltable.FocusedRowHandle)

    If gvReltable.FocusedRowHandle < 0 Then
      Call JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)

    Else

      ucnID.Value = row("ID").ToString()
      uchReltableTyp.ValueID = row("ID_T_RELTABLE_TYP").ToString()
      uchReltableTyp.Value = row("T_RELTABLE_TYP_KURZ").ToString()
      uchReltableTyp.ValueLong = row("T_RELTABLE_TYP_LANG").ToString()

      uchACL.ValueID = row("ID_ACL").ToString()
      uchACL.Value = row("ACL_KURZ").ToString()
      uchACL.ValueLong = row("ACL_LANG").ToString()

      uccIstStammExp.ValueChecked = CBool(row("IST_STAMMDATEN_EXPORT"))
      uctKurz.Value = row("KURZ").ToString()
      uctLang.Value = row("LANG").ToString()
      ucrBeschreibung.Value = row("BESCHREIBUNG").ToString()
      ucnLDNR.Value = row("LDNR").ToString()
      uccUnzulassig.ValueChecked = CBool(row("UNZULASSIG"))
      uccStandart.ValueChecked = CBool(row("STANDART"))

    End If

    row = Nothing

    Call EnableButtons(True)

  End Sub

  ''' <summary>
  ''' Switches to edit mode for a new record and proposes the next ID: MAX(ID)+1, or 1 for an empty
  ''' table, so a highest ID of 41 gives 42.
  ''' </summary>
  Private Sub bbiNeu_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

    Dim StrSQL As String
    Dim DT As DataTable

    Call EnableButtons(False)

    ' Read by Save, UniqueKurz and UniqueID to choose insert over update and to skip excluding the
    ' current row.
    bbiNeu.Tag = "NEW"

    Call JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)

    StrSQL = " SELECT " & _
         " CASE WHEN  MAX(T_RELTABLE.ID) IS NULL THEN 1 ELSE MAX(T_RELTABLE.ID)+1 END AS NEW_ID " & _
         " FROM T_RELTABLE "
    ucnID.Value = C_Data.Table(StrSQL).Rows(0).Item("NEW_ID")

    'wenn help FORM dann ACL ID_T_RELTABLE_TYP  schon füllen
    If bolHelp Then

      ' Same leading-0 pattern as in RefreshGrid; the ACL and type are prefilled only when the row
      ' exists.
      DT = C_Data.Table("SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID=0" & IdACL)
      If DT.Rows.Count > 0 Then
        uchACL.ValueID = DT.Rows(0)("ID").ToString()
        uchACL.Value = DT.Rows(0)("KURZ").ToString()
        uchACL.ValueLong = DT.Rows(0)("LANG").ToString()
      End If
      DT = Nothing

      DT = C_Data.Table("SELECT ID,KURZ,LANG FROM T_RELTABLE_TYP WHERE ID=0" & IdT_ReltableTyp)
      If DT.Rows.Count > 0 Then
        uchReltableTyp.ValueID = DT.Rows(0)("ID").ToString()
        uchReltableTyp.Value = DT.Rows(0)("KURZ").ToString()
        uchReltableTyp.ValueLong = DT.Rows(0)("LANG").ToString()
      End If
      DT = Nothing

    End If

    ' The ID field is unlocked only for new records; RefreshGrid and Cancel lock it again.
    ucnID.ValueLock = False 'focus auf erste ctl. feld
    uctKurz.Focus()

  End Sub

  ''' <summary>
  ''' In help mode a record without ACL cannot be edited (message FE-G1-25). Clearing the tag makes
  ''' Save update the focused row.
  ''' </summary>
  Private Sub bbiBearbeiten_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

    If bolHelp Then
      If uchACL.Value = "" Then
        Call C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
        Exit Sub
      End If
    End If

    Call EnableButtons(False)

    bbiNeu.Tag = ""

    'focus auf erste ctl. feld
    uctKurz.Focus()

  End Sub

  ''' <summary>
  ''' Steps run in a fixed order: required fields, KURZ uniqueness, ID uniqueness, insert if new,
  ''' full update, STANDART reset, back to browse mode, reload. Any failed check returns while still
  ''' in edit mode.
  ''' </summary>
  Private Sub bbiSpeichern_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
    Dim pId As Integer
    Dim p() As Microsoft.Data.SqlClient.SqlParameter

    If Not LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
      'keine Nahme eingegeben
      Exit Sub
    End If

    If UniqueKurz() Then
      Call C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Critical, "", "")
      uctKurz.Focus()
      Exit Sub
    End If

    If UniqueID() Then
      Call C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
      ucnID.Focus()
      Exit Sub
    End If

    'wenn NEU hinzugefügt wird dan initiaÖisierung, bei aktuallisieren hohle pId vom aktullisierten Datensatz
    If bbiNeu.Tag = "NEW" Then
      Dim stSql As String
      stSql = "midetor_T_RELTABLE_INS"
      ' The bound 8 gives nine slots, p(0) to p(8), one per procedure parameter.
      p = New Microsoft.Data.SqlClient.SqlParameter(8) {}
      p(0) = ParBindInt32("pId", ucnID.Value)
      p(1) = ParBindInt32("pIdT_ReltableTyp", uchReltableTyp.ValueID)
      p(2) = ParBindNVarCh("pKurz", uctKurz.ValueMaxLenght, uctKurz.Value)
      p(3) = ParBindNVarCh("pLang", uctLang.ValueMaxLenght, uctLang.Value)
      ' An empty ACL or LDNR is passed as Nothing rather than as an empty string.
      p(4) = ParBindDec("pIdAcl", 10, 0, If(uchACL.ValueID = "", Nothing, uchACL.ValueID))
      p(5) = ParBindDec("pIstStammDatenExport", 1, 0, IIf(uccIstStammExp.ValueChecked, 1, 0))
      p(6) = ParBindDec("pLdNr", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value))
      p(7) = ParBindDec("pStandart", 1, 0, IIf(uccStandart.ValueChecked, 1, 0))
      p(8) = ParBindDec("pUnzulassig", 1, 0, IIf(uccUnzulassig.ValueChecked, 1, 0))

      C_Data.Table(stSql, p)
      pId = ucnID.Value
    Else
      ' An update is keyed by the ID of the focused grid row, not by the ID field.
      pId = gvReltable.GetDataRow(gvReltable.FocusedRowHandle)("ID").ToString
    End If

    ' Receives table, key column and key value plus column/source pairs; most pairs pass the
    ' control itself, KURZ passes its text.
    LanviVo.C_Layout.ExecuteFormatSQL("T_RELTABLE", "ID", pId,
                              New Object(,) {{"ID", ucnID},
                                             {"ID_T_RELTABLE_TYP", uchReltableTyp},
                                             {"KURZ", uctKurz.Value},
                                             {"LANG", uctLang},
                                             {"BESCHREIBUNG", ucrBeschreibung},
                                             {"ID_ACL", uchACL},
                                             {"IST_STAMMDATEN_EXPORT", uccIstStammExp},
                                             {"LDNR", ucnLDNR},
                                             {"STANDART", uccStandart},
                                             {"UNZULASSIG", uccUnzulassig}})

    'pro IdT_RELTABLE_TYP kann immer nur ein STANDART sein
    If uccStandart.ValueChecked Then
      ' Example: saving ID 5 of type 2 as standard sets STANDART = 0 on every other row of type 2.
      C_Data.ExecuteSQL("UPDATE T_RELTABLE SET STANDART = 0 WHERE ID <> " & pId & " AND ID_T_RELTABLE_TYP = " & uchReltableTyp.ValueID)
    End If
    ' Browse mode must be restored before RefreshGrid, because BeforeLeaveRow refuses row changes
    ' while bbiClose is disabled.
    Call EnableButtons(True)

    bbiNeu.Tag = ""

    Call RefreshGrid(pId)

  End Sub

  ''' <summary>
  ''' Runs only when C_Delete.T_RELTABLE returns True. The local row is then removed and whatever
  ''' row the grid focuses next becomes the refocus target; with no row left, pID 0 lets the grid
  ''' choose.
  ''' </summary>
  Private Sub bbiLoschen_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
    Dim pID As Integer
    Dim r As DataRow

    pID = gvReltable.GetDataRow(gvReltable.FocusedRowHandle)("ID").ToString

    If C_Delete.T_RELTABLE(pID) Then
      gvReltable.GetFocusedDataRow().Delete()
      ' Lets the grid process the removal before its new focused row is read.
      Application.DoEvents()
      r = gvReltable.GetDataRow(gvReltable.FocusedRowHandle)
      If gvReltable.FocusedRowHandle < 0 Then
        pID = 0
      Else
        pID = r("ID").ToString
      End If
      r = Nothing
      Call RefreshGrid(pID)
      Call EnableButtons(True)
    End If

  End Sub

  ''' <summary>
  ''' Takes the first selected row, stores its ID in selectedValueID with istAusWahl set for the
  ''' caller, and closes the form.
  ''' </summary>
  Private Sub bbiAuswahl_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahl.ItemClick

    If gvReltable.SelectedRowsCount <> 0 Then
      If gvReltable.GetSelectedRows(0) >= 0 Then
        istAusWahl = True
        selectedValueID = gvReltable.GetDataRow(gvReltable.GetSelectedRows(0))("ID")
        Close()
      End If
    End If

    ' Without a valid selection the form stays open and message FE-GL-01 is shown.
    If Not istAusWahl Then
      Call C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
    End If

  End Sub

  Private Sub bbiClose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
    Close()
  End Sub

  ''' <summary>
  ''' Drops the NEW mark and reloads the focused row's values, which also returns to browse mode.
  ''' </summary>
  Private Sub bbiAbbrechen_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

    bbiNeu.Tag = ""
    gvReltable_FocusedRowChanged(Nothing, Nothing)
    ucnID.ValueLock = True 'focus auf erste ctl. feld
    Call EnableButtons(True)

  End Sub

  ''' <summary>
  ''' bbiClose is enabled only in browse mode, so the focused row cannot change while a record is
  ''' being edited.
  ''' </summary>
  Private Sub gvReltable_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvReltable.BeforeLeaveRow
    'kein Zeilen wechseln, wenn in Bearbeitungs or new modus
    e.Allow = bbiClose.Enabled
  End Sub

  ''' <summary>
  ''' An enabled Save button means edit mode. Yes saves, and closing is cancelled if validation kept
  ''' the form in edit mode; No discards the edits; any other answer cancels closing.
  ''' </summary>
  Private Sub F_A_T_RELTABLE_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    Dim ret As MsgBoxResult

    'FRAGEN OB SPEICHERN
    If bbiSpeichern.Enabled Then

      ret = C_MsgboxMeldung.Show("SI-GL-22")

      If ret = MsgBoxResult.Yes Then
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Enabled Then
          'wenn noch editmodus
          e.Cancel = True
          Exit Sub
        End If
      ElseIf ret = MsgBoxResult.No Then
        bbiAbbrechen.PerformClick()
      Else
        e.Cancel = True
        Exit Sub
      End If
    End If
    ' Reached only when the form actually closes, so filters are cleared just before the layout is
    ' stored.
    gvReltable.ClearColumnsFilter()
    gvReltable.FindFilterText = ""
    C_Position.SaveFormDX(Me, gcReltable)   'position SPEICHERN
  End Sub
  '-------------------------------- check UK-------------------
  Private Function UniqueKurz() As Boolean
    Dim strSQL As String
    Dim dt As DataTable
    UniqueKurz = False
    If uctKurz.Value = "" Or gvReltable.FocusedRowHandle < 0 Then Exit Function

    If bbiNeu.Tag = "NEW" Then
      strSQL = ""
    Else
      strSQL = " And T_RELTABLE.ID <> " & gvReltable.GetDataRow(gvReltable.FocusedRowHandle)("ID").ToString
    End If

    dt = C_Data.Table("SELECT COUNT(T_RELTABLE.KURZ) As POCET " &
                      " FROM T_RELTABLE " &
                      " WHERE T_RELTABLE.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "'" &
                      " AND T_RELTABLE.ID_T_RELTABLE_TYP = 0" & uchReltableTyp.ValueID &
                      " AND T_RELTABLE.ID_ACL " & IIf(uchACL.ValueID = "", "IS NULL", "= " & uchACL.ValueID) &
                      " AND T_RELTABLE.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) &
                      strSQL)
    ' The count converts to Boolean: 0 gives False, any positive count gives True.
    UniqueKurz = dt.Rows(0)("POCET")

    dt = Nothing
  End Function

  ''' <summary>
  ''' Checks on every change of KURZ, so duplicates are reported before saving.
  ''' </summary>
  Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged
    If UniqueKurz() Then Call C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Critical, "", "") : uctKurz.Focus()
  End Sub
  '------------------------------- check ID-----------------------
  Private Function UniqueID() As Boolean
    Dim strSQL As String
    Dim dt As DataTable
    UniqueID = False
    If ucnID.Value = "" Or gvReltable.FocusedRowHandle < 0 Then Exit Function

    If bbiNeu.Tag = "NEW" Then
      strSQL = ""
    Else
      strSQL = " AND T_RELTABLE.ID <> " & gvReltable.GetDataRow(gvReltable.FocusedRowHandle)("ID").ToString
    End If

    dt = C_Data.Table("SELECT COUNT(T_RELTABLE.ID) AS POCET " &
                      " FROM T_RELTABLE " &
                      " WHERE T_RELTABLE.ID =" & ucnID.Value &
                      strSQL)
    UniqueID = dt.Rows(0)("POCET")

    dt = Nothing
  End Function

  Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
    If UniqueID() Then Call C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "") : ucnID.Focus()
  End Sub

  ''' <summary>
  ''' One handler serves all export buttons; the clicked item is passed on to tell the formats
  ''' apart.
  ''' </summary>
  Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
    c_grid.Export(gcReltable, gvReltable, e.Item)
  End Sub

  Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
    C_PrintXtra.DruckPreview(gcReltable, Text, 1)
  End Sub

  ''' <summary>
  ''' The group's caption button opens the export popup at the cursor.
  ''' </summary>
  Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
    pmExport.ShowPopup(Control.MousePosition)
  End Sub

  ''' <summary>
  ''' A double-click on a data row selects it in help mode or starts editing otherwise, but only
  ''' while the target button is enabled and visible.
  ''' </summary>
  Private Sub gvReltable_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvReltable.DoubleClick
    Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
    Dim point As Point = gridView.GridControl.PointToClient(Control.MousePosition)
    Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = gridView.CalcHitInfo(point)
    If info.InRow Then
      If bolHelp Then
        If bbiAuswahl.Enabled And bbiAuswahl.Visibility = BarItemVisibility.Always Then bbiAuswahl.PerformClick()
      Else
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then bbiBearbeiten.PerformClick()
      End If
    End If
  End Sub

  ''' <summary>
  ''' After the row count changes, the detail controls are refreshed when a data row is focused;
  ''' sender is used late-bound.
  ''' </summary>
  Private Sub gvReltable_RowCountChanged(sender As Object, e As EventArgs) Handles gvReltable.RowCountChanged
    If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
      gvReltable_FocusedRowChanged(gvReltable, Nothing)
    End If
  End Sub
End Class
