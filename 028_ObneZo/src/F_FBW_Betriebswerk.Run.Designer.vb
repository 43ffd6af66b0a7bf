Partial Class F_FBW_Betriebswerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        gvBaumartSum.OptionsView.ColumnAutoWidth = False
        gvBaumartSum.OptionsView.ShowFooter = True
        gvBaumartSum.OptionsView.ShowGroupPanel = False
        xtpStandort.Controls.Add(sccStandort)
        xtpStandort.Name = "xtpStandort"
        xtpStandort.Size = New Size(698, 267)
        xtpStandort.Text = "Standort$"
        sccStandort.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left) Or AnchorStyles.Right, AnchorStyles)
        sccStandort.Horizontal = False
        sccStandort.IsSplitterFixed = True
        sccStandort.Location = New Point(5, 5)
        sccStandort.Name = "sccStandort"
        sccStandort.Panel1.Controls.Add(gcStandort)
        sccStandort.Panel1.Text = "Panel1"
        sccStandort.Panel2.Controls.Add(gcStandortSum)
        sccStandort.Panel2.Text = "Panel2"
        sccStandort.Size = New Size(690, 250)
        sccStandort.SplitterPosition = 125
        sccStandort.TabIndex = 5
        gcStandort.Dock = DockStyle.Fill
        gcStandort.EmbeddedNavigator.Buttons.Append.Visible = False
        gcStandort.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcStandort.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcStandort.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcStandort.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcStandort.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcStandort.Location = New Point(0, 0)
        gcStandort.MainView = gvStandort
        gcStandort.Name = "gcStandort"
        gcStandort.Size = New Size(690, 125)
        gcStandort.TabIndex = 3
        gcStandort.UseEmbeddedNavigator = True
        gcStandort.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvStandort})
        gvStandort.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.Default
        gvStandort.GridControl = gcStandort
        gvStandort.Name = "gvStandort"
        gvStandort.OptionsBehavior.Editable = False
        gvStandort.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvStandort.OptionsSelection.EnableAppearanceFocusedCell = False
        gvStandort.OptionsView.ColumnAutoWidth = False
        gvStandort.OptionsView.ShowFooter = True
        gvStandort.OptionsView.ShowGroupPanel = False
        gcStandortSum.Dock = DockStyle.Fill
        gcStandortSum.EmbeddedNavigator.Buttons.Append.Visible = False
        gcStandortSum.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcStandortSum.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcStandortSum.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcStandortSum.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcStandortSum.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcStandortSum.Location = New Point(0, 0)
        gcStandortSum.MainView = gvStandortSum
        gcStandortSum.Name = "gcStandortSum"
        gcStandortSum.Size = New Size(690, 115)
        gcStandortSum.TabIndex = 4
        gcStandortSum.UseEmbeddedNavigator = True
        gcStandortSum.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvStandortSum})
        gvStandortSum.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.Default
        gvStandortSum.GridControl = gcStandortSum
        gvStandortSum.Name = "gvStandortSum"
        gvStandortSum.OptionsBehavior.Editable = False
        gvStandortSum.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvStandortSum.OptionsSelection.EnableAppearanceFocusedCell = False
        gvStandortSum.OptionsView.ColumnAutoWidth = False
        gvStandortSum.OptionsView.ShowFooter = True
        gvStandortSum.OptionsView.ShowGroupPanel = False
        xtpPlanung.Controls.Add(sccPlanung)
        xtpPlanung.Name = "xtpPlanung"
        xtpPlanung.Size = New Size(698, 267)
        xtpPlanung.Text = "Planung$"
        sccPlanung.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left) Or AnchorStyles.Right, AnchorStyles)
        sccPlanung.Horizontal = False
        sccPlanung.IsSplitterFixed = True
        sccPlanung.Location = New Point(5, 5)
        sccPlanung.Name = "sccPlanung"
        sccPlanung.Panel1.Controls.Add(gcPlanung)
        sccPlanung.Panel1.Text = "Panel1"
        sccPlanung.Panel2.Controls.Add(gcPlanungSum)
        sccPlanung.Panel2.Text = "Panel2"
        sccPlanung.Size = New Size(690, 250)
        sccPlanung.SplitterPosition = 125
        sccPlanung.TabIndex = 6
        gcPlanung.Dock = DockStyle.Fill
        gcPlanung.EmbeddedNavigator.Buttons.Append.Visible = False
        gcPlanung.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcPlanung.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcPlanung.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcPlanung.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcPlanung.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcPlanung.Location = New Point(0, 0)
        gcPlanung.MainView = gvPlanung
        gcPlanung.Name = "gcPlanung"
        gcPlanung.Size = New Size(690, 125)
        gcPlanung.TabIndex = 4
        gcPlanung.UseEmbeddedNavigator = True
        gcPlanung.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvPlanung})
        gvPlanung.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.Default
        gvPlanung.GridControl = gcPlanung
        gvPlanung.Name = "gvPlanung"
        gvPlanung.OptionsBehavior.Editable = False
        gvPlanung.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvPlanung.OptionsSelection.EnableAppearanceFocusedCell = False
        gvPlanung.OptionsView.ColumnAutoWidth = False
        gvPlanung.OptionsView.ShowFooter = True
        gvPlanung.OptionsView.ShowGroupPanel = False
        gcPlanungSum.Dock = DockStyle.Fill
        gcPlanungSum.EmbeddedNavigator.Buttons.Append.Visible = False
        gcPlanungSum.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcPlanungSum.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcPlanungSum.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcPlanungSum.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcPlanungSum.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcPlanungSum.Location = New Point(0, 0)
        gcPlanungSum.MainView = gvPlanungSum
        gcPlanungSum.Name = "gcPlanungSum"
        gcPlanungSum.Size = New Size(690, 115)
        gcPlanungSum.TabIndex = 5
        gcPlanungSum.UseEmbeddedNavigator = True
        gcPlanungSum.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvPlanungSum})
        gvPlanungSum.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.Default
        gvPlanungSum.GridControl = gcPlanungSum
        gvPlanungSum.Name = "gvPlanungSum"
        gvPlanungSum.OptionsBehavior.Editable = False
        gvPlanungSum.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvPlanungSum.OptionsSelection.EnableAppearanceFocusedCell = False
        gvPlanungSum.OptionsView.ColumnAutoWidth = False
        gvPlanungSum.OptionsView.ShowFooter = True
        gvPlanungSum.OptionsView.ShowGroupPanel = False
        xtpVollzug.Controls.Add(sccVollzug)
        xtpVollzug.Name = "xtpVollzug"
        xtpVollzug.Size = New Size(698, 267)
        xtpVollzug.Text = "Vollzug$"
        sccVollzug.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left) Or AnchorStyles.Right, AnchorStyles)
        sccVollzug.Horizontal = False
        sccVollzug.IsSplitterFixed = True
        sccVollzug.Location = New Point(5, 5)
        sccVollzug.Name = "sccVollzug"
        sccVollzug.Panel1.Controls.Add(gcVollzug)
        sccVollzug.Panel1.Text = "Panel1"
        sccVollzug.Panel2.Controls.Add(gcVollzugSum)
        sccVollzug.Panel2.Text = "Panel2"
        sccVollzug.Size = New Size(690, 250)
        sccVollzug.SplitterPosition = 125
        sccVollzug.TabIndex = 7
        gcVollzug.Dock = DockStyle.Fill
        gcVollzug.EmbeddedNavigator.Buttons.Append.Visible = False
        gcVollzug.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcVollzug.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcVollzug.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcVollzug.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcVollzug.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcVollzug.Location = New Point(0, 0)
        gcVollzug.MainView = gvVollzug
        gcVollzug.Name = "gcVollzug"
        gcVollzug.Size = New Size(690, 125)
        gcVollzug.TabIndex = 3
        gcVollzug.UseEmbeddedNavigator = True
        gcVollzug.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvVollzug})
        gvVollzug.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.Default
        gvVollzug.GridControl = gcVollzug
        gvVollzug.Name = "gvVollzug"
        gvVollzug.OptionsBehavior.Editable = False
        gvVollzug.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvVollzug.OptionsSelection.EnableAppearanceFocusedCell = False
        gvVollzug.OptionsView.ColumnAutoWidth = False
        gvVollzug.OptionsView.ShowFooter = True
        gvVollzug.OptionsView.ShowGroupPanel = False
        gcVollzugSum.Dock = DockStyle.Fill
        gcVollzugSum.EmbeddedNavigator.Buttons.Append.Visible = False
        gcVollzugSum.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcVollzugSum.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcVollzugSum.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcVollzugSum.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcVollzugSum.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcVollzugSum.Location = New Point(0, 0)
        gcVollzugSum.MainView = gvVollzugSum
        gcVollzugSum.Name = "gcVollzugSum"
        gcVollzugSum.Size = New Size(690, 115)
        gcVollzugSum.TabIndex = 6
        gcVollzugSum.UseEmbeddedNavigator = True
        gcVollzugSum.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvVollzugSum})
        gvVollzugSum.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.Default
        gvVollzugSum.GridControl = gcVollzugSum
        gvVollzugSum.Name = "gvVollzugSum"
        gvVollzugSum.OptionsBehavior.Editable = False
        gvVollzugSum.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvVollzugSum.OptionsSelection.EnableAppearanceFocusedCell = False
        gvVollzugSum.OptionsView.ColumnAutoWidth = False
        gvVollzugSum.OptionsView.ShowFooter = True
        gvVollzugSum.OptionsView.ShowGroupPanel = False
        gcQuasator.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left) Or AnchorStyles.Right, AnchorStyles)
        gcQuasator.Controls.Add(ucnNutzungssatz)
        gcQuasator.Controls.Add(ucnHektar)
        gcQuasator.Controls.Add(uchMassenermittlung)
        gcQuasator.Controls.Add(uchNA)
        gcQuasator.Controls.Add(uchQuasator)
        gcQuasator.Location = New Point(4, 5)
        gcQuasator.Name = "gcQuasator"
        gcQuasator.ShowCaption = False
        gcQuasator.Size = New Size(701, 75)
        gcQuasator.TabIndex = 0
        gcQuasator.Text = "GroupControl1"
        ucnNutzungssatz.Location = New Point(355, 30)
        ucnNutzungssatz.Margin = New Padding(0)
        ucnNutzungssatz.Name = "ucnNutzungssatz"
        ucnNutzungssatz.Size = New Size(340, 20)
        ucnNutzungssatz.TabIndex = 4
        ucnNutzungssatz.ValueCaption = "Nutzungssatz$"
        ucnNutzungssatz.ValueDecimal = 4
        ucnNutzungssatz.ValueSize = 9
        '
        'ucnHektar
        '
        ucnHektar.Location = New Point(355, 10)
        ucnHektar.Margin = New Padding(0)
        ucnHektar.Name = "ucnHektar"
        ucnHektar.Size = New Size(340, 20)
        ucnHektar.TabIndex = 3
        ucnHektar.ValueCaption = "Hektar$"
        ucnHektar.ValueDecimal = 4
        ucnHektar.ValueSize = 9
        '
        'uchMassenermittlung
        '
        uchMassenermittlung.Location = New Point(10, 50)
        uchMassenermittlung.Margin = New Padding(0)
        uchMassenermittlung.Name = "uchMassenermittlung"
        uchMassenermittlung.Size = New Size(340, 20)
        uchMassenermittlung.TabIndex = 2
        uchMassenermittlung.ValueCaption = "Massenermittlung$"
        uchMassenermittlung.valueDataTableSQL = Nothing
        uchMassenermittlung.ValueModel = Nothing
        '
        'uchNA
        '
        uchNA.Location = New Point(10, 30)
        uchNA.Margin = New Padding(0)
        uchNA.Name = "uchNA"
        uchNA.Size = New Size(340, 20)
        uchNA.TabIndex = 1
        uchNA.ValueCaption = "NA$"
        uchNA.valueDataTableSQL = Nothing
        uchNA.ValueModel = Nothing
        '
        'uchQuasator
        '
        uchQuasator.Location = New Point(10, 10)
        uchQuasator.Margin = New Padding(0)
        uchQuasator.Name = "uchQuasator"
        uchQuasator.Size = New Size(340, 20)
        uchQuasator.TabIndex = 0
        uchQuasator.ValueCaption = "Quasator$"
        uchQuasator.valueDataTableSQL = Nothing
        uchQuasator.ValueModel = Nothing
        '
        'gcQuasatorBestend
        '
        gcQuasatorBestend.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left) Or AnchorStyles.Right, AnchorStyles)
        gcQuasatorBestend.Controls.Add(gcWaldFunktion)
        gcQuasatorBestend.Controls.Add(lcBestandsform)
        gcQuasatorBestend.Controls.Add(uctSchichtigkeit)
        gcQuasatorBestend.Controls.Add(ucrBeschreibung)
        gcQuasatorBestend.Controls.Add(uctStabilitaet)
        gcQuasatorBestend.Controls.Add(uctQualitaet)
        gcQuasatorBestend.Controls.Add(uctSchlussgradBis)
        gcQuasatorBestend.Controls.Add(uctSchlussgradVon)
        gcQuasatorBestend.Controls.Add(uchMischungsformBis)
        gcQuasatorBestend.Controls.Add(uchMischungsformVon)
        gcQuasatorBestend.Controls.Add(uctBestandsform)
        gcQuasatorBestend.Location = New Point(4, 87)
        gcQuasatorBestend.Name = "gcQuasatorBestend"
        gcQuasatorBestend.ShowCaption = False
        gcQuasatorBestend.Size = New Size(701, 230)
        gcQuasatorBestend.TabIndex = 1
        gcQuasatorBestend.Text = "GroupControl1"
        gcWaldFunktion.EmbeddedNavigator.Buttons.Append.Visible = False
        gcWaldFunktion.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcWaldFunktion.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcWaldFunktion.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcWaldFunktion.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcWaldFunktion.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcWaldFunktion.Location = New Point(350, 70)
        gcWaldFunktion.MainView = gvWaldFunktion
        gcWaldFunktion.Name = "gcWaldFunktion"
        gcWaldFunktion.Size = New Size(340, 154)
        gcWaldFunktion.TabIndex = 9
        gcWaldFunktion.UseEmbeddedNavigator = True
        gcWaldFunktion.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvWaldFunktion})
        gvWaldFunktion.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.Default
        gvWaldFunktion.GridControl = gcWaldFunktion
        gvWaldFunktion.Name = "gvWaldFunktion"
        gvWaldFunktion.OptionsBehavior.Editable = False
        gvWaldFunktion.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvWaldFunktion.OptionsSelection.EnableAppearanceFocusedCell = False
        gvWaldFunktion.OptionsView.ColumnAutoWidth = False
        gvWaldFunktion.OptionsView.ShowFooter = True
        gvWaldFunktion.OptionsView.ShowGroupPanel = False
        lcBestandsform.Location = New Point(10, 10)
        lcBestandsform.Name = "lcBestandsform"
        lcBestandsform.Size = New Size(72, 13)
        lcBestandsform.TabIndex = 20
        lcBestandsform.Text = "Bestandsform$"
        '
        'uctSchichtigkeit
        '
        uctSchichtigkeit.Location = New Point(10, 85)
        uctSchichtigkeit.Margin = New Padding(0)
        uctSchichtigkeit.Name = "uctSchichtigkeit"
        uctSchichtigkeit.Size = New Size(340, 20)
        uctSchichtigkeit.TabIndex = 6
        uctSchichtigkeit.ValueCaption = "Schichtigkeit$"
        uctSchichtigkeit.ValueMaxLenght = 50
        uctSchichtigkeit.ValueSizeLong = True
        '
        'ucrBeschreibung
        '
        ucrBeschreibung.Location = New Point(10, 125)
        ucrBeschreibung.Margin = New Padding(0)
        ucrBeschreibung.Name = "ucrBeschreibung"
        ucrBeschreibung.Size = New Size(335, 100)
        ucrBeschreibung.TabIndex = 8
        ucrBeschreibung.ValueCaption = "Beschreibung$"
        ucrBeschreibung.ValueMaxLenght = 500
        '
        'uctStabilitaet
        '
        uctStabilitaet.Location = New Point(10, 105)
        uctStabilitaet.Margin = New Padding(0)
        uctStabilitaet.Name = "uctStabilitaet"
        uctStabilitaet.Size = New Size(340, 20)
        uctStabilitaet.TabIndex = 7
        uctStabilitaet.ValueCaption = "Stabilitaet$"
        uctStabilitaet.ValueMaxLenght = 250
        uctStabilitaet.ValueSizeLong = True
        '
        'uctQualitaet
        '
        uctQualitaet.Location = New Point(10, 65)
        uctQualitaet.Margin = New Padding(0)
        uctQualitaet.Name = "uctQualitaet"
        uctQualitaet.Size = New Size(340, 20)
        uctQualitaet.TabIndex = 5
        uctQualitaet.ValueCaption = "Qualitaet$"
        uctQualitaet.ValueMaxLenght = 250
        uctQualitaet.ValueSizeLong = True
        '
        'uctSchlussgradBis
        '
        uctSchlussgradBis.Location = New Point(355, 45)
        uctSchlussgradBis.Margin = New Padding(0)
        uctSchlussgradBis.Name = "uctSchlussgradBis"
        uctSchlussgradBis.Size = New Size(340, 20)
        uctSchlussgradBis.TabIndex = 4
        uctSchlussgradBis.ValueCaption = "SchlussgradBis$"
        uctSchlussgradBis.ValueMaxLenght = 50
        uctSchlussgradBis.ValueSizeLong = True
        '
        'uctSchlussgradVon
        '
        uctSchlussgradVon.Location = New Point(10, 45)
        uctSchlussgradVon.Margin = New Padding(0)
        uctSchlussgradVon.Name = "uctSchlussgradVon"
        uctSchlussgradVon.Size = New Size(340, 20)
        uctSchlussgradVon.TabIndex = 3
        uctSchlussgradVon.ValueCaption = "SchlussgradVon$"
        uctSchlussgradVon.ValueMaxLenght = 50
        uctSchlussgradVon.ValueSizeLong = True
        '
        'uchMischungsformBis
        '
        uchMischungsformBis.Location = New Point(355, 25)
        uchMischungsformBis.Margin = New Padding(0)
        uchMischungsformBis.Name = "uchMischungsformBis"
        uchMischungsformBis.Size = New Size(340, 20)
        uchMischungsformBis.TabIndex = 2
        uchMischungsformBis.ValueCaption = "MischungsformBis$"
        uchMischungsformBis.valueDataTableSQL = Nothing
        uchMischungsformBis.ValueModel = Nothing
        '
        'uchMischungsformVon
        '
        uchMischungsformVon.Location = New Point(10, 25)
        uchMischungsformVon.Margin = New Padding(0)
        uchMischungsformVon.Name = "uchMischungsformVon"
        uchMischungsformVon.Size = New Size(340, 20)
        uchMischungsformVon.TabIndex = 1
        uchMischungsformVon.ValueCaption = "MischungsformVon$"
        uchMischungsformVon.valueDataTableSQL = Nothing
        uchMischungsformVon.ValueModel = Nothing
        '
        'uctBestandsform
        '
        uctBestandsform.Location = New Point(110, 5)
        uctBestandsform.Margin = New Padding(0)
        uctBestandsform.Name = "uctBestandsform"
        uctBestandsform.Size = New Size(580, 20)
        uctBestandsform.TabIndex = 0
        uctBestandsform.ValueCaption = "Bestandsform$"
        uctBestandsform.ValueCaptionVisible = False
        uctBestandsform.ValueLongVisible = False
        uctBestandsform.ValueMaxLenght = 250
        uctBestandsform.ValueWidth = 580
        '
        'xtpPDF
        '
        xtpPDF.Controls.Add(pvPdf)
        xtpPDF.Name = "xtpPDF"
        xtpPDF.Size = New Size(708, 627)
        xtpPDF.Text = "Letzter Ausdruck Bestandesblatt$"
        pvPdf.Dock = DockStyle.Fill
        pvPdf.Location = New Point(0, 0)
        pvPdf.MenuManager = rcOBRINO
        pvPdf.Name = "pvPdf"
        pvPdf.Size = New Size(708, 627)
        pvPdf.TabIndex = 1
        pvPdf.ZoomMode = DevExpress.XtraPdfViewer.PdfZoomMode.FitToWidth
        '
        'nbcWO
        '
        nbcWO.ActiveGroup = nvg
        nbcWO.Controls.Add(NavBarGroupControlContainer1)
        nbcWO.Dock = DockStyle.Left
        nbcWO.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {nvg})
        nbcWO.LinkSelectionMode = DevExpress.XtraNavBar.LinkSelectionModeType.OneInGroup
        nbcWO.Location = New Point(0, 0)
        nbcWO.Margin = New Padding(0)
        nbcWO.Name = "nbcWO"
        nbcWO.NavigationPaneGroupClientHeight = 160
        nbcWO.NavigationPaneMaxVisibleGroups = 5
        nbcWO.OptionsNavPane.ExpandedWidth = 249
        nbcWO.OptionsNavPane.ShowOverflowButton = False
        nbcWO.OptionsNavPane.ShowOverflowPanel = False
        nbcWO.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.SideBar
        nbcWO.Size = New Size(249, 662)
        nbcWO.StoreDefaultPaintStyleName = True
        nbcWO.TabIndex = 24
        nbcWO.Text = "navBarControl1"
        '
        'nvg
        '
        nvg.Caption = "Quasator Auswahl$"
        nvg.ControlContainer = NavBarGroupControlContainer1
        nvg.Expanded = True
        nvg.GroupClientHeight = 80
        nvg.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        nvg.Name = "nvg"
        '
        'NavBarGroupControlContainer1
        '
        NavBarGroupControlContainer1.Appearance.BackColor = SystemColors.Control
        NavBarGroupControlContainer1.Appearance.Options.UseBackColor = True
        NavBarGroupControlContainer1.Controls.Add(tlQuasator)
        NavBarGroupControlContainer1.Name = "NavBarGroupControlContainer1"
        NavBarGroupControlContainer1.Size = New Size(249, 590)
        NavBarGroupControlContainer1.TabIndex = 0
        '
        'tlQuasator
        '
        tlQuasator.Dock = DockStyle.Fill
        tlQuasator.Location = New Point(0, 0)
        tlQuasator.Name = "tlQuasator"
        tlQuasator.OptionsBehavior.Editable = False
        tlQuasator.OptionsCustomization.AllowBandMoving = False
        tlQuasator.OptionsCustomization.AllowBandResizing = False
        tlQuasator.OptionsCustomization.AllowColumnMoving = False
        tlQuasator.OptionsCustomization.AllowFilter = False
        tlQuasator.OptionsCustomization.AllowQuickHideColumns = False
        tlQuasator.OptionsCustomization.AllowSort = False
        tlQuasator.OptionsFilter.ExpandNodesOnFiltering = True
        tlQuasator.OptionsFind.AllowIncrementalSearch = True
        tlQuasator.OptionsFind.AlwaysVisible = True
        tlQuasator.OptionsFind.Condition = DevExpress.Data.Filtering.FilterCondition.Contains
        tlQuasator.OptionsFind.ExpandNodesOnIncrementalSearch = True
        tlQuasator.OptionsMenu.EnableColumnMenu = False
        tlQuasator.OptionsMenu.EnableFooterMenu = False
        tlQuasator.OptionsMenu.ShowAutoFilterRowItem = False
        tlQuasator.OptionsSelection.EnableAppearanceFocusedCell = False
        tlQuasator.OptionsView.AutoWidth = False
        tlQuasator.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.RowFocus
        tlQuasator.OptionsView.ShowAutoFilterRow = True
        tlQuasator.OptionsView.ShowHorzLines = False
        tlQuasator.OptionsView.ShowIndicator = False
        tlQuasator.OptionsView.ShowVertLines = False
        tlQuasator.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowForFocusedRow
        tlQuasator.Size = New Size(249, 590)
        tlQuasator.TabIndex = 26
        '
        'ucMap
        '
        ucMap.Dock = DockStyle.Fill
        ucMap.Location = New Point(0, 0)
        ucMap.Name = "ucMap"
        ucMap.Padding = New Padding(5)
        ucMap.Size = New Size(220, 662)
        ucMap.TabIndex = 1
        '
        'nameColumn
        '
        nameColumn.Caption = "Name"
        nameColumn.FieldName = "Name"
        nameColumn.Name = "nameColumn"
        nameColumn.Visible = True
        nameColumn.VisibleIndex = 0
        '
        'PdfBarController1
        '
        PdfBarController1.BarItems.Add(PdfFileOpenBarItem1)
        PdfBarController1.BarItems.Add(PdfFileSaveAsBarItem1)
        PdfBarController1.BarItems.Add(PdfFilePrintBarItem1)
        PdfBarController1.BarItems.Add(PdfFindTextBarItem1)
        PdfBarController1.BarItems.Add(PdfPreviousPageBarItem1)
        PdfBarController1.BarItems.Add(PdfNextPageBarItem1)
        PdfBarController1.BarItems.Add(PdfSetPageNumberBarItem1)
        PdfBarController1.BarItems.Add(PdfZoomOutBarItem1)
        PdfBarController1.BarItems.Add(PdfZoomInBarItem1)
        PdfBarController1.BarItems.Add(PdfZoom10CheckItem1)
        PdfBarController1.BarItems.Add(PdfZoom25CheckItem1)
        PdfBarController1.BarItems.Add(PdfZoom50CheckItem1)
        PdfBarController1.BarItems.Add(PdfZoom75CheckItem1)
        PdfBarController1.BarItems.Add(PdfZoom100CheckItem1)
        PdfBarController1.BarItems.Add(PdfZoom125CheckItem1)
        PdfBarController1.BarItems.Add(PdfZoom150CheckItem1)
        PdfBarController1.BarItems.Add(PdfZoom200CheckItem1)
        PdfBarController1.BarItems.Add(PdfZoom400CheckItem1)
        PdfBarController1.BarItems.Add(PdfZoom500CheckItem1)
        PdfBarController1.BarItems.Add(PdfSetActualSizeZoomModeCheckItem1)
        PdfBarController1.BarItems.Add(PdfSetPageLevelZoomModeCheckItem1)
        PdfBarController1.BarItems.Add(PdfSetFitWidthZoomModeCheckItem1)
        PdfBarController1.BarItems.Add(PdfSetFitVisibleZoomModeCheckItem1)
        PdfBarController1.BarItems.Add(PdfExactZoomListBarSubItem1)
        PdfBarController1.Control = pvPdf
        '
        ' svgImageSmall
        '
        svgImageSmall.Add("3flags", "WfpSVGImageGallery.Icons.3flags.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("3trafficlightsrimmed", "WfpSVGImageGallery.Icons.3trafficlightsrimmed.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("5quarters", "WfpSVGImageGallery.Icons.5quarters.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("about", "WfpSVGImageGallery.Icons.about.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("accounting", "WfpSVGImageGallery.Icons.accounting.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_add", "WfpSVGImageGallery.Icons.actions_add.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_calendar", "WfpSVGImageGallery.Icons.actions_calendar.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("Actions_Check", "WfpSVGImageGallery.Icons.Actions_Check.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("Actions_Clear", "WfpSVGImageGallery.Icons.Actions_Clear.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_comment", "WfpSVGImageGallery.Icons.actions_comment.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_deletecircled", "WfpSVGImageGallery.Icons.actions_deletecircled.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_edit", "WfpSVGImageGallery.Icons.actions_edit.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_flag", "WfpSVGImageGallery.Icons.actions_flag.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_forbid", "WfpSVGImageGallery.Icons.actions_forbid.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_fullscreen", "WfpSVGImageGallery.Icons.actions_fullscreen.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_list", "WfpSVGImageGallery.Icons.actions_list.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_refresh", "WfpSVGImageGallery.Icons.actions_refresh.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_remove", "WfpSVGImageGallery.Icons.actions_remove.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_send", "WfpSVGImageGallery.Icons.actions_send.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_table", "WfpSVGImageGallery.Icons.actions_table.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_trash", "WfpSVGImageGallery.Icons.actions_trash.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_user", "WfpSVGImageGallery.Icons.actions_user.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_zoom", "WfpSVGImageGallery.Icons.actions_zoom.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("addfile", "WfpSVGImageGallery.Icons.addfile.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignhorizontalbottom", "WfpSVGImageGallery.Icons.alignhorizontalbottom.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignhorizontalcenter", "WfpSVGImageGallery.Icons.alignhorizontalcenter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignhorizontaltop", "WfpSVGImageGallery.Icons.alignhorizontaltop.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignverticalcenter", "WfpSVGImageGallery.Icons.alignverticalcenter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("allowuserstoeditranges", "WfpSVGImageGallery.Icons.allowuserstoeditranges.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("applychanges", "WfpSVGImageGallery.Icons.applychanges.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("assigntask", "WfpSVGImageGallery.Icons.assigntask.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("boundimage", "WfpSVGImageGallery.Icons.boundimage.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_appointment", "WfpSVGImageGallery.Icons.bo_appointment.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_contact", "WfpSVGImageGallery.Icons.bo_contact.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_contract", "WfpSVGImageGallery.Icons.bo_contract.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_department", "WfpSVGImageGallery.Icons.bo_department.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_employee", "WfpSVGImageGallery.Icons.bo_employee.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_lead", "WfpSVGImageGallery.Icons.bo_lead.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_localization", "WfpSVGImageGallery.Icons.bo_localization.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_mydetails", "WfpSVGImageGallery.Icons.bo_mydetails.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_notifications", "WfpSVGImageGallery.Icons.bo_notifications.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_order", "WfpSVGImageGallery.Icons.bo_order.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_order_item", "WfpSVGImageGallery.Icons.bo_order_item.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_person", "WfpSVGImageGallery.Icons.bo_person.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_position", "WfpSVGImageGallery.Icons.bo_position.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_price", "WfpSVGImageGallery.Icons.bo_price.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_product_group", "WfpSVGImageGallery.Icons.bo_product_group.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_security_permission", "WfpSVGImageGallery.Icons.bo_security_permission.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_security_permission_member", "WfpSVGImageGallery.Icons.bo_security_permission_member.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_statemachine", "WfpSVGImageGallery.Icons.bo_statemachine.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_user", "WfpSVGImageGallery.Icons.bo_user.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_Vendor", "WfpSVGImageGallery.Icons.bo_Vendor.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_businesswoman", "WfpSVGImageGallery.Icons.business_businesswoman.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_cash", "WfpSVGImageGallery.Icons.business_cash.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_euro", "WfpSVGImageGallery.Icons.business_euro.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_eurocircled", "WfpSVGImageGallery.Icons.business_eurocircled.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_money", "WfpSVGImageGallery.Icons.business_money.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_world", "WfpSVGImageGallery.Icons.business_world.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("calculatenow", "WfpSVGImageGallery.Icons.calculatenow.svg", "WfpSVGImageGallery")
    End Sub

End Class
