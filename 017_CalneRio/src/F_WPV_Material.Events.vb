' Event handlers for a ribbon form that edits the material lines of one plan (IdPlan) through a
' grid and a set of detail controls. RefreshGrid loads the rows from a stored procedure, lays out
' the columns and refocuses a row, and each focus change copies that row into the detail controls.
' New and Edit switch to edit mode through EnableButtons(False), and bbiNeu.Tag = "NEW" marks an
' insert. Save inserts first when needed, writes the fields, reloads the grid and returns to
' browse mode. Delete, cancel, close and export handlers complete the form, and changes to
' quantity or price recompute the cost and revenue fields.
Imports DevExpress.XtraEditors
Imports DorlaVex
Imports LanviVo
Imports JalviVia

Partial Public Class F_WPV_Material
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Refresh"
    ''' <summary>
    ''' Reloads the grid for the current IdPlan and rebuilds its column layout each time. SelID is
    ''' the ID of the row to focus afterwards; 0 skips refocusing.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)
        'Aufbau der Datenquelle (Grid)
        gcMaterial.DataSource = C_Data.Table("wfp_WPV_PLAN_MATERIAL_SEL", {C_Data.ParBindInt32("ID_PLAN", IdPlan)})

        'Spaltenaufbau:
        With gvMaterial
            ' Only the listed field names stay visible. Every other column, ID included, is hidden
            ' by Case Else but can still be searched further down.
            For X As Int32 = 0 To .Columns.Count - 1
                Select Case .Columns(X).FieldName
                    Case "LDNR" : .Columns(X).Caption = ucnLDNR.ValueCaption
                    Case "WARENKATALOG_NUMMER" : .Columns(X).Caption = "Nr.$"
                    Case "WARENKATALOG_LANG" : .Columns(X).Caption = uchArtikel.ValueCaption
                    Case "WAREN_BEZEICHNUNG" : .Columns(X).Caption = "Bezeichnung $"
                    ' The amount columns get a two-decimal format and a sum footer, so a column
                    ' total of 12.5 is shown as "Summe 12.50".
                    Case "MENGE"
                        .Columns(X).Caption = ucnMenge.ValueCaption
                        C_GridDX.gvColumnFormat(.Columns(X), "0.00")
                        'Summe anzeigen: 
                        .Columns(X).SummaryItem.DisplayFormat = "Summe {0:n2}"
                        .Columns(X).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "T_ME_KURZ" : .Columns(X).Caption = "Einheit$"
                    Case "EK_PREIS" : .Columns(X).Caption = ucnEKPreis.ValueCaption
                    Case "VK_PREIS" : .Columns(X).Caption = ucnVKPreis.ValueCaption
                    Case "EK_KOSTEN"
                        .Columns(X).Caption = ucnCalEKKosten.ValueCaption
                        C_GridDX.gvColumnFormat(.Columns(X), "0.00")
                        'Summe anzeigen: 
                        .Columns(X).SummaryItem.DisplayFormat = "Summe {0:n2}"
                        .Columns(X).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "VK_ERLOS"
                        .Columns(X).Caption = ucnCalVKErlos.ValueCaption
                        C_GridDX.gvColumnFormat(.Columns(X), "0.00")
                        'Summe anzeigen: 
                        .Columns(X).SummaryItem.DisplayFormat = "Summe {0:n2}"
                        .Columns(X).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "ERLOS"
                        .Columns(X).Caption = ucnCalErlos.ValueCaption
                        C_GridDX.gvColumnFormat(.Columns(X), "0.00")
                        'Summe anzeigen: 
                        .Columns(X).SummaryItem.DisplayFormat = "Summe {0:n2}"
                        .Columns(X).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "BEMERKUNG" : .Columns(X).Caption = ucrBemerkung.ValueCaption
                    Case Else : .Columns(X).Visible = False
                End Select
            Next
        End With

        gvMaterial.ClearGrouping()

        ' Makes the view build its rows now, so the search below finds rows from the data source
        ' just assigned.
        gcMaterial.ForceInitialize()
        gvMaterial.OptionsSelection.EnableAppearanceFocusedCell = False

        'und anzeigen: Row (Sicht) auf die ID:
        If SelID <> 0 Then
            ' datarow is still 0 here, so the search starts at the first row handle. It matches
            ' the display text of the hidden ID column and returns Int32.MinValue when nothing
            ' matches.
            Dim datarow As Int32
            datarow = gvMaterial.LocateByDisplayText(datarow, gvMaterial.Columns("ID"), SelID)
            If datarow <> Int32.MinValue Then
                gvMaterial.FocusedRowHandle = datarow
                ' During an insert, focus moves on from the located row to the last row and then
                ' one step further.
                If bbiNeu.Tag = "NEW" Then
                    gvMaterial.MoveLast()
                    gvMaterial.MoveNext()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the focused row into the detail controls, and a negative handle (no data row) clears
    ''' them. Cancel and the row-count handler also call this directly with Nothing arguments, so it
    ''' must not use sender or e. It always ends by switching the buttons back to browse mode.
    ''' </summary>
    Private Sub gvSort_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvMaterial.FocusedRowChanged
        Dim r As DataRow
        ' The row is fetched before the handle is checked; for a negative handle it is not used.
        r = gvMaterial.GetDataRow((gvMaterial.FocusedRowHandle))

        If gvMaterial.FocusedRowHandle < 0 Then
            'Felder leeren
            ucnLDNR.Value = ""
            uchArtikel.Value = "" : uchArtikel.ValueID = "" : uchArtikel.ValueLong = ""
            uctArtikelName.Value = ""
            ucnMenge.Value = ""
            lcME.Text = ""
            ucnEKPreis.Value = ""
            ucnVKPreis.Value = ""
            ucrBemerkung.Value = ""
            ucnCalEKKosten.Value = ""
            ucnCalVKErlos.Value = ""
            ucnCalErlos.Value = ""
        Else
            ucnLDNR.Value = r("LDNR").ToString
            ' The article control takes three values: the number as Value, the catalogue ID as
            ' ValueID (read by Save and by the article lookup) and the long text.
            uchArtikel.Value = r("WARENKATALOG_NUMMER").ToString : uchArtikel.ValueID = r("ID_WARENKATALOG").ToString : uchArtikel.ValueLong = r("WARENKATALOG_LANG").ToString
            uctArtikelName.Value = r("WAREN_BEZEICHNUNG").ToString
            ucnMenge.Value = r("MENGE").ToString
            lcME.Text = r("T_ME_KURZ").ToString
            ucnEKPreis.Value = r("EK_PREIS").ToString
            ucnVKPreis.Value = r("VK_PREIS").ToString
            ucrBemerkung.Value = r("BEMERKUNG").ToString
            ucnCalEKKosten.Value = r("EK_KOSTEN").ToString
            ucnCalVKErlos.Value = r("VK_ERLOS").ToString
            ucnCalErlos.Value = r("ERLOS").ToString
        End If

        r = Nothing

        'Action-Buttons aktivieren/deaktivieren:
        EnableButtons(True)

    End Sub
#End Region

#Region "Neu/Bearbeiten/Abbrechen"
    ''' <summary>
    ''' Starts a new entry: marks the form for insert, clears all fields and proposes the next
    ''' running number.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        'Felder löschen:
        ucnLDNR.Value = ""
        uchArtikel.Value = "" : uchArtikel.ValueID = "" : uchArtikel.ValueLong = ""
        uctArtikelName.Value = ""
        ucnMenge.Value = ""
        lcME.Text = ""
        ucnEKPreis.Value = ""
        ucnVKPreis.Value = ""
        ucrBemerkung.Value = ""
        ucnCalEKKosten.Value = ""
        ucnCalVKErlos.Value = ""
        ucnCalErlos.Value = ""

        'ucnLDNR: die nächste LDNR ermitteln:
        Dim lngMaxLDNR As Int32 = 0, rowLDNR
        ' Blank LDNR values count as 0, and rowLDNR is untyped, so the comparison is late-bound.
        ' With LDNR values 1, 3 and blank the maximum is 3 and 4 is proposed; an empty grid
        ' proposes 1.
        For X As Int32 = 0 To gvMaterial.DataRowCount - 1
            rowLDNR = If(gvMaterial.GetDataRow(X)("LDNR").ToString = "", 0, gvMaterial.GetDataRow(X)("LDNR").ToString)
            lngMaxLDNR = If(lngMaxLDNR < rowLDNR, rowLDNR, lngMaxLDNR)
        Next
        ucnLDNR.Value = (lngMaxLDNR + 1).ToString

        ucnLDNR.Focus()

    End Sub
    ''' <summary>
    ''' Edit keeps the shown values and clears the insert mark, so Save updates the focused row's
    ''' ID.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""

        ucnLDNR.Focus()

    End Sub
#End Region

#Region "Speichern"
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim lngID As Int32
        ' The ID text is converted to Int32 here. With no focused data row, lngID stays 0 unless
        ' an insert follows.
        If gvMaterial.FocusedRowHandle >= 0 Then lngID = gvMaterial.GetDataRow(gvMaterial.FocusedRowHandle)("ID").ToString

        ' When a required field is empty, nothing is saved and the form stays in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", gcControls) <> True Then Exit Sub

        'Neueintrag: ID aus der Datenbank bekommen: Update der Felder erfolgt am Schluss!
        If bbiNeu.Tag = "NEW" Then
            ' The insert procedure receives plan, user, catalogue ID and quantity, and its first
            ' returned cell is the new ID. The same field update below then runs for both new and
            ' edited rows.
            lngID = C_Data.Table("wfp_WPV_PLAN_MATERIAL_INS", {C_Data.ParBindInt32("ID_PLAN", IdPlan), C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User), C_Data.ParBindInt32("ID_WARENKAT", uchArtikel.ValueID), C_Data.ParBindDec("MENGE", ucnMenge.ValueSize, ucnMenge.ValueDecimal, ucnMenge.Value)}).Rows(0).Item(0)
        End If
        ' Writes the listed columns into the row whose ID is lngID. Each pair maps a column to a
        ' control or a literal, and "GETDATE()" is passed as text for the change date. The
        ' calculated amounts are not written; they come back from the select procedure.
        LanviVo.C_Layout.ExecuteFormatSQL("WPV_PLAN_MATERIAL", "ID", lngID,
                     {
                     {"LDNR", ucnLDNR},
                     {"BEMERKUNG", ucrBemerkung},
                     {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
                     {"DATUM_ANDERUNG", "GETDATE()"},
                     {"ID_WARENKATALOG", uchArtikel},
                     {"MENGE", ucnMenge},
                     {"EK_PREIS", ucnEKPreis},
                     {"VK_PREIS", ucnVKPreis}
                     }
        )

        'Formular refreshen:
        RefreshGrid(lngID)
        ' The tag is cleared only after RefreshGrid, so the reload still sees "NEW" and moves
        ' focus the way it does after an insert.
        bbiNeu.Tag = ""
        bolChange = True 'wegen Druckdialog

        'Action-Buttons aktivieren/deaktivieren:
        EnableButtons(True)

    End Sub
#End Region

#Region "Löschen"
    ''' <summary>
    ''' Deletes the focused row only when C_Delete.WPV_PLAN_MATERIAL returns True. The row is then
    ''' removed locally to learn which row takes the focus, and that row's ID is reused for the
    ''' reload.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim lngID As Int32
        lngID = gvMaterial.GetDataRow(gvMaterial.FocusedRowHandle)("ID").ToString

        'Auf Löschen prüfen und löschen:
        If C_Delete.WPV_PLAN_MATERIAL(lngID) <> True Then Exit Sub
        bolChange = True 'wegen Druckdialog
        gvMaterial.GetFocusedDataRow.Delete()

        'es sind nur die gelöschten Rows vorhanden um den Index zu finden: 
        Application.DoEvents()
        ' After the local delete, the grid's new focused row decides the refocus target, and 0
        ' means no row is left.
        Dim row As DataRow
        row = gvMaterial.GetDataRow((gvMaterial.FocusedRowHandle))
        If gvMaterial.FocusedRowHandle < 0 Then lngID = 0 Else lngID = row.Item("ID").ToString
        row = Nothing

        'Formular aktualisieren:
        RefreshGrid(lngID)

        'Action-Buttons aktivieren/deaktivieren:
        EnableButtons(True)

    End Sub
#End Region

#Region "Schliessen"
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
    ''' <summary>
    ''' Discards edits by reloading the detail controls from the focused row, then returns to browse
    ''' mode.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        gvSort_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub
#End Region

    ''' <summary>
    ''' Row focus cannot change while the close button is disabled, so the detail controls stay tied
    ''' to the row being edited.
    ''' </summary>
    Private Sub gvAdrGruppe_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvMaterial.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

#Region "Beim Schliessen: Layout speichern und auf Änderung prüfen"
    ''' <summary>
    ''' An enabled Save button counts as unsaved edits. Yes saves and keeps the form open if Save is
    ''' still enabled afterwards, No cancels the edits, and Cancel aborts closing.
    ''' </summary>
    Private Sub F_WPVSort_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22") 'Daten wurden geändert. Änderungen beibehalten?
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then e.Cancel = True : Exit Sub
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True : Exit Sub
            End Select
        End If
        ' The grid layout is stored only when closing goes ahead.
        C_Position.SaveFormDX(Me, {gcMaterial})
    End Sub
#End Region

    ''' <summary>
    ''' All export buttons share this handler; e.Item tells the export routine which format was
    ''' clicked.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick
        c_grid.Export(gcMaterial, gvMaterial, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcMaterial, Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub
    ''' <summary>
    ''' A double click acts as Edit only while Edit is enabled and visible.
    ''' </summary>
    Private Sub gvMaterial_DoubleClick(sender As Object, e As EventArgs) Handles gvMaterial.DoubleClick
        Dim ptSelectedRow As Point : Dim gvControl As DevExpress.XtraGrid.Views.Grid.GridView
        If bbiBearbeiten.Enabled = False Then Exit Sub
        If bbiBearbeiten.Visibility <> DevExpress.XtraBars.BarItemVisibility.Always Then Exit Sub
        gvControl = sender
        ' The screen mouse position is converted to grid coordinates, so double clicks on headers
        ' or empty space are ignored.
        ptSelectedRow = gvControl.GridControl.PointToClient(MousePosition)
        If gvControl.CalcHitInfo(ptSelectedRow).InRow Then bbiBearbeiten.PerformClick()
    End Sub

    ''' <summary>
    ''' When the row count changes and a data row is focused, the detail controls are refilled.
    ''' sender is used late-bound.
    ''' </summary>
    Private Sub gvAdrGruppe_RowCountChanged(sender As Object, e As EventArgs) Handles gvMaterial.RowCountChanged
        Dim row As Object
        row = sender.GetDataRow(sender.FocusedRowHandle)
        If IsNothing(row) Then Exit Sub

        'Anzeige der letzten Zeile wird immer nach einem Neueinrag benötigt! 
        gvSort_FocusedRowChanged(gvMaterial, Nothing)
    End Sub

    ''' <summary>
    ''' Any change of quantity or price recomputes the three calculated fields.
    ''' </summary>
    Private Sub ucnMenge_ValueChanged() Handles ucnMenge.ValueChanged
        CalculateKosten_Erlos()
    End Sub
    Private Sub ucnEKPreis_ValueChanged() Handles ucnEKPreis.ValueChanged
        CalculateKosten_Erlos()
    End Sub
    Private Sub ucnVKPreis_ValueChanged() Handles ucnVKPreis.ValueChanged
        CalculateKosten_Erlos()
    End Sub
    ''' <summary>
    ''' Blank fields count as 0, and the texts are converted implicitly. For example, EK 2.50, VK 4
    ''' and quantity 10 give costs of 25, revenue of 40 and a result of 15.
    ''' </summary>
    Private Sub CalculateKosten_Erlos()
        ucnCalEKKosten.Value = (If(ucnEKPreis.Value = "", 0, ucnEKPreis.Value) * If(ucnMenge.Value = "", 0, ucnMenge.Value)).ToString
        ucnCalVKErlos.Value = (If(ucnVKPreis.Value = "", 0, ucnVKPreis.Value) * If(ucnMenge.Value = "", 0, ucnMenge.Value)).ToString
        ' This line reads the two values written just above, so it must stay last.
        ucnCalErlos.Value = (If(ucnCalVKErlos.Value = "", 0, ucnCalVKErlos.Value) - If(ucnCalEKKosten.Value = "", 0, ucnCalEKKosten.Value)).ToString
    End Sub
    ''' <summary>
    ''' Looks up the article name and unit for the selected catalogue ID, and an empty ID clears
    ''' both.
    ''' </summary>
    Private Sub uchArtikel_ValueChanged() Handles uchArtikel.ValueChanged
        If uchArtikel.ValueID = "" Then
            uctArtikelName.Value = ""
            lcME.Text = ""
            Exit Sub
        End If
        Dim lngArtikelID As Long
        ' A non-numeric ID leaves lngArtikelID at 0.
        Long.TryParse(uchArtikel.ValueID, lngArtikelID)
        Dim dtb As DataTable = C_Data.Table("SELECT  WARENKATALOG.BEZEICHNUNG, T_ME.KURZ AS T_ME_KURZ FROM WARENKATALOG " &
                " LEFT JOIN T_WAREN_GR ON WARENKATALOG.ID_T_WAREN_GR = T_WAREN_GR.ID" &
                " LEFT JOIN T_ME ON T_WAREN_GR.ID_T_ME = T_ME.ID " &
                " WHERE WARENKATALOG.ID=0" & lngArtikelID.ToString)
        ' The LEFT JOINs still return the name when the article has no goods group or unit,
        ' leaving the unit empty. When no row is found, both fields are cleared.
        If dtb.Rows.Count > 0 Then
            uctArtikelName.Value = dtb.Rows(0).Item("BEZEICHNUNG").ToString
            lcME.Text = dtb.Rows(0).Item("T_ME_KURZ").ToString
        Else
            uctArtikelName.Value = ""
            lcME.Text = ""
        End If
        dtb = Nothing
    End Sub

End Class
