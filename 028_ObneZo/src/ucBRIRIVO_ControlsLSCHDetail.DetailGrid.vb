' Drives the detail grid gvLieferdaten for one delivery note header (ID_Kopf) and the edit
' controls beside it. Focusing a grid row copies that row's columns into the detail, free-field
' and quasator group boxes. EditNewRow clears those boxes, prefills them from the header and sets
' isNewRowEdit, which later switches the owner lookup and the project-number check. MoveRowUp and
' MoveRowDown reorder rows by rewriting ORDNUNG in the database and then refreshing the grid.
' Changes to transport means, wood type, wood grade or unit recompute a quantity limit that is
' kept in uchDetailTransportmittel.Tag.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DorlaVex
''' <summary>
''' Usercontrol für bririvo_schkopf
''' Die enthaltenen Daten sind die Gridlist Detaildaten (die angezeigt - nicht die bearbeitet werden)
'''                            Die SUT-Detaildaten
'''                            Die Quasatore 
''' </summary>
Partial Public Class ucBRIRIVO_ControlsLSCHDetail
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Prepares the controls for a new detail row. Quantity and unit are taken from the header, and
    ''' the next free project number is built from a prefix and a counter. Example: header NUMMER
    ''' "LS100" with a highest ORDNUNG of 3 gives a counter of 4, so "LS100_4" is tried first, then
    ''' "LS100_5" if it is taken. For a template (IsVorlage) the prefix is "~" instead.
    ''' </summary>
    Public Sub EditNewRow()
        ' Must be set before UniquProjectNr runs. While it is True, the uniqueness check does not
        ' exclude the focused row's ID, and the quasator and Gemarkung lookups take the owner from
        ' the header.
        isNewRowEdit = True
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcDetailControls)
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcDetailFreiControls)
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcDetailQuasator)
        Dim strNr As String = ""
        ' The "0" prefix turns an empty ID_Kopf into ID 0, which matches no header. Otherwise it
        ' only adds a leading zero, so "42" becomes "042".
        Dim dt As DataTable = C_Data.Table("SELECT  LIEFERSCHEIN.NUMMER, LIEFERSCHEIN.MENGE, " &
                                           " LIEFERSCHEIN.ID_T_ME, " &
                                           " T_ME.KURZ, T_ME.LANG  " &
                                           "FROM LIEFERSCHEIN " &
                                           " LEFT JOIN T_ME ON T_ME.ID = LIEFERSCHEIN.ID_T_ME " &
                                           "  WHERE LIEFERSCHEIN.ID =0" & ID_Kopf)
        ' With no header row, strNr stays empty, and the project number becomes just the counter.
        If dt.Rows.Count > 0 Then
            strNr = dt.Rows(0)("NUMMER").ToString & "_"
            ucnDetailMenge.Value = dt.Rows(0)("MENGE").ToString
            uchDetailME.ValueID = dt.Rows(0)("ID_T_ME").ToString
            uchDetailME.Value = dt.Rows(0)("KURZ").ToString
            uchDetailME.ValueLong = dt.Rows(0)("LANG").ToString
        End If
        dt = Nothing
        If IsVorlage Then
            strNr = "~"
        End If
        ' ISNULL(MAX(ORDNUNG),0) + 1 yields 1 when the header has no detail rows yet.
        Dim iStart As Integer = CInt(C_Data.Table("SELECT ISNULL(MAX(ORDNUNG),0) + 1  NR FROM LIEFERSCHEIN_DETAIL WHERE ID_LIEFERSCHEIN =0" & ID_Kopf).Rows(0)("NR").ToString)
        ' The order field gets the first candidate number, before the loop below may raise the
        ' counter for the project number.
        ucnDetailOrder.Value = iStart
        ' UniquProjectNr returns False when no grid row is focused. With an empty grid the loop
        ' therefore stops at once, and no collision check is done.
        Do While UniquProjectNr(strNr & iStart)
            iStart += 1
        Loop
        uctDetailProjNr.Value = strNr & iStart
        uchDetailTransportmittel.Focus()
    End Sub
    ''' <summary>
    ''' Positionsreihenfolge ändern - Position abwärts bewegen
    ''' </summary>
    Public Function MoveRowDown() As Boolean
        Dim ret As Boolean = False
        ' Applies only when a row is focused and it is not the last data row, so there is always a
        ' following row to swap with.
        If gvLieferdaten.FocusedRowHandle >= 0 AndAlso
            gvLieferdaten.GetFocusedDataSourceRowIndex <> gvLieferdaten.DataRowCount - 1 Then
            ' New 1-based ORDNUNG for the moved row. This assumes ORDNUNG equals the data source
            ' index + 1 for every row. Example: index 1 (ORDNUNG 2) becomes 3.
            Dim iTemp As String = gvLieferdaten.GetFocusedDataSourceRowIndex + 2
            ' Clearing the moved row first means that at no step do two rows hold the same
            ' ORDNUNG. The next row then takes over the old value, index + 1, and the moved row
            ' gets iTemp last.
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN_DETAIL SET ORDNUNG = NULL WHERE ID = " & gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle)("ID"))
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN_DETAIL SET ORDNUNG = " & gvLieferdaten.GetFocusedDataSourceRowIndex() + 1 & " WHERE ID = " & gvLieferdaten.GetDataRow(gvLieferdaten.GetRowHandle(gvLieferdaten.GetFocusedDataSourceRowIndex() + 1))("ID"))
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN_DETAIL SET ORDNUNG = " & iTemp & " WHERE ID = " & gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle)("ID"))
            ' The ID is read from the still-focused row before the refresh and passed on with a
            ' "0" prefix.
            RefreshGrid("0" & gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle)("ID"))

            ret = True
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Positionsreihenfolgehen ändern - Position aufwärts bewegen
    ''' </summary>
    Public Function MoveRowUp() As Boolean
        Dim ret As Boolean = False
        ' Needs a preceding row. This also rejects a negative index when nothing is focused.
        If gvLieferdaten.GetFocusedDataSourceRowIndex >= 1 Then
            ' The moved row's new 1-based position equals its current index. Example: index 2
            ' (ORDNUNG 3) leaves the previous row with 3 and gives this row 2.
            Dim iTemp As String = gvLieferdaten.GetFocusedDataSourceRowIndex
            ' The same three-step swap as MoveRowDown. Here the row at index - 1 takes over this
            ' row's old ORDNUNG, index + 1.
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN_DETAIL SET ORDNUNG = NULL WHERE ID = " & gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle)("ID"))
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN_DETAIL SET ORDNUNG = " & gvLieferdaten.GetFocusedDataSourceRowIndex() + 1 & " WHERE ID = " & gvLieferdaten.GetDataRow(gvLieferdaten.GetRowHandle(gvLieferdaten.GetFocusedDataSourceRowIndex() - 1))("ID"))
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN_DETAIL SET ORDNUNG = " & iTemp & " WHERE ID = " & gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle)("ID"))
            RefreshGrid("0" & gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle)("ID"))
            ret = True
        End If
        Return ret
    End Function
    Public Sub GridRowHandleChanged()
        ' The focus handler never reads its event args, so passing Nothing reloads the controls
        ' from the focused row.
        gvLieferdaten_FocusedRowChanged(gvLieferdaten, Nothing)
    End Sub
    ''' <summary>
    ''' Abgleich zurücknehmen (BRIRIVO -> HAB)
    ''' </summary>
    Public Sub AbgliechZuruck()
        ' Without a focused row only message FE-GL-01 is shown, and nothing is undone.
        If gvLieferdaten.FocusedRowHandle < 0 Then
            LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.ucOK_Tmi)
        Else
            ' The grid is refreshed only when the undo call reports success. The row ID is passed
            ' as a string with a "0" prefix.
            If C_BririvoLieferschein.AbgliechZuruck("0" & gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle)("ID").ToString, True) Then
                RefreshGrid()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Gibt zurück ob eine ProjektNr. bereits vergeben ist
    ''' auf Wert in Tabelle LIEFERSCHEIN_DETAIL
    ''' </summary>
    Private Function UniquProjectNr(ByVal strValue As String) As Boolean
        ' Returns True when the value is already used as PROJEKT_NUMMER by another detail row of
        ' the same header. Empty input or no focused row gives False without a query.
        Dim ret As Boolean = False
        If strValue <> "" AndAlso
           gvLieferdaten.FocusedRowHandle >= 0 Then
            ' Single quotes are doubled so that the value stays inside the SQL literal.
            ret = C_Data.Table("SELECT COUNT(LIEFERSCHEIN_DETAIL.ID) AS CNT " &
                " FROM LIEFERSCHEIN_DETAIL " &
                " WHERE LIEFERSCHEIN_DETAIL.PROJEKT_NUMMER ='" & Replace(strValue, "'", "''") & "' AND " &
                       "LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN =0" & ID_Kopf &
                    If(isNewRowEdit = False, " AND LIEFERSCHEIN_DETAIL.ID <> " & gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle)("ID").ToString, "")
                                                  ).Rows(0)("CNT") > 0
        End If
        Return ret
    End Function

#Region "Help - Control"
    ''' <summary>
    ''' Each of the five reltable lookups loads its list for its own slot number (1 to 5), scoped by
    ''' IdAclorg.
    ''' </summary>
    Private Sub uchRelTable1Hab_ValueDataSource() Handles uchRelTable1.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable1, c_hab.GetReltableDatasource(IdAclorg, 1))
    End Sub
    Private Sub uchRelTable2Hab_ValueDataSource() Handles uchRelTable2.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable2, c_hab.GetReltableDatasource(IdAclorg, 2))
    End Sub
    Private Sub uchRelTable3Hab_ValueDataSource() Handles uchRelTable3.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable3, c_hab.GetReltableDatasource(IdAclorg, 3))
    End Sub
    Private Sub uchRelTable4Hab_ValueDataSource() Handles uchRelTable4.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable4, c_hab.GetReltableDatasource(IdAclorg, 4))
    End Sub
    Private Sub uchRelTable5Hab_ValueDataSource() Handles uchRelTable5.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable5, c_hab.GetReltableDatasource(IdAclorg, 5))
    End Sub
    ''' <summary>
    ''' Builds the quasator list for the forest owner: the header's owner for a new row, otherwise
    ''' the owner from the marketing data grid.
    ''' </summary>
    Private Sub uchQuasator_ValueDataSource() Handles uchQuasator.ValueDataSource
        Dim iWaldBesitzer As Integer = 0
        If isNewRowEdit Then
            iWaldBesitzer = C_BririvoLieferschein.getWaldbesitzerFromKopf(ID_Kopf)
        Else
            ' The owner is the first row in gvVermData flagged IST_WALDBESITZER. With no flagged
            ' row or a null ADR_ID it stays 0. The same lookup is repeated in
            ' uchQuasator_ValuePressCtrl and uchGemarkung_ValueDataSource and must be kept in step.
            For iRow As Integer = 0 To gvVermData.DataRowCount - 1
                Dim iRowHandle As Integer = gvVermData.GetRowHandle(iRow)
                If CBool(gvVermData.GetRowCellValue(iRowHandle, "IST_WALDBESITZER")) Then
                    ' IIf returns the string "0" or the cell value. Both are converted to Integer
                    ' on assignment.
                    iWaldBesitzer = IIf(IsDBNull(gvVermData.GetRowCellValue(iRowHandle, "ADR_ID")), "0", gvVermData.GetRowCellValue(iRowHandle, "ADR_ID"))
                    Exit For
                End If
            Next
        End If
        LanviVo.C_Comm.uchSQL(uchQuasator, c_hab.GetQuasatorDatasource(iWaldBesitzer, IdAclorg))
    End Sub
    ''' <summary>
    ''' Uses the same owner lookup as the data-source handler, then opens the quasator help dialog
    ''' with the current selection.
    ''' </summary>
    Private Sub uchQuasator_ValuePressCtrl() Handles uchQuasator.ValuePressCtrl
        Dim iWaldBesitzer As Integer = 0
        If isNewRowEdit Then
            iWaldBesitzer = C_BririvoLieferschein.getWaldbesitzerFromKopf(ID_Kopf)
        Else
            For iRow As Integer = 0 To gvVermData.DataRowCount - 1
                Dim iRowHandle As Integer = gvVermData.GetRowHandle(iRow)
                If CBool(gvVermData.GetRowCellValue(iRowHandle, "IST_WALDBESITZER")) Then
                    iWaldBesitzer = IIf(IsDBNull(gvVermData.GetRowCellValue(iRowHandle, "ADR_ID")), "0", gvVermData.GetRowCellValue(iRowHandle, "ADR_ID"))
                    Exit For
                End If
            Next
        End If
        Dim oWo As New CalneRio.F_A_T_QUASATOR

        ' Only a positive dialog result sets ValuePressCtrlOK. The dialog is disposed either way.
        If oWo.RunHelp(uchQuasator.ValueID, iWaldBesitzer, "0" & IdAclorg) Then
            uchQuasator.ValuePressCtrlOK = "ID"
        End If
        oWo.Dispose()
    End Sub
    ''' <summary>
    ''' Uses the same owner resolution as the quasator lookup. Here only the owner, without
    ''' IdAclorg, selects the Gemarkung list.
    ''' </summary>
    Private Sub uchGemarkung_ValueDataSource() Handles uchGemarkung.ValueDataSource
        Dim iWaldBesitzer As Integer = 0
        If isNewRowEdit Then
            iWaldBesitzer = C_BririvoLieferschein.getWaldbesitzerFromKopf(ID_Kopf)
        Else
            For iRow As Integer = 0 To gvVermData.DataRowCount - 1
                Dim iRowHandle As Integer = gvVermData.GetRowHandle(iRow)
                If CBool(gvVermData.GetRowCellValue(iRowHandle, "IST_WALDBESITZER")) Then
                    iWaldBesitzer = IIf(IsDBNull(gvVermData.GetRowCellValue(iRowHandle, "ADR_ID")), "0", gvVermData.GetRowCellValue(iRowHandle, "ADR_ID"))
                    Exit For
                End If
            Next

        End If
        LanviVo.C_Comm.uchSQL(uchGemarkung, c_hab.GetGemerkungDatasource(iWaldBesitzer))
    End Sub
    Private Sub uchDetailAuftrag_ValueDataSource() Handles uchDetailAuftrag.ValueDataSource
        ' Offers only orders with no closing date (DATUM_ABSCHLIESEN IS NULL), filtered by the ACL
        ' clause for IdAclorg and sorted by number. NAME is aliased as LANG to serve as the long
        ' text.
        Dim strSQL As String = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG " &
                                "FROM AUFTRAG_KOPF WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " & WfpNGgen.C_Selection.ACL("AUFTRAG_KOPF", "0" & IdAclorg) & " ORDER BY AUFTRAG_KOPF.NUMMER"
        LanviVo.C_Comm.uchSQL(uchDetailAuftrag, strSQL)
    End Sub
    ''' <summary>
    ''' Recomputes the maximum quantity. An empty Tag afterwards means no limit is known, which the
    ''' quantity check treats as "do not warn".
    ''' </summary>
    Private Sub CalcMaxMenge()
        uchDetailTransportmittel.Tag = ""
        ' Always 0 here, so the database function is called with 0 for this argument.
        Dim iHabID As Integer = 0
        ' Wood type and transport means are both required. Unit and wood grade may be empty, and
        ' their "0" prefix turns empty into 0.
        If uchDetailHolzart.ValueID <> "" AndAlso
           uchDetailTransportmittel.ValueID <> "" Then
            Dim dt As DataTable = C_Data.Table("SELECT dbo.cust_f_wfp_TSP_TRANSPORTMITTEL_HOLZART_MENGE(0" & uchDetailHolzart.ValueID & ",0" & uchDetailTransportmittel.ValueID & ",0" & iHabID & ",0" & uchDetailME.ValueID & ",0" & uchDetailHolzsorte.ValueID & ") MENGE")
            If dt.Rows.Count > 0 Then
                uchDetailTransportmittel.Tag = dt.Rows(0)("MENGE").ToString
                ' Example: a limit of 25 with an empty quantity fills in "25". A quantity the user
                ' has already entered is kept.
                If ucnDetailMenge.Value = "" Then
                    ucnDetailMenge.Value = dt.Rows(0)("MENGE").ToString
                End If
            End If
            dt = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Example: a limit of 25 and an entered quantity of 30 show message IN-LG-10 with "25" as its
    ''' parameter. The value is still accepted.
    ''' </summary>
    Private Sub ucndETAILMenge_ValueChanged() Handles ucnDetailMenge.ValueChanged
        CalcMaxMenge()
        If uchDetailTransportmittel.Tag <> "" Then
            If CDec(uchDetailTransportmittel.Tag) < CDec(ucnDetailMenge.Value) Then
                LanviVo.C_MssgBox.Meldung("IN-LG-10{" & uchDetailTransportmittel.Tag & "}", LanviVo.ucMssgBoxTyp.ucExclamation_OK)
            End If

        End If
    End Sub
    Private Sub uchHolzart_ValueDataSource() Handles uchDetailHolzart.ValueDataSource
        ' The inner condition on ID_T_HOLZSORTE keeps only wood types linked through TSP_HS_HA to
        ' the selected grade, and an empty grade becomes 0. Types flagged UNZULASSIG are left out,
        ' and the list is sorted by LDNR.
        Dim strSQL As String = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG  " &
                               " FROM T_HOLZART " &
                              " LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID" &
                              " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & uchDetailHolzsorte.ValueID & " ORDER BY T_HOLZART.LDNR "
        LanviVo.C_Comm.uchSQL(uchDetailHolzart, strSQL)
    End Sub

#End Region
#Region "Grid BRIRIVO_Detaildaten"
    Private Sub gvLieferdaten_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvLieferdaten.FocusedRowChanged
        Dim drDetail As DataRow = gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle)
        ' No focused data row: all three boxes are cleared, and the marketing data is reloaded
        ' with no detail ID.
        If gvLieferdaten.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcDetailControls)
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcDetailFreiControls)
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcDetailQuasator)
            RefreshVermarktung()
        Else
            ucnDetailOrder.Value = drDetail("ORDNUNG").ToString

            uchDetailTransportmittel.ValueID = drDetail("ID_T_TRANSPORTMITTEL").ToString
            uchDetailTransportmittel.Value = drDetail("T_TRANSPORTMITTEL_KURZ").ToString
            uchDetailTransportmittel.ValueLong = drDetail("T_TRANSPORTMITTEL_LANG").ToString
            ' Loads the stored quantity limit into the same Tag that CalcMaxMenge writes and the
            ' quantity check reads.
            uchDetailTransportmittel.Tag = drDetail("TRANS_MENGE").ToString

            uctDetailTransportmittelNr.Value = drDetail("TRANSPORTMITTEL_NR").ToString
            uctDetailProjNr.Value = drDetail("PROJEKT_NUMMER").ToString

            uchDetailAuftrag.ValueID = drDetail("ID_AUFTRAG_KOPF").ToString
            uchDetailAuftrag.Value = drDetail("AUFTRAG_NUMMER").ToString
            uchDetailAuftrag.ValueLong = drDetail("AUFTRAG_NAME").ToString
            ' The order-dependent logic runs here, right after the order fields are set. It runs
            ' again at the end, once all fields are loaded.
            uchDetailAuftrag_ValueChanged()

            uchDetailHolzart.ValueID = drDetail("ID_T_HOLZART").ToString
            uchDetailHolzart.Value = drDetail("T_HOLZART_KURZ").ToString
            uchDetailHolzart.ValueLong = drDetail("T_HOLZART_LANG").ToString

            uchDetailHolzsorte.ValueID = drDetail("ID_T_HOLZSORTE").ToString
            uchDetailHolzsorte.Value = drDetail("T_HOLZSORTE_KURZ").ToString
            uchDetailHolzsorte.ValueLong = drDetail("T_HOLZSORTE_LANG").ToString

            uchDetailGkl.ValueID = drDetail("ID_T_GKL").ToString
            uchDetailGkl.Value = drDetail("T_GKL_KURZ").ToString
            uchDetailGkl.ValueLong = drDetail("T_GKL_LANG").ToString

            ucnDetailMenge.Value = drDetail("MENGE").ToString
            uchDetailME.ValueID = drDetail("ID_T_ME").ToString
            uchDetailME.Value = drDetail("T_ME_KURZ").ToString
            uchDetailME.ValueLong = drDetail("T_ME_LANG").ToString

            ucnDetailLager.Value = drDetail("LAGER").ToString
            uctDetailLagerNr.Value = drDetail("LAGER_NR").ToString
            ucnDetailStuck.Value = drDetail("STUCK").ToString
            ucrDetailBemerkung.Value = drDetail("BEMERKUNG").ToString
            ucnNL_PolterID.Value = drDetail("NL_POLTER_ID").ToString
            uctNL_Los.Value = drDetail("NL_LOS").ToString
            uctNL_PolterNr.Value = drDetail("NL_POLTER_NR").ToString

            uchNA.ValueID = drDetail("ID_T_NA").ToString
            uchNA.Value = drDetail("T_NA_KURZ").ToString
            uchNA.ValueLong = drDetail("T_NA_LANG").ToString

            uchKalamitat.ValueID = drDetail("ID_T_KALAMITAET").ToString
            uchKalamitat.Value = drDetail("T_KALAMITAET_KURZ").ToString
            uchKalamitat.ValueLong = drDetail("T_KALAMITAET_LANG").ToString

            uchQuasator.ValueID = drDetail("ID_T_QUASATOR").ToString
            uchQuasator.Value = drDetail("WO_KURZ").ToString
            uchQuasator.ValueLong = drDetail("WO_LANG").ToString

            uchGemarkung.ValueID = drDetail("ID_T_GEMARKUNG").ToString
            uchGemarkung.Value = drDetail("GEMARKUNG_KURZ").ToString
            uchGemarkung.ValueLong = drDetail("GEMARKUNG_LANG").ToString

            uchRelTable1.ValueID = drDetail("ID_T_RELTABLE1").ToString
            uchRelTable1.Value = drDetail("T_RELTABLE1_KURZ").ToString
            uchRelTable1.ValueLong = drDetail("T_RELTABLE1_LANG").ToString

            uchRelTable2.ValueID = drDetail("ID_T_RELTABLE2").ToString
            uchRelTable2.Value = drDetail("T_RELTABLE2_KURZ").ToString
            uchRelTable2.ValueLong = drDetail("T_RELTABLE2_LANG").ToString

            uchRelTable3.ValueID = drDetail("ID_T_RELTABLE3").ToString
            uchRelTable3.Value = drDetail("T_RELTABLE3_KURZ").ToString
            uchRelTable3.ValueLong = drDetail("T_RELTABLE3_LANG").ToString

            uchRelTable4.ValueID = drDetail("ID_T_RELTABLE4").ToString
            uchRelTable4.Value = drDetail("T_RELTABLE4_KURZ").ToString
            uchRelTable4.ValueLong = drDetail("T_RELTABLE4_LANG").ToString

            uchRelTable5.ValueID = drDetail("ID_T_RELTABLE5").ToString
            uchRelTable5.Value = drDetail("T_RELTABLE5_KURZ").ToString
            uchRelTable5.ValueLong = drDetail("T_RELTABLE5_LANG").ToString

            ' The dates are assigned without ToString, so a DBNull cell reaches the date control
            ' as DBNull and not as "".
            ucdFreiDatum1.Value = drDetail("FREIDATUM1")
            ucdFreiDatum2.Value = drDetail("FREIDATUM2")
            ucdFreiDatum3.Value = drDetail("FREIDATUM3")
            ucdFreiDatum4.Value = drDetail("FREIDATUM4")
            ucdFreiDatum5.Value = drDetail("FREIDATUM5")
            uctFreiText1.Value = drDetail("FREITEXT1").ToString
            uctFreiText2.Value = drDetail("FREITEXT2").ToString
            uctFreiText3.Value = drDetail("FREITEXT3").ToString
            uctFreiText4.Value = drDetail("FREITEXT4").ToString
            uctFreiText5.Value = drDetail("FREITEXT5").ToString
            ucnFreiNum1.Value = drDetail("FREINUM1").ToString
            ucnFreiNum2.Value = drDetail("FREINUM2").ToString
            ucnFreiNum3.Value = drDetail("FREINUM3").ToString
            ucnFreiNum4.Value = drDetail("FREINUM4").ToString
            ucnFreiNum5.Value = drDetail("FREINUM5").ToString
            ' The marketing data is loaded for this detail row's ID. The "0" prefix makes an empty
            ' ID become 0.
            RefreshVermarktung(CInt("0" & drDetail("ID").ToString))
            uchDetailAuftrag_ValueChanged()
        End If
        drDetail = Nothing
        ' Runs for both branches, so the button state follows every focus change.
        EnableButtons(True)

    End Sub

    Private Sub gvLieferdaten_RowCountChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvLieferdaten.RowCountChanged
        ' The controls are reloaded only when the focused handle still maps to a data row after
        ' the row count has changed.
        If Not IsNothing(gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle)) Then
            gvLieferdaten_FocusedRowChanged(gvLieferdaten, Nothing)
        End If
    End Sub
    Private Sub gvLieferdaten_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvLieferdaten.BeforeLeaveRow
        ' While bolEditMode is set, focus cannot leave the row. Leaving would run the focus
        ' handler and overwrite the edited controls with another row's values.
        e.Allow = Not bolEditMode
    End Sub

    Private Sub gvLieferdaten_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvLieferdaten.DoubleClick

    End Sub

#End Region
    ''' <summary>
    ''' Transport means, wood type and unit all feed the limit function, so any change to them
    ''' recomputes the limit.
    ''' </summary>
    Private Sub uchDetailTransportmittel_ValueChanged() Handles uchDetailTransportmittel.ValueChanged
        CalcMaxMenge()
    End Sub

    Private Sub uchDetailHolzart_ValueChanged() Handles uchDetailHolzart.ValueChanged
        CalcMaxMenge()
    End Sub

    Private Sub uchDetailME_ValueChanged() Handles uchDetailME.ValueChanged
        CalcMaxMenge()
    End Sub

    ''' <summary>
    ''' Wood grade is an argument of the limit function and the filter of the wood type list, so the
    ''' grade-class control is rechecked before the limit is recomputed.
    ''' </summary>
    Private Sub uchDetailHolzsorte_ValueChanged() Handles uchDetailHolzsorte.ValueChanged
        uchDetailGkl.ValueCheck()
        CalcMaxMenge()
    End Sub


End Class
