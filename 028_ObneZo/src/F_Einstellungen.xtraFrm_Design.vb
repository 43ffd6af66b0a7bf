Imports DevExpress.XtraGrid

Partial Public Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()

        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(F_Einstellungen))
        Dim GridLevelNode8 As GridLevelNode = New GridLevelNode()
        Dim GridLevelNode9 As GridLevelNode = New GridLevelNode()

        '
        'gcSonstigeVermarktung
        '
        Me.gcSonstigeVermarktung.Controls.Add(Me.tlpVermarktung)
        Me.gcSonstigeVermarktung.Controls.Add(Me.gcFormatRech)
        Me.gcSonstigeVermarktung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSonstigeVermarktung.Location = New System.Drawing.Point(0, 0)
        Me.gcSonstigeVermarktung.Name = "gcSonstigeVermarktung"
        Me.gcSonstigeVermarktung.ShowCaption = False
        Me.gcSonstigeVermarktung.Size = New System.Drawing.Size(590, 845)
        Me.gcSonstigeVermarktung.TabIndex = 0
        '
        'lcRechPreisVertrag
        '
        Me.lcRechPreisVertrag.Location = New System.Drawing.Point(130, 235)
        Me.lcRechPreisVertrag.Name = "lcRechPreisVertrag"
        Me.lcRechPreisVertrag.Size = New System.Drawing.Size(244, 13)
        Me.lcRechPreisVertrag.TabIndex = 35
        Me.lcRechPreisVertrag.Text = "Bei Rechnungserstellung Preise von Vertrag laden$"
        '
        'uccRechPreisVertrag
        '
        Me.uccRechPreisVertrag.Location = New System.Drawing.Point(109, 230)
        Me.uccRechPreisVertrag.Margin = New System.Windows.Forms.Padding(0)
        Me.uccRechPreisVertrag.Name = "uccRechPreisVertrag"
        Me.uccRechPreisVertrag.Size = New System.Drawing.Size(20, 20)
        Me.uccRechPreisVertrag.TabIndex = 13
        Me.uccRechPreisVertrag.ValueAlignRight = True
        Me.uccRechPreisVertrag.ValueCaption = "$"
        Me.uccRechPreisVertrag.ValueLongVisible = False
        Me.uccRechPreisVertrag.ValueNoCaption = True
        '
        'lcStSkontoArtikelDeakt
        '
        Me.lcStSkontoArtikelDeakt.Location = New System.Drawing.Point(130, 215)
        Me.lcStSkontoArtikelDeakt.Name = "lcStSkontoArtikelDeakt"
        Me.lcStSkontoArtikelDeakt.Size = New System.Drawing.Size(209, 13)
        Me.lcStSkontoArtikelDeakt.TabIndex = 33
        Me.lcStSkontoArtikelDeakt.Text = "Standardmäßig Skonto Artikel deaktivieren$"
        '
        'uccStSkontoArtikelDeakt
        '
        Me.uccStSkontoArtikelDeakt.Location = New System.Drawing.Point(109, 210)
        Me.uccStSkontoArtikelDeakt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStSkontoArtikelDeakt.Name = "uccStSkontoArtikelDeakt"
        Me.uccStSkontoArtikelDeakt.Size = New System.Drawing.Size(20, 20)
        Me.uccStSkontoArtikelDeakt.TabIndex = 12
        Me.uccStSkontoArtikelDeakt.ValueAlignRight = True
        Me.uccStSkontoArtikelDeakt.ValueCaption = "$"
        Me.uccStSkontoArtikelDeakt.ValueLongVisible = False
        Me.uccStSkontoArtikelDeakt.ValueNoCaption = True
        '
        'lcStSkontoHolzDeakt
        '
        Me.lcStSkontoHolzDeakt.Location = New System.Drawing.Point(130, 195)
        Me.lcStSkontoHolzDeakt.Name = "lcStSkontoHolzDeakt"
        Me.lcStSkontoHolzDeakt.Size = New System.Drawing.Size(199, 13)
        Me.lcStSkontoHolzDeakt.TabIndex = 31
        Me.lcStSkontoHolzDeakt.Text = "Standardmäßig Skonto Holz deaktivieren$"
        '
        'uccStSkontoHolzDeakt
        '
        Me.uccStSkontoHolzDeakt.Location = New System.Drawing.Point(109, 190)
        Me.uccStSkontoHolzDeakt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStSkontoHolzDeakt.Name = "uccStSkontoHolzDeakt"
        Me.uccStSkontoHolzDeakt.Size = New System.Drawing.Size(20, 20)
        Me.uccStSkontoHolzDeakt.TabIndex = 11
        Me.uccStSkontoHolzDeakt.ValueAlignRight = True
        Me.uccStSkontoHolzDeakt.ValueCaption = "$"
        Me.uccStSkontoHolzDeakt.ValueLongVisible = False
        Me.uccStSkontoHolzDeakt.ValueNoCaption = True
        '
        'lcStornoMinus
        '
        Me.lcStornoMinus.Location = New System.Drawing.Point(170, 35)
        Me.lcStornoMinus.Name = "lcStornoMinus"
        Me.lcStornoMinus.Size = New System.Drawing.Size(154, 13)
        Me.lcStornoMinus.TabIndex = 29
        Me.lcStornoMinus.Text = "Vorzeichen in Storno umkehren$"
        '
        'uccStornoMinus
        '
        Me.uccStornoMinus.Location = New System.Drawing.Point(330, 30)
        Me.uccStornoMinus.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStornoMinus.Name = "uccStornoMinus"
        Me.uccStornoMinus.Size = New System.Drawing.Size(20, 20)
        Me.uccStornoMinus.TabIndex = 3
        Me.uccStornoMinus.ValueAlignRight = True
        Me.uccStornoMinus.ValueCaption = "$"
        Me.uccStornoMinus.ValueLongVisible = False
        Me.uccStornoMinus.ValueNoCaption = True
        '
        'lcBelegFurStorno
        '
        Me.lcBelegFurStorno.Location = New System.Drawing.Point(155, 15)
        Me.lcBelegFurStorno.Name = "lcBelegFurStorno"
        Me.lcBelegFurStorno.Size = New System.Drawing.Size(173, 13)
        Me.lcBelegFurStorno.TabIndex = 27
        Me.lcBelegFurStorno.Text = "Eigenen Beleg für Storno erzeugen$"
        '
        'uccBelegFurStorno
        '
        Me.uccBelegFurStorno.Location = New System.Drawing.Point(330, 10)
        Me.uccBelegFurStorno.Margin = New System.Windows.Forms.Padding(0)
        Me.uccBelegFurStorno.Name = "uccBelegFurStorno"
        Me.uccBelegFurStorno.Size = New System.Drawing.Size(20, 20)
        Me.uccBelegFurStorno.TabIndex = 1
        Me.uccBelegFurStorno.ValueAlignRight = True
        Me.uccBelegFurStorno.ValueCaption = "$"
        Me.uccBelegFurStorno.ValueLongVisible = False
        Me.uccBelegFurStorno.ValueNoCaption = True
        '
        'lcZuschlageMitElosrel
        '
        Me.lcZuschlageMitElosrel.Location = New System.Drawing.Point(130, 175)
        Me.lcZuschlageMitElosrel.Name = "lcZuschlageMitElosrel"
        Me.lcZuschlageMitElosrel.Size = New System.Drawing.Size(207, 13)
        Me.lcZuschlageMitElosrel.TabIndex = 25
        Me.lcZuschlageMitElosrel.Text = "ZuAbschläge mit Erlösrelevant vorbelegen$"
        '
        'uccZuschlageMitElosrel
        '
        Me.uccZuschlageMitElosrel.Location = New System.Drawing.Point(109, 170)
        Me.uccZuschlageMitElosrel.Margin = New System.Windows.Forms.Padding(0)
        Me.uccZuschlageMitElosrel.Name = "uccZuschlageMitElosrel"
        Me.uccZuschlageMitElosrel.Size = New System.Drawing.Size(20, 20)
        Me.uccZuschlageMitElosrel.TabIndex = 10
        Me.uccZuschlageMitElosrel.ValueAlignRight = True
        Me.uccZuschlageMitElosrel.ValueCaption = "$"
        Me.uccZuschlageMitElosrel.ValueLongVisible = False
        Me.uccZuschlageMitElosrel.ValueNoCaption = True
        '
        'lcGutschriftenLoschen
        '
        Me.lcGutschriftenLoschen.Location = New System.Drawing.Point(130, 155)
        Me.lcGutschriftenLoschen.Name = "lcGutschriftenLoschen"
        Me.lcGutschriftenLoschen.Size = New System.Drawing.Size(279, 13)
        Me.lcGutschriftenLoschen.TabIndex = 23
        Me.lcGutschriftenLoschen.Text = "Beim Rechnung Löschen abhängige Gutschriften löschen.$"
        '
        'uccGutschriftenLoschen
        '
        Me.uccGutschriftenLoschen.Location = New System.Drawing.Point(109, 150)
        Me.uccGutschriftenLoschen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccGutschriftenLoschen.Name = "uccGutschriftenLoschen"
        Me.uccGutschriftenLoschen.Size = New System.Drawing.Size(20, 20)
        Me.uccGutschriftenLoschen.TabIndex = 9
        Me.uccGutschriftenLoschen.ValueAlignRight = True
        Me.uccGutschriftenLoschen.ValueCaption = "$"
        Me.uccGutschriftenLoschen.ValueLongVisible = False
        Me.uccGutschriftenLoschen.ValueNoCaption = True
        '
        'lcAktiv_SI_RE_03
        '
        Me.lcAktiv_SI_RE_03.Location = New System.Drawing.Point(130, 135)
        Me.lcAktiv_SI_RE_03.Name = "lcAktiv_SI_RE_03"
        Me.lcAktiv_SI_RE_03.Size = New System.Drawing.Size(207, 13)
        Me.lcAktiv_SI_RE_03.TabIndex = 21
        Me.lcAktiv_SI_RE_03.Text = "Frage Abschließen und Druck deaktivieren$"
        '
        'uccAktiv_SI_RE_03
        '
        Me.uccAktiv_SI_RE_03.Location = New System.Drawing.Point(109, 130)
        Me.uccAktiv_SI_RE_03.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAktiv_SI_RE_03.Name = "uccAktiv_SI_RE_03"
        Me.uccAktiv_SI_RE_03.Size = New System.Drawing.Size(20, 20)
        Me.uccAktiv_SI_RE_03.TabIndex = 8
        Me.uccAktiv_SI_RE_03.ValueAlignRight = True
        Me.uccAktiv_SI_RE_03.ValueCaption = "$"
        Me.uccAktiv_SI_RE_03.ValueLongVisible = False
        Me.uccAktiv_SI_RE_03.ValueNoCaption = True
        '
        'uccRechnungDruckGesspert
        '
        Me.uccRechnungDruckGesspert.Location = New System.Drawing.Point(10, 30)
        Me.uccRechnungDruckGesspert.Margin = New System.Windows.Forms.Padding(0)
        Me.uccRechnungDruckGesspert.Name = "uccRechnungDruckGesspert"
        Me.uccRechnungDruckGesspert.Size = New System.Drawing.Size(170, 20)
        Me.uccRechnungDruckGesspert.TabIndex = 2
        Me.uccRechnungDruckGesspert.ValueCaption = "Beleg bei Druck sperren$"
        Me.uccRechnungDruckGesspert.ValueLongVisible = False
        '
        'uccIncotermMatrix
        '
        Me.uccIncotermMatrix.Location = New System.Drawing.Point(110, 110)
        Me.uccIncotermMatrix.Margin = New System.Windows.Forms.Padding(0)
        Me.uccIncotermMatrix.Name = "uccIncotermMatrix"
        Me.uccIncotermMatrix.Size = New System.Drawing.Size(170, 20)
        Me.uccIncotermMatrix.TabIndex = 7
        Me.uccIncotermMatrix.ValueAlignRight = True
        Me.uccIncotermMatrix.ValueCaption = "Incoterm Matrix verwenden$"
        Me.uccIncotermMatrix.ValueLongVisible = False
        '
        'uccRechAbschlagUnbegrenzt
        '
        Me.uccRechAbschlagUnbegrenzt.Location = New System.Drawing.Point(10, 50)
        Me.uccRechAbschlagUnbegrenzt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccRechAbschlagUnbegrenzt.Name = "uccRechAbschlagUnbegrenzt"
        Me.uccRechAbschlagUnbegrenzt.Size = New System.Drawing.Size(340, 20)
        Me.uccRechAbschlagUnbegrenzt.TabIndex = 4
        Me.uccRechAbschlagUnbegrenzt.ValueCaption = "Unbegrenzte Abschlagszahlungen$"
        '
        'uctXSDSepaAbrechnung
        '
        Me.uctXSDSepaAbrechnung.Location = New System.Drawing.Point(10, 90)
        Me.uctXSDSepaAbrechnung.Margin = New System.Windows.Forms.Padding(0)
        Me.uctXSDSepaAbrechnung.Name = "uctXSDSepaAbrechnung"
        Me.uctXSDSepaAbrechnung.Size = New System.Drawing.Size(340, 20)
        Me.uctXSDSepaAbrechnung.TabIndex = 6
        Me.uctXSDSepaAbrechnung.ValueCaption = "Abrechnung SEPA schema$"
        Me.uctXSDSepaAbrechnung.ValueMaxLenght = 0
        Me.uctXSDSepaAbrechnung.ValueRequired = True
        Me.uctXSDSepaAbrechnung.ValueSizeLong = True
        '
        'uctXSDSepaRechnung
        '
        Me.uctXSDSepaRechnung.Location = New System.Drawing.Point(10, 70)
        Me.uctXSDSepaRechnung.Margin = New System.Windows.Forms.Padding(0)
        Me.uctXSDSepaRechnung.Name = "uctXSDSepaRechnung"
        Me.uctXSDSepaRechnung.Size = New System.Drawing.Size(340, 20)
        Me.uctXSDSepaRechnung.TabIndex = 5
        Me.uctXSDSepaRechnung.ValueCaption = "Rechnung SEPA schema$"
        Me.uctXSDSepaRechnung.ValueMaxLenght = 0
        Me.uctXSDSepaRechnung.ValueRequired = True
        Me.uctXSDSepaRechnung.ValueSizeLong = True
        '
        'uccRechnungStorno
        '
        Me.uccRechnungStorno.Location = New System.Drawing.Point(10, 10)
        Me.uccRechnungStorno.Margin = New System.Windows.Forms.Padding(0)
        Me.uccRechnungStorno.Name = "uccRechnungStorno"
        Me.uccRechnungStorno.Size = New System.Drawing.Size(170, 20)
        Me.uccRechnungStorno.TabIndex = 0
        Me.uccRechnungStorno.ValueCaption = "Storno Faktura$"
        Me.uccRechnungStorno.ValueLongVisible = False
        '
        'tlpVermarktung
        '
        Me.tlpVermarktung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpVermarktung.ColumnCount = 1
        Me.tlpVermarktung.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpVermarktung.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpVermarktung.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpVermarktung.Location = New System.Drawing.Point(5, 610)
        Me.tlpVermarktung.Name = "tlpVermarktung"
        Me.tlpVermarktung.RowCount = 1
        Me.tlpVermarktung.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpVermarktung.Size = New System.Drawing.Size(578, 226)
        Me.tlpVermarktung.TabIndex = 19
        '
        'gcFormatRech
        '
        Me.gcFormatRech.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode8.RelationName = "Level1"
        Me.gcFormatRech.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode8})
        Me.gcFormatRech.Location = New System.Drawing.Point(5, 275)
        Me.gcFormatRech.MainView = Me.gvFormatRech
        Me.gcFormatRech.Name = "gcFormatRech"
        Me.gcFormatRech.Size = New System.Drawing.Size(578, 335)
        Me.gcFormatRech.TabIndex = 15
        Me.gcFormatRech.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFormatRech})
        '
        'gvFormatRech
        '
        Me.gvFormatRech.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvFormatRech.GridControl = Me.gcFormatRech
        Me.gvFormatRech.Name = "gvFormatRech"
        Me.gvFormatRech.OptionsCustomization.AllowColumnMoving = False
        Me.gvFormatRech.OptionsCustomization.AllowFilter = False
        Me.gvFormatRech.OptionsCustomization.AllowSort = False
        Me.gvFormatRech.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvFormatRech.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.gvFormatRech.OptionsView.ColumnAutoWidth = False
        Me.gvFormatRech.OptionsView.ShowGroupPanel = False
        '
        'xtpVertrag
        '
        Me.xtpVertrag.Controls.Add(Me.gcVertrag)
        Me.xtpVertrag.Name = "xtpVertrag"
        Me.xtpVertrag.Size = New System.Drawing.Size(590, 845)
        Me.xtpVertrag.Text = "Vertrag$"
        '
        'gcVertrag
        '
        Me.gcVertrag.Controls.Add(Me.lcMandantZert)
        Me.gcVertrag.Controls.Add(Me.uccMandantZert)
        Me.gcVertrag.Controls.Add(Me.lcPosBezAktual)
        Me.gcVertrag.Controls.Add(Me.uccPosBezAktual)
        Me.gcVertrag.Controls.Add(Me.uccVertragPreisLeer)
        Me.gcVertrag.Controls.Add(Me.tlpVertrag)
        Me.gcVertrag.Controls.Add(Me.gcFormatVertrag)
        Me.gcVertrag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcVertrag.Location = New System.Drawing.Point(0, 0)
        Me.gcVertrag.Name = "gcVertrag"
        Me.gcVertrag.ShowCaption = False
        Me.gcVertrag.Size = New System.Drawing.Size(590, 845)
        Me.gcVertrag.TabIndex = 0
        Me.gcVertrag.Text = "GroupControl1"
        '
        'lcMandantZert
        '
        Me.lcMandantZert.Location = New System.Drawing.Point(30, 55)
        Me.lcMandantZert.Name = "lcMandantZert"
        Me.lcMandantZert.Size = New System.Drawing.Size(208, 13)
        Me.lcMandantZert.TabIndex = 27
        Me.lcMandantZert.Text = "Mandantenzertifikate für Kunden zulassen$"
        '
        'uccMandantZert
        '
        Me.uccMandantZert.Location = New System.Drawing.Point(9, 50)
        Me.uccMandantZert.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMandantZert.Name = "uccMandantZert"
        Me.uccMandantZert.Size = New System.Drawing.Size(20, 20)
        Me.uccMandantZert.TabIndex = 26
        Me.uccMandantZert.ValueAlignRight = True
        Me.uccMandantZert.ValueCaption = "$"
        Me.uccMandantZert.ValueLongVisible = False
        Me.uccMandantZert.ValueNoCaption = True
        '
        'lcPosBezAktual
        '
        Me.lcPosBezAktual.Location = New System.Drawing.Point(30, 35)
        Me.lcPosBezAktual.Name = "lcPosBezAktual"
        Me.lcPosBezAktual.Size = New System.Drawing.Size(359, 13)
        Me.lcPosBezAktual.TabIndex = 25
        Me.lcPosBezAktual.Text = "Positionsbezeichnung (Mengen/Preise) beim Speichern immer aktualisieren$"
        '
        'uccPosBezAktual
        '
        Me.uccPosBezAktual.Location = New System.Drawing.Point(9, 30)
        Me.uccPosBezAktual.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPosBezAktual.Name = "uccPosBezAktual"
        Me.uccPosBezAktual.Size = New System.Drawing.Size(20, 20)
        Me.uccPosBezAktual.TabIndex = 24
        Me.uccPosBezAktual.ValueAlignRight = True
        Me.uccPosBezAktual.ValueCaption = "$"
        Me.uccPosBezAktual.ValueLongVisible = False
        Me.uccPosBezAktual.ValueNoCaption = True
        '
        'uccVertragPreisLeer
        '
        Me.uccVertragPreisLeer.Location = New System.Drawing.Point(10, 10)
        Me.uccVertragPreisLeer.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVertragPreisLeer.Name = "uccVertragPreisLeer"
        Me.uccVertragPreisLeer.Size = New System.Drawing.Size(340, 20)
        Me.uccVertragPreisLeer.TabIndex = 21
        Me.uccVertragPreisLeer.ValueAlignRight = True
        Me.uccVertragPreisLeer.ValueCaption = "Preise leeren bei nicht definierten Sortimenten$"
        '
        'tlpVertrag
        '
        Me.tlpVertrag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpVertrag.ColumnCount = 1
        Me.tlpVertrag.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpVertrag.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpVertrag.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpVertrag.Location = New System.Drawing.Point(5, 585)
        Me.tlpVertrag.Name = "tlpVertrag"
        Me.tlpVertrag.RowCount = 1
        Me.tlpVertrag.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpVertrag.Size = New System.Drawing.Size(578, 255)
        Me.tlpVertrag.TabIndex = 20
        '
        'gcFormatVertrag
        '
        Me.gcFormatVertrag.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode9.RelationName = "Level1"
        Me.gcFormatVertrag.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode9})
        Me.gcFormatVertrag.Location = New System.Drawing.Point(5, 75)
        Me.gcFormatVertrag.MainView = Me.gvFormatVertrag
        Me.gcFormatVertrag.Name = "gcFormatVertrag"
        Me.gcFormatVertrag.Size = New System.Drawing.Size(578, 505)
        Me.gcFormatVertrag.TabIndex = 9
        Me.gcFormatVertrag.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFormatVertrag})
        '
        'gvFormatVertrag
        '
        Me.gvFormatVertrag.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvFormatVertrag.GridControl = Me.gcFormatVertrag
        Me.gvFormatVertrag.Name = "gvFormatVertrag"
        Me.gvFormatVertrag.OptionsCustomization.AllowColumnMoving = False
        Me.gvFormatVertrag.OptionsCustomization.AllowFilter = False
        Me.gvFormatVertrag.OptionsCustomization.AllowSort = False
        Me.gvFormatVertrag.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvFormatVertrag.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.gvFormatVertrag.OptionsView.ColumnAutoWidth = False
        Me.gvFormatVertrag.OptionsView.ShowGroupPanel = False
        '
        'xtpMailGlobal
        '
        Me.xtpMailGlobal.Controls.Add(Me.gcMailCommon)
        Me.xtpMailGlobal.Name = "xtpMailGlobal"
        Me.xtpMailGlobal.Size = New System.Drawing.Size(590, 845)
        Me.xtpMailGlobal.Text = "E-Mail-Global$ "
        '
        'gcMailCommon
        '
        Me.gcMailCommon.Controls.Add(Me.xtcMail)
        Me.gcMailCommon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMailCommon.Location = New System.Drawing.Point(0, 0)
        Me.gcMailCommon.Name = "gcMailCommon"
        Me.gcMailCommon.ShowCaption = False
        Me.gcMailCommon.Size = New System.Drawing.Size(590, 845)
        Me.gcMailCommon.TabIndex = 1
        Me.gcMailCommon.Text = "GroupControl1"
        '
        'xtcMail
        '
        Me.xtcMail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcMail.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.xtcMail.Location = New System.Drawing.Point(2, 2)
        Me.xtcMail.Name = "xtcMail"
        Me.xtcMail.SelectedTabPage = Me.xtpEmailVersandmodul
        Me.xtcMail.Size = New System.Drawing.Size(586, 841)
        Me.xtcMail.TabIndex = 13
        Me.xtcMail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpEmailVersandmodul, Me.xtpEmailFehler})
        '
        'xtpEmailVersandmodul
        '
        Me.xtpEmailVersandmodul.Controls.Add(Me.gcMailVersand)
        Me.xtpEmailVersandmodul.Name = "xtpEmailVersandmodul"
        Me.xtpEmailVersandmodul.Size = New System.Drawing.Size(584, 816)
        Me.xtpEmailVersandmodul.Text = "Versandmodul$"
        '
        'gcMailVersand
        '
        Me.gcMailVersand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcMailVersand.Controls.Add(Me.gcVersandProfile)
        Me.gcMailVersand.Controls.Add(Me.gcMailVersandSMTP)
        Me.gcMailVersand.Controls.Add(Me.gcMailVersandDel)
        Me.gcMailVersand.Controls.Add(Me.gcMailVersandClient)
        Me.gcMailVersand.Location = New System.Drawing.Point(5, 5)
        Me.gcMailVersand.Name = "gcMailVersand"
        Me.gcMailVersand.ShowCaption = False
        Me.gcMailVersand.Size = New System.Drawing.Size(573, 788)
        Me.gcMailVersand.TabIndex = 12
        Me.gcMailVersand.Text = "Versandmodul$"
        '
        'gcVersandProfile
        '
        Me.gcVersandProfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcVersandProfile.Controls.Add(Me.btnVersandProfileChange)
        Me.gcVersandProfile.Controls.Add(Me.btnVersandProfileDel)
        Me.gcVersandProfile.Controls.Add(Me.btnVersandProfileAdd)
        Me.gcVersandProfile.Controls.Add(Me.uchMailVersandProfile)
        Me.gcVersandProfile.Location = New System.Drawing.Point(5, 45)
        Me.gcVersandProfile.Name = "gcVersandProfile"
        Me.gcVersandProfile.Size = New System.Drawing.Size(560, 60)
        Me.gcVersandProfile.TabIndex = 4
        Me.gcVersandProfile.Text = "Versand Profile$"
        '
        'btnVersandProfileChange
        '
        Me.btnVersandProfileChange.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnVersandProfileChange.ImageOptions.ImageToTextIndent = 0
        Me.btnVersandProfileChange.ImageOptions.SvgImage = CType(resources.GetObject("btnVersandProfileChange.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.btnVersandProfileChange.ImageOptions.SvgImageSize = New System.Drawing.Size(24, 24)
        Me.btnVersandProfileChange.Location = New System.Drawing.Point(500, 30)
        Me.btnVersandProfileChange.Name = "btnVersandProfileChange"
        Me.btnVersandProfileChange.Size = New System.Drawing.Size(50, 23)
        Me.btnVersandProfileChange.TabIndex = 19
        '
        'btnVersandProfileDel
        '
        Me.btnVersandProfileDel.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnVersandProfileDel.ImageOptions.ImageToTextIndent = 0
        Me.btnVersandProfileDel.ImageOptions.SvgImage = CType(resources.GetObject("btnVersandProfileDel.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.btnVersandProfileDel.ImageOptions.SvgImageSize = New System.Drawing.Size(24, 24)
        Me.btnVersandProfileDel.Location = New System.Drawing.Point(430, 30)
        Me.btnVersandProfileDel.Name = "btnVersandProfileDel"
        Me.btnVersandProfileDel.Size = New System.Drawing.Size(50, 23)
        Me.btnVersandProfileDel.TabIndex = 18
        '
        'btnVersandProfileAdd
        '
        Me.btnVersandProfileAdd.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnVersandProfileAdd.ImageOptions.ImageToTextIndent = 0
        Me.btnVersandProfileAdd.ImageOptions.SvgImage = CType(resources.GetObject("btnVersandProfileAdd.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.btnVersandProfileAdd.ImageOptions.SvgImageSize = New System.Drawing.Size(24, 24)
        Me.btnVersandProfileAdd.Location = New System.Drawing.Point(360, 30)
        Me.btnVersandProfileAdd.Name = "btnVersandProfileAdd"
        Me.btnVersandProfileAdd.Size = New System.Drawing.Size(50, 23)
        Me.btnVersandProfileAdd.TabIndex = 17
        '
        'uchMailVersandProfile
        '
        Me.uchMailVersandProfile.Location = New System.Drawing.Point(10, 30)
        Me.uchMailVersandProfile.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMailVersandProfile.Name = "uchMailVersandProfile"
        Me.uchMailVersandProfile.Size = New System.Drawing.Size(340, 20)
        Me.uchMailVersandProfile.TabIndex = 16
        Me.uchMailVersandProfile.ValueCaption = "Profile$"
        Me.uchMailVersandProfile.ValueSizeLong = True
        '
        'gcMailVersandSMTP
        '
        Me.gcMailVersandSMTP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcMailVersandSMTP.Controls.Add(Me.ucEMailVersand)
        Me.gcMailVersandSMTP.Location = New System.Drawing.Point(5, 110)
        Me.gcMailVersandSMTP.Name = "gcMailVersandSMTP"
        Me.gcMailVersandSMTP.Size = New System.Drawing.Size(563, 470)
        Me.gcMailVersandSMTP.TabIndex = 2
        Me.gcMailVersandSMTP.Text = "Versand NG Einstellungen$"
        '
        'ucEMailVersand
        '
        Me.ucEMailVersand.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucEMailVersand.Location = New System.Drawing.Point(2, 23)
        Me.ucEMailVersand.Name = "ucEMailVersand"
        Me.ucEMailVersand.Size = New System.Drawing.Size(559, 445)
        Me.ucEMailVersand.TabIndex = 12
        '
        'gcMailVersandDel
        '
        Me.gcMailVersandDel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcMailVersandDel.Controls.Add(Me.ucnMailVersandDelTage)
        Me.gcMailVersandDel.Controls.Add(Me.uccMailVersandDel)
        Me.gcMailVersandDel.Location = New System.Drawing.Point(5, 585)
        Me.gcMailVersandDel.Name = "gcMailVersandDel"
        Me.gcMailVersandDel.Size = New System.Drawing.Size(563, 75)
        Me.gcMailVersandDel.TabIndex = 3
        Me.gcMailVersandDel.Text = "Versandmodul Daten bereinigen$"
        '
        'ucnMailVersandDelTage
        '
        Me.ucnMailVersandDelTage.Location = New System.Drawing.Point(10, 50)
        Me.ucnMailVersandDelTage.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnMailVersandDelTage.Name = "ucnMailVersandDelTage"
        Me.ucnMailVersandDelTage.Size = New System.Drawing.Size(340, 20)
        Me.ucnMailVersandDelTage.TabIndex = 1
        Me.ucnMailVersandDelTage.ValueCaption = "Tage$"
        '
        'uccMailVersandDel
        '
        Me.uccMailVersandDel.Location = New System.Drawing.Point(10, 30)
        Me.uccMailVersandDel.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMailVersandDel.Name = "uccMailVersandDel"
        Me.uccMailVersandDel.Size = New System.Drawing.Size(340, 20)
        Me.uccMailVersandDel.TabIndex = 0
        Me.uccMailVersandDel.ValueAlignRight = True
        Me.uccMailVersandDel.ValueCaption = "Gesendete Daten beim Starten löschen die älter sind als$"
        '
        'gcMailVersandClient
        '
        Me.gcMailVersandClient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcMailVersandClient.Controls.Add(Me.uccMailVersandOutlook)
        Me.gcMailVersandClient.Controls.Add(Me.uccMailVersandSmtp)
        Me.gcMailVersandClient.Location = New System.Drawing.Point(5, 5)
        Me.gcMailVersandClient.Name = "gcMailVersandClient"
        Me.gcMailVersandClient.ShowCaption = False
        Me.gcMailVersandClient.Size = New System.Drawing.Size(563, 35)
        Me.gcMailVersandClient.TabIndex = 0
        Me.gcMailVersandClient.Text = "GroupControl1"
        '
        'uccMailVersandOutlook
        '
        Me.uccMailVersandOutlook.Location = New System.Drawing.Point(10, 10)
        Me.uccMailVersandOutlook.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMailVersandOutlook.Name = "uccMailVersandOutlook"
        Me.uccMailVersandOutlook.Size = New System.Drawing.Size(170, 20)
        Me.uccMailVersandOutlook.TabIndex = 0
        Me.uccMailVersandOutlook.ValueCaption = "Versand Outlook$"
        Me.uccMailVersandOutlook.ValueLongVisible = False
        Me.uccMailVersandOutlook.ValueRadioGroupIndex = 1
        '
        'uccMailVersandSmtp
        '
        Me.uccMailVersandSmtp.Location = New System.Drawing.Point(185, 10)
        Me.uccMailVersandSmtp.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMailVersandSmtp.Name = "uccMailVersandSmtp"
        Me.uccMailVersandSmtp.Size = New System.Drawing.Size(170, 20)
        Me.uccMailVersandSmtp.TabIndex = 1
        Me.uccMailVersandSmtp.ValueAlignRight = True
        Me.uccMailVersandSmtp.ValueCaption = " Versand NG$"
        Me.uccMailVersandSmtp.ValueLongVisible = False
        Me.uccMailVersandSmtp.ValueRadioGroupIndex = 1
        '
        'xtpEmailFehler
        '
        Me.xtpEmailFehler.Controls.Add(Me.gcMailFehlerProtokol)
        Me.xtpEmailFehler.Name = "xtpEmailFehler"
        Me.xtpEmailFehler.Size = New System.Drawing.Size(584, 816)
        Me.xtpEmailFehler.Text = "Email Fehler$"
        '
        'gcMailFehlerProtokol
        '
        Me.gcMailFehlerProtokol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcMailFehlerProtokol.Controls.Add(Me.ucEmailError)
        Me.gcMailFehlerProtokol.Controls.Add(Me.uctMailtoErr)
        Me.gcMailFehlerProtokol.Location = New System.Drawing.Point(5, 5)
        Me.gcMailFehlerProtokol.Name = "gcMailFehlerProtokol"
        Me.gcMailFehlerProtokol.ShowCaption = False
        Me.gcMailFehlerProtokol.Size = New System.Drawing.Size(441, 764)
        Me.gcMailFehlerProtokol.TabIndex = 11
        Me.gcMailFehlerProtokol.Text = "Fehler von WinforstPro NG senden an$"
        '
        'ucEmailError
        '
        Me.ucEmailError.Location = New System.Drawing.Point(5, 35)
        Me.ucEmailError.Name = "ucEmailError"
        Me.ucEmailError.Size = New System.Drawing.Size(430, 405)
        Me.ucEmailError.TabIndex = 11
        '
        'uctMailtoErr
        '
        Me.uctMailtoErr.Location = New System.Drawing.Point(15, 10)
        Me.uctMailtoErr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMailtoErr.Name = "uctMailtoErr"
        Me.uctMailtoErr.Size = New System.Drawing.Size(340, 20)
        Me.uctMailtoErr.TabIndex = 10
        Me.uctMailtoErr.ValueCaption = "E-Mail-Fehler$"
        Me.uctMailtoErr.ValueMaxLenght = 200
        Me.uctMailtoErr.ValueSizeLong = True
        '
        'xtpHab
        '
        Me.xtpHab.Controls.Add(Me.gcHab)
        Me.xtpHab.Name = "xtpHab"
        Me.xtpHab.Size = New System.Drawing.Size(590, 845)
        Me.xtpHab.Text = "Hab$"
        '
        'gcHab
        '
        Me.gcHab.Controls.Add(Me.lcPolterAutoIns)
        Me.gcHab.Controls.Add(Me.uccPolterAutoIns)
        Me.gcHab.Controls.Add(Me.uccHabBtnVisible_NhHolz)
        Me.gcHab.Controls.Add(Me.uccHabBtnVisible_Natural)
        Me.gcHab.Controls.Add(Me.uccLosAutoIns)
        Me.gcHab.Controls.Add(Me.gcLaengeRundungEinzel)
        Me.gcHab.Controls.Add(Me.gcSI_IE_01)
        Me.gcHab.Controls.Add(Me.uccQuasatorImport)
        Me.gcHab.Controls.Add(Me.lcAutragNewHab)
        Me.gcHab.Controls.Add(Me.uccAutragNewHab)
        Me.gcHab.Controls.Add(Me.lcAufragUpd)
        Me.gcHab.Controls.Add(Me.uccAufragUpd)
        Me.gcHab.Controls.Add(Me.uccDisableHabImpCheck)
        Me.gcHab.Controls.Add(Me.uccLosvorgabe)
        Me.gcHab.Controls.Add(Me.gcHabUnqName)
        Me.gcHab.Controls.Add(Me.uccQuasatorWBRequired)
        Me.gcHab.Controls.Add(Me.lcVertragPreise)
        Me.gcHab.Controls.Add(Me.uccVertragPreise)
        Me.gcHab.Controls.Add(Me.gcHabMengeRundungEinzel)
        Me.gcHab.Controls.Add(Me.uccStklVerteilung)
        Me.gcHab.Controls.Add(Me.uchRepHabTemplate)
        Me.gcHab.Controls.Add(Me.gcSTKL_Rindenabzug)
        Me.gcHab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcHab.Location = New System.Drawing.Point(0, 0)
        Me.gcHab.Name = "gcHab"
        Me.gcHab.ShowCaption = False
        Me.gcHab.Size = New System.Drawing.Size(590, 845)
        Me.gcHab.TabIndex = 0
        '
        'lcPolterAutoIns
        '
        Me.lcPolterAutoIns.Location = New System.Drawing.Point(25, 290)
        Me.lcPolterAutoIns.Name = "lcPolterAutoIns"
        Me.lcPolterAutoIns.Size = New System.Drawing.Size(336, 13)
        Me.lcPolterAutoIns.TabIndex = 17
        Me.lcPolterAutoIns.Text = "Polterkopf automatisch aus Habdaten erfassen (SI-HE-02 ignorieren)$"
        '
        'uccPolterAutoIns
        '
        Me.uccPolterAutoIns.Location = New System.Drawing.Point(5, 285)
        Me.uccPolterAutoIns.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPolterAutoIns.Name = "uccPolterAutoIns"
        Me.uccPolterAutoIns.Size = New System.Drawing.Size(20, 20)
        Me.uccPolterAutoIns.TabIndex = 11
        Me.uccPolterAutoIns.ValueAlignRight = True
        Me.uccPolterAutoIns.ValueCaption = ""
        Me.uccPolterAutoIns.ValueNoCaption = True
        '
        'uccHabBtnVisible_NhHolz
        '
        Me.uccHabBtnVisible_NhHolz.Location = New System.Drawing.Point(5, 325)
        Me.uccHabBtnVisible_NhHolz.Margin = New System.Windows.Forms.Padding(0)
        Me.uccHabBtnVisible_NhHolz.Name = "uccHabBtnVisible_NhHolz"
        Me.uccHabBtnVisible_NhHolz.Size = New System.Drawing.Size(340, 20)
        Me.uccHabBtnVisible_NhHolz.TabIndex = 13
        Me.uccHabBtnVisible_NhHolz.ValueAlignRight = True
        Me.uccHabBtnVisible_NhHolz.ValueCaption = "{Nh Holz} sichtbar setzen$"
        '
        'uccHabBtnVisible_Natural
        '
        Me.uccHabBtnVisible_Natural.Location = New System.Drawing.Point(5, 305)
        Me.uccHabBtnVisible_Natural.Margin = New System.Windows.Forms.Padding(0)
        Me.uccHabBtnVisible_Natural.Name = "uccHabBtnVisible_Natural"
        Me.uccHabBtnVisible_Natural.Size = New System.Drawing.Size(340, 20)
        Me.uccHabBtnVisible_Natural.TabIndex = 12
        Me.uccHabBtnVisible_Natural.ValueAlignRight = True
        Me.uccHabBtnVisible_Natural.ValueCaption = "{Natural} sichtbar setzen$"
        '
        'uccLosAutoIns
        '
        Me.uccLosAutoIns.Location = New System.Drawing.Point(5, 265)
        Me.uccLosAutoIns.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLosAutoIns.Name = "uccLosAutoIns"
        Me.uccLosAutoIns.Size = New System.Drawing.Size(340, 20)
        Me.uccLosAutoIns.TabIndex = 10
        Me.uccLosAutoIns.ValueAlignRight = True
        Me.uccLosAutoIns.ValueCaption = "Loskopf automatisch aus Habdaten erfassen (SI-HE-30 automatisch Ja, Einfagabefeld" & "er ignorieren)$"
        '
        'gcLaengeRundungEinzel
        '
        Me.gcLaengeRundungEinzel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcLaengeRundungEinzel.Controls.Add(Me.rgLaengeRundungEinzel)
        Me.gcLaengeRundungEinzel.Location = New System.Drawing.Point(5, 420)
        Me.gcLaengeRundungEinzel.Name = "gcLaengeRundungEinzel"
        Me.gcLaengeRundungEinzel.Size = New System.Drawing.Size(580, 60)
        Me.gcLaengeRundungEinzel.TabIndex = 13
        Me.gcLaengeRundungEinzel.Text = "Längeneingabe$"
        '
        'rgLaengeRundungEinzel
        '
        Me.rgLaengeRundungEinzel.Location = New System.Drawing.Point(5, 30)
        Me.rgLaengeRundungEinzel.Name = "rgLaengeRundungEinzel"
        Me.rgLaengeRundungEinzel.Properties.Columns = 2
        Me.rgLaengeRundungEinzel.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "auf 1 Nachkommastellen$", True, CType(1S, Short)), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "auf 2 Nachkommastellen$", True, CType(2S, Short))})
        Me.rgLaengeRundungEinzel.Size = New System.Drawing.Size(435, 25)
        Me.rgLaengeRundungEinzel.TabIndex = 0
        '
        'gcSI_IE_01
        '
        Me.gcSI_IE_01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcSI_IE_01.Controls.Add(Me.rgSI_IE_01)
        Me.gcSI_IE_01.Location = New System.Drawing.Point(5, 550)
        Me.gcSI_IE_01.Name = "gcSI_IE_01"
        Me.gcSI_IE_01.Size = New System.Drawing.Size(578, 85)
        Me.gcSI_IE_01.TabIndex = 12
        Me.gcSI_IE_01.Text = "Autom. Import Abmaße SI-IE-01 automatisch bearbeiten?$"
        '
        'rgSI_IE_01
        '
        Me.rgSI_IE_01.Location = New System.Drawing.Point(5, 30)
        Me.rgSI_IE_01.Name = "rgSI_IE_01"
        Me.rgSI_IE_01.Properties.Columns = 2
        Me.rgSI_IE_01.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Überschreiben (Ja)$", True, CType("JA", Object)), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Hinzufügen (Nein)$", True, CType("NEIN", Object)), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Überspringen (Abbrechen)$", True, CType("ABB", Object)), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Überschreiben-wenn Neuer$", True, CType("NEU", Object))})
        Me.rgSI_IE_01.Size = New System.Drawing.Size(435, 50)
        Me.rgSI_IE_01.TabIndex = 0
        '
        'uccQuasatorImport
        '
        Me.uccQuasatorImport.Location = New System.Drawing.Point(5, 205)
        Me.uccQuasatorImport.Margin = New System.Windows.Forms.Padding(0)
        Me.uccQuasatorImport.Name = "uccQuasatorImport"
        Me.uccQuasatorImport.Size = New System.Drawing.Size(340, 20)
        Me.uccQuasatorImport.TabIndex = 7
        Me.uccQuasatorImport.ValueAlignRight = True
        Me.uccQuasatorImport.ValueCaption = "Automatische Quasatoranlage beim Datenimport unterdrücken$"
        '
        'lcAutragNewHab
        '
        Me.lcAutragNewHab.Location = New System.Drawing.Point(25, 170)
        Me.lcAutragNewHab.Name = "lcAutragNewHab"
        Me.lcAutragNewHab.Size = New System.Drawing.Size(346, 13)
        Me.lcAutragNewHab.TabIndex = 8
        Me.lcAutragNewHab.Text = "Beim Speichern des Stammes Vermarktungsdaten von Auftrag kopieren$"
        '
        'uccAutragNewHab
        '
        Me.uccAutragNewHab.Location = New System.Drawing.Point(5, 165)
        Me.uccAutragNewHab.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAutragNewHab.Name = "uccAutragNewHab"
        Me.uccAutragNewHab.Size = New System.Drawing.Size(20, 20)
        Me.uccAutragNewHab.TabIndex = 5
        Me.uccAutragNewHab.ValueAlignRight = True
        Me.uccAutragNewHab.ValueCaption = ""
        Me.uccAutragNewHab.ValueNoCaption = True
        '
        'lcAufragUpd
        '
        Me.lcAufragUpd.Location = New System.Drawing.Point(25, 150)
        Me.lcAufragUpd.Name = "lcAufragUpd"
        Me.lcAufragUpd.Size = New System.Drawing.Size(439, 13)
        Me.lcAufragUpd.TabIndex = 6
        Me.lcAufragUpd.Text = "Abfrage beim Schließen der Liste ob Auftrag-Vermarktungsdaten aktualisiert werden " &
    "sollen$"
        '
        'uccAufragUpd
        '
        Me.uccAufragUpd.Location = New System.Drawing.Point(5, 145)
        Me.uccAufragUpd.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAufragUpd.Name = "uccAufragUpd"
        Me.uccAufragUpd.Size = New System.Drawing.Size(20, 20)
        Me.uccAufragUpd.TabIndex = 4
        Me.uccAufragUpd.ValueAlignRight = True
        Me.uccAufragUpd.ValueCaption = ""
        Me.uccAufragUpd.ValueNoCaption = True
        '
        'uccDisableHabImpCheck
        '
        Me.uccDisableHabImpCheck.Location = New System.Drawing.Point(5, 245)
        Me.uccDisableHabImpCheck.Margin = New System.Windows.Forms.Padding(0)
        Me.uccDisableHabImpCheck.Name = "uccDisableHabImpCheck"
        Me.uccDisableHabImpCheck.Size = New System.Drawing.Size(340, 20)
        Me.uccDisableHabImpCheck.TabIndex = 9
        Me.uccDisableHabImpCheck.ValueAlignRight = True
        Me.uccDisableHabImpCheck.ValueCaption = "Warnmeldung SI-HE-04 deaktivieren$"
        '
        'uccLosvorgabe
        '
        Me.uccLosvorgabe.Location = New System.Drawing.Point(5, 225)
        Me.uccLosvorgabe.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLosvorgabe.Name = "uccLosvorgabe"
        Me.uccLosvorgabe.Size = New System.Drawing.Size(340, 20)
        Me.uccLosvorgabe.TabIndex = 8
        Me.uccLosvorgabe.ValueAlignRight = True
        Me.uccLosvorgabe.ValueCaption = "Losvorgabe verwenden$"
        '
        'gcHabUnqName
        '
        Me.gcHabUnqName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHabUnqName.Controls.Add(Me.rgHabUnqName)
        Me.gcHabUnqName.Location = New System.Drawing.Point(5, 485)
        Me.gcHabUnqName.Name = "gcHabUnqName"
        Me.gcHabUnqName.Size = New System.Drawing.Size(578, 60)
        Me.gcHabUnqName.TabIndex = 11
        Me.gcHabUnqName.Text = "Hab name muss eindeutig sein$"
        '
        'rgHabUnqName
        '
        Me.rgHabUnqName.Location = New System.Drawing.Point(5, 30)
        Me.rgHabUnqName.Name = "rgHabUnqName"
        Me.rgHabUnqName.Properties.Columns = 2
        Me.rgHabUnqName.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Pro DB$", True, CType("DB", Object)), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Pro ACL$", True, CType("ACL", Object))})
        Me.rgHabUnqName.Size = New System.Drawing.Size(435, 25)
        Me.rgHabUnqName.TabIndex = 0
        '
        'uccQuasatorWBRequired
        '
        Me.uccQuasatorWBRequired.Location = New System.Drawing.Point(5, 185)
        Me.uccQuasatorWBRequired.Margin = New System.Windows.Forms.Padding(0)
        Me.uccQuasatorWBRequired.Name = "uccQuasatorWBRequired"
        Me.uccQuasatorWBRequired.Size = New System.Drawing.Size(340, 20)
        Me.uccQuasatorWBRequired.TabIndex = 6
        Me.uccQuasatorWBRequired.ValueAlignRight = True
        Me.uccQuasatorWBRequired.ValueCaption = "Quasatorverwaltung ohne Waldbesitzerzuordnung$"
        '
        'lcVertragPreise
        '
        Me.lcVertragPreise.Location = New System.Drawing.Point(25, 130)
        Me.lcVertragPreise.Name = "lcVertragPreise"
        Me.lcVertragPreise.Size = New System.Drawing.Size(374, 13)
        Me.lcVertragPreise.TabIndex = 4
        Me.lcVertragPreise.Text = "Abfrage beim Schließen der Liste ob Vertragspreise aktualisiert werden sollen$"
        '
        'uccVertragPreise
        '
        Me.uccVertragPreise.Location = New System.Drawing.Point(5, 125)
        Me.uccVertragPreise.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVertragPreise.Name = "uccVertragPreise"
        Me.uccVertragPreise.Size = New System.Drawing.Size(20, 20)
        Me.uccVertragPreise.TabIndex = 3
        Me.uccVertragPreise.ValueAlignRight = True
        Me.uccVertragPreise.ValueCaption = ""
        Me.uccVertragPreise.ValueNoCaption = True
        '
        'gcHabMengeRundungEinzel
        '
        Me.gcHabMengeRundungEinzel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHabMengeRundungEinzel.Controls.Add(Me.rgHabMengeRundungEinzel)
        Me.gcHabMengeRundungEinzel.Location = New System.Drawing.Point(5, 350)
        Me.gcHabMengeRundungEinzel.Name = "gcHabMengeRundungEinzel"
        Me.gcHabMengeRundungEinzel.Size = New System.Drawing.Size(580, 60)
        Me.gcHabMengeRundungEinzel.TabIndex = 10
        Me.gcHabMengeRundungEinzel.Text = "Mengenrundung bei Rundholz Einzelstammeingabe$"
        '
        'rgHabMengeRundungEinzel
        '
        Me.rgHabMengeRundungEinzel.Location = New System.Drawing.Point(5, 30)
    End Sub

End Class
