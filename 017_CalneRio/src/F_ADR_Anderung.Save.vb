' Handles the save, cancel and delete ribbon actions for the certificate, contribution and fee
' grids of an address-editing tab control, plus the lookups and cascades for nation, state,
' district and postal code, the caption and the field chooser. Certificate and contribution saves
' and deletes change only the DataTable bound to each grid, while a fee save writes through
' ExecuteFormatSQL and then reloads. Cancel calls each grid's focused-row handler with Nothing
' arguments. Changing the nation clears the state, which clears the district, and a postal code
' plus nation then fills place, state and district. Row changes in the three grids follow
' bbiClose.Enabled.
Imports ObraBex
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports MidetorLocCore
Imports DevExpress.Utils.Serializing

Partial Public Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Dispatches on the selected tab page name, so tabs not listed here save nothing.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Select Case xtcAdr.SelectedTabPage.Name
            Case xtpZert.Name               'zertifikate
                ' A failed required-field check exits before any row is touched.
                If LanviVo.C_Layout.RequiredCheckDX("", gcZerti) = False Then Exit Sub
                Dim dt As DataTable = gcZert.DataSource
                Dim newRow As DataRow
                ' The "NEW" tag on bbiNeu appends a row; otherwise the focused row is overwritten
                ' in place.
                If bbiNeu.Tag = "NEW" Then
                    newRow = dt.Rows.Add
                    gvZert.MoveLast()
                Else
                    newRow = gvZert.GetDataRow(gvZert.FocusedRowHandle)
                End If

                ' New rows get FocusedRowHandle + DataRowCount - 1 and edited rows their row
                ' handle, e.g. handle 3 with 4 data rows gives ID 6.
                newRow("ID") = IIf(bbiNeu.Tag = "NEW", gvZert.FocusedRowHandle + gvZert.DataRowCount - 1, gvZert.FocusedRowHandle)
                ' A fresh GUID is written on every save, including edits, and delete later finds
                ' the row by this value.
                newRow("GUID") = Guid.NewGuid.ToString
                newRow("ID_T_ZERT_ART") = uchZertArt.ValueID
                newRow("T_ZERT_ARTKURZ") = uchZertArt.Value
                newRow("T_ZERT_ARTLANG") = uchZertArt.ValueLong

                ' Empty percentage becomes DBNull; otherwise the decimal comma is swapped for a
                ' dot, e.g. "12,5" becomes "12.5".
                newRow("PROZENT") = IIf(ucnZertProzent.Value = "", DBNull.Value, Replace(ucnZertProzent.Value, ",", "."))
                newRow("NUMMER") = uctZertNr.Value
                newRow("DAT_VON") = ucdZertDatumVon.Value
                ' An empty end date is stored as DBNull, while the start date is always copied.
                newRow("DAT_BIS") = IIf(ucdZertDatumBis.Value = "", DBNull.Value, ucdZertDatumBis.Value)

                EnableButtons(True)
                gvZert.RefreshData()

            Case xtpBeitrage.Name               'beiträge
                If LanviVo.C_Layout.RequiredCheckDX("", gcBeitrages) = False Then Exit Sub
                ' A True result means the entry conflicts with an existing one, so the message is
                ' shown and nothing is saved.
                If UniqueBeitrag() = True Then
                    'Unmöglich zwei Typen für dieselbe Waldart für dieselbe Adresse !
                    Call C_MssgBox.Meldung("FE-AD-16")
                    uchBeitragTyp.Focus()
                    Exit Sub
                End If

                Dim dt As DataTable = gcBeitrag.DataSource
                Dim newRow As DataRow
                If bbiNeu.Tag = "NEW" Then
                    newRow = dt.Rows.Add
                    gvBeitrag.MoveLast()
                Else
                    newRow = gvBeitrag.GetDataRow(gvBeitrag.FocusedRowHandle)
                End If

                ' Same ID rule as for certificates: handle plus row count minus one for new rows,
                ' the handle for edits.
                newRow("ID") = IIf(bbiNeu.Tag = "NEW", gvBeitrag.FocusedRowHandle + gvBeitrag.DataRowCount - 1, gvBeitrag.FocusedRowHandle)
                newRow("GUID") = Guid.NewGuid.ToString
                newRow("FIXBEITRAG") = ucnFixBeitrag.Value
                newRow("FLACHE") = IIf(ucnFlache.Value = "", DBNull.Value, ucnFlache.Value)
                newRow("MIN_BEITRAG") = IIf(ucnBeitragMin.Value = "", DBNull.Value, ucnBeitragMin.Value)
                newRow("WEITERE") = IIf(ucnWeitere.Value = "", DBNull.Value, ucnWeitere.Value)
                ' The checkbox state is stored as 1 or 0.
                newRow("ANGEFANGENE") = IIf(uccAngefangene.ValueChecked = True, 1, 0)
                newRow("FLACHENBEIRTRAG") = IIf(ucnFlachenBeitrag.Value = "", DBNull.Value, ucnFlachenBeitrag.Value)

                newRow("ID_T_BEITRAGTYP") = uchBeitragTyp.ValueID
                newRow("BEITRAG_TYPNUMMER") = uchBeitragTyp.Value
                newRow("BEITRAG_TYPLANG") = uchBeitragTyp.ValueLong
                ' The sum is reset to 0 on every save, new or edited.
                newRow("SUM_BEITRAG") = 0

                EnableButtons(True)
                gvBeitrag.RefreshData()

            Case xtpGebuhren.Name               'gebuhren
                If LanviVo.C_Layout.RequiredCheckDX("", gcGebuhr) = False Then Exit Sub
                ' Fees are always saved against the focused row's ID; there is no "NEW" branch, so
                ' only existing rows are updated.
                Dim ID As Integer = CInt(gvGebuhren.GetDataRow(gvGebuhren.FocusedRowHandle).Item("ID").ToString)
                ' Each pair maps a column name to the editor that supplies its value.
                Dim arrControl(,) As Object = {{"NAME", uctGebuhrBezeich}, {"KENNZEICHEN", uctGebuhrKennzeich}, {"WERT", ucnGebuhrWert}}
                ' Writes the mapped editor values to ADR_GEBUHREN_FBG for the row with this ID,
                ' then the grid is reloaded for the same ID.
                Call LanviVo.C_Layout.ExecuteFormatSQL("ADR_GEBUHREN_FBG", "ID", ID, arrControl)

                EnableButtons(True)
                Call RefreshGebuhren(ID)
        End Select
    End Sub
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Select Case xtcAdr.SelectedTabPage.Name
            ' The address, category and forest tabs have nothing to restore and only reach
            ' EnableButtons below.
            Case xtpAdresse1.Name, xtpAdresse2.Name, xtpKategorie.Name, xtpWaldb.Name

            Case xtpZert.Name               'zertifikate
                ' The handler gets Nothing for sender and arguments, so it must not depend on
                ' them.
                gvZert_FocusedRowChanged(Nothing, Nothing)

            Case xtpBeitrage.Name               'beiträge
                gvBeitrag_FocusedRowChanged(Nothing, Nothing)

            Case xtpGebuhren.Name               'gebuhren
                gvGebuhren_FocusedRowChanged(Nothing, Nothing)

        End Select
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Deletes the focused certificate or contribution from the bound DataTable only, after a
    ''' Yes/No confirmation.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim strGuid As String
        Select Case xtcAdr.SelectedTabPage.Name
            Case xtpZert.Name
                If C_MssgBox.Meldung("SI-AD-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.No Then Exit Sub
                strGuid = gvZert.GetDataRow(gvZert.FocusedRowHandle)("GUID").ToString
                Dim dt As DataTable = gcZert.DataSource
                ' Linear search by GUID; Exit For is needed because RemoveAt shifts later rows
                ' while the loop bound was fixed at its start.
                For index As Integer = 0 To dt.Rows.Count - 1
                    If dt.Rows(index)("GUID").ToString = strGuid Then
                        dt.Rows.RemoveAt(index)
                        Exit For
                    End If
                Next
                gvZert.RefreshData()
                EnableButtons(True)

            Case xtpBeitrage.Name
                If C_MssgBox.Meldung("SI-AD-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.No Then Exit Sub
                strGuid = gvBeitrag.GetDataRow(gvBeitrag.FocusedRowHandle)("GUID").ToString
                Dim dt As DataTable = gcBeitrag.DataSource
                For index As Integer = 0 To dt.Rows.Count - 1
                    If dt.Rows(index)("GUID") = strGuid Then
                        dt.Rows.RemoveAt(index)
                        Exit For
                    End If
                Next
                gvBeitrag.RefreshData()
                EnableButtons(True)

        End Select
    End Sub

    ''' <summary>
    ''' Collects all subfolders depth-first into al, adding each folder after its own descendants.
    ''' </summary>
    Private Sub GetSubFolder(ByVal folder As Microsoft.Office.Interop.Outlook.MAPIFolder, ByRef al As ArrayList)
        ' Outlook folder collections are indexed from 1, hence the range 1 to Count.
        For i As Integer = 1 To folder.Folders.Count
            If folder.Folders(i).Folders.Count <> 0 Then
                GetSubFolder(folder.Folders(i), al)
            End If
            al.Add(folder.Folders(i)) 'subfolder added to list
        Next
    End Sub
    Private Sub gv_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvZert.BeforeLeaveRow, gvBeitrag.BeforeLeaveRow, gvGebuhren.BeforeLeaveRow
        ' Leaving a row is allowed only while bbiClose is enabled, which keeps focus on a row
        ' being edited.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub uchBundesland_ValueDataSource() Handles uchBundesland.ValueDataSource
        ' The nation ID passes through Val and CLng so only a number is appended; the leading 0
        ' keeps the literal numeric, e.g. "7" gives "07" and empty gives "00".
        Dim strSQL As String = "SELECT T_BUNDESLAND.ID,T_BUNDESLAND.KURZ,T_BUNDESLAND.LANG FROM T_BUNDESLAND WHERE T_BUNDESLAND.UNZULASSIG=0 AND ID_T_NATIONEN = 0" & CLng(Val(uchNationen.ValueID)) & " ORDER BY T_BUNDESLAND.LDNR "
        Call C_Comm.uchSQL(uchBundesland, strSQL)

    End Sub
    Private Sub uchLandkreis_ValueDataSource() Handles uchLandkreis.ValueDataSource
        ' Same numeric ID handling as for states, filtering districts by the selected state.
        Dim strSQL As String = "SELECT T_LANDKREIS.ID,T_LANDKREIS.NUMMER,T_LANDKREIS.LANG FROM T_LANDKREIS WHERE T_LANDKREIS.UNZULASSIG=0 AND ID_T_BUNDESLAND = 0" & CLng(Val(uchBundesland.ValueID)) & " ORDER BY T_LANDKREIS.LDNR "
        Call C_Comm.uchSQL(uchLandkreis, strSQL)

    End Sub
    ''' <summary>
    ''' Sets the form caption from the category's long name, with quotes doubled in the category; no
    ''' match falls back to ColString("295").
    ''' </summary>
    Private Sub RefreshCaption()
        Dim dt As DataTable = C_Data.Table("SELECT T_KAT_ADRESS.LANG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.UNZULASSIG = 0 " & _
            " AND T_KAT_ADRESS.TYP= '" & Replace(Adr_Categorie, "'", "''") & "'")
        If dt.Rows.Count = 0 Then
            Text = ColString("295")
        Else
            Text = dt.Rows(0)(0).ToString
        End If
    End Sub

    Private Sub uctPLZ_ValueChanged() Handles uctPLZ.ValueChanged
        ' Runs the lookup only when both postal code and nation are filled.
        If uctPLZ.Value <> "" And uchNationen.ValueID <> "" Then Call GetOrtBundeslandLandkreis()
    End Sub
    ''' <summary>
    ''' Clearing the state cascades into clearing the district through the direct call below.
    ''' </summary>
    Private Sub uchNationen_ValueChanged() Handles uchNationen.ValueChanged
        uchBundesland.ValueID = ""
        uchBundesland.Value = ""
        uchBundesland.ValueLong = ""
        Call uchBundesland_ValueChanged()

        If uctPLZ.Value <> "" And uchNationen.ValueID <> "" Then Call GetOrtBundeslandLandkreis()
    End Sub
    Private Sub uchBundesland_ValueChanged() Handles uchBundesland.ValueChanged
        uchLandkreis.ValueID = ""
        uchLandkreis.Value = ""
        uchLandkreis.ValueLong = ""
    End Sub
    ''' <summary>
    ''' Fills place, state and district from the postal-code table for the current nation and postal
    ''' code.
    ''' </summary>
    Private Sub GetOrtBundeslandLandkreis()
        ' TOP 1 with ORDER BY ORT picks the alphabetically first place when a postal code has
        ' several.
        Dim dt As DataTable = C_Data.Table(" SELECT TOP 1 TSP_PLZ_ORT.ORT, TSP_PLZ_ORT.ID_T_BUNDESLAND, T_BUNDESLAND.KURZ AS BUNDES_KURZ, T_BUNDESLAND.LANG AS BUNDES_LANG,  " & _
        " TSP_PLZ_ORT.ID_T_LANDKREIS, T_LANDKREIS.NUMMER AS LAND_NUM, T_LANDKREIS.LANG AS LAND_LANG " & _
        " FROM TSP_PLZ_ORT " & _
        " LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = TSP_PLZ_ORT.ID_T_BUNDESLAND" & _
        " LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = TSP_PLZ_ORT.ID_T_LANDKREIS" & _
        " WHERE TSP_PLZ_ORT.ID_T_NATIONEN =0" & CLng(Val(uchNationen.ValueID)) & " AND TSP_PLZ_ORT.PLZ='" & Replace(uctPLZ.Value, "'", "''") & "' ORDER BY TSP_PLZ_ORT.ORT")
        ' No match leaves the current place, state and district unchanged.
        If dt.Rows.Count = 1 Then
            uctORT.Value = dt.Rows(0)("ORT").ToString
            'Bundesland
            If dt.Rows(0)("ID_T_BUNDESLAND").ToString = "" Then
                ' With no state on the matched row, the state is cleared and the district cleared
                ' with it.
                uchBundesland.ValueID = dt.Rows(0)("ID_T_BUNDESLAND").ToString
                uchBundesland.Value = ""
                uchBundesland.ValueLong = ""
                Call uchBundesland_ValueChanged()
            Else
                ' The district comes from the same row and may be empty when the LEFT JOIN finds
                ' no district.
                uchBundesland.ValueID = dt.Rows(0)("ID_T_BUNDESLAND").ToString
                uchBundesland.Value = dt.Rows(0)("BUNDES_KURZ").ToString
                uchBundesland.ValueLong = dt.Rows(0)("BUNDES_LANG").ToString

                'Landkreis
                uchLandkreis.ValueID = dt.Rows(0)("ID_T_LANDKREIS").ToString
                uchLandkreis.Value = dt.Rows(0)("LAND_NUM").ToString
                uchLandkreis.ValueLong = dt.Rows(0)("LAND_LANG").ToString
            End If
        End If
        dt = Nothing
    End Sub
    Private Sub uchWBadrWbFbg_ValueDataSource() Handles uchWBadrWbFbg.ValueDataSource
        Dim strBasicTable, strValueExpression As String
        ' Fills strBasicTable and strValueExpression from the help key and the current ID_ACL;
        ' both feed the query below.
        Call MidetorNGgen.C_Selection.MainFromWhere("ADR_WBFBG_HELP", strBasicTable, strValueExpression, C_SharedData.ID_ACL)
        ' WHERE is added only when an expression came back; column headers come from ColString2
        ' captions.
        C_Comm.uchSQL(uchWBadrWbFbg, String.Format("SELECT ADR.ID,ADR.NUMMER AS [{0}]," & _
                                                    "ADR.KURZBEZEICHNUNG AS [{1}]," & _
                                                       "ADR.VORNAME AS [{2}]," & _
                                                       "ADR.NAME AS [{3}]," & _
                                                       "ADR.STRASSE AS [{4}]," & _
                                                       "ADR.PLZ AS [{5}]," & _
                                                       "ADR.ORT AS [{6}]" & _
                                                            " FROM " & strBasicTable & _
                                                            IIf(strValueExpression = "", "", " WHERE " & strValueExpression) & _
                                                    " ORDER BY ADR.NUMMER,ADR.KURZBEZEICHNUNG" _
                                                    , ColString2("1000"), ColString2("1003"), ColString2("1006"), ColString2("1007"), ColString2("1008"), ColString2("1009"), ColString2("1010")))
    End Sub
    Private Sub uchWBadrWbFbg_ValuePressCtrl() Handles uchWBadrWbFbg.ValuePressCtrl
        Using frm As New F_Adresse_Suchen
            ' Only a True result from the search form sets ValuePressCtrlOK.
            If frm.Run(uchWBadrWbFbg.ValueID, "ADR_WBFBG_HELP", C_SharedData.ID_ACL) = True Then

                uchWBadrWbFbg.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub

    Private Sub bbiAuswahlFields_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahlFields.ItemClick
        ShowFieldChooser()
    End Sub

    ''' <summary>
    ''' Returns True only when the column selection is confirmed, and only then unlocks fields and
    ''' re-enables buttons.
    ''' </summary>
    Private Function ShowFieldChooser() As Boolean
        ShowFieldChooser = False
        Dim moduleConfig As ModuleConfig = Special_ComboTypFill()
        Dim frm As New F_ColumnSelect
        If frm.Run(Adr_Categorie, arlUnlockFileds, moduleConfig, C_Loc.MeldungText("IN-AD-06"), C_Loc.MeldungText("IN-AD-05")) = True Then
            ShowFieldChooser = True
            LockFields(False)
            EnableButtons(True)
        End If
        frm.Dispose()
    End Function

    ''' <summary>
    ''' Builds the ADR module configuration from arlFields, where element 0 is the control, 1 the
    ''' group and 3 the numeric column ID.
    ''' </summary>
    Private Function Special_ComboTypFill() As ModuleConfig
        Dim modul As New ModuleConfig()
        modul.ModuleTag = "ADR"
        For index As Integer = 0 To arlFields.Count - 1     'alle Felder
            ' The caption source depends on the control type: ValueCaption for ObraBex editors,
            ' the item value's name for checked-list items, the tooltip for color pickers.
            Select Case arlFields(index)(0).GetType().FullName
                Case "ObraBex.ucText", _
                    "ObraBex.ucRTF", _
                    "ObraBex.ucHelp", _
                    "ObraBex.ucDate", _
                    "ObraBex.ucCheckbox", _
                    "ObraBex.ucNumber"
                    modul.AddColumn(New ModuleConfigColumn(CInt(arlFields(index)(3)), arlFields(index)(0).ValueCaption) With {.Group = arlFields(index)(1)})
                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                    modul.AddColumn(New ModuleConfigColumn(CInt(arlFields(index)(3)), CType(arlFields(index)(0), DevExpress.XtraEditors.Controls.CheckedListBoxItem).Value.name) With {.Group = arlFields(index)(1)})
                Case "DevExpress.XtraEditors.ColorPickEdit"
                    modul.AddColumn(New ModuleConfigColumn(CInt(arlFields(index)(3)), CType(arlFields(index)(0), DevExpress.XtraEditors.ColorPickEdit).ToolTip) With {.Group = arlFields(index)(1)})

                Case Else
                    ' An unlisted control type shows "ERROR" and is left out, while the loop
                    ' continues with the next field.
                    MsgBox("ERROR")
            End Select
        Next

        Return modul
    End Function

End Class
