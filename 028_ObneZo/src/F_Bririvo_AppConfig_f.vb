' RunMDI sets up this ribbon form before showing it. It loads localized strings and the custom
' action menu, then reads the address type lookup. Next it starts each grid control with its
' detail and overview panels and hooks one shared selection handler to four of them. Last, it sets
' the model and button state, restores or best-fits the grid layouts, and turns off multi-select
' before the form is finally shown.
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports ObneZo.SoltaRo
Imports CalneRio
Imports SoltaRo

Partial Public Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub RunMDI()
        ' dtTexte is replaced with a new empty table on every call, so calling RunMDI again starts
        ' it with no rows.
        dtTexte = New DataTable
        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()

        ' dtAdrTyp holds only the ID and LANG columns of every row in the address type table.
        dtAdrTyp = C_Data.Table("SELECT ID, LANG from T_JALVEVIA_ADRESS_TYP")

        ' Both Jalvevia and GridType are assigned before RunTO. The delivery-note and SIN grids
        ' below follow the same order before their own Run calls.
        ucTOgrid.Jalvevia = JalveviaType.Transport.JALVEVIA_Kode
        ucTOgrid.GridType = JalveviaType.Transport.JALVEVIA_Kode
        ucTOgrid.RunTO(ucTODetail, ucTOOverview,
                       ucTOProjDetail, ucTOProjOverview,
                       ucTOWarenDetail, ucTOWarenOverview,
                       ucTOEudrDetail, ucTOEudrOverview,
                       ucTOCertDetail, ucTOCertDetailOverview,
                       ucTOMap)
        ' The transport, delivery-note, SIN and contract grids all feed the same
        ' OnFieldSelectionChanged handler. The two filter grids get no handler.
        AddHandler ucTOgrid.OnFieldSelectionChanged, AddressOf OnFieldSelectionChanged

        ucTDNgrid.Jalvevia = JalveviaType.Lieferschein.JALVEVIA_Kode
        ucTDNgrid.GridType = JalveviaType.Lieferschein.JALVEVIA_Kode
        ucTDNgrid.RunTDN(ucTDNDetail, ucTDNOverview,
                         ucTDNProjDetail, ucTDNProjOverview,
                         ucTDNWarenDetail, ucTDNWarenOverview,
                         ucTDNEudrDetail, ucTDNEudrOverview,
                         ucTDNCertDetail, ucTDNCertDetailOverview)

        AddHandler ucTDNgrid.OnFieldSelectionChanged, AddressOf OnFieldSelectionChanged

        ucSINgrid.Jalvevia = JalveviaType.Bereitstellungsmeldung.JALVEVIA_Kode
        ucSINgrid.GridType = JalveviaType.Bereitstellungsmeldung.JALVEVIA_Kode
        ucSINgrid.RunSIN(ucSINDetail, ucSINOverview,
                         ucSINEudrDetail, ucSINEudrOverview,
                         ucSINCertDetail, ucSINCertDetailOverview)
        AddHandler ucSINgrid.OnFieldSelectionChanged, AddressOf OnFieldSelectionChanged

        ucTOgridFilter.Jalvevia = JalveviaType.Transport.JALVEVIA_Kode
        ' Jalvevia stays the plain transport code, but GridType gets the _FILTER suffix, so this grid
        ' is kept apart from ucTOgrid, which uses the plain code for both.
        ucTOgridFilter.GridType = JalveviaType.Transport.JALVEVIA_Kode + "_FILTER"
        ucTOgridFilter.RunFilter(ucTOFilterOverview)

        ucSINgridFilter.Jalvevia = JalveviaType.Bereitstellungsmeldung.JALVEVIA_Kode
        ucSINgridFilter.GridType = JalveviaType.Bereitstellungsmeldung.JALVEVIA_Kode + "_FILTER"
        ucSINgridFilter.RunFilter(ucSINFilterOverview)

        ' Unlike the other grids, the contract grid gets no Jalvevia or GridType here before it runs.
        ucVertragGrid.Run(ucVertragDetail, ucVertragOverview,
                          ucVertragMengeDetail, ucVertragMengeOverview,
                          ucVertragPreisDetail, ucVertragPreisOverview,
                          ucVertragEudrDetail, ucVertragEudrOverview,
                          ucVertragCertDetail, ucVertragCertDetailOverview)
        AddHandler ucVertragGrid.OnFieldSelectionChanged,
            AddressOf OnFieldSelectionChanged


        InitModelle(-1)
        EnableButtons(True)

        ' The same seven grid controls go to LoadFormDX, including gcText. Only a True result
        ' leads to SetColumnOrder on the six JALVEVIA grids. Otherwise every view is best-fitted,
        ' and gvText is best-fitted only in that branch.
        If C_Position.LoadFormDX(Me, {ucTOgrid.gcJALVEVIA, ucTDNgrid.gcJALVEVIA, ucSINgrid.gcJALVEVIA,
                       ucTOgridFilter.gcJALVEVIA, ucSINgridFilter.gcJALVEVIA, gcText, ucVertragGrid.gcJALVEVIA}) Then
            ucTOgrid.SetColumnOrder()
            ucTOgridFilter.SetColumnOrder()
            ucTDNgrid.SetColumnOrder()
            ucSINgrid.SetColumnOrder()
            ucSINgridFilter.SetColumnOrder()
            ucVertragGrid.SetColumnOrder()
        Else
            ucTOgrid.gvJALVEVIA.BestFitColumns()
            ucTDNgrid.gvJALVEVIA.BestFitColumns()
            ucSINgrid.gvJALVEVIA.BestFitColumns()
            ucTOgridFilter.gvJALVEVIA.BestFitColumns()
            ucSINgridFilter.gvJALVEVIA.BestFitColumns()
            ucVertragGrid.gvJALVEVIA.BestFitColumns()
            gvText.BestFitColumns()
        End If

        ' This runs after both branches, so it applies whether or not a saved layout was found.
        SetTexteColumns()

        ' This is set after the layout is loaded, so it is the value in effect whatever LoadFormDX
        ' applied. gvText is not included.
        ucTOgrid.gvJALVEVIA.OptionsSelection.MultiSelect = False
        ucTDNgrid.gvJALVEVIA.OptionsSelection.MultiSelect = False
        ucSINgrid.gvJALVEVIA.OptionsSelection.MultiSelect = False
        ucTOgridFilter.gvJALVEVIA.OptionsSelection.MultiSelect = False
        ucSINgridFilter.gvJALVEVIA.OptionsSelection.MultiSelect = False
        ucVertragGrid.gvJALVEVIA.OptionsSelection.MultiSelect = False
        ' Show comes last, so the form first appears with every grid running and laid out.
        MyBase.Show()
    End Sub
End Class
