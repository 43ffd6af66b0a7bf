Partial Class F_BenutzerN
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm
  'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponentPart3()

    Me.svgImageLarge.Add("imageload", "MidetorSVGImageGallery.Icons.imageload.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("image_stretchmode", "MidetorSVGImageGallery.Icons.image_stretchmode.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("import", "MidetorSVGImageGallery.Icons.import.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("importmap", "MidetorSVGImageGallery.Icons.importmap.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("initialstate", "MidetorSVGImageGallery.Icons.initialstate.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("insertbubblemap", "MidetorSVGImageGallery.Icons.insertbubblemap.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("insertdatafield", "MidetorSVGImageGallery.Icons.insertdatafield.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("insertfield", "MidetorSVGImageGallery.Icons.insertfield.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("insertpiemap", "MidetorSVGImageGallery.Icons.insertpiemap.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("insertsheet", "MidetorSVGImageGallery.Icons.insertsheet.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("inserttablecells", "MidetorSVGImageGallery.Icons.inserttablecells.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("inserttableofcontents", "MidetorSVGImageGallery.Icons.inserttableofcontents.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("inserttablerowsbelow", "MidetorSVGImageGallery.Icons.inserttablerowsbelow.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("itemtypechecked", "MidetorSVGImageGallery.Icons.itemtypechecked.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("loadimage", "MidetorSVGImageGallery.Icons.loadimage.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("mailmerge", "MidetorSVGImageGallery.Icons.mailmerge.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("mapit", "MidetorSVGImageGallery.Icons.mapit.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("markcomplete", "MidetorSVGImageGallery.Icons.markcomplete.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("movedown", "MidetorSVGImageGallery.Icons.movedown.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("movepivottable", "MidetorSVGImageGallery.Icons.movepivottable.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("moveup", "MidetorSVGImageGallery.Icons.moveup.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("multipledocuments", "MidetorSVGImageGallery.Icons.multipledocuments.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("namemanager", "MidetorSVGImageGallery.Icons.namemanager.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("navigation", "MidetorSVGImageGallery.Icons.navigation.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("new", "MidetorSVGImageGallery.Icons.new.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("neworder", "MidetorSVGImageGallery.Icons.neworder.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("newproduct", "MidetorSVGImageGallery.Icons.newproduct.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("newtask", "MidetorSVGImageGallery.Icons.newtask.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("next", "MidetorSVGImageGallery.Icons.next.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("nextview", "MidetorSVGImageGallery.Icons.nextview.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("none", "MidetorSVGImageGallery.Icons.none.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("open", "MidetorSVGImageGallery.Icons.open.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("open2", "MidetorSVGImageGallery.Icons.open2.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("outlookimport", "MidetorSVGImageGallery.Icons.outlookimport.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("panelbottom", "MidetorSVGImageGallery.Icons.panelbottom.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("payment", "MidetorSVGImageGallery.Icons.payment.svg", "MidetorSVGImageGallery")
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
    Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgClose})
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
    Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
    Me.rpgAktionen.Text = "Aktionen$"
    '
    'rpgSpecialAktionen
    '
    Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiZugeordnet)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiRechteZuordnung)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiPfadangabenZuorden)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAclZuordnung)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiModeleZuordnung)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAppearanceZuordnung)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiWebBenutzer)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAlert)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiEmailSignature)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLogoAdd)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLogoDel)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiUnterschrift, True)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciUnterschrift)
    Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
    Me.rpgSpecialAktionen.Text = "Special Aktionen$"
    '
    'rpgClose
    '
    Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
    Me.rpgClose.ItemLinks.Add(Me.bbiClose)
    Me.rpgClose.Name = "rpgClose"
    Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
    Me.rpgClose.Text = "Beenden$"
    '
    'RibbonStatusBar
    '
    Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 725)
    Me.RibbonStatusBar.Name = "RibbonStatusBar"
    Me.RibbonStatusBar.Ribbon = Me.rcBenutzer
    Me.RibbonStatusBar.Size = New System.Drawing.Size(950, 24)
    '
    'xtcBenutzer
    '
    Me.xtcBenutzer.Dock = System.Windows.Forms.DockStyle.Fill
    Me.xtcBenutzer.HeaderButtons = DevExpress.XtraTab.TabButtons.None
    Me.xtcBenutzer.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Top
    Me.xtcBenutzer.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
    Me.xtcBenutzer.Location = New System.Drawing.Point(0, 158)
    Me.xtcBenutzer.Name = "xtcBenutzer"
    Me.xtcBenutzer.SelectedTabPage = Me.xtpBenutzer
    Me.xtcBenutzer.Size = New System.Drawing.Size(950, 567)
    Me.xtcBenutzer.TabIndex = 0
    Me.xtcBenutzer.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpBenutzer, Me.xtpRechte, Me.xtpTAPI, Me.xtpScheduler, Me.xtpEmailEinstelungen, Me.xtpPfadangaben, Me.xtpBEVService, Me.xtpNetLogistik, Me.xtpAppearance, Me.xptEinstellugen})
    '
    'xtpBenutzer
    '
    Me.xtpBenutzer.Controls.Add(Me.gcLb)
    Me.xtpBenutzer.Controls.Add(Me.gcBenutzer)
    Me.xtpBenutzer.Name = "xtpBenutzer"
    Me.xtpBenutzer.Size = New System.Drawing.Size(779, 565)
    Me.xtpBenutzer.Text = "Benutzerinfo/ Benutzer Rechte$"
    '
    'gcLb
    '
    Me.gcLb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcLb.Controls.Add(Me.clbcProperty)
    Me.gcLb.Location = New System.Drawing.Point(5, 300)
    Me.gcLb.Name = "gcLb"
    Me.gcLb.Size = New System.Drawing.Size(765, 260)
    Me.gcLb.TabIndex = 2
    Me.gcLb.Text = "Benutzer Rechte$"
    '
    'clbcProperty
    '
    Me.clbcProperty.CheckOnClick = True
    Me.clbcProperty.Dock = System.Windows.Forms.DockStyle.Fill
    Me.clbcProperty.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("GLOBAL_MODEL", "Global Model"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("SUBLEVELS_MODELL"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("SPALTEN_BESCHREIBUNG", "Spalten Beschreibung"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("AUSGANGSRECHNUNG_DEAKTIVE", "Verkaufsinformationen unterdrücken"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("MANUELLE_RECHNUNGSSPEREE", "Manuelle Rechnungssperre"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("HAB_SERIENANDERUNG", "Serienänderung erlauben"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("AUFTRAGSSTAMMFILTER", "Auftragsstammdatenfilter auf ""Eigene Stammdaten"" setzen$"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("FILTERSPERREN", "Filtermodelle sperren$"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("VERSCHIEBEN_ACL", "Verschieben von Holz- und Stehendlisten auf fremde Organisationseinheiten ermöglichen$"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("REPORT_EDIT", "Reporteditor aktivieren$"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("CUSTOM_NODE_EDIT", "Neue Menüknoten und Unterknoten erstellen$"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("KOMBI_MODEL", "Kombimodelle als Baumeinträge$"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("PREISE_EDIT", "Preise in Vermarktung bearbeiten$"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("HAB_PREIS_VON_VETRAG", "Bei Automatischer Abrechnung Preise von Vertrag übernehmen$"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("VERSANDPROFIL", "Versandprofil bearbeiten$"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("RAHMENVERTRAG", "Rahmenvertragsmanagement$"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("ZUABSCHLAGE", "Zu.-Abschläge auf individuelle Holzpositionen erstellen$")})
    Me.clbcProperty.Location = New System.Drawing.Point(2, 23)
    Me.clbcProperty.Name = "clbcProperty"
    Me.clbcProperty.Size = New System.Drawing.Size(761, 235)
    Me.clbcProperty.TabIndex = 0
    '
    'gcBenutzer
    '
    Me.gcBenutzer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcBenutzer.Controls.Add(Me.peLogo)
    Me.gcBenutzer.Controls.Add(Me.uctEmail)
    Me.gcBenutzer.Controls.Add(Me.uctMRGNLatHabNr)
    Me.gcBenutzer.Controls.Add(Me.uchMRGNRoles)
    Me.gcBenutzer.Controls.Add(Me.sbAppUserPsw)
    Me.gcBenutzer.Controls.Add(Me.ucrAppBemerkung)
    Me.gcBenutzer.Controls.Add(Me.uctAppUserPsw)
    Me.gcBenutzer.Controls.Add(Me.uctAppUserName)
    Me.gcBenutzer.Controls.Add(Me.uchStartModul)
    Me.gcBenutzer.Controls.Add(Me.ucdBearbeitung)
    Me.gcBenutzer.Controls.Add(Me.ucdAngelgt)
    Me.gcBenutzer.Controls.Add(Me.uchCultureName)
    Me.gcBenutzer.Controls.Add(Me.uchLetzteACL)
    Me.gcBenutzer.Controls.Add(Me.uchACL)
    Me.gcBenutzer.Controls.Add(Me.uchAnsprechPartner)
    Me.gcBenutzer.Controls.Add(Me.uchLanguage)
    Me.gcBenutzer.Controls.Add(Me.rgAktDeakt)
    Me.gcBenutzer.Controls.Add(Me.ucdBis)
    Me.gcBenutzer.Controls.Add(Me.ucdVon)
    Me.gcBenutzer.Controls.Add(Me.uchVertreter)
    Me.gcBenutzer.Controls.Add(Me.uctLang)
    Me.gcBenutzer.Controls.Add(Me.uctKurz)
    Me.gcBenutzer.Location = New System.Drawing.Point(5, 5)
    Me.gcBenutzer.Name = "gcBenutzer"
    Me.gcBenutzer.ShowCaption = False
    Me.gcBenutzer.Size = New System.Drawing.Size(765, 285)
    Me.gcBenutzer.TabIndex = 0
    '
    'peLogo
    '
    Me.peLogo.Location = New System.Drawing.Point(595, 5)
    Me.peLogo.Name = "peLogo"
    Me.peLogo.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
    Me.peLogo.Properties.ShowScrollBars = True
    Me.peLogo.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
    Me.peLogo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
    Me.peLogo.Size = New System.Drawing.Size(95, 90)
    Me.peLogo.TabIndex = 40
    '
    'uctEmail
    '
    Me.uctEmail.Location = New System.Drawing.Point(5, 65)
    Me.uctEmail.Margin = New System.Windows.Forms.Padding(0)
    Me.uctEmail.Name = "uctEmail"
    Me.uctEmail.Size = New System.Drawing.Size(340, 20)
    Me.uctEmail.TabIndex = 6
    Me.uctEmail.ValueCaption = "Email$"
    Me.uctEmail.ValueMaxLenght = 150
    Me.uctEmail.ValueSizeLong = True
    '
    'uctMRGNLatHabNr
    '
    Me.uctMRGNLatHabNr.Location = New System.Drawing.Point(355, 160)
    Me.uctMRGNLatHabNr.Margin = New System.Windows.Forms.Padding(0)
    Me.uctMRGNLatHabNr.Name = "uctMRGNLatHabNr"
    Me.uctMRGNLatHabNr.Size = New System.Drawing.Size(340, 20)
    Me.uctMRGNLatHabNr.TabIndex = 15
    Me.uctMRGNLatHabNr.ValueCaption = "Mobile NG Last HabNr$"
    Me.uctMRGNLatHabNr.ValueMaxLenght = 20
    Me.uctMRGNLatHabNr.ValueSizeLong = True
    '
    'uchMRGNRoles
    '
    Me.uchMRGNRoles.Location = New System.Drawing.Point(355, 140)
    Me.uchMRGNRoles.Margin = New System.Windows.Forms.Padding(0)
    Me.uchMRGNRoles.Name = "uchMRGNRoles"
    Me.uchMRGNRoles.Size = New System.Drawing.Size(340, 20)
    Me.uchMRGNRoles.TabIndex = 14
    Me.uchMRGNRoles.ValueCaption = "Mobile NG Recht $"
    Me.uchMRGNRoles.valueDataTableSQL = Nothing
    Me.uchMRGNRoles.ValueModel = Nothing
    '
    'sbAppUserPsw
    '
    Me.sbAppUserPsw.Location = New System.Drawing.Point(695, 120)
    Me.sbAppUserPsw.Name = "sbAppUserPsw"
    Me.sbAppUserPsw.Size = New System.Drawing.Size(25, 20)
    Me.sbAppUserPsw.TabIndex = 17
    Me.sbAppUserPsw.Text = "..."
    '
    'ucrAppBemerkung
    '
    Me.ucrAppBemerkung.Location = New System.Drawing.Point(350, 185)
    Me.ucrAppBemerkung.Margin = New System.Windows.Forms.Padding(0)
    Me.ucrAppBemerkung.Name = "ucrAppBemerkung"
    Me.ucrAppBemerkung.Size = New System.Drawing.Size(340, 90)
    Me.ucrAppBemerkung.TabIndex = 16
    Me.ucrAppBemerkung.ValueCaption = "Bemerkung$"
    '
    'uctAppUserPsw
    '
    Me.uctAppUserPsw.Location = New System.Drawing.Point(355, 120)
    Me.uctAppUserPsw.Margin = New System.Windows.Forms.Padding(0)
    Me.uctAppUserPsw.Name = "uctAppUserPsw"
    Me.uctAppUserPsw.Size = New System.Drawing.Size(340, 20)
    Me.uctAppUserPsw.TabIndex = 13
    Me.uctAppUserPsw.ValueCaption = "App Password$"
    Me.uctAppUserPsw.ValueMaxLenght = 50
    Me.uctAppUserPsw.ValueSizeLong = True
    '
    'uctAppUserName
    '
    Me.uctAppUserName.Location = New System.Drawing.Point(355, 100)
    Me.uctAppUserName.Margin = New System.Windows.Forms.Padding(0)
    Me.uctAppUserName.Name = "uctAppUserName"
    Me.uctAppUserName.Size = New System.Drawing.Size(340, 20)
    Me.uctAppUserName.TabIndex = 12
    Me.uctAppUserName.ValueCaption = "App Benutzer$"
    Me.uctAppUserName.ValueMaxLenght = 50
    Me.uctAppUserName.ValueSizeLong = True
    '
    'uchStartModul
    '
    Me.uchStartModul.Location = New System.Drawing.Point(5, 210)
    Me.uchStartModul.Margin = New System.Windows.Forms.Padding(0)
    Me.uchStartModul.Name = "uchStartModul"
    Me.uchStartModul.Size = New System.Drawing.Size(340, 20)
    Me.uchStartModul.TabIndex = 11
    Me.uchStartModul.ValueCaption = "Modul nach Login$"
    Me.uchStartModul.valueDataTableSQL = Nothing
    Me.uchStartModul.ValueModel = Nothing
    Me.uchStartModul.ValueSizeLong = True
    '
    'ucdBearbeitung
    '
    Me.ucdBearbeitung.Location = New System.Drawing.Point(5, 255)
    Me.ucdBearbeitung.Margin = New System.Windows.Forms.Padding(0)
    Me.ucdBearbeitung.Name = "ucdBearbeitung"
    Me.ucdBearbeitung.Size = New System.Drawing.Size(340, 20)
    Me.ucdBearbeitung.TabIndex = 16
    Me.ucdBearbeitung.TabStop = False
    Me.ucdBearbeitung.ValueCaption = "lezte Bearbeitung am$"
    Me.ucdBearbeitung.ValueLock = True
    '
    'ucdAngelgt
    '
    Me.ucdAngelgt.Location = New System.Drawing.Point(5, 235)
    Me.ucdAngelgt.Margin = New System.Windows.Forms.Padding(0)
    Me.ucdAngelgt.Name = "ucdAngelgt"
    Me.ucdAngelgt.Size = New System.Drawing.Size(340, 20)
    Me.ucdAngelgt.TabIndex = 15
    Me.ucdAngelgt.TabStop = False
    Me.ucdAngelgt.ValueCaption = "angelgt am$"
    Me.ucdAngelgt.ValueLock = True
    '
    'uchCultureName
    '
    Me.uchCultureName.Location = New System.Drawing.Point(5, 120)
    Me.uchCultureName.Margin = New System.Windows.Forms.Padding(0)
    Me.uchCultureName.Name = "uchCultureName"
    Me.uchCultureName.Size = New System.Drawing.Size(340, 20)
    Me.uchCultureName.TabIndex = 7
    Me.uchCultureName.ValueCaption = "Culture Name$"
    Me.uchCultureName.valueDataTableSQL = Nothing
    Me.uchCultureName.ValueModel = Nothing
    Me.uchCultureName.ValueRequired = True
    '
    'uchLetzteACL
    '
    Me.uchLetzteACL.Location = New System.Drawing.Point(5, 160)
    Me.uchLetzteACL.Margin = New System.Windows.Forms.Padding(0)
    Me.uchLetzteACL.Name = "uchLetzteACL"
    Me.uchLetzteACL.Size = New System.Drawing.Size(340, 20)
    Me.uchLetzteACL.TabIndex = 9
    Me.uchLetzteACL.TabStop = False
    Me.uchLetzteACL.ValueCaption = "Letzte Anmeldung ACL$"
    Me.uchLetzteACL.valueDataTableSQL = Nothing
    Me.uchLetzteACL.ValueLock = True
    Me.uchLetzteACL.ValueModel = Nothing
    '
    'uchACL
    '
    Me.uchACL.Location = New System.Drawing.Point(5, 140)
    Me.uchACL.Margin = New System.Windows.Forms.Padding(0)
    Me.uchACL.Name = "uchACL"
    Me.uchACL.Size = New System.Drawing.Size(340, 20)
    Me.uchACL.TabIndex = 8
    Me.uchACL.ValueCaption = "Zentrale Org.Einh.$"
    Me.uchACL.valueDataTableSQL = Nothing
    Me.uchACL.ValueModel = Nothing
    Me.uchACL.ValueRequired = True
    '
    'uchAnsprechPartner
    '
    Me.uchAnsprechPartner.Location = New System.Drawing.Point(5, 189)
    Me.uchAnsprechPartner.Margin = New System.Windows.Forms.Padding(0)
    Me.uchAnsprechPartner.Name = "uchAnsprechPartner"
    Me.uchAnsprechPartner.Size = New System.Drawing.Size(340, 20)
    Me.uchAnsprechPartner.TabIndex = 10
    Me.uchAnsprechPartner.ValueCaption = "AnsprechPartner$"
    Me.uchAnsprechPartner.valueDataTableSQL = Nothing
    Me.uchAnsprechPartner.ValueModel = Nothing
    '
    'uchLanguage
    '
    Me.uchLanguage.Location = New System.Drawing.Point(5, 100)
    Me.uchLanguage.Margin = New System.Windows.Forms.Padding(0)
    Me.uchLanguage.Name = "uchLanguage"
    Me.uchLanguage.Size = New System.Drawing.Size(340, 20)
    Me.uchLanguage.TabIndex = 6
    Me.uchLanguage.ValueCaption = "Sprache$"
    Me.uchLanguage.valueDataTableSQL = Nothing
    Me.uchLanguage.ValueModel = Nothing
    Me.uchLanguage.ValueRequired = True
    '
    'rgAktDeakt
    '
    Me.rgAktDeakt.Location = New System.Drawing.Point(345, 5)
    Me.rgAktDeakt.Name = "rgAktDeakt"
    Me.rgAktDeakt.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(True, "aktiv$"), New DevExpress.XtraEditors.Controls.RadioGroupItem(False, "inaktiv$")})
    Me.rgAktDeakt.Size = New System.Drawing.Size(145, 20)
    Me.rgAktDeakt.TabIndex = 1
    '
    'ucdBis
    '
    Me.ucdBis.Location = New System.Drawing.Point(415, 25)
    Me.ucdBis.Margin = New System.Windows.Forms.Padding(0)
    Me.ucdBis.Name = "ucdBis"
    Me.ucdBis.Size = New System.Drawing.Size(70, 40)
    Me.ucdBis.TabIndex = 5
    Me.ucdBis.ValueCaption = "bis$"
    Me.ucdBis.ValueCaptionOnTop = True
    Me.ucdBis.ValueLongVisible = False
    Me.ucdBis.ValueWidth = 70
    '
    'ucdVon
    '
    Me.ucdVon.Location = New System.Drawing.Point(345, 25)
    Me.ucdVon.Margin = New System.Windows.Forms.Padding(0)
    Me.ucdVon.Name = "ucdVon"
    Me.ucdVon.Size = New System.Drawing.Size(70, 40)
    Me.ucdVon.TabIndex = 4
    Me.ucdVon.ValueCaption = "von$"
    Me.ucdVon.ValueCaptionOnTop = True
    Me.ucdVon.ValueLongVisible = False
    Me.ucdVon.ValueWidth = 70
    '
    'uchVertreter
    '
    Me.uchVertreter.Location = New System.Drawing.Point(5, 45)
    Me.uchVertreter.Margin = New System.Windows.Forms.Padding(0)
    Me.uchVertreter.Name = "uchVertreter"
    Me.uchVertreter.Size = New System.Drawing.Size(335, 20)
    Me.uchVertreter.TabIndex = 3
    Me.uchVertreter.ValueCaption = "Vertreter$"
    Me.uchVertreter.valueDataTableSQL = Nothing
    Me.uchVertreter.ValueLongVisible = False
    Me.uchVertreter.ValueModel = Nothing
    Me.uchVertreter.ValueSizeLong = True
    '
    'uctLang
    '
    Me.uctLang.Location = New System.Drawing.Point(5, 25)
    Me.uctLang.Margin = New System.Windows.Forms.Padding(0)
    Me.uctLang.Name = "uctLang"
    Me.uctLang.Size = New System.Drawing.Size(340, 20)
    Me.uctLang.TabIndex = 2
    Me.uctLang.ValueCaption = "Benutzer-lang$"
    Me.uctLang.ValueMaxLenght = 100
    Me.uctLang.ValueSizeLong = True
    '
    'uctKurz
    '
    Me.uctKurz.Location = New System.Drawing.Point(5, 5)
    Me.uctKurz.Margin = New System.Windows.Forms.Padding(0)
    Me.uctKurz.Name = "uctKurz"
    Me.uctKurz.Size = New System.Drawing.Size(340, 20)
    Me.uctKurz.TabIndex = 0
    Me.uctKurz.ValueCaption = "Benutzer-kurz$"
    Me.uctKurz.ValueMaxLenght = 50
    Me.uctKurz.ValueRequired = True
    Me.uctKurz.ValueSizeLong = True
    '
    'xtpRechte
    '
    Me.xtpRechte.Controls.Add(Me.gcModule)
    Me.xtpRechte.Controls.Add(Me.gcTv)
    Me.xtpRechte.Name = "xtpRechte"
    Me.xtpRechte.Size = New System.Drawing.Size(779, 565)
    Me.xtpRechte.Text = "Module/ Org.Einh. Rechte$"
    '
    'gcModule
    '
    Me.gcModule.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.gcModule.Controls.Add(Me.sbCollapseRight)
    Me.gcModule.Controls.Add(Me.sbExpandRight)
    Me.gcModule.Controls.Add(Me.tlModule)
    Me.gcModule.Controls.Add(Me.sbAlleSchreiben)
    Me.gcModule.Controls.Add(Me.sbAlleLesen)
    Me.gcModule.Location = New System.Drawing.Point(5, 5)
    Me.gcModule.Name = "gcModule"
    Me.gcModule.Size = New System.Drawing.Size(380, 550)
    Me.gcModule.TabIndex = 0
    Me.gcModule.Text = "Module Rechte$"
    '
    'sbCollapseRight
    '
    Me.sbCollapseRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.sbCollapseRight.Location = New System.Drawing.Point(340, 530)
    Me.sbCollapseRight.Name = "sbCollapseRight"
    Me.sbCollapseRight.Size = New System.Drawing.Size(30, 15)
    Me.sbCollapseRight.TabIndex = 18
    Me.sbCollapseRight.Text = "-"
    '
    'sbExpandRight
    '
    Me.sbExpandRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.sbExpandRight.Location = New System.Drawing.Point(305, 530)
    Me.sbExpandRight.Name = "sbExpandRight"
    Me.sbExpandRight.Size = New System.Drawing.Size(30, 15)
    Me.sbExpandRight.TabIndex = 17
    Me.sbExpandRight.Text = "+"
    '
    'tlModule
    '
    Me.tlModule.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.tlModule.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn2, Me.R, Me.W, Me.WEB, Me.ID, Me.OLD})
    Me.tlModule.Location = New System.Drawing.Point(5, 30)
    Me.tlModule.Name = "tlModule"
    Me.tlModule.OptionsBehavior.AutoChangeParent = False
    Me.tlModule.OptionsBehavior.AutoNodeHeight = False
    Me.tlModule.OptionsBehavior.AutoSelectAllInEditor = False
    Me.tlModule.OptionsBehavior.CloseEditorOnLostFocus = False
    Me.tlModule.OptionsBehavior.ResizeNodes = False
    Me.tlModule.OptionsBehavior.SmartMouseHover = False
    Me.tlModule.OptionsMenu.EnableColumnMenu = False
    Me.tlModule.OptionsMenu.EnableFooterMenu = False
    Me.tlModule.OptionsPrint.PrintHorzLines = False
    Me.tlModule.OptionsPrint.PrintVertLines = False
    Me.tlModule.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.tlModule.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
    Me.tlModule.OptionsView.ShowHorzLines = False
    Me.tlModule.OptionsView.ShowIndicator = False
    Me.tlModule.OptionsView.ShowVertLines = False
    Me.tlModule.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2, Me.riceUserTreeviewWeb})
    Me.tlModule.Size = New System.Drawing.Size(370, 495)
    Me.tlModule.TabIndex = 0
    '
    'TreeListColumn2
    '
    Me.TreeListColumn2.Caption = "Module$"
    Me.TreeListColumn2.FieldName = "Module$"
    Me.TreeListColumn2.MinWidth = 33
    Me.TreeListColumn2.Name = "TreeListColumn2"
    Me.TreeListColumn2.OptionsColumn.AllowEdit = False
    Me.TreeListColumn2.OptionsColumn.AllowMove = False
    Me.TreeListColumn2.OptionsColumn.AllowSort = False
    Me.TreeListColumn2.OptionsColumn.ReadOnly = True
    Me.TreeListColumn2.SummaryFooterStrFormat = "Count keys = {0}"
    Me.TreeListColumn2.Visible = True
    Me.TreeListColumn2.VisibleIndex = 0
    Me.TreeListColumn2.Width = 250
    '
    'R
    '
    Me.R.Caption = "L$"
    Me.R.ColumnEdit = Me.RepositoryItemCheckEdit1
    Me.R.FieldName = "R"
    Me.R.Name = "R"
    Me.R.OptionsColumn.AllowMove = False
    Me.R.OptionsColumn.AllowMoveToCustomizationForm = False
    Me.R.OptionsColumn.AllowSize = False
    Me.R.OptionsColumn.AllowSort = False

  End Sub

End Class
