' Sets up and opens the measure form for one record, and keeps its ribbon in step with the current
' mode and tab. Run resolves the measure type and hides the tabs the user's rights do not allow.
' It locks the record when opened modally, loads the header and passes the record ID and type ID
' to each embedded grid control before it shows the form. EnableButtons switches between browse
' mode (True) and edit mode (False): it first hides the page-dependent ribbon items and groups,
' then reveals only those that belong to the selected main tab and sub-tab. EnableGrid,
' ExecuteCustomAddon and SetQuasatorGemarkungCaption are helpers that read the same selected-page
' state through getMainSelectedPage.
Imports DevExpress.XtraBars
Imports LanviVo
Imports WfpLocCore
Imports DorlaVex
Imports JalviVia
Imports LanviVo.C_LayoutArt
Imports CalbeTra.C_Controles
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanreTo
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports LanviVo.C_Misc.C_db_Misc
Imports DevExpress.XtraLayout
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Tools
Imports DevExpress.XtraRichEdit
Imports WfpAI.AI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository


Partial Public Class F_OBRINO_Massnahme
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' A record ID of 0 opens a new, unsaved record; any other value opens that existing record,
    ''' and the rest of Run branches on this.
    ''' </summary>
    Private Sub Run(ByRef pIdOBRINO_KopfByRef As Integer, pMassnahmeTyp As String, pModal As Boolean, pReadOnly As Boolean)
        Call C_Loc.LoadFormStrings(Me, True)

        Dim frmAction As New CalneRio.C_FormAction(Me)
        frmAction.InitCustomActionMenu()
        ' Custom ribbon actions for the "OBRINO" key get GetSelectedIDs as their callback, so they
        ' can ask the form for its current record ID.
        frmAction.CustomRibbonAction("OBRINO", AddressOf GetSelectedIDs)
        Call SetQuasatorGemarkungCaption()

        ' These fields are set before any helper runs, because ValueData, the grid controls and
        ' EnableButtons all read them.
        IdOBRINO_Kopf = pIdOBRINO_KopfByRef
        bolReadOnly = pReadOnly
        bolModal = pModal
        bolChange = False

        ' The type code becomes its table ID, and "If Id_MassnahmeTyp Then" treats that integer as
        ' a Boolean. An ID of 0 therefore skips all setup, and the form is never shown.
        Id_MassnahmeTyp = C_OBRINO.GetID_T_MassnamheTyp(pMassnahmeTyp)
        If Id_MassnahmeTyp Then

            '552 Massnahmart
            C_Controls.RefreshEingabePlicht(xtpKopf.Controls, pMassnahmeTyp, "xtpKOPF")
            xtpMainAuftrag.PageVisible = C_SharedData.Lizenz("AUFTRAGS") > 0
            ' Each main tab is visible only when the user's rights node for that tab is visible.
            xtpMainMassnahme.PageVisible = C_Rights.IsNodeVisible("OBRINO_TAB_MASSNAHME")
            xtpMainAusschreibung.PageVisible = C_Rights.IsNodeVisible("OBRINO_TAB_AUSSCHREIBUNG")
            xtpMainArbeitsauftrag.PageVisible = C_Rights.IsNodeVisible("OBRINO_TAB_ARBEITSAUFTRAG")
            xtpMainAuftrag.PageVisible = C_Rights.IsNodeVisible("OBRINO_TAB_AUFTRAG")
            xtpMainVollzug.PageVisible = C_Rights.IsNodeVisible("OBRINO_TAB_VOLLZUG")

            ' If no tab is selected, the first visible tab is chosen. If the rights hide every
            ' tab, a message is shown and Run returns before the form is displayed.
            If xtcMain.SelectedTabPage Is Nothing Then
                For iTab As Integer = 0 To xtcMain.TabPages.Count - 1
                    If xtcMain.TabPages(iTab).PageVisible Then
                        xtcMain.SelectedTabPage = xtcMain.TabPages(iTab)
                        Exit For
                    End If
                Next

                If xtcMain.SelectedTabPage Is Nothing Then
                    C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Ok, "", "")
                    Return
                End If
            End If

            ' A modal open of an existing record tries to take the record lock. If the lock is not
            ' obtained, the form still opens but read-only, so EnableButtons later keeps New, Edit
            ' and Delete disabled.
            If (pModal) AndAlso pIdOBRINO_KopfByRef > 0 Then
                If Not C_Lock.LockOn("ID_OBRINO_KOPF", pIdOBRINO_KopfByRef) Then
                    bolReadOnly = True
                End If
            End If

            Call ValueData()
            Call RefreshKopf()

            ' Every grid control receives the same record ID, type ID and module key "OBRINO"; for
            ' a new record that ID is 0.
            Call ucGridGefahrdung.Run(IdOBRINO_Kopf, Id_MassnahmeTyp, "OBRINO")
            ' CInt("0" & ValueID) turns an empty ValueID into 0 and "5" into 5, so the contract
            ' grid gets 0 when no organisation is set.
            Call ucGridZugeordVertrag.Run(IdOBRINO_Kopf, Id_MassnahmeTyp, "OBRINO", CInt("0" & uchAclOrg.ValueID))
            Call ucGridSchutzobjekt.Run(IdOBRINO_Kopf, Id_MassnahmeTyp, "OBRINO")
            Call ucGridVerfahren.Run(IdOBRINO_Kopf, Id_MassnahmeTyp, "OBRINO")
            Call ucGridWerkzeug.Run(IdOBRINO_Kopf, Id_MassnahmeTyp, "OBRINO")
            Call ucFlache.Run(IdOBRINO_Kopf, Id_MassnahmeTyp, "OBRINO")
            Call ucDokumente.Run(IdOBRINO_Kopf, "OBRINO")
            ' Clicking a tab inside the area control re-runs the caption update, so the group
            ' title and the Quasator print button follow the chosen sub-tab.
            AddHandler ucFlache.OnXtraTabClick, AddressOf SetQuasatorGemarkungCaption

            Call RefreshKopf_Ausfuhrende()

            If IdOBRINO_Kopf = 0 Then
                ' The "0" prefix turns an ID such as 5 into "=05", which the database reads as 5.
                ' Rows(0) requires the type to exist in T_OBRINO_MASSNAHMEN, or it throws.
                Dim odt As DataTable = C_Data.Table("SELECT ID, KURZ, LANG  FROM T_OBRINO_MASSNAHMEN WHERE T_OBRINO_MASSNAHMEN.ID =0" & Id_MassnahmeTyp)

                ' The selection field is filled from the type row, so a new record already carries
                ' its measure type.
                uchMassnahme.ValueID = odt.Rows(0)("ID").ToString()
                uchMassnahme.Value = odt.Rows(0)("KURZ").ToString()
                uchMassnahme.ValueLong = odt.Rows(0)("LANG").ToString()
                odt = Nothing

                uchAdrWB.ValueFillDefaultOne()
                uchAclOrg.ValueFillDefault()
                uchSchaedling.ValueFillDefault()
                uchMerkmal.ValueFillDefault()
                uchFWJ.ValueFillDefault()
                uchDringlichkeit.ValueFillDefault()

                ' Today's date and a fresh number from GetNewNummer are proposed; nothing is
                ' written to the database here.
                ucdDatum.Value = Now()
                uctName.Value = C_OBRINO.GetNewNummer(Id_MassnahmeTyp)
            Else
                'Einzelbeatbeitung beginnen
                If pModal AndAlso Not C_Lock.LockOn("ID_OBRINO_KOPF", IdOBRINO_Kopf) Then
                    bolReadOnly = True
                End If
            End If

            Call InitReportsList()

            ' The map toggle is restored from the per-user stored bit, which later decides whether
            ' the map functions group can appear.
            If c_LetzteWerte.getBitUser("GMAP_OBRINO_SHOW", C_SharedData.ID_User) Then tgsShowMap.Checked = True

            ' The layout key is the form name joined with the type ID, so each measure type keeps
            ' its own layout; with type 3 the key ends in "_3". When LoadFormDX returns False, the
            ' listed grids get best-fit column widths instead.
            If Not C_Position.LoadFormDX(Me, Name & "_" & Id_MassnahmeTyp, {ucFlache.gcFlache, ucFlache.gcQuasator, ucFlache.gcGemarkung, gcAusfuhrendeData,
                            ucGridGefahrdung.gcGefahrdungData,
                            ucGridSchutzobjekt.gcSchutzobjektData,
                            ucGridVerfahren.gcVerfahrenData,
                            ucGridWerkzeug.gcWerkzeugData,
                            ucDokumente.gcDoc,
                            ucGridZugeordVertrag.gcData
                        }) Then
                gvAusfuhrendeData.BestFitColumns()
                ucGridGefahrdung.gvGefahrdungData.BestFitColumns()
                ucGridZugeordVertrag.gvData.BestFitColumns()
                ucGridSchutzobjekt.gvSchutzobjektData.BestFitColumns()
                ucGridVerfahren.gvVerfahrenData.BestFitColumns()
                ucGridWerkzeug.gvWerkzeugData.BestFitColumns()

                ucFlache.gvFlache.BestFitColumns()
                ucFlache.gvQuasator.BestFitColumns()
                ucFlache.gvGemarkung.BestFitColumns()

                ucDokumente.gvDoc.BestFitColumns()

            End If

            ' The integer ID converts to Boolean. An existing record (nonzero) starts in browse
            ' mode, while a new record (0) starts in edit mode with Save and Cancel enabled.
            EnableButtons(IdOBRINO_Kopf)


            Call ExecuteCustomAddon("OPEN")
            ' Calling the tab-change handler with Nothing applies the page-dependent state for the
            ' tab chosen above, as if the user had switched to it.
            xtcMain_SelectedPageChanged(Nothing, Nothing)

            ' ShowDialog blocks until the form closes; Show returns at once and leaves the form
            ' modeless.
            If pModal Then
                Me.ShowDialog()
            Else
                Me.Show()
            End If
        Else
            Return
        End If
    End Sub

    ''' <summary>
    ''' The integer ID is returned as a string by implicit conversion; it is "0" while the record is
    ''' unsaved.
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return IdOBRINO_Kopf
    End Function

    ''' <summary>
    ''' pValue True means browse mode and False means edit mode; every Enabled and PageEnabled
    ''' setting below is derived from it.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' The header group boxes accept input only in edit mode.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not (pValue), gcControlsKopf)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not (pValue), gcControlsKopfFrei)

        ' Record actions need browse mode, a writable form and an unchecked tgsGesppert. For
        ' example, browse mode on a writable record with tgsGesppert checked gives False.
        Dim bValue As Boolean = (Not bolReadOnly And pValue) And (Not tgsGesppert.Checked)

        Me.bbiNeu.Enabled = bValue
        Me.bbiNeuVollzug.Enabled = bValue
        Me.bbiBearbeiten.Enabled = bValue
        ' Save, Save-and-close and Cancel are the reverse of Close: they are available only while
        ' editing.
        Me.bbiSpeichern.Enabled = Not pValue
        Me.bbiSpeichernClose.Enabled = Not pValue
        Me.bbiAbbrechen.Enabled = Not pValue
        Me.bbiClose.Enabled = pValue
        Me.bbiLoschen.Enabled = bValue

        ' The page-dependent items are hidden first, and the Select Case below shows them again
        ' per tab. Save-related buttons stay hidden on the Auftrag tab.
        Me.bbiNeu.Visibility = BarItemVisibility.Never
        Me.bbiNeuVollzug.Visibility = BarItemVisibility.Never
        Me.bbiSpeichern.Visibility = If(getMainSelectedPage() = Me.xtpMainAuftrag.Name, BarItemVisibility.Never, BarItemVisibility.Always)
        Me.bbiSpeichernClose.Visibility = If(getMainSelectedPage() = Me.xtpMainAuftrag.Name, BarItemVisibility.Never, BarItemVisibility.Always)
        Me.bbiAbbrechen.Visibility = If(getMainSelectedPage() = Me.xtpMainAuftrag.Name, BarItemVisibility.Never, BarItemVisibility.Always)
        Me.bbiLoschen.Visibility = BarItemVisibility.Never

        Me.bbiInfo.Enabled = pValue
        Me.bbiExport.Enabled = pValue
        Me.bbiPrintPreview.Enabled = pValue
        Me.bbiReportPreview.Enabled = pValue

        ' Every special-action item and all five groups are hidden, so nothing shown for the
        ' previous tab remains visible.
        For iItem = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
            rpgSpecialAktionen.ItemLinks(iItem).Item.Visibility = BarItemVisibility.Never
        Next

        'Ribbon Group Visibility ausschalten
        Dim lstGroupsAll As New List(Of DevExpress.XtraBars.Ribbon.RibbonPageGroup)(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgAktionen, rpgDokumenten, rpgWoGem, rpgSpecialAktionen, rpgKartenfunktionen})
        For iGroups = 0 To lstGroupsAll.Count - 1
            lstGroupsAll(iGroups).Visible = False
        Next

        ' bliFlacheSoll follows Save and is enabled only in edit mode; bbiFreiText is enabled only
        ' in browse mode.
        Me.bliFlacheSoll.Enabled = Me.bbiSpeichern.Enabled
        Me.bbiFreiText.Enabled = Not Me.bbiSpeichern.Enabled
        Me.tgsFreigabe.Enabled = bValue
        ' Unlike bValue, this ignores tgsGesppert's own checked state, so a flagged record can
        ' still be unflagged.
        Me.tgsGesppert.Enabled = (Not bolReadOnly And pValue)
        Me.bbiImportGeo.Enabled = bValue
        Me.bbiSucheWOGemarkung.Enabled = bValue
        Me.bbiGeoBeschreibung.Enabled = bValue
        Me.bbiGeoFromQuasator.Enabled = bValue
        Me.bbiDelWOGem.Enabled = bValue
        Me.bbiAddWOGem.Enabled = bValue

        Me.bbiAddAuftrag.Enabled = bValue
        Me.bbiAddPOI.Enabled = bValue
        Me.bbiAddLine.Enabled = bValue
        Me.bbiAddPolygon.Enabled = bValue
        Me.bbiAddText.Enabled = bValue
        Me.bbiAddSymbol.Enabled = bValue
        Me.bbiAddPicture.Enabled = bValue

        ' 2023.05 Arbeitsauftrag Dokumente
        Me.bbiDocNeu.Enabled = bValue
        Me.bbiDocOpen.Enabled = bValue
        Me.bbiDocLoschen.Enabled = bValue


        ' The sub-areas and grid controls receive the same mode, so their own buttons match the
        ' form's mode.
        OBRINO_Plan_EnableButtons(pValue)
        ArbeitsAuftrag_EnableButtons(pValue)
        Vollzug_EnableButtons(pValue)

        '2023.06 new UC
        ucGridGefahrdung.EnableButtons(pValue)
        ucGridZugeordVertrag.EnableButtons(pValue)
        ucGridSchutzobjekt.EnableButtons(pValue)
        ucGridVerfahren.EnableButtons(pValue)
        ucGridWerkzeug.EnableButtons(pValue)

        ' This must follow the Save setting above, because EnableGrid reads bbiSpeichern.Enabled.
        Call EnableGrid(gvAusfuhrendeData, pValue)


        ' This reveals only the items and groups that belong to the selected main tab and, where
        ' relevant, its sub-tab.
        Select Case getMainSelectedPage()

            Case Me.xtpMainMassnahme.Name
                Select Case xtcOBRINO.SelectedTabPage.Name
                    Case Me.xtpKopf.Name
                        Me.tgsFreigabe.Visibility = BarItemVisibility.Always
                        Me.tgsGesppert.Visibility = BarItemVisibility.Always

                    Case Me.xtpFlache.Name
                        Me.tgsShowMap.Visibility = BarItemVisibility.Always
                        Me.bbiImportGeo.Visibility = BarItemVisibility.Always
                        Me.bbiSucheWOGemarkung.Visibility = BarItemVisibility.Always
                        Me.bbiGeoBeschreibung.Visibility = BarItemVisibility.Always
                        Me.bbiGeoFromQuasator.Visibility = BarItemVisibility.Always

                    Case Me.xtpPlan.Name
                        Me.bliFlacheSoll.Visibility = BarItemVisibility.Always
                        Me.bbiFreiText.Visibility = BarItemVisibility.Always

                    Case Me.xtpDokumente.Name
                        rpgDokumenten.Visible = True

                End Select

                ' The actions group appears on the header or plan sub-tab. The map functions group
                ' appears only when the map toggle is on and the area sub-tab is selected.
                rpgAktionen.Visible = (xtcOBRINO.SelectedTabPage.Name = Me.xtpKopf.Name Or xtcOBRINO.SelectedTabPage.Name = Me.xtpPlan.Name)
                rpgWoGem.Visible = (xtcOBRINO.SelectedTabPage.Name = Me.xtpFlache.Name)
                rpgKartenfunktionen.Visible = (tgsShowMap.Checked AndAlso xtcOBRINO.SelectedTabPage.Name = Me.xtpFlache.Name)

            Case Me.xtpMainArbeitsauftrag.Name
                If ArbeitsAuftrag_IsPageKopf() Then
                    Me.bbiNeu.Visibility = BarItemVisibility.Always
                    Me.bbiLoschen.Visibility = BarItemVisibility.Always
                ElseIf ArbeitsAuftrag_IsPageFlache() Then
                    Me.tgsShowMap.Visibility = BarItemVisibility.Always
                    Me.bbiImportGeo.Visibility = BarItemVisibility.Always
                    Me.bbiSucheWOGemarkung.Visibility = BarItemVisibility.Always
                    Me.bbiGeoBeschreibung.Visibility = BarItemVisibility.Always
                    Me.bbiGeoFromQuasator.Visibility = BarItemVisibility.Always
                End If

                rpgAktionen.Visible = ArbeitsAuftrag_IsPageKopf()
                rpgKartenfunktionen.Visible = (tgsShowMap.Checked AndAlso ArbeitsAuftrag_IsPageFlache())
                rpgWoGem.Visible = ArbeitsAuftrag_IsPageFlache()

                ' This assumes the first control on this page is a ucOBRINO_Arbeitsauftrag. Any other
                ' control makes the implicit conversion throw.
                Dim ucAuftrag As ucOBRINO_Arbeitsauftrag = Me.xtpMainArbeitsauftrag.Controls.Item(0)
                rpgDokumenten.Visible = (ucAuftrag.xtcAuftrag.SelectedTabPage.Name = ucAuftrag.xtpDokumente.Name)
                ucAuftrag = Nothing

            Case Me.xtpMainAuftrag.Name
                rpgAktionen.Visible = True
                Me.bbiNeu.Visibility = BarItemVisibility.Always
                Me.bbiLoschen.Visibility = BarItemVisibility.Always
                Me.bbiBearbeiten.Visibility = BarItemVisibility.Always
                Me.bbiAddAuftrag.Visibility = BarItemVisibility.Always

            ' The tender tab reveals nothing, so only the items that are always visible remain.
            Case Me.xtpMainAusschreibung.Name

            Case Me.xtpMainVollzug.Name
                ' Vollzug_IsPage returns the sub-tab name; any value other than "Plan", "Flache"
                ' or "Dokumente" leaves everything hidden.
                Dim strSelectedPageVollzug As String = Vollzug_IsPage()
                Select Case strSelectedPageVollzug

                    Case "Plan"
                        rpgAktionen.Visible = True
                        Me.bbiNeuVollzug.Visibility = BarItemVisibility.Always
                        Me.bliFlacheSoll.Visibility = BarItemVisibility.Always

                    Case "Flache"
                        rpgKartenfunktionen.Visible = tgsShowMap.Checked
                        rpgWoGem.Visible = True
                        Me.tgsShowMap.Visibility = BarItemVisibility.Always
                        Me.bbiImportGeo.Visibility = BarItemVisibility.Always
                        Me.bbiSucheWOGemarkung.Visibility = BarItemVisibility.Always
                        Me.bbiGeoBeschreibung.Visibility = BarItemVisibility.Always
                        Me.bbiGeoFromQuasator.Visibility = BarItemVisibility.Always

                    Case "Dokumente"
                        rpgDokumenten.Visible = True

                End Select

        End Select

        ' The special-actions group appears only if at least one of its items ended up with Always
        ' visibility.
        For iItem = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
            If rpgSpecialAktionen.ItemLinks(iItem).Item.Visibility = BarItemVisibility.Always Then
                rpgSpecialAktionen.Visible = True
                Exit For
            End If
        Next


        ' In edit mode every tab except the selected one is disabled, so the user stays on the
        ' page being edited; browse mode enables all tabs again.
        Dim i As Integer = 0
        For i = 0 To xtcOBRINO.TabPages.Count - 1
            If Not (xtcOBRINO.SelectedTabPageIndex = i) Then
                xtcOBRINO.TabPages(i).PageEnabled = pValue
            End If
        Next

        i = 0
        For i = 0 To xtcMain.TabPages.Count - 1
            If Not (xtcMain.SelectedTabPageIndex = i) Then
                xtcMain.TabPages(i).PageEnabled = pValue
            End If
        Next

        ' The ribbon takes focus only in browse mode.
        If pValue Then rcOBRINO.Focus()
    End Sub
    ''' <summary>
    ''' Browse mode allows sorting but no editing and no new-item row. Edit mode reverses this and
    ''' adds a new-item row at the bottom.
    ''' </summary>
    Private Sub EnableGrid(ByVal gv As GridView, ByVal pValue As Boolean)
        gv.OptionsCustomization.AllowSort = pValue
        gv.OptionsBehavior.Editable = Not (pValue)
        gv.OptionsView.NewItemRowPosition = If(pValue, NewItemRowPosition.None, NewItemRowPosition.Bottom)

        If gv.Columns("ID") IsNot Nothing Then
            With gv.Columns("ID")
                .OptionsColumn.AllowEdit = Not (pValue)
                .OptionsColumn.AllowFocus = Not (pValue)
                .OptionsColumn.ReadOnly = Not (pValue)

                ' The first button of the ID column's button editor is enabled only while Save is
                ' enabled, which means only in edit mode.
                If gv.Columns("ID").ColumnEdit IsNot Nothing Then
                    If TypeOf (gv.Columns("ID").ColumnEdit) Is RepositoryItemButtonEdit Then
                        CType(gv.Columns("ID").ColumnEdit, RepositoryItemButtonEdit).Buttons(0).Enabled = Me.bbiSpeichern.Enabled ' 0 = delete
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' For an unsaved record (ID 0) no add-on runs and the result is True. Otherwise a form key and
    ''' grid view are chosen per main tab; the tender tab keeps "OBRINO_KOPF" and passes no grid.
    ''' </summary>
    Private Function ExecuteCustomAddon(pAction As String) As Boolean

        ' Load CustomAddon

        Dim strFormKey As String = "OBRINO_KOPF"
        Dim gv As GridView = Nothing

        Dim bolResult As Boolean = True

        If IdOBRINO_Kopf <> 0 Then
            Select Case getMainSelectedPage()
                Case Me.xtpMainMassnahme.Name
                    strFormKey = "OBRINO_KOPF"

                Case Me.xtpMainArbeitsauftrag.Name
                    strFormKey = "OBRINO_AA_KOPF" ' Maske/Tab 
                    ' For Unterobjekte und Grid das Gridview
                    gv = ArbeitsAuftrag_Grid()?.MainView

                Case Me.xtpMainVollzug.Name
                    strFormKey = "OBRINO_VOLLZUG"
                    gv = Vollzug_Grid()?.MainView

                Case Me.xtpMainAuftrag.Name
                    strFormKey = "OBRINO_KOPF_AUFTRAG"
                    gv = Auftrag_Grid()?.MainView

            End Select

            Dim frmAction As New CalneRio.C_FormAction(Me)
            ' The result is returned to the caller; the "OPEN" call in Run does not use it.
            bolResult = frmAction.ExecuteCustomAddOn("F_OBRINO_Massnahme", pAction, CalneRio.FormActionParameter.FillParamters(strFormKey, IdOBRINO_Kopf, gv))
        End If
        Return bolResult
    End Function

    ''' <summary>
    ''' The captions come from text keys "998" and "326", and bbiDruckQuasator is shown only for the
    ''' Quasator sub-tab. This runs once during Run and again on each area-tab click.
    ''' </summary>
    Private Sub SetQuasatorGemarkungCaption()

        Select Case getMainSelectedPage()

            Case Me.xtpMainMassnahme.Name

                ' If neither the Gemarkung nor the Quasator tab is selected, nothing is changed.
                Select Case ucFlache.xtcEinsatzflache.SelectedTabPage.Name
                    Case ucFlache.xtpFlacheGemarkung.Name
                        Me.rpgWoGem.Text = ColString("998")
                        Me.bbiDruckQuasator.Visibility = BarItemVisibility.Never
                    Case ucFlache.xtpFlacheQuasator.Name
                        Me.rpgWoGem.Text = ColString("326")
                        Me.bbiDruckQuasator.Visibility = BarItemVisibility.Always
                End Select

            ' Unlike the Massnahme case, these branches always set both states, falling back to
            ' the "998" caption whenever the Quasator page is not active.
            Case Me.xtpMainArbeitsauftrag.Name
                Dim bolVisible As Boolean = ArbeitsAuftrag_FlacheIsPageQuasator()
                Me.bbiDruckQuasator.Visibility = If(bolVisible, BarItemVisibility.Always, BarItemVisibility.Never)
                If bolVisible Then
                    Me.rpgWoGem.Text = ColString("326")
                Else
                    Me.rpgWoGem.Text = ColString("998")
                End If

            Case Me.xtpMainVollzug.Name
                Dim bolVisible As Boolean = Vollzug_FlacheIsPageQuasator()
                Me.bbiDruckQuasator.Visibility = If(bolVisible, BarItemVisibility.Always, BarItemVisibility.Never)
                If bolVisible Then
                    Me.rpgWoGem.Text = ColString("326")
                Else
                    Me.rpgWoGem.Text = ColString("998")
                End If

        End Select


    End Sub

End Class
