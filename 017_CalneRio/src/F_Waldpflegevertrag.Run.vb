' Opens a forest care contract in this form and switches the ribbon between browsing and editing.
' Run loads localized strings and captions and registers the custom ribbon action. It resets the
' form state and works out which ACL applies. It then loads every section and, for a new contract,
' fills in a default year and category. Finally it restores the layout and shows the form.
' EnableButtons is called with Id_Wpv <> 0: True means browse mode and False means edit mode. It
' drives the input boxes, the ribbon buttons and tab locking from the selected tab, sub-tab and
' focused grid rows.
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports WfpNGgen.C_VertragWPV
Imports WfpNGreportsCore
Imports DorlaVex.C_Data
Imports JalviVia.C_Layout
Partial Public Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' An id of 0 opens a new, empty contract. pIdWPV is ByRef, but Run only reads it. The steps
    ''' depend on their order: strings come before captions, and state is reset before the loads and
    ''' before EnableButtons reads the selected tab.
    ''' </summary>
    Sub Run(ByRef pIdWPV As Integer, pReadOnly As Boolean)

        ' Every ColString key used for the captions below must be in this list, otherwise the
        ' lookups fail.
        ColString = C_Loc.LoadColString(0, "22,45,205,333,341,351,352,353,354,355,612,998,326,1292,1293,1777,1778", "")
        C_Loc.LoadFormStrings(Me, True)

        Dim clFormAction As New C_FormAction(Me)
        clFormAction.InitCustomActionMenu()
        clFormAction.CustomRibbonAction("WALDPFLEGEVERTRAGE", AddressOf GetSelectedIDs) 'Externe Module hier eintragen!

        ucdDatum_Rech.ValueCaption = ColString("351")
        uctNummer_Rech.ValueCaption = ColString("352")
        ucdDatum_Leist.ValueCaption = ColString("353")
        uchMass.ValueCaption = ColString("341")
        ucRTFBemerkung.ValueCaption = ColString("45")
        ucnEinNahmen.ValueCaption = ColString("354")
        ucnAusGaben.ValueCaption = ColString("355")

        ' The first tab is selected here because EnableButtons and the refreshes base their
        ' decisions on the selected page.
        alOpenFile = New ArrayList
        Id_Wpv = pIdWPV
        bolReadOnly = pReadOnly
        bolChange = False
        xtcWpv.SelectedTabPage = xtcWpv.TabPages.Item(0)

        ' The ACL starts as the session value and is replaced by the record's ID_ACL only when the
        ' record exists and its column is not NULL. DBNull.ToString gives an empty string, so a
        ' NULL column keeps the session value.
        ID_ACL1 = C_SharedData.ID_ACL
        Dim dt = Table($"SELECT WPV_KOPF.ID_ACL FROM WPV_KOPF WHERE WPV_KOPF.ID = {Id_Wpv}")
        If dt.Rows.Count <> 0 Then
            If dt.Rows.Item(0).Item("ID_ACL").ToString <> "" Then
                ID_ACL1 = CType(dt.Rows.Item(0).Item("ID_ACL").ToString, Integer)
            End If
        End If
        dt = Nothing

        ValueData()
        Dim dtw As DataTable
        RefreshKopf()
        RefreshPlanung(0)
        RefreshNachweis(0)
        RefreshDokumente(0)
        ' An existing record opens read-only in browse mode. A new record (Id_Wpv = 0) opens
        ' directly in edit mode with the input boxes enabled.
        EnableButtons(Id_Wpv <> 0)

        ' A new contract gets the year row whose DATE_FROM..DATE_TO range contains today. It also
        ' gets the non-blocked category flagged as standard. If no row matches, the field stays
        ' empty.
        If Id_Wpv = 0 Then
            dtw = Table("  SELECT TOP 1 T_FWJ.ID, T_FWJ.KURZ,T_FWJ.LANG FROM T_FWJ WHERE GETDATE()  BETWEEN T_FWJ.DATE_FROM AND T_FWJ.DATE_TO ")
            If dtw.Rows.Count > 0 Then
                uchFWJ.ValueID = dtw.Rows(0).Item("ID")
                uchFWJ.Value = dtw.Rows(0).Item("KURZ").ToString
                uchFWJ.ValueLong = dtw.Rows(0).Item("LANG").ToString
            End If


            dtw = Table("  SELECT TOP 1 T_KAT_WPV.ID, T_KAT_WPV.KURZ,T_KAT_WPV.LANG FROM T_KAT_WPV WHERE ISNULL(T_KAT_WPV.UNZULASSIG,0) = 0 AND ISNULL(T_KAT_WPV.STANDART,0) =1  ")
            If dtw.Rows.Count > 0 Then
                uchWPVKat.ValueID = dtw.Rows(0).Item("ID")
                uchWPVKat.Value = dtw.Rows(0).Item("KURZ").ToString
                uchWPVKat.ValueLong = dtw.Rows(0).Item("LANG").ToString
            End If
        End If


        InitReportList()

        RefreshCaption()
        SetRibbonCaption()

        C_Position.LoadFormDX(Me, {gcNachweis, gcPlanung})
        ' When at most one form is open, the form runs modally and Run blocks until it closes.
        ' Otherwise Run returns immediately.
        If Windows.Forms.Application.OpenForms.Count <= 1 Then
            ShowDialog()
        Else
            Show()
        End If
    End Sub

    ''' <summary>
    ''' pValue True puts the form in browse mode and False puts it in edit mode. In edit mode the
    ''' group boxes are enabled and only save, save-and-close and cancel stay usable.
    ''' </summary>
    Private Sub EnableButtons(Optional pValue As Boolean = True)


        EnabledGroupBoxDX(Not pValue, gcWpvKopf)
        EnabledGroupBoxDX(Not pValue, gcWpvPlan)
        EnabledGroupBoxDX(Not pValue, gcLNW)
        bbiNeu.Enabled = Not bolReadOnly And pValue And (xtcWpv.SelectedTabPage.Name = xtpWpvPlanung.Name Or xtcWpv.SelectedTabPage.Name = xtpWpvNachweis.Name Or xtcWpv.SelectedTabPage.Name = xtpWpvDokumente.Name)

        Select Case xtcWpv.SelectedTabPage.Name
            Case xtpWpvKopf.Name
                bbiBearbeiten.Enabled = Not bolReadOnly And pValue
            Case xtpWpvPlanung.Name
                bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvPlanung.FocusedRowHandle >= 0
            Case xtpWpvNachweis.Name
                ' And binds tighter than AndAlso, so GetDataRow is evaluated only when the focused
                ' handle is >= 0. Rows without an ID or marked IMPORTED cannot be edited.
                bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvNachweis.FocusedRowHandle >= 0 AndAlso gvNachweis.GetDataRow(gvNachweis.FocusedRowHandle).Item("ID").ToString <> "" AndAlso Not gvNachweis.GetDataRow(gvNachweis.FocusedRowHandle).Item("IMPORTED")
            Case xtpWpvDokumente.Name
                bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvDokumente.FocusedRowHandle >= 0
        End Select

        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        ' Delete follows Edit, but never on the header tab, so the contract itself cannot be
        ' deleted from here.
        bbiLoschen.Enabled = bbiBearbeiten.Enabled AndAlso xtcWpv.SelectedTabPage.Name <> xtpWpvKopf.Name

        bbiInfo.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiAusdruck.Enabled = pValue

        If xtcWpv.SelectedTabPage.Name = xtpWpvKopf.Name Then
            bbiExport.Visibility = BarItemVisibility.Never
            bbiPrintPreview.Visibility = BarItemVisibility.Never
        Else
            bbiExport.Visibility = BarItemVisibility.Always
            bbiPrintPreview.Visibility = BarItemVisibility.Always
        End If

        bbiWPVExport.Enabled = pValue And xtcWpv.SelectedTabPage.Name = xtpWpvKopf.Name
        bbiWPVExport.Visibility = BarItemVisibility.Never

        bbiQGIS.Enabled = pValue And xtcWpv.SelectedTabPage.Name = xtpWpvKopf.Name
        ' QGIS is shown only on the header tab and only when the QGIS licence count is above 0.
        bbiQGIS.Visibility = IIf(xtcWpv.SelectedTabPage.Name = xtpWpvKopf.Name And C_SharedData.Lizenz("QGIS") > 0, BarItemVisibility.Always, BarItemVisibility.Never)

        bbiOpenDoc.Enabled = pValue And xtcWpv.SelectedTabPage.Name = xtpWpvNachweis.Name
        bbiOpenDoc.Visibility = IIf(xtcWpv.SelectedTabPage.Name = xtpWpvNachweis.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        ' The special-actions group is hidden whenever neither of its buttons is visible.
        rpgSpecialAktionen.Visible = bbiOpenDoc.Visibility = BarItemVisibility.Always Or bbiQGIS.Visibility = BarItemVisibility.Always

        bbiClose.Enabled = pValue

        rpgAktionenTables.Visible = (xtcWpv.SelectedTabPage.Name = xtpWpvPlanung.Name Or xtcWpv.SelectedTabPage.Name = xtpWpvNachweis.Name)
        bbiAddData.Visibility = If(rpgAktionenTables.Visible, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiEditData.Visibility = If(rpgAktionenTables.Visible, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiDelData.Visibility = If(rpgAktionenTables.Visible, BarItemVisibility.Always, BarItemVisibility.Never)


        ' And binds tighter than Or. The condition therefore reads (Planung with a focused row) Or
        ' (Nachweis with a focused row whose ID is not NULL).
        bbiAddData.Enabled = Not bolReadOnly And pValue And ((xtcWpv.SelectedTabPage.Name = xtpWpvPlanung.Name And gvPlanung.FocusedRowHandle >= 0) Or xtcWpv.SelectedTabPage.Name = xtpWpvNachweis.Name And gvNachweis.FocusedRowHandle >= 0 And Not IsDBNull(gvNachweis.GetFocusedRowCellValue("ID")))
        ' Editing sub-table data is only offered on the Planung tab, for the Material and Sort
        ' sub-tabs.
        bbiEditData.Enabled = Not bolReadOnly And pValue And (xtcWpv.SelectedTabPage.Name = xtpWpvPlanung.Name And ((xtcPlanungTables.SelectedTabPage.Name = xtpPlanMaterial.Name And gvMaterial.FocusedRowHandle >= 0) Or (xtcPlanungTables.SelectedTabPage.Name = xtpPlanSort.Name And gvSort.FocusedRowHandle >= 0)))
        ' Deletion covers four Planung sub-tabs (Material, Sort, Gem, WO) and two Nachweis
        ' sub-tabs (Gem, WO), each requiring a focused row in its grid.
        bbiDelData.Enabled = Not bolReadOnly And pValue And ((xtcWpv.SelectedTabPage.Name = xtpWpvPlanung.Name And ((xtcPlanungTables.SelectedTabPage.Name = xtpPlanMaterial.Name And gvMaterial.FocusedRowHandle >= 0) Or (xtcPlanungTables.SelectedTabPage.Name = xtpPlanSort.Name And gvSort.FocusedRowHandle >= 0) Or (xtcPlanungTables.SelectedTabPage.Name = xtpPlanGem.Name And gvGem.FocusedRowHandle >= 0) Or (xtcPlanungTables.SelectedTabPage.Name = xtpPlanWO.Name And gvWald.FocusedRowHandle >= 0))) Or xtcWpv.SelectedTabPage.Name = xtpWpvNachweis.Name And ((xtcLNWTables.SelectedTabPage.Name = xtpLNWGem.Name And gvGemNachweis.FocusedRowHandle >= 0) Or (xtcLNWTables.SelectedTabPage.Name = xtpLNWWO.Name And gvWaldNachweis.FocusedRowHandle >= 0)))

        ' In edit mode every tab except the current one is disabled, which keeps the user on the
        ' page being edited. Browse mode enables them all again. The same applies to both sub-tab
        ' controls.
        For i = 0 To xtcWpv.TabPages.Count - 1
            If xtcWpv.SelectedTabPageIndex <> i Then xtcWpv.TabPages(i).PageEnabled = pValue
        Next

        For i = 0 To xtcLNWTables.TabPages.Count - 1
            If xtcLNWTables.SelectedTabPageIndex <> i Then xtcLNWTables.TabPages(i).PageEnabled = pValue
        Next

        For i = 0 To xtcPlanungTables.TabPages.Count - 1
            If xtcPlanungTables.SelectedTabPageIndex <> i Then xtcPlanungTables.TabPages(i).PageEnabled = pValue
        Next
        If pValue Then
            Select Case xtcWpv.SelectedTabPage.Name
                Case xtpWpvKopf.Name
                    xtcWpv.Focus()
                Case xtpWpvPlanung.Name
                    gvPlanung.Focus()
                Case xtpWpvNachweis.Name
                    ucdDatum_Rech.Focus()
            End Select

        End If


        ' This runs after all the settings above, so the menu's visibility rules are applied last.
        C_Menu.SetRibbonObjectVisibility(rcWPV)

    End Sub


End Class
