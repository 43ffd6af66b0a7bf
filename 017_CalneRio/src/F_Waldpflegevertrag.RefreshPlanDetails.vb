' Loads four detail grids of the form: the Quasator, assortment, material and Nachweis grids. Each
' method binds its grid control to a stored procedure result filtered by a plan or contract ID,
' then walks the view's columns, giving known fields a localized caption, a number format or a sum
' summary and hiding every other field. After that setup each one clears grouping, forces
' initialization and turns off focused-cell highlighting. The Quasator and Nachweis loaders then
' try to focus the row whose ID column matches the passed ID.
Partial Public Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' ID_PLAN selects the rows, and SelID is the ID of the row to focus afterwards, where 0 means
    ''' none.
    ''' </summary>
    Private Sub RefreshPlanQuasator(ByVal ID_PLAN As Integer, ByVal SelID As Integer)
        Dim Locator As Integer
        Dim ColString As Collection
        ' The procedure result is bound directly, so the view's columns carry the procedure's
        ' field names, which the loop below matches.
        gcWald.DataSource = DorlaVex.C_Data.Table("wfp_WPV_PLAN_T_QUASATOR_SEL", {DorlaVex.C_Data.ParBindInt32("ID_WPV_PLAN", ID_PLAN)})
        ' Keys go in as one comma list and are read back by the same key strings. Collection.Item
        ' throws on a missing key, so every key used in the loop must appear in this list.
        ColString = WfpLocCore.C_Loc.LoadColString(0, "317,318,319,320,321,322,324,325", "")
        With gvWald
            ' Each column is visited once. Only the eight listed fields stay visible and anything
            ' else, ID included, is hidden, so a new procedure field needs its own Case to show.
            For cou = 0 To .Columns.Count - 1
                Select Case .Columns.Item(cou).FieldName
                    Case "WO1"
                        .Columns(cou).Caption = ColString.Item("317")
                    Case "WO2"
                        .Columns(cou).Caption = ColString.Item("318")
                    Case "WO3"
                        .Columns(cou).Caption = ColString.Item("319")
                    Case "WO4"
                        .Columns(cou).Caption = ColString.Item("320")
                    Case "WO5"
                        .Columns(cou).Caption = ColString.Item("321")
                    Case "WO6"
                        .Columns(cou).Caption = ColString.Item("322")
                    Case "ORTSNAME"
                        .Columns(cou).Caption = ColString.Item("324")
                    Case "HEKTAR"
                        .Columns(cou).Caption = ColString.Item("325")
                        ' Hectares use the custom pattern 0.0000, four fixed decimals, so 2.5
                        ' would read 2.5000.
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(cou), "0.0000")
                    Case Else
                        .Columns(cou).Visible = False
                End Select
            Next
        End With
        ' Removes any grouping left from an earlier load or from the user so rows show flat.
        ' ForceInitialize then makes the grid finish its setup before focus options and locating
        ' are applied.
        gvWald.ClearGrouping()
        gcWald.ForceInitialize()
        ' With this off, the focused row is highlighted as a whole with no separate focused cell.
        gvWald.OptionsSelection.EnableAppearanceFocusedCell = False
        ' The Integer is converted to Boolean, so any nonzero SelID starts the search and 0 skips
        ' it.
        If SelID Then
            ' Locator is still 0 here, so the search starts at row handle 0. SelID is compared
            ' against the display text of the hidden ID column.
            Locator = gvWald.LocateByDisplayText(Locator, gvWald.Columns("ID"), SelID)
            ' Integer.MinValue is treated as no match, which leaves the focus where binding put
            ' it.
            If Locator <> Integer.MinValue Then
                gvWald.FocusedRowHandle = Locator
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as RefreshPlanQuasator but does no refocusing. The procedure
    ''' parameter is named ID_PLAN here, not ID_WPV_PLAN.
    ''' </summary>
    Private Sub RefreshPlanSortiment(ByVal ID_PLAN As Integer)
        Dim ColString As Collection
        gcSort.DataSource = DorlaVex.C_Data.Table("wfp_WPV_PLAN_SORTIMENT_SEL", {DorlaVex.C_Data.ParBindInt32("ID_PLAN", ID_PLAN)})
        ' All twelve keys used by the Case branches below must be in this list, or Item throws.
        ColString = WfpLocCore.C_Loc.LoadColString(2, "1791,374,375,1780,607,1781,1782,1783,1784,1785,1786,357", "")
        With gvSort
            For cou = 0 To .Columns.Count - 1
                Select Case .Columns.Item(cou).FieldName
                    Case "LDNR"
                        .Columns(cou).Caption = ColString.Item("1791")
                    Case "HAG_KURZ"
                        .Columns(cou).Caption = ColString.Item("374")
                    Case "HSG_KURZ"
                        .Columns(cou).Caption = ColString.Item("375")
                    Case "GKLG_KURZ"
                        .Columns(cou).Caption = ColString.Item("1780")
                    Case "MENGE"
                        .Columns(cou).Caption = ColString.Item("607")
                        ' The quantity sum uses {0:0}, which shows no decimals, so a total of 12.6
                        ' shows as 13.
                        .Columns(cou).SummaryItem.DisplayFormat = "{0:0}"
                        .Columns(cou).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "LAENGE"
                        .Columns(cou).Caption = ColString.Item("1781")
                    Case "LAENGE_ZUGABE"
                        .Columns(cou).Caption = ColString.Item("1782")
                    Case "DM_ZOPF"
                        .Columns(cou).Caption = ColString.Item("1783")
                    Case "DM"
                        .Columns(cou).Caption = ColString.Item("1784")
                    Case "ERLOS"
                        .Columns(cou).Caption = ColString.Item("1785")
                    Case "CAL_ERLOS"
                        .Columns(cou).Caption = ColString.Item("1786")
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(cou), "0.00")
                        ' {0:n2} gives two decimals with the current culture's group separator, so
                        ' 1234.5 shows as 1,234.50 under en-US.
                        .Columns(cou).SummaryItem.DisplayFormat = "{0:n2}"
                        .Columns(cou).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "BEMERKUNG"
                        .Columns(cou).Caption = ColString.Item("357")
                    Case Else
                        .Columns(cou).Visible = False
                End Select
            Next
        End With
        ' Same finishing steps as the other loaders, and they run after the columns are
        ' configured.
        gvSort.ClearGrouping()
        gcSort.ForceInitialize()
        gvSort.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' Loads the material lines for the plan. MENGE, EK_KOSTEN, VK_ERLOS and ERLOS each get a
    ''' two-decimal format and a sum summary, while the two price columns get a caption only.
    ''' </summary>
    Private Sub RefreshPlanMaterial(ByVal ID_PLAN As Integer)
        Dim ColString As Collection
        gcMaterial.DataSource = DorlaVex.C_Data.Table("wfp_WPV_PLAN_MATERIAL_SEL", {DorlaVex.C_Data.ParBindInt32("ID_PLAN", ID_PLAN)})
        ' The key list includes 357 and 1791, which are shared with the assortment grid, and every
        ' key used below must be present.
        ColString = WfpLocCore.C_Loc.LoadColString(2, "357,1791,607,1786,1790,1789,1788,1787,721,344,1792,1793", "")
        With gvMaterial
            For cou = 0 To .Columns.Count - 1
                Select Case .Columns.Item(cou).FieldName
                    Case "LDNR"
                        .Columns(cou).Caption = ColString.Item("1791")
                    Case "WARENKATALOG_NUMMER"
                        .Columns(cou).Caption = ColString.Item("721")
                    Case "WARENKATALOG_LANG"
                        .Columns(cou).Caption = ColString.Item("1792")
                    Case "WAREN_BEZEICHNUNG"
                        .Columns(cou).Caption = ColString.Item("1793")
                    Case "MENGE"
                        .Columns(cou).Caption = ColString.Item("607")
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(cou), "0.00")
                        .Columns(cou).SummaryItem.DisplayFormat = "{0:n2}"
                        .Columns(cou).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "T_ME_KURZ"
                        .Columns(cou).Caption = ColString.Item("344")
                    Case "EK_PREIS"
                        .Columns(cou).Caption = ColString.Item("1787")
                    Case "VK_PREIS"
                        .Columns(cou).Caption = ColString.Item("1788")
                    Case "EK_KOSTEN"
                        .Columns(cou).Caption = ColString.Item("1789")
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(cou), "0.00")
                        .Columns(cou).SummaryItem.DisplayFormat = "{0:n2}"
                        .Columns(cou).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "VK_ERLOS"
                        .Columns(cou).Caption = ColString.Item("1790")
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(cou), "0.00")
                        .Columns(cou).SummaryItem.DisplayFormat = "{0:n2}"
                        .Columns(cou).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "ERLOS"
                        .Columns(cou).Caption = ColString.Item("1786")
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(cou), "0.00")
                        .Columns(cou).SummaryItem.DisplayFormat = "{0:n2}"
                        .Columns(cou).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "BEMERKUNG"
                        .Columns(cou).Caption = ColString.Item("357")
                    Case Else
                        .Columns(cou).Visible = False
                End Select
            Next
        End With
        ' Clears grouping, forces initialization and disables focused-cell appearance, in the same
        ' order as the other grids.
        gvMaterial.ClearGrouping()
        gcMaterial.ForceInitialize()
        gvMaterial.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' Rows are chosen by the class member Id_Wpv, not by a parameter, and SelID only picks the row
    ''' to focus.
    ''' </summary>
    Private Sub RefreshNachweis(ByVal SelID As String)
        Dim Locator As Integer
        ' The option SQLspWPVleistung can override the procedure name, and an empty value falls
        ' back to wfp_WPV_NACHWEIS_SEL. Any override must accept the same ID_WPV parameter.
        Dim SqlSel As String = LanviVo.C_Optionen.GetText("SQLspWPVleistung")
        If SqlSel = "" Then SqlSel = "wfp_WPV_NACHWEIS_SEL"
        gcNachweis.DataSource = DorlaVex.C_Data.Table(SqlSel, {DorlaVex.C_Data.ParBindInt32("ID_WPV", Id_Wpv)})
        With gvNachweis
            For cou = 0 To .Columns.Count - 1
                Select Case .Columns.Item(cou).FieldName
                    Case "DATUM_RECH"
                        ' No local ColString is declared here, so captions come from a class-level
                        ' ColString. It must already hold keys 341, 351 to 355, 612, 1292 and
                        ' 1293, or Item throws.
                        .Columns(cou).Caption = ColString.Item("351")
                        CalbeTra.c_format.to_string("", "dd.mm.yyyy")
                    Case "NUMMER_RECH"
                        .Columns(cou).Caption = ColString.Item("352")
                    Case "DATUM_LEIST"
                        .Columns(cou).Caption = ColString.Item("353")
                        CalbeTra.c_format.to_string("", "dd.mm.yyyy")
                    Case "DATUM_PLAN_YEAR"
                        .Columns(cou).Caption = ColString.Item("1293")
                    Case "DATUM_PLAN_MONTH"
                        .Columns(cou).Caption = ColString.Item("1292")
                    Case "MASS_LANG"
                        .Columns(cou).Caption = ColString.Item("341")
                    Case "HAG_KURZ"
                        ' Both group columns take their header from the uchHaGr_Nach control's
                        ' caption, and ME_KURZ and MENGE both take ucnMenge's. The grid headers
                        ' therefore follow those input controls.
                        .Columns(cou).Caption = uchHaGr_Nach.ValueCaption
                    Case "HSG_KURZ"
                        .Columns(cou).Caption = uchHaGr_Nach.ValueCaption
                    Case "ME_KURZ"
                        .Columns(cou).Caption = ucnMenge.ValueCaption
                    Case "MENGE"
                        .Columns(cou).Caption = ucnMenge.ValueCaption
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(cou), "0.00")
                    ' Income and expense columns are formatted with two decimals but, unlike the
                    ' plan grids, get no sum summary.
                    Case "EINNAHMEN"
                        .Columns(cou).Caption = ColString.Item("354")
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(cou), "0.00")
                    Case "AUSGABEN"
                        .Columns(cou).Caption = ColString.Item("355")
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(cou), "0.00")
                    Case "DOC_FILENAME"
                        .Columns(cou).Caption = ColString.Item("612")
                    Case Else
                        .Columns(cou).Visible = False
                End Select
            Next
        End With
        ' The finishing steps match the plan grids, so grouping from a previous contract load is
        ' cleared.
        gvNachweis.ClearGrouping()
        gcNachweis.ForceInitialize()
        gvNachweis.OptionsSelection.EnableAppearanceFocusedCell = False
        ' A SelID equal to 0 skips refocusing entirely.
        If SelID <> 0 Then
            Locator = gvNachweis.LocateByDisplayText(Locator, gvNachweis.Columns("ID"), SelID)
            If Locator <> Integer.MinValue Then
                gvNachweis.FocusedRowHandle = Locator
                ' The focus handler is called directly with Nothing for sender and arguments, so
                ' its follow-up work runs for the located row. The handler must therefore work
                ' without using either argument.
                gvNachweis_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
    End Sub

End Class
