Partial Class F_OBRINO_Massnahme
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_OBRINO_Massnahme))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        '
        'uctFreigabeName
        '
        Me.uctFreigabeName.TabStop = False
        Me.uctFreigabeName.ValueCaption = "Freigegeben von$"
        Me.uctFreigabeName.ValueLock = True
        Me.uctFreigabeName.ValueMaxLenght = 10
        Me.uctFreigabeName.ValueSizeLong = True
        '
        'ucdDatumFreigabe
        '
        Me.ucdDatumFreigabe.Location = New System.Drawing.Point(355, 250)
        Me.ucdDatumFreigabe.Name = "ucdDatumFreigabe"
        Me.ucdDatumFreigabe.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumFreigabe.TabIndex = 21
        Me.ucdDatumFreigabe.TabStop = False
        Me.ucdDatumFreigabe.Value = ""
        Me.ucdDatumFreigabe.ValueCaption = "Freigabedatum$"
        Me.ucdDatumFreigabe.ValueLock = True
        Me.ucdDatumFreigabe.ValueLongVisible = False
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(355, 190)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(515, 55)
        Me.ucrBemerkung.TabIndex = 21
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 500
        '
        'ucrGefahrenlage
        '
        Me.ucrGefahrenlage.Location = New System.Drawing.Point(355, 135)
        Me.ucrGefahrenlage.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrGefahrenlage.Name = "ucrGefahrenlage"
        Me.ucrGefahrenlage.Size = New System.Drawing.Size(515, 55)
        Me.ucrGefahrenlage.TabIndex = 20
        Me.ucrGefahrenlage.ValueCaption = "Gefahrenlage$"
        Me.ucrGefahrenlage.ValueMaxLenght = 500
        '
        'uchSchaedling
        '
        Me.uchSchaedling.Location = New System.Drawing.Point(360, 90)
        Me.uchSchaedling.Margin = New System.Windows.Forms.Padding(0)
        Me.uchSchaedling.Name = "uchSchaedling"
        Me.uchSchaedling.Size = New System.Drawing.Size(340, 20)
        Me.uchSchaedling.TabIndex = 18
        Me.uchSchaedling.ValueCaption = "Schädling$"
        Me.uchSchaedling.valueDataTableSQL = Nothing
        Me.uchSchaedling.ValueModel = Nothing
        '
        'uccZE
        '
        Me.uccZE.Location = New System.Drawing.Point(360, 50)
        Me.uccZE.Margin = New System.Windows.Forms.Padding(0)
        Me.uccZE.Name = "uccZE"
        Me.uccZE.Size = New System.Drawing.Size(340, 20)
        Me.uccZE.TabIndex = 16
        Me.uccZE.ValueCaption = "ZE$"
        '
        'uccAusfallgefaehr
        '
        Me.uccAusfallgefaehr.Location = New System.Drawing.Point(360, 30)
        Me.uccAusfallgefaehr.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAusfallgefaehr.Name = "uccAusfallgefaehr"
        Me.uccAusfallgefaehr.Size = New System.Drawing.Size(340, 20)
        Me.uccAusfallgefaehr.TabIndex = 15
        Me.uccAusfallgefaehr.ValueCaption = "Ausfallgefaehrdung$"
        '
        'uccVerkehrssicher
        '
        Me.uccVerkehrssicher.Location = New System.Drawing.Point(360, 10)
        Me.uccVerkehrssicher.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVerkehrssicher.Name = "uccVerkehrssicher"
        Me.uccVerkehrssicher.Size = New System.Drawing.Size(340, 20)
        Me.uccVerkehrssicher.TabIndex = 14
        Me.uccVerkehrssicher.ValueCaption = "Verkehrssicherung$"
        '
        'uctForderungNr
        '
        Me.uctForderungNr.Location = New System.Drawing.Point(10, 270)
        Me.uctForderungNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctForderungNr.Name = "uctForderungNr"
        Me.uctForderungNr.Size = New System.Drawing.Size(340, 20)
        Me.uctForderungNr.TabIndex = 13
        Me.uctForderungNr.ValueCaption = "Fördernummer$"
        Me.uctForderungNr.ValueMaxLenght = 50
        Me.uctForderungNr.ValueSizeLong = True
        '
        'uccForderung
        '
        Me.uccForderung.Location = New System.Drawing.Point(10, 250)
        Me.uccForderung.Margin = New System.Windows.Forms.Padding(0)
        Me.uccForderung.Name = "uccForderung"
        Me.uccForderung.Size = New System.Drawing.Size(340, 20)
        Me.uccForderung.TabIndex = 12
        Me.uccForderung.ValueCaption = "Förderung$"
        '
        'uchFWJ
        '
        Me.uchFWJ.Location = New System.Drawing.Point(10, 230)
        Me.uchFWJ.Margin = New System.Windows.Forms.Padding(0)
        Me.uchFWJ.Name = "uchFWJ"
        Me.uchFWJ.Size = New System.Drawing.Size(340, 20)
        Me.uchFWJ.TabIndex = 11
        Me.uchFWJ.ValueCaption = "FWJ$"
        Me.uchFWJ.valueDataTableSQL = Nothing
        Me.uchFWJ.ValueModel = Nothing
        '
        'ucdDatumTurnus
        '
        Me.ucdDatumTurnus.Location = New System.Drawing.Point(10, 210)
        Me.ucdDatumTurnus.Name = "ucdDatumTurnus"
        Me.ucdDatumTurnus.Size = New System.Drawing.Size(340, 20)
        Me.ucdDatumTurnus.TabIndex = 10
        Me.ucdDatumTurnus.Value = ""
        Me.ucdDatumTurnus.ValueCaption = "Turnus$"
        '
        'ucdDatumEnd
        '
        Me.ucdDatumEnd.Location = New System.Drawing.Point(10, 190)
        Me.ucdDatumEnd.Name = "ucdDatumEnd"
        Me.ucdDatumEnd.Size = New System.Drawing.Size(340, 20)
        Me.ucdDatumEnd.TabIndex = 9
        Me.ucdDatumEnd.Value = ""
        Me.ucdDatumEnd.ValueCaption = "Ende$"
        '
        'ucdDatumBegin
        '
        Me.ucdDatumBegin.Location = New System.Drawing.Point(10, 170)
        Me.ucdDatumBegin.Name = "ucdDatumBegin"
        Me.ucdDatumBegin.Size = New System.Drawing.Size(340, 20)
        Me.ucdDatumBegin.TabIndex = 8
        Me.ucdDatumBegin.Value = ""
        Me.ucdDatumBegin.ValueCaption = "Beginn$"
        '
        'uchMerkmal
        '
        Me.uchMerkmal.Location = New System.Drawing.Point(360, 110)
        Me.uchMerkmal.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMerkmal.Name = "uchMerkmal"
        Me.uchMerkmal.Size = New System.Drawing.Size(340, 20)
        Me.uchMerkmal.TabIndex = 19
        Me.uchMerkmal.ValueCaption = "Merkmal$"
        Me.uchMerkmal.valueDataTableSQL = Nothing
        Me.uchMerkmal.ValueModel = Nothing
        '
        'uchAdrEinsatzleiter
        '
        Me.uchAdrEinsatzleiter.Location = New System.Drawing.Point(10, 150)
        Me.uchAdrEinsatzleiter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrEinsatzleiter.Name = "uchAdrEinsatzleiter"
        Me.uchAdrEinsatzleiter.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrEinsatzleiter.TabIndex = 7
        Me.uchAdrEinsatzleiter.ValueCaption = "Einsatzleiter$"
        Me.uchAdrEinsatzleiter.valueDataTableSQL = Nothing
        Me.uchAdrEinsatzleiter.ValueModel = Nothing
        '
        'uchAdrAnspp
        '
        Me.uchAdrAnspp.Location = New System.Drawing.Point(10, 130)
        Me.uchAdrAnspp.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrAnspp.Name = "uchAdrAnspp"
        Me.uchAdrAnspp.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrAnspp.TabIndex = 6
        Me.uchAdrAnspp.ValueCaption = "Ansprechpartner$"
        Me.uchAdrAnspp.valueDataTableSQL = Nothing
        Me.uchAdrAnspp.ValueModel = Nothing
        '
        'uchDringlichkeit
        '
        Me.uchDringlichkeit.Location = New System.Drawing.Point(10, 110)
        Me.uchDringlichkeit.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDringlichkeit.Name = "uchDringlichkeit"
        Me.uchDringlichkeit.Size = New System.Drawing.Size(340, 20)
        Me.uchDringlichkeit.TabIndex = 5
        Me.uchDringlichkeit.ValueCaption = "Dringlichkeit$"
        Me.uchDringlichkeit.valueDataTableSQL = Nothing
        Me.uchDringlichkeit.ValueModel = Nothing
        '
        'uchAclOrg
        '
        Me.uchAclOrg.Location = New System.Drawing.Point(10, 90)
        Me.uchAclOrg.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAclOrg.Name = "uchAclOrg"
        Me.uchAclOrg.Size = New System.Drawing.Size(340, 20)
        Me.uchAclOrg.TabIndex = 4
        Me.uchAclOrg.ValueCaption = "Org. Einheit$"
        Me.uchAclOrg.valueDataTableSQL = Nothing
        Me.uchAclOrg.ValueModel = Nothing
        '
        'uchMassnahme
        '
        Me.uchMassnahme.Location = New System.Drawing.Point(10, 50)
        Me.uchMassnahme.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMassnahme.Name = "uchMassnahme"
        Me.uchMassnahme.Size = New System.Drawing.Size(340, 20)
        Me.uchMassnahme.TabIndex = 2
        Me.uchMassnahme.TabStop = False
        Me.uchMassnahme.ValueCaption = "Maßnahmenart$"
        Me.uchMassnahme.valueDataTableSQL = Nothing
        Me.uchMassnahme.ValueLock = True
        Me.uchMassnahme.ValueModel = Nothing
        '
        'ucdDatum
        '
        Me.ucdDatum.Location = New System.Drawing.Point(10, 30)
        Me.ucdDatum.Name = "ucdDatum"
        Me.ucdDatum.Size = New System.Drawing.Size(340, 20)
        Me.ucdDatum.TabIndex = 1
        Me.ucdDatum.TabStop = False
        Me.ucdDatum.Value = ""
        Me.ucdDatum.ValueCaption = "Erstellungsdatum$"
        Me.ucdDatum.ValueLock = True
        '
        'uctName
        '
        Me.uctName.Location = New System.Drawing.Point(10, 10)
        Me.uctName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctName.Name = "uctName"
        Me.uctName.Size = New System.Drawing.Size(340, 20)
        Me.uctName.TabIndex = 0
        Me.uctName.ValueCaption = "Maßnahme Nr.$"
        Me.uctName.ValueMaxLenght = 50
        Me.uctName.ValueRequired = True
        Me.uctName.ValueSizeLong = True
        '
        'gcSpitter
        '
        Me.gcSpitter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcSpitter.Controls.Add(Me.SplitContainerControl1)
        Me.gcSpitter.Location = New System.Drawing.Point(5, 385)
        Me.gcSpitter.Name = "gcSpitter"
        Me.gcSpitter.ShowCaption = False
        Me.gcSpitter.Size = New System.Drawing.Size(1339, 400)
        Me.gcSpitter.TabIndex = 10
        Me.gcSpitter.Text = "GroupControl1"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.IsSplitterFixed = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(2, 2)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.SplitContainerControl2)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SplitContainerControl3)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1335, 396)
        Me.SplitContainerControl1.SplitterPosition = 150
        Me.SplitContainerControl1.TabIndex = 9
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.IsSplitterFixed = True
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ucGridGefahrdung)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.SplitContainerControl5)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(1335, 150)
        Me.SplitContainerControl2.SplitterPosition = 445
        Me.SplitContainerControl2.TabIndex = 0
        '
        'ucGridGefahrdung
        '
        Me.ucGridGefahrdung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridGefahrdung.Id_Kopf = 0
        Me.ucGridGefahrdung.Location = New System.Drawing.Point(0, 0)
        Me.ucGridGefahrdung.Name = "ucGridGefahrdung"
        Me.ucGridGefahrdung.Size = New System.Drawing.Size(445, 150)
        Me.ucGridGefahrdung.TabIndex = 5
        '
        'SplitContainerControl5
        '
        Me.SplitContainerControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl5.Name = "SplitContainerControl5"
        '
        'SplitContainerControl5.Panel1
        '
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.ucGridSchutzobjekt)
        Me.SplitContainerControl5.Panel1.Text = "Panel1"
        '
        'SplitContainerControl5.Panel2
        '
        Me.SplitContainerControl5.Panel2.Controls.Add(Me.ucGridZugeordVertrag)
        Me.SplitContainerControl5.Panel2.Text = "Panel2"
        Me.SplitContainerControl5.Size = New System.Drawing.Size(880, 150)
        Me.SplitContainerControl5.SplitterPosition = 442
        Me.SplitContainerControl5.TabIndex = 7
        '
        'ucGridSchutzobjekt
        '
        Me.ucGridSchutzobjekt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridSchutzobjekt.Id_Kopf = 0
        Me.ucGridSchutzobjekt.Location = New System.Drawing.Point(0, 0)
        Me.ucGridSchutzobjekt.Name = "ucGridSchutzobjekt"
        Me.ucGridSchutzobjekt.Size = New System.Drawing.Size(442, 150)
        Me.ucGridSchutzobjekt.TabIndex = 6
        '
        'ucGridZugeordVertrag
        '
        Me.ucGridZugeordVertrag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridZugeordVertrag.Id_Kopf = 0
        Me.ucGridZugeordVertrag.Location = New System.Drawing.Point(0, 0)
        Me.ucGridZugeordVertrag.Name = "ucGridZugeordVertrag"
        Me.ucGridZugeordVertrag.Size = New System.Drawing.Size(428, 150)
        Me.ucGridZugeordVertrag.TabIndex = 0
        '
        'SplitContainerControl3
        '
        Me.SplitContainerControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl3.IsSplitterFixed = True
        Me.SplitContainerControl3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl3.Name = "SplitContainerControl3"
        '
        'SplitContainerControl3.Panel1
        '
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.gcAufuhrende)
        Me.SplitContainerControl3.Panel1.Text = "Panel1"
        '
        'SplitContainerControl3.Panel2
        '
        Me.SplitContainerControl3.Panel2.Controls.Add(Me.SplitContainerControl4)
        Me.SplitContainerControl3.Panel2.Text = "Panel2"
        Me.SplitContainerControl3.Size = New System.Drawing.Size(1335, 236)
        Me.SplitContainerControl3.SplitterPosition = 445
        Me.SplitContainerControl3.TabIndex = 0
        '
        'gcAufuhrende
        '
        Me.gcAufuhrende.Controls.Add(Me.gcAusfuhrendeData)
        Me.gcAufuhrende.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAufuhrende.Location = New System.Drawing.Point(0, 0)
        Me.gcAufuhrende.Name = "gcAufuhrende"
        Me.gcAufuhrende.Size = New System.Drawing.Size(445, 236)
        Me.gcAufuhrende.TabIndex = 2
        Me.gcAufuhrende.Text = "Auführende$"
        '
        'gcAusfuhrendeData
        '
        Me.gcAusfuhrendeData.AccessibleDescription = ""
        Me.gcAusfuhrendeData.AllowDrop = True
        Me.gcAusfuhrendeData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAusfuhrendeData.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcAusfuhrendeData.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcAusfuhrendeData.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcAusfuhrendeData.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcAusfuhrendeData.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcAusfuhrendeData.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcAusfuhrendeData.Location = New System.Drawing.Point(2, 23)
        Me.gcAusfuhrendeData.MainView = Me.gvAusfuhrendeData
        Me.gcAusfuhrendeData.Name = "gcAusfuhrendeData"
        Me.gcAusfuhrendeData.Size = New System.Drawing.Size(441, 211)
        Me.gcAusfuhrendeData.TabIndex = 47
        Me.gcAusfuhrendeData.UseEmbeddedNavigator = True
        Me.gcAusfuhrendeData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAusfuhrendeData})
        '
        'gvAusfuhrendeData
        '
        Me.gvAusfuhrendeData.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvAusfuhrendeData.FooterPanelHeight = 20
        Me.gvAusfuhrendeData.GridControl = Me.gcAusfuhrendeData
        Me.gvAusfuhrendeData.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvAusfuhrendeData.Name = "gvAusfuhrendeData"
        Me.gvAusfuhrendeData.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvAusfuhrendeData.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvAusfuhrendeData.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvAusfuhrendeData.OptionsBehavior.Editable = False
        Me.gvAusfuhrendeData.OptionsCustomization.AllowColumnMoving = False
        Me.gvAusfuhrendeData.OptionsCustomization.AllowFilter = False
        Me.gvAusfuhrendeData.OptionsCustomization.AllowGroup = False
        Me.gvAusfuhrendeData.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvAusfuhrendeData.OptionsCustomization.AllowSort = False
        Me.gvAusfuhrendeData.OptionsFilter.AllowFilterEditor = False
        Me.gvAusfuhrendeData.OptionsFind.AllowFindPanel = False
        Me.gvAusfuhrendeData.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvAusfuhrendeData.OptionsLayout.StoreAllOptions = True
        Me.gvAusfuhrendeData.OptionsLayout.StoreAppearance = True
        Me.gvAusfuhrendeData.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvAusfuhrendeData.OptionsMenu.ShowFooterItem = True
        Me.gvAusfuhrendeData.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvAusfuhrendeData.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvAusfuhrendeData.OptionsPrint.AutoWidth = False
        Me.gvAusfuhrendeData.OptionsPrint.PrintDetails = True
        Me.gvAusfuhrendeData.OptionsPrint.PrintFilterInfo = True
        Me.gvAusfuhrendeData.OptionsPrint.PrintPreview = True
        Me.gvAusfuhrendeData.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAusfuhrendeData.OptionsSelection.MultiSelect = True
        Me.gvAusfuhrendeData.OptionsView.ColumnAutoWidth = False
        Me.gvAusfuhrendeData.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvAusfuhrendeData.OptionsView.ShowGroupPanel = False
        '
        'SplitContainerControl4
        '
        Me.SplitContainerControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl4.IsSplitterFixed = True
        Me.SplitContainerControl4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl4.Name = "SplitContainerControl4"
        '
        'SplitContainerControl4.Panel1
        '
        Me.SplitContainerControl4.Panel1.Controls.Add(Me.ucGridVerfahren)
        Me.SplitContainerControl4.Panel1.Text = "Panel1"
        '
        'SplitContainerControl4.Panel2
        '
        Me.SplitContainerControl4.Panel2.Controls.Add(Me.ucGridWerkzeug)
        Me.SplitContainerControl4.Panel2.Text = "Panel2"
        Me.SplitContainerControl4.Size = New System.Drawing.Size(880, 236)
        Me.SplitContainerControl4.SplitterPosition = 440
        Me.SplitContainerControl4.TabIndex = 0
        '
        'ucGridVerfahren
        '
        Me.ucGridVerfahren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridVerfahren.Id_Kopf = 0
        Me.ucGridVerfahren.Location = New System.Drawing.Point(0, 0)
        Me.ucGridVerfahren.Name = "ucGridVerfahren"
        Me.ucGridVerfahren.Size = New System.Drawing.Size(440, 236)
        Me.ucGridVerfahren.TabIndex = 8
        '
        'ucGridWerkzeug
        '
        Me.ucGridWerkzeug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridWerkzeug.Id_Kopf = 0
        Me.ucGridWerkzeug.Location = New System.Drawing.Point(0, 0)
        Me.ucGridWerkzeug.Name = "ucGridWerkzeug"
        Me.ucGridWerkzeug.Size = New System.Drawing.Size(430, 236)
        Me.ucGridWerkzeug.TabIndex = 7
        '
        'gcControlsKopfFrei
        '
        Me.gcControlsKopfFrei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControlsKopfFrei.Controls.Add(Me.uccFreiBit3)
        Me.gcControlsKopfFrei.Controls.Add(Me.uccFreiBit2)
        Me.gcControlsKopfFrei.Controls.Add(Me.uccFreiBit1)
        Me.gcControlsKopfFrei.Controls.Add(Me.ucnFreiNum3)
        Me.gcControlsKopfFrei.Controls.Add(Me.ucnFreiNum2)
        Me.gcControlsKopfFrei.Controls.Add(Me.ucnFreiNum1)
        Me.gcControlsKopfFrei.Controls.Add(Me.uctFreiText3)
        Me.gcControlsKopfFrei.Controls.Add(Me.uctFreiText2)
        Me.gcControlsKopfFrei.Controls.Add(Me.uctFreiText1)
        Me.gcControlsKopfFrei.Controls.Add(Me.ucdFreiDatum3)
        Me.gcControlsKopfFrei.Controls.Add(Me.ucdFreiDatum2)
        Me.gcControlsKopfFrei.Controls.Add(Me.ucdFreiDatum1)
        Me.gcControlsKopfFrei.Location = New System.Drawing.Point(5, 305)
        Me.gcControlsKopfFrei.Name = "gcControlsKopfFrei"
        Me.gcControlsKopfFrei.ShowCaption = False
        Me.gcControlsKopfFrei.Size = New System.Drawing.Size(1337, 75)
        Me.gcControlsKopfFrei.TabIndex = 1
        Me.gcControlsKopfFrei.Text = "GroupControl1"
        '
        'uccFreiBit3
        '
        Me.uccFreiBit3.Location = New System.Drawing.Point(715, 50)
        Me.uccFreiBit3.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3.Name = "uccFreiBit3"
        Me.uccFreiBit3.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit3.TabIndex = 11
        Me.uccFreiBit3.ValueCaption = "Freibit3$"
        Me.uccFreiBit3.ValueLongVisible = False
        '
        'uccFreiBit2
        '
        Me.uccFreiBit2.Location = New System.Drawing.Point(715, 30)
        Me.uccFreiBit2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2.Name = "uccFreiBit2"
        Me.uccFreiBit2.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit2.TabIndex = 10
        Me.uccFreiBit2.ValueCaption = "Freibit2$"
        Me.uccFreiBit2.ValueLongVisible = False
        '
        'uccFreiBit1
        '
        Me.uccFreiBit1.Location = New System.Drawing.Point(715, 10)
        Me.uccFreiBit1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1.Name = "uccFreiBit1"
        Me.uccFreiBit1.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit1.TabIndex = 9
        Me.uccFreiBit1.ValueCaption = "Freibit1$"
        Me.uccFreiBit1.ValueLongVisible = False
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(535, 50)
        Me.ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum3.TabIndex = 8
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueDecimal = 2
        Me.ucnFreiNum3.ValueLongVisible = False
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(535, 30)
        Me.ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum2.TabIndex = 7
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueDecimal = 2
        Me.ucnFreiNum2.ValueLongVisible = False
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(535, 10)
        Me.ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum1.TabIndex = 6
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueDecimal = 2
        Me.ucnFreiNum1.ValueLongVisible = False
        Me.ucnFreiNum1.ValueMinus = True
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(10, 50)
        Me.uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3.TabIndex = 2
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        Me.uctFreiText3.ValueSizeLong = True
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(10, 30)
        Me.uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2.TabIndex = 1
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        Me.uctFreiText2.ValueSizeLong = True
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(10, 10)
        Me.uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1.TabIndex = 0
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        Me.uctFreiText1.ValueSizeLong = True
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(355, 50)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum3.TabIndex = 5
        Me.ucdFreiDatum3.Value = ""
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        Me.ucdFreiDatum3.ValueLongVisible = False
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(355, 30)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum2.TabIndex = 4
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        Me.ucdFreiDatum2.ValueLongVisible = False
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(355, 10)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum1.TabIndex = 3
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        Me.ucdFreiDatum1.ValueLongVisible = False
        '
        'xtpFlache
        '
        Me.xtpFlache.Controls.Add(Me.ucFlache)
        Me.xtpFlache.Name = "xtpFlache"
        Me.xtpFlache.Size = New System.Drawing.Size(1347, 791)
        Me.xtpFlache.Text = "&Flachen$"
        '
        'ucFlache
        '
        Me.ucFlache.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucFlache.Id_AclOrg = 0
        Me.ucFlache.Id_Kopf = 0
        Me.ucFlache.Location = New System.Drawing.Point(0, 0)
        Me.ucFlache.MinimumSize = New System.Drawing.Size(754, 460)
        Me.ucFlache.Name = "ucFlache"
        Me.ucFlache.ShowGEM = False
        Me.ucFlache.ShowMap = False
        Me.ucFlache.ShowWO = False
        Me.ucFlache.Size = New System.Drawing.Size(1347, 791)
        Me.ucFlache.TabIndex = 0
        '
        'xtcOBRINO
        '
        Me.xtcOBRINO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcOBRINO.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.xtcOBRINO.HeaderButtons = DevExpress.XtraTab.TabButtons.None
        Me.xtcOBRINO.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcOBRINO.Location = New System.Drawing.Point(0, 0)
        Me.xtcOBRINO.Margin = New System.Windows.Forms.Padding(0)
        Me.xtcOBRINO.Name = "xtcOBRINO"
        Me.xtcOBRINO.SelectedTabPage = Me.xtpKopf
        Me.xtcOBRINO.Size = New System.Drawing.Size(1349, 816)
        Me.xtcOBRINO.TabIndex = 2
        Me.xtcOBRINO.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpKopf, Me.xtpFlache, Me.xtpPlan, Me.xtpDokumente})
        '
        'xtpPlan
        '
        Me.xtpPlan.Name = "xtpPlan"
        Me.xtpPlan.Size = New System.Drawing.Size(1347, 791)
        Me.xtpPlan.Text = "Plan$"
        '
        'xtpDokumente
        '
        Me.xtpDokumente.Controls.Add(Me.ucDokumente)
        Me.xtpDokumente.Name = "xtpDokumente"
        Me.xtpDokumente.Size = New System.Drawing.Size(1347, 791)
        Me.xtpDokumente.Text = "Dokumente$"
        '
        'ucDokumente
        '
        Me.ucDokumente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucDokumente.Id_Kopf = 0
        Me.ucDokumente.Location = New System.Drawing.Point(0, 0)
        Me.ucDokumente.Name = "ucDokumente"
        Me.ucDokumente.Size = New System.Drawing.Size(1347, 791)
        Me.ucDokumente.TabIndex = 0
        '
        'xtcMain
        '
        Me.xtcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcMain.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Bottom
        Me.xtcMain.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcMain.Location = New System.Drawing.Point(0, 158)
        Me.xtcMain.Name = "xtcMain"
        Me.xtcMain.SelectedTabPage = Me.xtpMainMassnahme
        Me.xtcMain.Size = New System.Drawing.Size(1442, 818)
        Me.xtcMain.TabIndex = 5
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpMainMassnahme, Me.xtpMainAusschreibung, Me.xtpMainArbeitsauftrag, Me.xtpMainAuftrag, Me.xtpMainVollzug})
        '
        'xtpMainMassnahme
        '
        Me.xtpMainMassnahme.Controls.Add(Me.xtcOBRINO)
        Me.xtpMainMassnahme.Name = "xtpMainMassnahme"
        Me.xtpMainMassnahme.Size = New System.Drawing.Size(1349, 816)
        Me.xtpMainMassnahme.Text = "Maßnahme$"
        '
        'xtpMainAusschreibung
        '
        Me.xtpMainAusschreibung.Name = "xtpMainAusschreibung"
        Me.xtpMainAusschreibung.Size = New System.Drawing.Size(1349, 816)
        Me.xtpMainAusschreibung.Text = "Ausschreibung$"
        '
        'xtpMainArbeitsauftrag
        '
        Me.xtpMainArbeitsauftrag.Name = "xtpMainArbeitsauftrag"
        Me.xtpMainArbeitsauftrag.Size = New System.Drawing.Size(1349, 816)
        Me.xtpMainArbeitsauftrag.Text = "Arbeitsauftrag$"
        '
        'xtpMainAuftrag
        '
        Me.xtpMainAuftrag.Name = "xtpMainAuftrag"
        Me.xtpMainAuftrag.Size = New System.Drawing.Size(1349, 816)
        Me.xtpMainAuftrag.Text = "Auftrag$"
        '
        'xtpMainVollzug
        '
        Me.xtpMainVollzug.Name = "xtpMainVollzug"
        Me.xtpMainVollzug.Size = New System.Drawing.Size(1349, 816)
        Me.xtpMainVollzug.Text = "Vollzug$"
        '
        'F_OBRINO_Massnahme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1442, 1000)
        Me.Controls.Add(Me.xtcMain)
        Me.Controls.Add(Me.rcOBRINO)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.IconOptions.Icon = CType(resources.GetObject("F_OBRINO_Massnahme.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1015, 1000)
        Me.Name = "F_OBRINO_Massnahme"
        Me.Ribbon = Me.rcOBRINO
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Maßnahme$"
        CType(Me.rcOBRINO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmReportPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpKopf.ResumeLayout(False)
        Me.xsc.ResumeLayout(False)
        CType(Me.gcMainKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMainKopf.ResumeLayout(False)
        CType(Me.gcControlsKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControlsKopf.ResumeLayout(False)
        CType(Me.gcSpitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSpitter.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.SplitContainerControl2.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl2.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.SplitContainerControl5.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl5.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl5.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl5.ResumeLayout(False)
        CType(Me.SplitContainerControl3.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl3.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl3.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl3.ResumeLayout(False)
        CType(Me.gcAufuhrende, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAufuhrende.ResumeLayout(False)
        CType(Me.gcAusfuhrendeData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAusfuhrendeData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl4.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl4.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl4.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl4.ResumeLayout(False)
        CType(Me.gcControlsKopfFrei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControlsKopfFrei.ResumeLayout(False)
        Me.xtpFlache.ResumeLayout(False)
        CType(Me.xtcOBRINO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcOBRINO.ResumeLayout(False)
        Me.xtpDokumente.ResumeLayout(False)
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMain.ResumeLayout(False)
        Me.xtpMainMassnahme.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
