Partial Class ucVertragKopf_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()

        Me.svgImageLarge.Add("paymentunpaid", "MidetorSVGImageGallery.Icons.paymentunpaid.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("pencolor", "MidetorSVGImageGallery.Icons.pencolor.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("pinbutton", "MidetorSVGImageGallery.Icons.pinbutton.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("pivottablecalculationsfieldsitemssetsgroup", "MidetorSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("preview", "MidetorSVGImageGallery.Icons.preview.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("print", "MidetorSVGImageGallery.Icons.print.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("printarea", "MidetorSVGImageGallery.Icons.printarea.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("printlayoutview", "MidetorSVGImageGallery.Icons.printlayoutview.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("printquick", "MidetorSVGImageGallery.Icons.printquick.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("productorderdetail-21", "MidetorSVGImageGallery.Icons.productorderdetail-21.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("productquickshippments", "MidetorSVGImageGallery.Icons.productquickshippments.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("reddatabargradient", "MidetorSVGImageGallery.Icons.reddatabargradient.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("redtoblack", "MidetorSVGImageGallery.Icons.redtoblack.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("refund", "MidetorSVGImageGallery.Icons.refund.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("removecellscommandgroup", "MidetorSVGImageGallery.Icons.removecellscommandgroup.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("removegroupfooter", "MidetorSVGImageGallery.Icons.removegroupfooter.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("repeatcolumnheadersoneverypage", "MidetorSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("replace", "MidetorSVGImageGallery.Icons.replace.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("resetrange", "MidetorSVGImageGallery.Icons.resetrange.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("salesanalysis", "MidetorSVGImageGallery.Icons.salesanalysis.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("save", "MidetorSVGImageGallery.Icons.save.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("saveall", "MidetorSVGImageGallery.Icons.saveall.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("saveandclose", "MidetorSVGImageGallery.Icons.saveandclose.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("saveas", "MidetorSVGImageGallery.Icons.saveas.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("security_key", "MidetorSVGImageGallery.Icons.security_key.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("security_unlock", "MidetorSVGImageGallery.Icons.security_unlock.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("sendpdf", "MidetorSVGImageGallery.Icons.sendpdf.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("shipment", "MidetorSVGImageGallery.Icons.shipment.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("shopping_delivery", "MidetorSVGImageGallery.Icons.shopping_delivery.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("shortdate", "MidetorSVGImageGallery.Icons.shortdate.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("showprintpreview", "MidetorSVGImageGallery.Icons.showprintpreview.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("showranges", "MidetorSVGImageGallery.Icons.showranges.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("singlemasterfilter", "MidetorSVGImageGallery.Icons.singlemasterfilter.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("singlepageview", "MidetorSVGImageGallery.Icons.singlepageview.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("snapdeletelist", "MidetorSVGImageGallery.Icons.snapdeletelist.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("subtotal", "MidetorSVGImageGallery.Icons.subtotal.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("subtotalspivottable", "MidetorSVGImageGallery.Icons.subtotalspivottable.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("tableautofitcontents", "MidetorSVGImageGallery.Icons.tableautofitcontents.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("tableconverttorange", "MidetorSVGImageGallery.Icons.tableconverttorange.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("textannotation", "MidetorSVGImageGallery.Icons.textannotation.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("trackingchanges_allmarkup", "MidetorSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("trackingchanges_locktracking", "MidetorSVGImageGallery.Icons.trackingchanges_locktracking.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("travel_doorhanger", "MidetorSVGImageGallery.Icons.travel_doorhanger.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("travel_map", "MidetorSVGImageGallery.Icons.travel_map.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("travel_passport", "MidetorSVGImageGallery.Icons.travel_passport.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("travel_train", "MidetorSVGImageGallery.Icons.travel_train.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("travel_walk", "MidetorSVGImageGallery.Icons.travel_walk.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("treemap", "MidetorSVGImageGallery.Icons.treemap.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("undo", "MidetorSVGImageGallery.Icons.undo.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("ungroup", "MidetorSVGImageGallery.Icons.ungroup.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("unpinbutton", "MidetorSVGImageGallery.Icons.unpinbutton.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("workinghours", "MidetorSVGImageGallery.Icons.workinghours.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("yaxissettings", "MidetorSVGImageGallery.Icons.yaxissettings.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("Actions_Attach", "MidetorSVGImageGallery.Icons.Actions_Attach.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag-yellow", "MidetorSVGImageGallery.Icons.actions_flag-yellow.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag_blue", "MidetorSVGImageGallery.Icons.actions_flag_blue.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag_green", "MidetorSVGImageGallery.Icons.actions_flag_green.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("adddatasource", "MidetorSVGImageGallery.Icons.adddatasource.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("addquery", "MidetorSVGImageGallery.Icons.addquery.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("alignmentcentercenter", "MidetorSVGImageGallery.Icons.alignmentcentercenter.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("Business_Target", "MidetorSVGImageGallery.Icons.Business_Target.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("CalcBool", "MidetorSVGImageGallery.Icons.CalcBool.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("charttype_polarline", "MidetorSVGImageGallery.Icons.charttype_polarline.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("charttype_radararea", "MidetorSVGImageGallery.Icons.charttype_radararea.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("charttype_radarline", "MidetorSVGImageGallery.Icons.charttype_radarline.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("deletedatasource", "MidetorSVGImageGallery.Icons.deletedatasource.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("enableclustering", "MidetorSVGImageGallery.Icons.enableclustering.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("ExportToXLSX", "MidetorSVGImageGallery.Icons.ExportToXLSX.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("first", "MidetorSVGImageGallery.Icons.first.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("last", "MidetorSVGImageGallery.Icons.last.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("mapit_blue", "MidetorSVGImageGallery.Icons.mapit_blue.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("mapit_green", "MidetorSVGImageGallery.Icons.mapit_green.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("mapit_yellow", "MidetorSVGImageGallery.Icons.mapit_yellow.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("multiplemasterfilter", "MidetorSVGImageGallery.Icons.multiplemasterfilter.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("next2", "MidetorSVGImageGallery.Icons.next2.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("prev", "MidetorSVGImageGallery.Icons.prev.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("sparklineline", "MidetorSVGImageGallery.Icons.sparklineline.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("zoomin", "MidetorSVGImageGallery.Icons.zoomin.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("zoomout", "MidetorSVGImageGallery.Icons.zoomout.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("insertcombobox", "MidetorSVGImageGallery.Icons.insertcombobox.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("task", "MidetorSVGImageGallery.Icons.task.svg", "MidetorSVGImageGallery")
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgDokumenten, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiKoordinaten)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Special Aktionen$"
        '
        'rpgDokumenten
        '
        Me.rpgDokumenten.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocNeu)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocOpen)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocLoschen)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocUp)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocDown)
        Me.rpgDokumenten.Name = "rpgDokumenten"
        Me.rpgDokumenten.Text = "Dokumenten$"
        '
        'rpgClose
        '
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.ItemLinks.Add(Me.bbiWeiter)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.Text = "Beenden$"
        '
        'uctNummer
        '
        Me.uctNummer.Location = New System.Drawing.Point(5, 5)
        Me.uctNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNummer.Name = "uctNummer"
        Me.uctNummer.Size = New System.Drawing.Size(340, 20)
        Me.uctNummer.TabIndex = 0
        Me.uctNummer.ValueCaption = "Nummer$"
        Me.uctNummer.ValueMaxLenght = 50
        Me.uctNummer.ValueRequired = True
        Me.uctNummer.ValueSizeLong = True
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.XtraScrollableControl1)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 150)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(1150, 700)
        Me.gcForm.TabIndex = 3
        Me.gcForm.Text = "GroupControl1"
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.AutoScrollMinSize = New System.Drawing.Size(1120, 660)
        Me.XtraScrollableControl1.Controls.Add(Me.xtcMain)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(2, 2)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(1146, 696)
        Me.XtraScrollableControl1.TabIndex = 6
        '
        'xtcMain
        '
        Me.xtcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcMain.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.xtcMain.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcMain.Location = New System.Drawing.Point(0, 0)
        Me.xtcMain.Name = "xtcMain"
        Me.xtcMain.SelectedTabPage = Me.xtpKopf
        Me.xtcMain.Size = New System.Drawing.Size(1146, 696)
        Me.xtcMain.TabIndex = 5
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpKopf, Me.xtpBahn})
        '
        'xtpKopf
        '
        Me.xtpKopf.Controls.Add(Me.gcMain)
        Me.xtpKopf.Controls.Add(Me.gcSecondary)
        Me.xtpKopf.Controls.Add(Me.gcRechKopf_Rel)
        Me.xtpKopf.Controls.Add(Me.gcErfullungsort)
        Me.xtpKopf.Controls.Add(Me.gcRechKopf_Frei)
        Me.xtpKopf.Name = "xtpKopf"
        Me.xtpKopf.Size = New System.Drawing.Size(1073, 694)
        Me.xtpKopf.Text = "Kopfdaten$"
        '
        'gcMain
        '
        Me.gcMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcMain.Controls.Add(Me.uchFiskalvertretung)
        Me.gcMain.Controls.Add(Me.uctHerkunftsland)
        Me.gcMain.Controls.Add(Me.uchAuftrag)
        Me.gcMain.Controls.Add(Me.uchLager)
        Me.gcMain.Controls.Add(Me.uchTransportmittel)
        Me.gcMain.Controls.Add(Me.uchEinheitTransport)
        Me.gcMain.Controls.Add(Me.uctRahmenvertrag)
        Me.gcMain.Controls.Add(Me.uchLanguage)
        Me.gcMain.Controls.Add(Me.ucnKurs)
        Me.gcMain.Controls.Add(Me.uchWahrung)
        Me.gcMain.Controls.Add(Me.uchACLorg)
        Me.gcMain.Controls.Add(Me.uctVertragNrExt)
        Me.gcMain.Controls.Add(Me.uchErfullungsort)
        Me.gcMain.Controls.Add(Me.uchAdrAnsprechWB)
        Me.gcMain.Controls.Add(Me.uchAdrAnsprechKU)
        Me.gcMain.Controls.Add(Me.uchHabart)
        Me.gcMain.Controls.Add(Me.uchLieferart)
        Me.gcMain.Controls.Add(Me.LabelControl2)
        Me.gcMain.Controls.Add(Me.LabelControl1)
        Me.gcMain.Controls.Add(Me.ucnSkonto2)
        Me.gcMain.Controls.Add(Me.ucnSkonto1)
        Me.gcMain.Controls.Add(Me.ucnSkontoTage2)
        Me.gcMain.Controls.Add(Me.ucnSkontoTage1)
        Me.gcMain.Controls.Add(Me.ucnNettoTage)
        Me.gcMain.Controls.Add(Me.uchRechnungsart)
        Me.gcMain.Controls.Add(Me.ucdDatumLieferBis)
        Me.gcMain.Controls.Add(Me.ucdDatumLieferVon)
        Me.gcMain.Controls.Add(Me.ucdVertragsdatum)
        Me.gcMain.Controls.Add(Me.uctNummer)
        Me.gcMain.Controls.Add(Me.ucnNettoTageLong)
        Me.gcMain.Location = New System.Drawing.Point(4, 5)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New System.Drawing.Size(1059, 190)
        Me.gcMain.TabIndex = 1
        Me.gcMain.Text = "GroupControl1"
        '
        'uchFiskalvertretung
        '
        Me.uchFiskalvertretung.Location = New System.Drawing.Point(685, 125)
        Me.uchFiskalvertretung.Margin = New System.Windows.Forms.Padding(0)
        Me.uchFiskalvertretung.Name = "uchFiskalvertretung"
        Me.uchFiskalvertretung.Size = New System.Drawing.Size(340, 20)
        Me.uchFiskalvertretung.TabIndex = 38
        Me.uchFiskalvertretung.ValueCaption = "Fiskalvertretung$"
        '
        'uctHerkunftsland
        '
        Me.uctHerkunftsland.Location = New System.Drawing.Point(685, 105)
        Me.uctHerkunftsland.Margin = New System.Windows.Forms.Padding(0)
        Me.uctHerkunftsland.Name = "uctHerkunftsland"
        Me.uctHerkunftsland.Size = New System.Drawing.Size(340, 20)
        Me.uctHerkunftsland.TabIndex = 37
        Me.uctHerkunftsland.ValueCaption = "Herkunftsland$"
        Me.uctHerkunftsland.ValueMaxLenght = 0
        Me.uctHerkunftsland.ValueSizeLong = True
        '
        'uchAuftrag
        '
        Me.uchAuftrag.Location = New System.Drawing.Point(685, 85)
        Me.uchAuftrag.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAuftrag.Name = "uchAuftrag"
        Me.uchAuftrag.Size = New System.Drawing.Size(340, 20)
        Me.uchAuftrag.TabIndex = 25
        Me.uchAuftrag.ValueCaption = "Auftrag$"
        '
        'uchLager
        '
        Me.uchLager.Location = New System.Drawing.Point(685, 65)
        Me.uchLager.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLager.Name = "uchLager"
        Me.uchLager.Size = New System.Drawing.Size(340, 20)
        Me.uchLager.TabIndex = 24
        Me.uchLager.ValueCaption = "Lager$"
        Me.uchLager.ValueSizeLong = True
        '
        'uchTransportmittel
        '
        Me.uchTransportmittel.Location = New System.Drawing.Point(685, 45)
        Me.uchTransportmittel.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTransportmittel.Name = "uchTransportmittel"
        Me.uchTransportmittel.Size = New System.Drawing.Size(340, 20)
        Me.uchTransportmittel.TabIndex = 23
        Me.uchTransportmittel.ValueCaption = "Transportmittel$"
        '
        'uchEinheitTransport
        '
        Me.uchEinheitTransport.Location = New System.Drawing.Point(685, 25)
        Me.uchEinheitTransport.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinheitTransport.Name = "uchEinheitTransport"
        Me.uchEinheitTransport.Size = New System.Drawing.Size(340, 20)
        Me.uchEinheitTransport.TabIndex = 22
        Me.uchEinheitTransport.ValueCaption = "Einheit Transport$"
        '
        'uctRahmenvertrag
        '
        Me.uctRahmenvertrag.Location = New System.Drawing.Point(5, 45)
        Me.uctRahmenvertrag.Margin = New System.Windows.Forms.Padding(0)
        Me.uctRahmenvertrag.Name = "uctRahmenvertrag"
        Me.uctRahmenvertrag.Size = New System.Drawing.Size(335, 20)
        Me.uctRahmenvertrag.TabIndex = 2
        Me.uctRahmenvertrag.ValueCaption = "Rahmenvertrag$"
        Me.uctRahmenvertrag.ValueLongVisible = False
        Me.uctRahmenvertrag.ValueMaxLenght = 50
        Me.uctRahmenvertrag.ValueSizeLong = True
        '
        'uchLanguage
        '
        Me.uchLanguage.Location = New System.Drawing.Point(5, 125)
        Me.uchLanguage.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLanguage.Name = "uchLanguage"
        Me.uchLanguage.Size = New System.Drawing.Size(340, 20)
        Me.uchLanguage.TabIndex = 6
        Me.uchLanguage.ValueCaption = "Sprache$"
        Me.uchLanguage.valueDataTableSQL = Nothing
        Me.uchLanguage.ValueModel = Nothing
        '
        'ucnKurs
        '
        Me.ucnKurs.Location = New System.Drawing.Point(345, 145)
        Me.ucnKurs.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKurs.Name = "ucnKurs"
        Me.ucnKurs.Size = New System.Drawing.Size(170, 20)
        Me.ucnKurs.TabIndex = 19
        Me.ucnKurs.ValueCaption = "Kurs$"
        Me.ucnKurs.ValueDecimal = 4
        Me.ucnKurs.ValueLongVisible = False
        '
        'uchWahrung
        '
        Me.uchWahrung.Location = New System.Drawing.Point(345, 165)
        Me.uchWahrung.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWahrung.Name = "uchWahrung"
        Me.uchWahrung.Size = New System.Drawing.Size(340, 20)
        Me.uchWahrung.TabIndex = 20
        Me.uchWahrung.ValueCaption = "Wahrung$"
        Me.uchWahrung.valueDataTableSQL = Nothing
        Me.uchWahrung.ValueModel = Nothing
        Me.uchWahrung.ValueRequired = True
        '
        'uchACLorg
        '
        Me.uchACLorg.Location = New System.Drawing.Point(685, 5)
        Me.uchACLorg.Margin = New System.Windows.Forms.Padding(0)
        Me.uchACLorg.Name = "uchACLorg"
        Me.uchACLorg.Size = New System.Drawing.Size(340, 20)
        Me.uchACLorg.TabIndex = 21
        Me.uchACLorg.ValueCaption = "Org. Einheit$"
        Me.uchACLorg.valueDataTableSQL = Nothing
        Me.uchACLorg.ValueModel = Nothing
        '
        'uctVertragNrExt
        '
        Me.uctVertragNrExt.Location = New System.Drawing.Point(5, 25)
        Me.uctVertragNrExt.Margin = New System.Windows.Forms.Padding(0)
        Me.uctVertragNrExt.Name = "uctVertragNrExt"
        Me.uctVertragNrExt.Size = New System.Drawing.Size(335, 20)
        Me.uctVertragNrExt.TabIndex = 1
        Me.uctVertragNrExt.ValueCaption = "Vertrag-Nr. extern$"
        Me.uctVertragNrExt.ValueLongVisible = False
        Me.uctVertragNrExt.ValueMaxLenght = 75
        Me.uctVertragNrExt.ValueSizeLong = True
        '
        'uchErfullungsort
        '
        Me.uchErfullungsort.Location = New System.Drawing.Point(5, 145)
        Me.uchErfullungsort.Margin = New System.Windows.Forms.Padding(0)
        Me.uchErfullungsort.Name = "uchErfullungsort"
        Me.uchErfullungsort.Size = New System.Drawing.Size(340, 20)
        Me.uchErfullungsort.TabIndex = 7
        Me.uchErfullungsort.ValueCaption = "Erfüllungsortyp$"
        Me.uchErfullungsort.valueDataTableSQL = Nothing
        Me.uchErfullungsort.ValueModel = Nothing
        '
        'uchAdrAnsprechWB
        '
        Me.uchAdrAnsprechWB.Location = New System.Drawing.Point(345, 125)
        Me.uchAdrAnsprechWB.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrAnsprechWB.Name = "uchAdrAnsprechWB"
        Me.uchAdrAnsprechWB.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrAnsprechWB.TabIndex = 18
        Me.uchAdrAnsprechWB.ValueCaption = "Holzkauf Anspp.$"
        Me.uchAdrAnsprechWB.valueDataTableSQL = Nothing
        Me.uchAdrAnsprechWB.ValueModel = Nothing
        '
        'uchAdrAnsprechKU
        '
        Me.uchAdrAnsprechKU.Location = New System.Drawing.Point(345, 105)
        Me.uchAdrAnsprechKU.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrAnsprechKU.Name = "uchAdrAnsprechKU"
        Me.uchAdrAnsprechKU.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrAnsprechKU.TabIndex = 17
        Me.uchAdrAnsprechKU.ValueCaption = "Vertragspartner Anspp.$"
        Me.uchAdrAnsprechKU.valueDataTableSQL = Nothing
        Me.uchAdrAnsprechKU.ValueModel = Nothing
        '
        'uchHabart
        '
        Me.uchHabart.Location = New System.Drawing.Point(5, 105)
        Me.uchHabart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchHabart.Name = "uchHabart"
        Me.uchHabart.Size = New System.Drawing.Size(340, 20)
        Me.uchHabart.TabIndex = 5
        Me.uchHabart.ValueCaption = "HAB-Art$"
        Me.uchHabart.valueDataTableSQL = Nothing
        Me.uchHabart.ValueModel = Nothing
        '
        'uchLieferart
        '
        Me.uchLieferart.Location = New System.Drawing.Point(5, 165)
        Me.uchLieferart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferart.Name = "uchLieferart"
        Me.uchLieferart.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferart.TabIndex = 8
        Me.uchLieferart.ValueCaption = "Lieferart$"
        Me.uchLieferart.valueDataTableSQL = Nothing
        Me.uchLieferart.ValueModel = Nothing
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(585, 50)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(11, 13)
        Me.LabelControl2.TabIndex = 36
        Me.LabelControl2.Text = "%"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(585, 30)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(11, 13)
        Me.LabelControl1.TabIndex = 35
        Me.LabelControl1.Text = "%"
        '
        'ucnSkonto2
        '
        Me.ucnSkonto2.Location = New System.Drawing.Point(515, 45)
        Me.ucnSkonto2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkonto2.Name = "ucnSkonto2"
        Me.ucnSkonto2.Size = New System.Drawing.Size(70, 20)
        Me.ucnSkonto2.TabIndex = 14
        Me.ucnSkonto2.TabStop = False
        Me.ucnSkonto2.ValueCaption = "Skonto % 2$"
        Me.ucnSkonto2.ValueCaptionVisible = False
        Me.ucnSkonto2.ValueDecimal = 1
        Me.ucnSkonto2.ValueLock = True
        Me.ucnSkonto2.ValueLongVisible = False
        Me.ucnSkonto2.ValueSize = 3
        Me.ucnSkonto2.ValueWidth = 70
        '
        'ucnSkonto1
        '
        Me.ucnSkonto1.Location = New System.Drawing.Point(515, 25)
        Me.ucnSkonto1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkonto1.Name = "ucnSkonto1"
        Me.ucnSkonto1.Size = New System.Drawing.Size(70, 20)
        Me.ucnSkonto1.TabIndex = 12
        Me.ucnSkonto1.TabStop = False
        Me.ucnSkonto1.ValueCaption = "Skonto % 1$"
        Me.ucnSkonto1.ValueCaptionVisible = False
        Me.ucnSkonto1.ValueDecimal = 1
        Me.ucnSkonto1.ValueLock = True
        Me.ucnSkonto1.ValueLongVisible = False
        Me.ucnSkonto1.ValueSize = 3
        Me.ucnSkonto1.ValueWidth = 70
        '
        'ucnSkontoTage2
        '
        Me.ucnSkontoTage2.Location = New System.Drawing.Point(345, 45)
        Me.ucnSkontoTage2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkontoTage2.Name = "ucnSkontoTage2"
        Me.ucnSkontoTage2.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkontoTage2.TabIndex = 13
        Me.ucnSkontoTage2.ValueCaption = "Skontotage 2$"
        Me.ucnSkontoTage2.ValueLongVisible = False
        Me.ucnSkontoTage2.ValueSize = 3
        '
        'ucnSkontoTage1
        '
        Me.ucnSkontoTage1.Location = New System.Drawing.Point(345, 25)
        Me.ucnSkontoTage1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkontoTage1.Name = "ucnSkontoTage1"
        Me.ucnSkontoTage1.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkontoTage1.TabIndex = 11
        Me.ucnSkontoTage1.ValueCaption = "Skontotage 1$"
        Me.ucnSkontoTage1.ValueLongVisible = False
        Me.ucnSkontoTage1.ValueSize = 3
        '
        'ucnNettoTage
        '
        Me.ucnNettoTage.Location = New System.Drawing.Point(345, 5)
        Me.ucnNettoTage.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNettoTage.Name = "ucnNettoTage"
        Me.ucnNettoTage.Size = New System.Drawing.Size(170, 20)
        Me.ucnNettoTage.TabIndex = 9
        Me.ucnNettoTage.ValueCaption = "Nettotage$"
        Me.ucnNettoTage.ValueLongVisible = False
        Me.ucnNettoTage.ValueSize = 3
        '
        'uchRechnungsart
        '
        Me.uchRechnungsart.Location = New System.Drawing.Point(5, 65)
        Me.uchRechnungsart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRechnungsart.Name = "uchRechnungsart"
        Me.uchRechnungsart.Size = New System.Drawing.Size(340, 20)
        Me.uchRechnungsart.TabIndex = 3
        Me.uchRechnungsart.ValueCaption = "Rechnungsart$"
        Me.uchRechnungsart.valueDataTableSQL = Nothing
        Me.uchRechnungsart.ValueModel = Nothing
        '
        'ucdDatumLieferBis
        '
        Me.ucdDatumLieferBis.Location = New System.Drawing.Point(345, 85)
        Me.ucdDatumLieferBis.Name = "ucdDatumLieferBis"
        Me.ucdDatumLieferBis.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumLieferBis.TabIndex = 16
        Me.ucdDatumLieferBis.Value = ""
        Me.ucdDatumLieferBis.ValueCaption = "Datum liefer bis$"
        Me.ucdDatumLieferBis.ValueLongVisible = False
        '
        'ucdDatumLieferVon
        '
        Me.ucdDatumLieferVon.Location = New System.Drawing.Point(345, 65)
        Me.ucdDatumLieferVon.Name = "ucdDatumLieferVon"
        Me.ucdDatumLieferVon.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumLieferVon.TabIndex = 15
        Me.ucdDatumLieferVon.Value = ""
        Me.ucdDatumLieferVon.ValueCaption = "Datum liefer von$"
        Me.ucdDatumLieferVon.ValueLongVisible = False
        '
        'ucdVertragsdatum
        '
        Me.ucdVertragsdatum.Location = New System.Drawing.Point(5, 85)
        Me.ucdVertragsdatum.Name = "ucdVertragsdatum"
        Me.ucdVertragsdatum.Size = New System.Drawing.Size(340, 20)
        Me.ucdVertragsdatum.TabIndex = 4
        Me.ucdVertragsdatum.Value = ""
        Me.ucdVertragsdatum.ValueCaption = "Vertragsdatum$"
        Me.ucdVertragsdatum.ValueRequired = True
        '
        'ucnNettoTageLong
        '
        Me.ucnNettoTageLong.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.ucnNettoTageLong.Location = New System.Drawing.Point(515, 5)
        Me.ucnNettoTageLong.Name = "ucnNettoTageLong"
        Me.ucnNettoTageLong.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.ucnNettoTageLong.Size = New System.Drawing.Size(165, 20)
        Me.ucnNettoTageLong.TabIndex = 10
        '
        'gcSecondary
        '
        Me.gcSecondary.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcSecondary.Controls.Add(Me.xtcVertragData)
        Me.gcSecondary.Location = New System.Drawing.Point(4, 530)
        Me.gcSecondary.Name = "gcSecondary"
        Me.gcSecondary.ShowCaption = False
        Me.gcSecondary.Size = New System.Drawing.Size(1059, 156)
        Me.gcSecondary.TabIndex = 4
        Me.gcSecondary.Text = "GroupControl1"
        '
        'xtcVertragData
        '
        Me.xtcVertragData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcVertragData.Location = New System.Drawing.Point(2, 2)
        Me.xtcVertragData.Name = "xtcVertragData"
        Me.xtcVertragData.SelectedTabPage = Me.xtpBemerkung
        Me.xtcVertragData.Size = New System.Drawing.Size(1055, 152)
        Me.xtcVertragData.TabIndex = 22
        Me.xtcVertragData.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpBemerkung, Me.xtpKopfDoc})
        '
        'xtpBemerkung
        '
        Me.xtpBemerkung.Controls.Add(Me.GroupControl1)
        Me.xtpBemerkung.Name = "xtpBemerkung"
        Me.xtpBemerkung.Size = New System.Drawing.Size(1053, 127)
        Me.xtpBemerkung.Text = "Bemerkung$"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.ucrBemerkungIntern)
        Me.GroupControl1.Controls.Add(Me.ucrBemerkungExtern)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(1053, 127)
        Me.GroupControl1.TabIndex = 4
        Me.GroupControl1.Text = "GroupControl1"
        '
        'ucrBemerkungIntern
        '
        Me.ucrBemerkungIntern.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrBemerkungIntern.Location = New System.Drawing.Point(350, 5)
        Me.ucrBemerkungIntern.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkungIntern.Name = "ucrBemerkungIntern"
        Me.ucrBemerkungIntern.Size = New System.Drawing.Size(699, 120)
        Me.ucrBemerkungIntern.TabIndex = 21
        Me.ucrBemerkungIntern.ValueCaption = "Bemerkung intern$"
        Me.ucrBemerkungIntern.ValueMaxLenght = 2000
        '
        'ucrBemerkungExtern
        '
        Me.ucrBemerkungExtern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucrBemerkungExtern.Location = New System.Drawing.Point(4, 5)
        Me.ucrBemerkungExtern.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkungExtern.Name = "ucrBemerkungExtern"
        Me.ucrBemerkungExtern.Size = New System.Drawing.Size(345, 120)
        Me.ucrBemerkungExtern.TabIndex = 20
        Me.ucrBemerkungExtern.ValueCaption = "Bemerkung extern$"
        Me.ucrBemerkungExtern.ValueMaxLenght = 2000
        '
        'xtpKopfDoc
        '
        Me.xtpKopfDoc.Controls.Add(Me.sccKopfDoc)
        Me.xtpKopfDoc.Name = "xtpKopfDoc"
        Me.xtpKopfDoc.Size = New System.Drawing.Size(1053, 127)
        Me.xtpKopfDoc.Text = "Dokumente$"
        '
        'sccKopfDoc
        '
        Me.sccKopfDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccKopfDoc.Location = New System.Drawing.Point(0, 0)
        Me.sccKopfDoc.Name = "sccKopfDoc"
        '
        'sccKopfDoc.Panel1
        '
        Me.sccKopfDoc.Panel1.Controls.Add(Me.gcKopfDoc)
        Me.sccKopfDoc.Panel1.Text = "Panel1"
        '
        'sccKopfDoc.Panel2
        '
        Me.sccKopfDoc.Panel2.Controls.Add(Me.peKopfDoc)
        Me.sccKopfDoc.Panel2.Text = "Panel2"
        Me.sccKopfDoc.Size = New System.Drawing.Size(1053, 127)
        Me.sccKopfDoc.SplitterPosition = 362
        Me.sccKopfDoc.TabIndex = 4
        Me.sccKopfDoc.Text = "SplitContainerControl1"
        '
        'gcKopfDoc
        '
        Me.gcKopfDoc.AllowDrop = True
        Me.gcKopfDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcKopfDoc.Location = New System.Drawing.Point(0, 0)
        Me.gcKopfDoc.MainView = Me.gvKopfDoc
        Me.gcKopfDoc.Name = "gcKopfDoc"
        Me.gcKopfDoc.Size = New System.Drawing.Size(362, 127)
        Me.gcKopfDoc.TabIndex = 2
        Me.gcKopfDoc.UseEmbeddedNavigator = True
        Me.gcKopfDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvKopfDoc, Me.GridView5})
        '
        'gvKopfDoc
        '
        Me.gvKopfDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gvKopfDoc.GridControl = Me.gcKopfDoc
        Me.gvKopfDoc.Name = "gvKopfDoc"
        Me.gvKopfDoc.OptionsBehavior.Editable = False
        Me.gvKopfDoc.OptionsCustomization.AllowGroup = False
        Me.gvKopfDoc.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvKopfDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvKopfDoc.OptionsView.ShowGroupPanel = False
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.gcKopfDoc
        Me.GridView5.Name = "GridView5"
        '
        'peKopfDoc
        '
        Me.peKopfDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.peKopfDoc.Location = New System.Drawing.Point(0, 0)
        Me.peKopfDoc.Name = "peKopfDoc"
        Me.peKopfDoc.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.peKopfDoc.Properties.ReadOnly = True
        Me.peKopfDoc.Properties.ShowScrollBars = True
        Me.peKopfDoc.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
        Me.peKopfDoc.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peKopfDoc.Size = New System.Drawing.Size(681, 127)
        Me.peKopfDoc.TabIndex = 31
        '
        'gcRechKopf_Rel
        '
        Me.gcRechKopf_Rel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcRechKopf_Rel.Controls.Add(Me.uccFreiBit5)
        Me.gcRechKopf_Rel.Controls.Add(Me.uccFreiBit4)
        Me.gcRechKopf_Rel.Controls.Add(Me.uccFreiBit3)
        Me.gcRechKopf_Rel.Controls.Add(Me.uccFreiBit2)
        Me.gcRechKopf_Rel.Controls.Add(Me.uccFreiBit1)
        Me.gcRechKopf_Rel.Controls.Add(Me.uchRelTable5)
        Me.gcRechKopf_Rel.Controls.Add(Me.uchRelTable4)
        Me.gcRechKopf_Rel.Controls.Add(Me.uchRelTable3)
        Me.gcRechKopf_Rel.Controls.Add(Me.uchRelTable2)
        Me.gcRechKopf_Rel.Controls.Add(Me.uchRelTable1)
    End Sub

End Class
