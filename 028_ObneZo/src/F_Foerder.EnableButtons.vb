' Loads and displays one FOERDER_KOPF record, selected by IdFoerderKopf, and switches the ribbon,
' grids and tabs between viewing and editing. RefreshKopf reads the header row with a joined query
' and fills the header controls. It also sets bciFreigaben from the release date. EnableButtons
' reads that check state to decide which tabs and buttons are usable, so RefreshKopf needs to run
' first for the release state to be current. The signature handler changes bciUnterschrift only
' through the dialog's result.
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Net.WebRequestMethods
Imports System.Security.Policy
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports ValvaLia.ucNavigation
Imports DorlaVex
Imports DevExpress.XtraBars

Partial Public Class F_Foerder
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Opens the signature dialog for the current record, passing the form's read-only flag. The
    ''' check item is updated from HasUnterschrift only when Run returns True; otherwise it keeps
    ''' its previous state. The dialog is disposed afterwards in either case.
    ''' </summary>
    Private Sub bbiUnterschrift_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiUnterschrift.ItemClick
        Dim objF_Unterschrift As New CalneRio.F_Unterschrift
        With objF_Unterschrift
            If .Run(IdFoerderKopf, bolReadOnly, "FOERDER_KOPF") Then
                bciUnterschrift.Checked = .HasUnterschrift
            End If
        End With
        objF_Unterschrift.Dispose()
    End Sub


    ''' <summary>
    ''' Inverts Checked on each click. If the item has already toggled itself by the time this
    ''' handler runs, this restores the earlier state, so the indicator is changed by code rather
    ''' than by the user.
    ''' </summary>
    Private Sub bciUnterschrift_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciUnterschrift.ItemClick
        With CType(e.Item, BarCheckItem)
            .Checked = Not .Checked
        End With
    End Sub


    ''' <summary>
    ''' pValue True means view mode: the header is locked, save and cancel are off, and close and
    ''' navigation are on. False means edit mode, which reverses each of these.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        Dim i As Integer


        C_Layout.EnabledGroupBoxDX(Not pValue, gcKopf)

        ' The New, Edit and Delete buttons depend on the active tab. Tabs not listed here leave
        ' them unchanged.
        Select Case xtc.SelectedTabPage.Name
            Case xtpLeistungskalkulation.Name
                bbiNeu.Enabled = False
                ' On the calculation tab only editing is possible, and only while the record is
                ' not released.
                bbiBearbeiten.Enabled = Not bolReadOnly AndAlso pValue AndAlso Not bciFreigaben.Checked
                bbiLoschen.Enabled = False
            Case xtpTatigkeitsnachweis.Name
                ' On the activity tab, New requires a released record. Edit and Delete also
                ' require a focused data row, meaning a row handle of 0 or more; a negative handle
                ' means there is no normal data row.
                bbiNeu.Enabled = Not bolReadOnly AndAlso pValue AndAlso bciFreigaben.Checked
                bbiBearbeiten.Enabled = bbiNeu.Enabled AndAlso Not gvTatigkeit.FocusedRowHandle < 0
                bbiLoschen.Enabled = bbiBearbeiten.Enabled
            Case xtpDokumente.Name
                ' On the documents tab, New and Delete depend only on the read-only flag, not on
                ' pValue.
                bbiNeu.Enabled = Not bolReadOnly
                bbiBearbeiten.Enabled = If(bolReadOnly, False, pValue)
                bbiLoschen.Enabled = Not bolReadOnly

        End Select

        bsiRepTemplate.Enabled = If(bolReadOnly, False, pValue)

        bbiDruck.Enabled = If(bolReadOnly, False, pValue)
        bbiReportPreview.Enabled = If(bolReadOnly, False, pValue)
        ' Print and preview are shown only on the calculation and activity tabs. The PDF button is
        ' shown only on the calculation tab.
        bbiDruck.Visibility = If(xtc.SelectedTabPage.Name = xtpLeistungskalkulation.Name Or xtc.SelectedTabPage.Name = xtpTatigkeitsnachweis.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiReportPreview.Visibility = If(xtc.SelectedTabPage.Name = xtpLeistungskalkulation.Name Or xtc.SelectedTabPage.Name = xtpTatigkeitsnachweis.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiOpenPDF.Visibility = If(xtc.SelectedTabPage.Name = xtpLeistungskalkulation.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiVersandMailDruck.Enabled = pValue
        bbiVersandMailDruckBckg.Enabled = pValue
        ' The dispatch group appears only for a stored record (Id > 0) and only when the module
        ' reports itself visible.
        rpgVersandmodul.Visible = IdFoerderKopf > 0 AndAlso C_VersandMail.IsModuleVisible()

        rpgExport.Visible = bbiDruck.Visibility = BarItemVisibility.Always
        rpExport.Visible = bbiDruck.Visibility = BarItemVisibility.Always

        rpgAktionenTables.Visible = xtc.SelectedTabPage.Name = xtpTatigkeitsnachweis.Name
        bbiAddData.Visibility = If(rpgAktionenTables.Visible, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiEditData.Visibility = If(rpgAktionenTables.Visible, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiDelData.Visibility = If(rpgAktionenTables.Visible, BarItemVisibility.Always, BarItemVisibility.Never)

        ' Adding data requires a focused activity row whose ID is not DBNull, which excludes a new
        ' row that has not been saved yet.
        bbiAddData.Enabled = Not bolReadOnly AndAlso pValue AndAlso Not gvTatigkeit.FocusedRowHandle < 0 AndAlso Not IsDBNull(gvTatigkeit.GetFocusedRowCellValue("ID"))
        ' And binds tighter than Or in VB, so this reads as (Gemarkungen tab with a focused row)
        ' or (Quasator tab with a focused row).
        bbiEditData.Enabled = Not bolReadOnly AndAlso pValue AndAlso (xtc2.SelectedTabPage.Name = xtpGemarkungen.Name And Not gvGemNachweis.FocusedRowHandle < 0 Or xtc2.SelectedTabPage.Name = xtpQuasator.Name And Not gvWaldNachweis.FocusedRowHandle < 0)
        bbiDelData.Enabled = bbiEditData.Enabled

        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiClose.Enabled = pValue

        gvLeistKalkul.OptionsBehavior.Editable = Not pValue
        ' In view mode there is no new-item row. While editing, the new-item row appears at the
        ' bottom of the grid.
        gvLeistKalkul.OptionsView.NewItemRowPosition = CInt(IIf(pValue = True, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom))

        gvTatigkeit.OptionsBehavior.Editable = Not pValue
        gvTatigkeit.OptionsSelection.EnableAppearanceFocusedCell = Not pValue
        gvTatigkeit.OptionsSelection.EnableAppearanceFocusedRow = pValue
        gvTatigkeit.OptionsCustomization.AllowSort = Not gvTatigkeit.OptionsBehavior.Editable
        gvTatigkeit.OptionsBehavior.ImmediateUpdateRowPosition = Not gvTatigkeit.OptionsBehavior.Editable

        gvTatigkeitMenu.SetValue(pValue)
        bciFreigaben.Enabled = pValue

        ' Every tab except the selected one is enabled or disabled with pValue, so the user cannot
        ' leave the current tab while editing. For example, with 3 tabs, tab 1 selected and pValue
        ' False, tabs 0 and 2 are disabled and tab 1 is left untouched.
        For i = 0 To xtc.TabPages.Count - 1
            If xtc.SelectedTabPageIndex <> i Then
                xtc.TabPages(i).PageEnabled = pValue
            End If
        Next


        ' Overrides the loop: the activity tab is disabled whenever the record is not released,
        ' even if it is the selected tab.
        If xtpTatigkeitsnachweis.PageEnabled And Not bciFreigaben.Checked Then
            xtpTatigkeitsnachweis.PageEnabled = False
        End If
    End Sub


    ''' <summary>
    ''' The ID is concatenated directly into the SQL. If no row matches, a blank NewRow is used
    ''' instead; its fields are DBNull, and ToString turns them into empty strings, so the header
    ''' controls are cleared.
    ''' </summary>
    Private Sub RefreshKopf()
        Dim objData As Data.DataTable
        Dim objDataRow As Data.DataRow

        objData = c_Data.Table("SELECT FOERDER_KOPF.NUMMER," &
            "FOERDER_KOPF.ID_ADR_WB," &
            "ADR.NUMMER ADRNUMMER," &
            "ADR.KURZBEZEICHNUNG ADRKURZBEZEICHNUNG," &
            "ADR_WB.ID_ADR_WBFBG," &
            "A.KURZBEZEICHNUNG AKURZBEZEICHNUNG," &
            "FOERDER_KOPF.LAUFZEIT_VON," &
            "FOERDER_KOPF.LAUFZEIT_BIS," &
            "FOERDER_KOPF.ID_ACL_ORG," &
            "ACL.KURZ ACLKURZ," &
            "ACL.LANG ACLLANG," &
            "FOERDER_KOPF.ID_T_FOERDER_KATEGORIE," &
            "T_FOERDER_KATEGORIE.KURZ T_FOERDER_KATEGORIEKURZ," &
            "T_FOERDER_KATEGORIE.LANG T_FOERDER_KATEGORIELANG," &
            "FOERDER_KOPF.BEMERKUNG," &
            "FOERDER_KOPF.ID_ADR_FOERDER," &
            "ADR_FOERDER.ZUWENDUNGSBESCHEID," &
            "T_ME.KURZ ME," &
            "ADR_FOERDER.ID_ADR_DIENSTLEISTER, ADR_DIENSTLEISTER.NUMMER ADR_DIENSTLEISTER_NUMMER, ADR_DIENSTLEISTER.KURZBEZEICHNUNG ADR_DIENSTLEISTER_KURZ, " &
            "FOERDER_KOPF.DATUM_FREIGABE," &
            "FOERDER_KOPF.ID_USERS_FREIGABE," &
            "USERS.KURZ USERSKURZ " &
            "FROM FOERDER_KOPF " &
            "LEFT JOIN ADR ON ADR.ID = FOERDER_KOPF.ID_ADR_WB " &
            "LEFT JOIN ADR_WB ON ADR_WB.ID_ADR = ADR.ID " &
            "LEFT JOIN ADR A ON A.ID = ADR_WB.ID_ADR_WBFBG " &
            "LEFT JOIN ACL ON ACL.ID = FOERDER_KOPF.ID_ACL_ORG " &
            "LEFT JOIN T_FOERDER_KATEGORIE ON T_FOERDER_KATEGORIE.ID = FOERDER_KOPF.ID_T_FOERDER_KATEGORIE " &
            "LEFT JOIN ADR_FOERDER ON ADR_FOERDER.ID = FOERDER_KOPF.ID_ADR_FOERDER " &
            "LEFT JOIN ADR ADR_DIENSTLEISTER ON ADR_DIENSTLEISTER.ID=  ADR_FOERDER.ID_ADR_DIENSTLEISTER  " &
            "LEFT JOIN T_ME ON T_ME.ID =  ADR_FOERDER.ID_T_ME_DIENSTLEISTER " &
            "LEFT JOIN USERS ON USERS.ID = FOERDER_KOPF.ID_USERS_FREIGABE" &
            " WHERE FOERDER_KOPF.ID = " & IdFoerderKopf)

        If objData.Rows.Count = 0 Then
            objDataRow = objData.NewRow
        Else
            objDataRow = objData.Rows(0)
        End If

        objData = Nothing

        uctNummer.Value = objDataRow("NUMMER").ToString

        uchADR_WB.ValueID = objDataRow("ID_ADR_WB").ToString
        uchADR_WB.Value = objDataRow("ADRNUMMER").ToString
        uchADR_WB.ValueLong = objDataRow("ADRKURZBEZEICHNUNG").ToString

        ' The ID of the associated FBG address is kept in Tag, since this control only shows the
        ' short name.
        uctZugehorigeFBG.Tag = objDataRow("ID_ADR_WBFBG").ToString
        uctZugehorigeFBG.Value = objDataRow("AKURZBEZEICHNUNG").ToString

        ucdLaufzeit_von.Value = C_Format.to_string(objDataRow("LAUFZEIT_VON"), "dd.MM.yyyy")
        ucdLaufzeit_bis.Value = C_Format.to_string(objDataRow("LAUFZEIT_BIS"), "dd.MM.yyyy")

        uchACLOrg.ValueID = objDataRow("ID_ACL_ORG").ToString
        uchACLOrg.Value = objDataRow("ACLKURZ").ToString
        uchACLOrg.ValueLong = objDataRow("ACLLANG").ToString

        uchKategorie.ValueID = objDataRow("ID_T_FOERDER_KATEGORIE").ToString
        uchKategorie.Value = objDataRow("T_FOERDER_KATEGORIEKURZ").ToString
        uchKategorie.ValueLong = objDataRow("T_FOERDER_KATEGORIELANG").ToString

        ucrBemerkung.Value = objDataRow("BEMERKUNG").ToString

        uchZuwendungsbesch.ValueID = objDataRow("ID_ADR_FOERDER").ToString
        uchZuwendungsbesch.Value = objDataRow("ZUWENDUNGSBESCHEID").ToString

        uchAdrDienstleister.ValueID = objDataRow("ID_ADR_DIENSTLEISTER").ToString
        uchAdrDienstleister.Value = objDataRow("ADR_DIENSTLEISTER_NUMMER").ToString
        uchAdrDienstleister.ValueLong = objDataRow("ADR_DIENSTLEISTER_KURZ").ToString

        ucdFreigegeben_am.Value = C_Format.to_string(objDataRow("DATUM_FREIGABE"), "dd.MM.yyyy")
        ' The release state comes from the formatted date text: any non-empty date counts as
        ' released. EnableButtons relies on this check state for the activity tab and its buttons.
        bciFreigaben.Checked = ucdFreigegeben_am.Value <> ""
        uctFreigegeben_von.Value = objDataRow("USERSKURZ").ToString

        RefreshCaptionOfForm()

        ' Keeps the provider's unit short name, taken from T_ME, in strMe for use elsewhere in the
        ' form.
        strMe = objDataRow("ME").ToString
    End Sub

End Class
