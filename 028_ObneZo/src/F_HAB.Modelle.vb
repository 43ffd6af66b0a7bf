' Manages the column layout "models" of the form's data grids and several ribbon commands that
' work on the current header record. A saved layout is turned into a stream and handed to
' F_ModelsDX. The chosen model's number is then kept in the Name of a bar sub item, and the
' Model_Changed handlers read it back to reapply the layout and reload data. The flag bolFromRun
' suppresses that reapplication. Further handlers derive the diameter and strength class from the
' quantity fields, open the heights dialog, copy a focused row into the entry fields for a
' follow-up piece, and run the export for the selected lot or pile.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Linq
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports System.IO
Imports ObneZo.WfpNGcHAB
Imports ObneZo.WfpGEO.C_GeoInfoPoly
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports ObneZo.WfpNGcLOS
Imports System.CodeDom
Imports System.Diagnostics.Eventing
Imports DevExpress.XtraEditors.Repository
Imports LanviVo
Imports LanviVo.ucMssgBoxTyp
Imports DorlaVex
Imports CalneRio
Imports DevExpress.XtraPivotGrid
Imports DevExpress.DataProcessing.InMemoryDataProcessor
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.LookAndFeel.Helpers
Imports ObraBex.C_ComTech
Imports CalneRio.C_ControlLink
Imports ObneZo.WfpNGcOBRINO.C_OBRINO

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub loaddxNull(ByRef gc As Global.DevExpress.XtraGrid.GridControl)

        ' Every kind of view state is reset before the columns are processed, so no grouping,
        ' filter, sort or summary from an earlier layout survives into the next one.
        Dim gv As GridView = gc.MainView
        gv.ClearGrouping()
        gv.ClearColumnsFilter()
        gv.ClearSorting()
        gv.ClearSelection()
        gv.ClearColumnErrors()
        gv.ClearDocument()
        gv.GroupSummary.Clear()

        ' Each column loses its summaries and gets a best fit. Its visibility is then decided by
        ' the caption check that belongs to the grid, matched by control name. For any grid other
        ' than the two named ones, visibility is left as it was.
        For i As Integer = 0 To gv.Columns.Count - 1
            gv.Columns(i).Summary.Clear()

            gv.Columns(i).BestFit()
            Select Case gc.Name
                Case gcLosdaten.Name
                    ' A column that fails the check is hidden, locked in place and removed from
                    ' the customization form, so the user cannot bring it back by hand.
                    If Not cl_ColumnCaptionHab.ColumnCaptionLos(gv.Columns(i)) Then
                        gv.Columns(i).Visible = False
                        gv.Columns(i).OptionsColumn.AllowMove = False
                        gv.Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    Else
                        gv.Columns(i).Visible = True
                    End If

                Case gcHabdaten.Name
                    If Not cl_ColumnCaptionHab.ColumnCaptionHab(gv.Columns(i)) Then
                        gv.Columns(i).Visible = False
                        gv.Columns(i).OptionsColumn.AllowMove = False
                        gv.Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    Else
                        gv.Columns(i).Visible = True
                    End If
            End Select

        Next
        ' Auto width is switched off after BestFit; otherwise the grid would stretch the columns
        ' and discard the fitted widths.
        gv.OptionsView.ColumnAutoWidth = False
        gv = Nothing

    End Sub

    Private Sub bbiModellepolter_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModellePolter.ItemClick
        ' The current model number is stored in the sub item's Name. A non-numeric or empty Name
        ' counts as model 0.
        Dim intCount As Integer = IIf(IsNumeric(bsiModel_SpaltenPolter.Name), bsiModel_SpaltenPolter.Name, 0)
        Dim intCount_old As Integer = intCount


        ' The pile grid sits inside ucTabPolter, so its layout stream comes from that control
        ' rather than from a GridControl here.
        Dim ModelFileStream As IO.Stream = ucTabPolter.DxModelSave()

        Dim F As New F_ModelsDX
        F.Run("F_HAB_GCPOLTERDATEN", "", intCount, ModelFileStream)
        F.Dispose()

        ' InitModelle_Spalten receives both the number from before the dialog and intCount as it
        ' stands after Run.
        InitModelle_Spalten(bsiModel_SpaltenPolter, intCount_old, intCount)

    End Sub

    Private Sub Model_Changedpolter(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        'abhängig vom load oder from F_MODELSDX aufruf wird sender geändert !!!!!!!!!

        If e Is Nothing Then
            bsiModel_SpaltenPolter.Caption = sender.Item.Caption
            bsiModel_SpaltenPolter.Tag = sender.Item.Tag
            bsiModel_SpaltenPolter.Name = sender.Item.Name
        Else
            bsiModel_SpaltenPolter.Caption = e.Item.Caption
            bsiModel_SpaltenPolter.Tag = e.Item.Tag
            bsiModel_SpaltenPolter.Name = e.Item.Name
        End If
        ' During a load, bolFromRun is True and only the sub item's caption, tag and name are
        ' updated. The layout itself is applied only on a user change. An empty Name is passed on
        ' as "0".
        If bolFromRun = False Then
            ucTabPolter.DxModelChanged("0" & bsiModel_SpaltenPolter.Name)
        End If
    End Sub

    Private Sub bbiModelleHabdaten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelleHabdaten.ItemClick

        ' Same pattern as the pile grid, except that the layout is written directly from
        ' gcHabdaten's main view with the full layout options.
        Dim intCount As Integer = IIf(IsNumeric(bsiModel_SpaltenHabdaten.Name), bsiModel_SpaltenHabdaten.Name, 0)
        Dim intCount_old As Integer = intCount
        Dim ModelFileStream As IO.Stream = New IO.MemoryStream
        gcHabdaten.MainView.SaveLayoutToStream(ModelFileStream, DevExpress.Utils.OptionsLayoutBase.FullLayout)

        Dim F As New F_ModelsDX
        F.Run("F_HAB_GCHABDATEN", "", intCount, ModelFileStream)
        F.Dispose()

        InitModelle_Spalten(bsiModel_SpaltenHabdaten, intCount_old, intCount)
    End Sub

    Private Sub Model_ChangedHabdaten(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        'abhängig vom load oder from F_MODELSDX aufruf wird sender geändert !!!!!!!!!
        If e Is Nothing Then
            bsiModel_SpaltenHabdaten.Caption = sender.Item.Caption
            bsiModel_SpaltenHabdaten.Tag = sender.Item.Tag
            bsiModel_SpaltenHabdaten.Name = sender.Item.Name
        Else
            bsiModel_SpaltenHabdaten.Caption = e.Item.Caption
            bsiModel_SpaltenHabdaten.Tag = e.Item.Tag
            bsiModel_SpaltenHabdaten.Name = e.Item.Name
        End If

        If bolFromRun = False Then

            ' The first selected data row is taken, skipping negative handles such as group rows,
            ' so its ID can be handed to RefreshHab. With nothing selected, or the grid hidden,
            ' the ID stays 0.
            Dim id As Integer = 0
            If gcHabdaten.Visible Then
                For i As Integer = 0 To gvHabdaten.SelectedRowsCount - 1
                    If gvHabdaten.GetSelectedRows(i) >= 0 Then
                        id = gvHabdaten.GetDataRow(gvHabdaten.GetSelectedRows(i))("ID")
                        Exit For
                    End If
                Next
            End If

            ' Columns are cleared before the reload, and loaddx then applies the chosen model by
            ' the number held in the sub item's Name.
            gvHabdaten.Columns.Clear()

            RefreshHab(id)
            loaddx(gcHabdaten, bsiModel_SpaltenHabdaten.Name)
        End If
    End Sub
    Private Sub rpgView_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgView.CaptionButtonClick
        ' The popup is rebuilt on every click from the model items of the active tab. Because the
        ' same BarItem objects are linked, choosing an entry runs the same ItemClick as the ribbon
        ' submenu. Tabs not listed exit without showing a popup.
        pmModelle.ClearLinks()
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpLosdaten.Name
                For i As Integer = 0 To bsiModel_SpaltenLos.ItemLinks.Count - 1
                    pmModelle.ItemLinks.Add(bsiModel_SpaltenLos.ItemLinks(i).Item)
                Next
            Case xtpPolterdaten.Name
                For i As Integer = 0 To bsiModel_SpaltenPolter.ItemLinks.Count - 1
                    pmModelle.ItemLinks.Add(bsiModel_SpaltenPolter.ItemLinks(i).Item)
                Next


            Case xtpHabdaten.Name
                For i As Integer = 0 To bsiModel_SpaltenHabdaten.ItemLinks.Count - 1
                    pmModelle.ItemLinks.Add(bsiModel_SpaltenHabdaten.ItemLinks(i).Item)
                Next

            Case Else
                Exit Sub
        End Select

        pmModelle.ShowPopup(Control.MousePosition)

    End Sub
    Private Sub bciHabArt_ItemClick(sender As Object, e As ItemClickEventArgs)

        ' The check items in lHabArt behave like a radio group. Checking one unchecks every item
        ' with a different Tag. Unchecking an item leaves the others alone, so no type may be
        ' checked at all.
        With CType(e.Item, BarCheckItem)
            If .Checked Then
                For i As Integer = 0 To lHabArt.Count - 1
                    If .Tag <> CType(lHabArt.Item(i), BarItem).Tag Then
                        CType(lHabArt.Item(i), BarCheckItem).Checked = False
                    End If
                Next
            End If
        End With
        ' After the list is reloaded, the focused-row handler is called directly with Nothing
        ' arguments so that the detail fields follow the new data.
        RefreshHab(0)
        gvHabdaten_FocusedRowChanged(Nothing, Nothing)
    End Sub

    Private Sub uchHabart_ValueChanged() Handles uchHabart.ValueChanged

    End Sub

    Private Sub bbiAusfuhren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAusfuhren.ItemClick

        ' In read-only mode a warning is shown and nothing is executed.
        If bolReadOnly = True Then
            C_MssgBox.Meldung("FE-G1-25", CInt(ucMssgBoxTyp.Warnung), "", "")
            Exit Sub
        End If

        Dim ObjectTyp As String = ""
        Dim ObjectID As Integer = 0
        Dim ObjectNummer As String = ""

        ' The object type and ID depend on the active tab. On the header tab, and any other
        ' unlisted tab, the type stays "" and the ID 0. For lots, a focused row with a non-null ID
        ' is required. For piles, FocusedPolterID must be greater than 0.
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpKopfdaten.Name
            Case xtpLosdaten.Name
                ObjectTyp = "LOS"
                If gvLosdaten.FocusedRowHandle >= 0 AndAlso Not IsDBNull(gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID")) Then
                    ObjectID = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID")
                    ObjectNummer = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("LOSNR").ToString
                End If

            Case xtpPolterdaten.Name
                ObjectTyp = "POLTER"
                If ucTabPolter.FocusedPolterID > 0 Then
                    ObjectID = ucTabPolter.FocusedPolterID
                    ObjectNummer = ucTabPolter.PolterNummer
                End If

        End Select

        ' Only a successful run refreshes the headers, lots, piles and details and sets bolChange,
        ' so that the change is known to the rest of the form.
        If c_hab.OnAusfuhren_ItemClick(Me, IdHabKopf, ObjectTyp, ObjectID, ObjectNummer) Then
            RefreshHab(0)
            RefreshHabLosKopf(0)
            RefreshPolter(0)
            RefreshHab(0)
            gvHabdaten_FocusedRowChanged(Nothing, Nothing)
            bolChange = True
        End If

    End Sub
    'Rel-Tabellen - Datasource 
    Private Sub uchRelTable1Hab_ValueDataSource() Handles uchRelTable1Hab.ValueDataSource
        ' Each of the five relation lookups asks for its own data source with its index 1 to 5,
        ' always under the ACL ID of the current header.
        C_Comm.uchSQL(uchRelTable1Hab, c_hab.GetReltableDatasource(ucHabKopf.AclID, 1))
    End Sub
    Private Sub uchRelTable2Hab_ValueDataSource() Handles uchRelTable2Hab.ValueDataSource
        C_Comm.uchSQL(uchRelTable2Hab, c_hab.GetReltableDatasource(ucHabKopf.AclID, 2))
    End Sub
    Private Sub uchRelTable3Hab_ValueDataSource() Handles uchRelTable3Hab.ValueDataSource
        C_Comm.uchSQL(uchRelTable3Hab, c_hab.GetReltableDatasource(ucHabKopf.AclID, 3))
    End Sub
    Private Sub uchRelTable4Hab_ValueDataSource() Handles uchRelTable4Hab.ValueDataSource
        C_Comm.uchSQL(uchRelTable4Hab, c_hab.GetReltableDatasource(ucHabKopf.AclID, 4))
    End Sub
    Private Sub uchRelTable5Hab_ValueDataSource() Handles uchRelTable5Hab.ValueDataSource
        C_Comm.uchSQL(uchRelTable5Hab, c_hab.GetReltableDatasource(ucHabKopf.AclID, 5))
    End Sub
    Private Sub uchStkl_ValueChanged() Handles uchStkl.ValueChanged

    End Sub

    Private Sub CalculateStkl()

        ' OldStklID keeps the value from before the calculation. The editor is rewritten and
        ' validated only if the calculation produced a different strength class, so an unchanged
        ' class leaves the editor and its events untouched.
        Dim StklID As String = uchStkl.ValueID
        Dim OldStklID As String = StklID
        Dim Stkl As String = uchStkl.Value
        WfpTimber.TimberCalculator.CalculateStkl(StklID, Stkl, uchHolzsorte.ValueID, ucnDm.Value, tsRindeProzent.IsOn, ucnRindeWert.Value, uchRindenkennz.ValueID)
        If OldStklID <> StklID Then
            uchStkl.ValueID = StklID
            uchStkl.Value = Stkl
            uchStkl.ValueCheck()
        End If

    End Sub


    Private Sub CalculateDM()

        'Wenn einzelstamn tcalc gesetzt ist, dh wenn die Erfassungsart direkt als Einzelstamm eingestellt ist, dann wird der DM nicht berechnet
        If Erfassungsart_EINZELSTAMM_CALC = False Then
            ' The IDs of units flagged FM = 1 are loaded once on first use and cached in alFM for
            ' later calls.
            If alFM Is Nothing Then
                alFM = New ArrayList
                With C_Data.Table("SELECT ID FROM T_ME where FM = 1")
                    For ii As Integer = 0 To .Rows.Count - 1
                        alFM.Add(.Rows(ii)(0).ToString)
                    Next
                End With
            End If

            ' The diameter is derived only when length and piece count are non-zero, a quantity is
            ' present, and the unit is one of the cached FM units. This also keeps the divisor
            ' below from being zero.
            If ucnLaenge.Value <> "" AndAlso CDec(ucnLaenge.Value) <> 0 AndAlso
                ucnStk.Value <> "" AndAlso CDec(ucnStk.Value) <> 0 AndAlso
                ucnMenge.Value <> "" AndAlso
                uchMe.ValueID <> "" AndAlso
                alFM.Contains(uchMe.ValueID) Then
                Dim PI As Double = 3.1416

                ' The diameter is found by inverting quantity = Stk × Laenge × PI × Dm² / 40000,
                ' with Stk truncated by CInt and the result rounded half away from zero to a whole
                ' number. Example: quantity 1, 1 piece, length 4 gives 1 / 12.5664 × 40000 ≈
                ' 3183.1, whose square root ≈ 56.42, which rounds to 56.
                ucnDm.Value = Math.Round(Math.Sqrt(Convert.ToDouble(CDec(ucnMenge.Value)) / (Convert.ToDouble(CInt(ucnStk.Value) * CDec(ucnLaenge.Value)) * PI) * 40000), 0, MidpointRounding.AwayFromZero)
            Else
                ' If the inputs are incomplete, the diameter is cleared, but only when the field
                ' is locked, so a value typed by the user is kept.
                If ucnDm.ValueLock Then
                    ucnDm.Value = ""
                End If
            End If
        End If
    End Sub

    Private Sub bbiHoehen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHoehen.ItemClick

        ' A wood grade is required, because its ID is passed to the heights dialog as an integer.
        If uchHolzsorte.ValueID = "" Then
            C_MssgBox.Meldung("FE-HE-13", CInt(ucMssgBoxTyp.Warnung), "", "")
            uchHolzsorte.Focus()
            Exit Sub
        End If

        ' Empty tables with the right columns are created (TOP 0) only once. They are then reused
        ' on every later opening, so values entered in the dialog persist for as long as the form
        ' is open.
        If drVarHoehen Is Nothing Then
            drVarHoehen = C_Data.Table("SELECT TOP 0 ID,LANG_V,LANG_A_V,LANG_B_V,HOEHE_B_V,LANG_H,LANG_A_H,LANG_B_H,HOEHE_B_H,VOL_C,REDFAKTOR,SEKT_LANG_V,SEKT_LANG_H FROM HAB_HOEHEN_KOPF").NewRow()
            dtHoehen = C_Data.Table("SELECT TOP 0 HEIGHT,IST_HINTEN FROM HAB_HOEHEN")
            dtHabHoehen = C_Data.Table("SELECT TOP 0 HAB.ID_T_STKL,HAB_HOEHEN_HAB.STK,HAB_HOEHEN_HAB.ANTEIL ,HAB.KUBATUR, HAB.MENGE  FROM HAB_HOEHEN_HAB INNER JOIN HAB ON HAB.ID = HAB_HOEHEN_HAB.ID_HAB")
        End If

        With New F_HAB_Hoehen
            AddHandler .OnCalculateUfakt, AddressOf aap
            ' The dialog opens read-only when saving is disabled, and it calls back into aap
            ' whenever it needs a conversion factor for a length.
            .Run(Me, drVarHoehen, dtHoehen, dtHabHoehen, CInt(uchHolzsorte.ValueID), Not bbiSpeichern.Enabled, ucnLaenge.Value, ucnDm.Value, ucnMenge.Value, ucnUFakt.Value, ucnKubatur.Value)
            .Dispose()
        End With

        ' The quantity table is recalculated only when the record can be saved, which matches the
        ' read-only flag passed to the dialog.
        If bbiSpeichern.Enabled Then
            calcDtMenge()
        End If


    End Sub

    Private Sub uchKlst_ValueChanged() Handles uchKlst.ValueChanged
        ' The follow-up piece branch applies only to a new record with a focused row whose
        ' IST_FSTUCK is set. The ToString check runs first and, through AndAlso, keeps a DBNull
        ' value from reaching the Boolean test.
        If uchKlst.ValueID = IdKlstFstuck AndAlso bbiNeu.Tag = "NEW" AndAlso
            gvHabdaten.FocusedRowHandle >= 0 AndAlso
            gvHabdaten.GetFocusedRowCellValue("IST_FSTUCK").ToString <> "" AndAlso
            gvHabdaten.GetFocusedRowCellValue("IST_FSTUCK") Then

            ' The entry fields are filled from the focused grid row, so the new piece inherits its
            ' origin, lot, pile, wood and cost-accounting assignments.
            With gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)

                uchHabart.ValueID = .Item("ID_T_HABART").ToString
                uchHabart.Value = .Item("T_HABART_KURZ").ToString
                uchHabart.ValueLong = .Item("T_HABART_LANG").ToString

                uchErfassungsart.ValueID = .Item("ID_T_ERFASSUNGSART").ToString
                uchErfassungsart.Value = .Item("T_ERFASUNG_KURZ").ToString
                uchErfassungsart.ValueLong = .Item("T_ERFASUNG_LANG").ToString
                uctErfassungsgruppe.Value = .Item("ERFASSUNGSART_GR").ToString

                uctLosKopf.Tag = .Item("ID_LOS_KOPF").ToString
                uctLosKopf.Value = .Item("HAB_LK_LOSNR").ToString

                uctPolter.Tag = .Item("ID_POLTER").ToString
                uctPolter.Value = .Item("POLTER_NUMMER").ToString

                ucnStammNr.Value = .Item("NUMMER").ToString

                uchHolzart.ValueID = .Item("ID_T_HOLZART").ToString
                uchHolzart.Value = .Item("T_HOLZART_KURZ").ToString
                uchHolzart.ValueLong = .Item("T_HOLZART_LANG").ToString

                uchHolzsorte.ValueID = .Item("ID_T_HOLZSORTE").ToString
                uchHolzsorte.Value = .Item("T_HOLZSORTE_KURZ").ToString
                uchHolzsorte.ValueLong = .Item("T_HOLZSORTE_LANG").ToString

                uchQuasator.ValueID = .Item("ID_T_QUASATOR").ToString
                uchQuasator.Value = .Item("WO_KURZ").ToString
                uchQuasator.ValueLong = .Item("WO_LANG").ToString

                uchGemarkung.ValueID = .Item("ID_T_GEMARKUNG").ToString
                uchGemarkung.Value = .Item("GEMARKUNG_KURZ").ToString
                uchGemarkung.ValueLong = .Item("GEMARKUNG_LANG").ToString

                uctAbfOrtNameHAB.Value = .Item("ABFRACHTUNGS_ORT").ToString

                ucnStk.Value = .Item("STK").ToString
                ' A stem number is mandatory only when the piece count is exactly "1".
                ucnStammNr.ValueRequired = (ucnStk.Value = "1")

                uchFarbe.ValueID = .Item("ID_T_FARBE").ToString
                uchFarbe.Value = .Item("T_FARBE_KURZ").ToString
                uchFarbe.ValueLong = .Item("T_FARBE_LANG").ToString

                uchKostentragerHab.ValueID = .Item("ID_T_KLR_KOSTENTRAEGER").ToString()
                uchKostentragerHab.Value = .Item("T_KLR_KOSTENTRAEGER_NUMMER").ToString()
                uchKostentragerHab.ValueLong = .Item("T_KLR_KOSTENTRAEGER_LANG").ToString()

                uchErlossGruppeHab.ValueID = .Item("ID_T_KLR_ERLOESGRUPPE").ToString()
                uchErlossGruppeHab.Value = .Item("T_KLR_ERLOESGRUPPE_NUMMER").ToString()
                uchErlossGruppeHab.ValueLong = .Item("T_KLR_ERLOESGRUPPE_LANG").ToString()

                uchProjektHab.ValueID = .Item("ID_T_KLR_PROJEKT").ToString()
                uchProjektHab.Value = .Item("T_KLR_PROJEKT_NR").ToString()
                uchProjektHab.ValueLong = .Item("T_KLR_PROJEKT_LANG").ToString()

                uchBetriebsNrHab.ValueID = .Item("ID_T_KLR_BETRIEBSNR").ToString()
                uchBetriebsNrHab.Value = .Item("T_KLR_BETRIEBSNR_NR").ToString()
                uchBetriebsNrHab.ValueLong = .Item("T_KLR_BETRIEBSNR_LANG").ToString()

                uchObrinoMassnahme.ValueID = .Item("ID_OBRINO_KOPF").ToString
                uchObrinoMassnahme.Value = .Item("OBRINO_KOPF_KURZ").ToString
                uchObrinoMassnahme.ValueLong = .Item("OBRINO_KOPF_LANG").ToString

                uchAuftrag_Kopf.ValueID = .Item("ID_AUFTRAG_KOPF").ToString
                uchAuftrag_Kopf.Value = .Item("AUFTRAG_NUMMER").ToString
                uchAuftrag_Kopf.ValueLong = .Item("AUFTRAG_NAME").ToString

                ' A DBNull in EINZELSTAMM_CALC counts as False, which leaves the diameter
                ' calculation in CalculateDM active.
                Erfassungsart_EINZELSTAMM_CALC = CBool(IIf(IsDBNull(.Item("EINZELSTAMM_CALC")), False, .Item("EINZELSTAMM_CALC")))
                Erfassungsart_TYP = .Item("TYP").ToString

            End With

            RefreshEingabePlicht()
        Else
            ' Any other class change only refreshes the mandatory-field rules and creates a new
            ' stem number.
            RefreshEingabePlicht()
            GenNewStamNr()
        End If
    End Sub

    Private Sub uctPolter_ValueChanged() Handles uctPolter.ValueChanged

    End Sub

    Private Function KstuckOhneFstuck() As Boolean

        ' A left self-join finds HAB rows of the current header whose class has IST_KSTUCK = 1 and
        ' that no other HAB row references through ID_HAB_KLST. The function returns True if at
        ' least one such row exists.
        Dim str As String = "SELECT HAB.ID FROM HAB INNER Join T_KLST ON T_KLST.IST_KSTUCK=1 And T_KLST.ID = HAB.ID_T_KLST LEFT JOIN HAB F ON F.ID_HAB_KLST = HAB.ID And F.ID <> HAB.ID WHERE F.ID Is NULL AND HAB.ID_HAB_KOPF = " & IdHabKopf
        Return C_Data.Table(str).Rows.Count > 0
    End Function

    Private Sub uchQuasator_ValueChanged() Handles uchQuasator.ValueChanged

    End Sub

    Private Sub uchRelTable1Hab_ValueChanged() Handles uchRelTable1Hab.ValueChanged

    End Sub

    Private Sub uchRelTable1Los_ValueChanged() Handles uchRelTable1Los.ValueChanged

    End Sub

    Private Sub aap(laenge As String, ByRef result As String)
        ' The height dialog asks for the conversion factor of a length; the other values are the form's.
        If uchMe.Value = "" Then result = "" : Exit Sub
        ' Without a unit, the result is set to "" and GetUfakt is not called. Otherwise, the
        ' length supplied by the dialog takes the place of the form's own length field.
        result = cl_HabDll.GetUfakt(uchMe.ValueID, uchHolzart.ValueID, uchHolzsorte.ValueID, uchGkl.ValueID,
                                    uchRindenkennz.ValueID, laenge, ucnTrocken.Value,
                                    cl_Menge.ATTO.Menge, ucnKubatur.Value, ucnMenge.Value)
    End Sub

End Class
