Partial Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.

    <System.Diagnostics.DebuggerStepThrough>
    Private Sub InitializeComponentPart3()
        Me.svgImageLarge.Add("geopointmaps", "WfpSVGImageGallery.Icons.geopointmaps.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("glyph_mail", "WfpSVGImageGallery.Icons.glyph_mail.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("glyph_phone", "WfpSVGImageGallery.Icons.glyph_phone.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("gridcolumnfixedwidth", "WfpSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("group", "WfpSVGImageGallery.Icons.group.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("header", "WfpSVGImageGallery.Icons.header.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("highlight", "WfpSVGImageGallery.Icons.highlight.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("imageimport", "WfpSVGImageGallery.Icons.imageimport.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("imageload", "WfpSVGImageGallery.Icons.imageload.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("image_stretchmode", "WfpSVGImageGallery.Icons.image_stretchmode.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("import", "WfpSVGImageGallery.Icons.import.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("importmap", "WfpSVGImageGallery.Icons.importmap.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("initialstate", "WfpSVGImageGallery.Icons.initialstate.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("insertbubblemap", "WfpSVGImageGallery.Icons.insertbubblemap.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("insertdatafield", "WfpSVGImageGallery.Icons.insertdatafield.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("insertfield", "WfpSVGImageGallery.Icons.insertfield.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("insertpiemap", "WfpSVGImageGallery.Icons.insertpiemap.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("insertsheet", "WfpSVGImageGallery.Icons.insertsheet.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("inserttablecells", "WfpSVGImageGallery.Icons.inserttablecells.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("inserttableofcontents", "WfpSVGImageGallery.Icons.inserttableofcontents.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("inserttablerowsbelow", "WfpSVGImageGallery.Icons.inserttablerowsbelow.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("itemtypechecked", "WfpSVGImageGallery.Icons.itemtypechecked.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("loadimage", "WfpSVGImageGallery.Icons.loadimage.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("mailmerge", "WfpSVGImageGallery.Icons.mailmerge.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("mapit", "WfpSVGImageGallery.Icons.mapit.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("markcomplete", "WfpSVGImageGallery.Icons.markcomplete.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("movedown", "WfpSVGImageGallery.Icons.movedown.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("movepivottable", "WfpSVGImageGallery.Icons.movepivottable.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("moveup", "WfpSVGImageGallery.Icons.moveup.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("multipledocuments", "WfpSVGImageGallery.Icons.multipledocuments.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("namemanager", "WfpSVGImageGallery.Icons.namemanager.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("navigation", "WfpSVGImageGallery.Icons.navigation.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("new", "WfpSVGImageGallery.Icons.new.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("neworder", "WfpSVGImageGallery.Icons.neworder.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("newproduct", "WfpSVGImageGallery.Icons.newproduct.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("newtask", "WfpSVGImageGallery.Icons.newtask.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("next", "WfpSVGImageGallery.Icons.next.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("nextview", "WfpSVGImageGallery.Icons.nextview.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("none", "WfpSVGImageGallery.Icons.none.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("open", "WfpSVGImageGallery.Icons.open.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("open2", "WfpSVGImageGallery.Icons.open2.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("outlookimport", "WfpSVGImageGallery.Icons.outlookimport.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("panelbottom", "WfpSVGImageGallery.Icons.panelbottom.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("payment", "WfpSVGImageGallery.Icons.payment.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("paymentunpaid", "WfpSVGImageGallery.Icons.paymentunpaid.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("pencolor", "WfpSVGImageGallery.Icons.pencolor.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("pinbutton", "WfpSVGImageGallery.Icons.pinbutton.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("pivottablecalculationsfieldsitemssetsgroup", "WfpSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg",
            "WfpSVGImageGallery")
        Me.svgImageLarge.Add("preview", "WfpSVGImageGallery.Icons.preview.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("print", "WfpSVGImageGallery.Icons.print.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("printarea", "WfpSVGImageGallery.Icons.printarea.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("printlayoutview", "WfpSVGImageGallery.Icons.printlayoutview.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("printquick", "WfpSVGImageGallery.Icons.printquick.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("productorderdetail-21", "WfpSVGImageGallery.Icons.productorderdetail-21.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("productquickshippments", "WfpSVGImageGallery.Icons.productquickshippments.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("reddatabargradient", "WfpSVGImageGallery.Icons.reddatabargradient.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("redtoblack", "WfpSVGImageGallery.Icons.redtoblack.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("refund", "WfpSVGImageGallery.Icons.refund.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("removecellscommandgroup", "WfpSVGImageGallery.Icons.removecellscommandgroup.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("removegroupfooter", "WfpSVGImageGallery.Icons.removegroupfooter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("repeatcolumnheadersoneverypage", "WfpSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("replace", "WfpSVGImageGallery.Icons.replace.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("resetrange", "WfpSVGImageGallery.Icons.resetrange.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("salesanalysis", "WfpSVGImageGallery.Icons.salesanalysis.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("saveall", "WfpSVGImageGallery.Icons.saveall.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("saveandclose", "WfpSVGImageGallery.Icons.saveandclose.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("saveas", "WfpSVGImageGallery.Icons.saveas.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("security_key", "WfpSVGImageGallery.Icons.security_key.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("security_unlock", "WfpSVGImageGallery.Icons.security_unlock.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("sendpdf", "WfpSVGImageGallery.Icons.sendpdf.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("shipment", "WfpSVGImageGallery.Icons.shipment.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("shopping_delivery", "WfpSVGImageGallery.Icons.shopping_delivery.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("shortdate", "WfpSVGImageGallery.Icons.shortdate.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("showprintpreview", "WfpSVGImageGallery.Icons.showprintpreview.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("showranges", "WfpSVGImageGallery.Icons.showranges.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("singlemasterfilter", "WfpSVGImageGallery.Icons.singlemasterfilter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("singlepageview", "WfpSVGImageGallery.Icons.singlepageview.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("snapdeletelist", "WfpSVGImageGallery.Icons.snapdeletelist.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("subtotal", "WfpSVGImageGallery.Icons.subtotal.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("subtotalspivottable", "WfpSVGImageGallery.Icons.subtotalspivottable.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("tableautofitcontents", "WfpSVGImageGallery.Icons.tableautofitcontents.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("tableconverttorange", "WfpSVGImageGallery.Icons.tableconverttorange.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("textannotation", "WfpSVGImageGallery.Icons.textannotation.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("trackingchanges_allmarkup", "WfpSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("trackingchanges_locktracking", "WfpSVGImageGallery.Icons.trackingchanges_locktracking.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("travel_doorhanger", "WfpSVGImageGallery.Icons.travel_doorhanger.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("travel_map", "WfpSVGImageGallery.Icons.travel_map.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("travel_passport", "WfpSVGImageGallery.Icons.travel_passport.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("travel_train", "WfpSVGImageGallery.Icons.travel_train.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("travel_walk", "WfpSVGImageGallery.Icons.travel_walk.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("treemap", "WfpSVGImageGallery.Icons.treemap.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ungroup", "WfpSVGImageGallery.Icons.ungroup.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("unpinbutton", "WfpSVGImageGallery.Icons.unpinbutton.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("workinghours", "WfpSVGImageGallery.Icons.workinghours.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("yaxissettings", "WfpSVGImageGallery.Icons.yaxissettings.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("Actions_Attach", "WfpSVGImageGallery.Icons.Actions_Attach.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag-yellow", "WfpSVGImageGallery.Icons.actions_flag-yellow.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag_blue", "WfpSVGImageGallery.Icons.actions_flag_blue.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag_green", "WfpSVGImageGallery.Icons.actions_flag_green.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("adddatasource", "WfpSVGImageGallery.Icons.adddatasource.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("addquery", "WfpSVGImageGallery.Icons.addquery.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("alignmentcentercenter", "WfpSVGImageGallery.Icons.alignmentcentercenter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("Business_Target", "WfpSVGImageGallery.Icons.Business_Target.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("CalcBool", "WfpSVGImageGallery.Icons.CalcBool.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("charttype_polarline", "WfpSVGImageGallery.Icons.charttype_polarline.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("charttype_radararea", "WfpSVGImageGallery.Icons.charttype_radararea.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("charttype_radarline", "WfpSVGImageGallery.Icons.charttype_radarline.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("deletedatasource", "WfpSVGImageGallery.Icons.deletedatasource.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("enableclustering", "WfpSVGImageGallery.Icons.enableclustering.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToXLSX", "WfpSVGImageGallery.Icons.ExportToXLSX.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("first", "WfpSVGImageGallery.Icons.first.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("last", "WfpSVGImageGallery.Icons.last.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("mapit_blue", "WfpSVGImageGallery.Icons.mapit_blue.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("mapit_green", "WfpSVGImageGallery.Icons.mapit_green.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("mapit_yellow", "WfpSVGImageGallery.Icons.mapit_yellow.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("multiplemasterfilter", "WfpSVGImageGallery.Icons.multiplemasterfilter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("next2", "WfpSVGImageGallery.Icons.next2.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("prev", "WfpSVGImageGallery.Icons.prev.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("sparklineline", "WfpSVGImageGallery.Icons.sparklineline.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("zoomin", "WfpSVGImageGallery.Icons.zoomin.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("zoomout", "WfpSVGImageGallery.Icons.zoomout.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("insertcombobox", "WfpSVGImageGallery.Icons.insertcombobox.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("listbullets", "WfpSVGImageGallery.Icons.listbullets.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("task", "WfpSVGImageGallery.Icons.task.svg", "WfpSVGImageGallery")

        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgAktionenTables, Me.rpgSpecialAktionen,
            Me.rpgInfo, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichernClose)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgAktionenTables
        '
        Me.rpgAktionenTables.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionenTables.ItemLinks.Add(Me.bbiAddData)
        Me.rpgAktionenTables.ItemLinks.Add(Me.bbiEditData)
        Me.rpgAktionenTables.ItemLinks.Add(Me.bbiDelData)

        Me.rpgAktionenTables.Name = "rpgAktionenTables"
        Me.rpgAktionenTables.Text = "Aktionen Tabele$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiWPVExport)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiOpenDoc)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiQGIS)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Specialaktionen$"
        '
        'rpgInfo
        '
        Me.rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgInfo.ItemLinks.Add(Me.bbiInfo)
        Me.rpgInfo.Name = "rpgInfo"
        Me.rpgInfo.Text = "Info$"
        Me.rpgInfo.Visible = False
        '
        'rpgClose
        '
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgClose.Text = "Beenden$"
        '
        'rpExport
        '
        Me.rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgExport})
        Me.rpExport.Name = "rpExport"
        Me.rpExport.Text = "Druck und Export$"
        '
        'rpgExport
        '
        Me.rpgExport.AllowTextClipping = False
        Me.rpgExport.ItemLinks.Add(Me.bbiPrintPreview)
        Me.rpgExport.ItemLinks.Add(Me.bbiExport)
        Me.rpgExport.ItemLinks.Add(Me.bbiAusdruck)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Druck und Export$"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 775)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcWPV
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1338, 24)
        '
        'xtcWpv
        '
        Me.xtcWpv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcWpv.HeaderButtons = DevExpress.XtraTab.TabButtons.None
        Me.xtcWpv.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.xtcWpv.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcWpv.Location = New System.Drawing.Point(0, 158)
        Me.xtcWpv.Margin = New System.Windows.Forms.Padding(0)
        Me.xtcWpv.Name = "xtcWpv"
        Me.xtcWpv.SelectedTabPage = Me.xtpWpvKopf
        Me.xtcWpv.Size = New System.Drawing.Size(1338, 617)
        Me.xtcWpv.TabIndex = 2
        Me.xtcWpv.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpWpvKopf, Me.xtpWpvPlanung, Me.xtpWpvNachweis, Me.xtpWpvDokumente})
        '
        'xtpWpvKopf
        '
        Me.xtpWpvKopf.Controls.Add(Me.gcWpvKopf)
        Me.xtpWpvKopf.Name = "xtpWpvKopf"
        Me.xtpWpvKopf.Size = New System.Drawing.Size(698, 616)
        Me.xtpWpvKopf.Text = "&Kopf$"
        '
        'gcWpvKopf
        '
        Me.gcWpvKopf.Controls.Add(Me.ucdLaufzeitende)
        Me.gcWpvKopf.Controls.Add(Me.ucdLaufzeitbeginn)
        Me.gcWpvKopf.Controls.Add(Me.uchWPVKat)
        Me.gcWpvKopf.Controls.Add(Me.ucrBemerkung)
        Me.gcWpvKopf.Controls.Add(Me.uctNummer)
        Me.gcWpvKopf.Controls.Add(Me.uchFWJ)
        Me.gcWpvKopf.Controls.Add(Me.uchWaldbesitzer)
        Me.gcWpvKopf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcWpvKopf.Location = New System.Drawing.Point(0, 0)
        Me.gcWpvKopf.Name = "gcWpvKopf"
        Me.gcWpvKopf.ShowCaption = False
        Me.gcWpvKopf.Size = New System.Drawing.Size(698, 616)
        Me.gcWpvKopf.TabIndex = 0
        Me.gcWpvKopf.Text = "GroupControl1"
        '
        'ucdLaufzeitende
        '
        Me.ucdLaufzeitende.Location = New System.Drawing.Point(5, 45)
        Me.ucdLaufzeitende.Name = "ucdLaufzeitende"
        Me.ucdLaufzeitende.Size = New System.Drawing.Size(340, 20)
        Me.ucdLaufzeitende.TabIndex = 2
        Me.ucdLaufzeitende.Value = ""
        Me.ucdLaufzeitende.ValueCaption = "Laufzeitende$"
        '
        'ucdLaufzeitbeginn
        '
        Me.ucdLaufzeitbeginn.Location = New System.Drawing.Point(5, 25)
        Me.ucdLaufzeitbeginn.Name = "ucdLaufzeitbeginn"
        Me.ucdLaufzeitbeginn.Size = New System.Drawing.Size(340, 20)
        Me.ucdLaufzeitbeginn.TabIndex = 1
        Me.ucdLaufzeitbeginn.Value = ""
        Me.ucdLaufzeitbeginn.ValueCaption = "Laufzeitbeginn$"
        '
        'uchWPVKat
        '
        Me.uchWPVKat.Location = New System.Drawing.Point(5, 85)
        Me.uchWPVKat.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWPVKat.Name = "uchWPVKat"
        Me.uchWPVKat.Size = New System.Drawing.Size(340, 20)
        Me.uchWPVKat.TabIndex = 4
        Me.uchWPVKat.ValueCaption = "Kategorie$"
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(5, 125)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(340, 105)
        Me.ucrBemerkung.TabIndex = 6
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 200
        '
        'uctNummer
        '
        Me.uctNummer.Location = New System.Drawing.Point(5, 105)
        Me.uctNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNummer.Name = "uctNummer"
        Me.uctNummer.Size = New System.Drawing.Size(340, 20)
        Me.uctNummer.TabIndex = 5
        Me.uctNummer.ValueCaption = "Nummer$"
        Me.uctNummer.ValueMaxLenght = 10
        Me.uctNummer.ValueRequired = True
        '
        'uchFWJ
        '
        Me.uchFWJ.Location = New System.Drawing.Point(5, 5)
        Me.uchFWJ.Margin = New System.Windows.Forms.Padding(1)
        Me.uchFWJ.Name = "uchFWJ"
        Me.uchFWJ.Size = New System.Drawing.Size(340, 20)
        Me.uchFWJ.TabIndex = 0
        Me.uchFWJ.ValueCaption = "FWJ$"
        Me.uchFWJ.valueDataTableSQL = Nothing
        Me.uchFWJ.ValueModel = Nothing
        Me.uchFWJ.ValueRequired = True
        '
        'uchWaldbesitzer
        '
        Me.uchWaldbesitzer.Location = New System.Drawing.Point(5, 65)
        Me.uchWaldbesitzer.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWaldbesitzer.Name = "uchWaldbesitzer"
        Me.uchWaldbesitzer.Size = New System.Drawing.Size(340, 20)
        Me.uchWaldbesitzer.TabIndex = 3
        Me.uchWaldbesitzer.ValueCaption = "Waldbesitzer$"
        Me.uchWaldbesitzer.ValueRequired = True
        '
        'xtpWpvPlanung
        '
        Me.xtpWpvPlanung.Controls.Add(Me.xtcPlanungTables)
        Me.xtpWpvPlanung.Controls.Add(Me.gcPlanung)
        Me.xtpWpvPlanung.Controls.Add(Me.gcWpvPlan)
        Me.xtpWpvPlanung.Name = "xtpWpvPlanung"
        Me.xtpWpvPlanung.Size = New System.Drawing.Size(1226, 615)
        Me.xtpWpvPlanung.Text = "&Planung$"
        '
        'xtcPlanungTables
        '
        Me.xtcPlanungTables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xtcPlanungTables.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.xtcPlanungTables.Location = New System.Drawing.Point(5, 228)
        Me.xtcPlanungTables.Name = "xtcPlanungTables"
        Me.xtcPlanungTables.SelectedTabPage = Me.xtpPlanGem
        Me.xtcPlanungTables.Size = New System.Drawing.Size(1213, 210)
        Me.xtcPlanungTables.TabIndex = 4
        Me.xtcPlanungTables.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpPlanGem, Me.xtpPlanWO, Me.xtpPlanSort, Me.xtpPlanMaterial})
        '
        'xtpPlanGem
        '
        Me.xtpPlanGem.Controls.Add(Me.gcGem)
        Me.xtpPlanGem.Name = "xtpPlanGem"
        Me.xtpPlanGem.Size = New System.Drawing.Size(1211, 185)
        Me.xtpPlanGem.Text = "Gemarkung$"
        '
        'gcGem
        '
        Me.gcGem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcGem.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcGem.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcGem.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcGem.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcGem.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcGem.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcGem.Location = New System.Drawing.Point(0, 0)
        Me.gcGem.MainView = Me.gvGem
        Me.gcGem.Name = "gcGem"
        Me.gcGem.Size = New System.Drawing.Size(1211, 185)
        Me.gcGem.TabIndex = 2
        Me.gcGem.UseEmbeddedNavigator = True
        Me.gcGem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvGem})
        '
        'gvGem
        '
        Me.gvGem.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvGem.GridControl = Me.gcGem
        Me.gvGem.Name = "gvGem"
        Me.gvGem.OptionsBehavior.Editable = False
        Me.gvGem.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvGem.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvGem.OptionsView.ShowGroupPanel = False
        Me.gvGem.ViewCaption = "Gemarkung$"
        '
        'xtpPlanWO
        '
        Me.xtpPlanWO.Controls.Add(Me.gcWald)
        Me.xtpPlanWO.Name = "xtpPlanWO"
        Me.xtpPlanWO.Size = New System.Drawing.Size(683, 185)
        Me.xtpPlanWO.Text = "WO$"
        '
        'gcWald
        '
        Me.gcWald.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcWald.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcWald.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcWald.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcWald.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcWald.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcWald.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcWald.Location = New System.Drawing.Point(0, 0)
        Me.gcWald.MainView = Me.gvWald
        Me.gcWald.Name = "gcWald"
        Me.gcWald.Size = New System.Drawing.Size(683, 185)
        Me.gcWald.TabIndex = 3
        Me.gcWald.UseEmbeddedNavigator = True
        Me.gcWald.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvWald})
        '
        'gvWald
        '
        Me.gvWald.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvWald.GridControl = Me.gcWald
        Me.gvWald.Name = "gvWald"
        Me.gvWald.OptionsBehavior.Editable = False
        Me.gvWald.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvWald.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvWald.OptionsView.ShowGroupPanel = False
        Me.gvWald.ViewCaption = "Quasator$"
        '
        'xtpPlanSort
        '
        Me.xtpPlanSort.Controls.Add(Me.gcSort)
        Me.xtpPlanSort.Name = "xtpPlanSort"
        Me.xtpPlanSort.Size = New System.Drawing.Size(683, 185)
        Me.xtpPlanSort.Text = "Sortiment$"
        '
        'gcSort
        '
        Me.gcSort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSort.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcSort.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcSort.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcSort.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcSort.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcSort.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcSort.Location = New System.Drawing.Point(0, 0)
        Me.gcSort.MainView = Me.gvSort
        Me.gcSort.Name = "gcSort"
        Me.gcSort.Size = New System.Drawing.Size(683, 185)
        Me.gcSort.TabIndex = 49
        Me.gcSort.UseEmbeddedNavigator = True
        Me.gcSort.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvSort})
        '
        'gvSort
        '
        Me.gvSort.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvSort.GridControl = Me.gcSort
        Me.gvSort.Name = "gvSort"
        Me.gvSort.OptionsBehavior.Editable = False
        Me.gvSort.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvSort.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvSort.OptionsView.ShowFooter = True
        Me.gvSort.OptionsView.ShowGroupPanel = False
        '
        'xtpPlanMaterial
        '
        Me.xtpPlanMaterial.Controls.Add(Me.gcMaterial)
        Me.xtpPlanMaterial.Name = "xtpPlanMaterial"
        Me.xtpPlanMaterial.Size = New System.Drawing.Size(683, 185)
        Me.xtpPlanMaterial.Text = "Material$"
        '
        'gcMaterial
        '
        Me.gcMaterial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMaterial.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcMaterial.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcMaterial.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcMaterial.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcMaterial.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcMaterial.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcMaterial.Location = New System.Drawing.Point(0, 0)
        Me.gcMaterial.MainView = Me.gvMaterial
        Me.gcMaterial.Name = "gcMaterial"
        Me.gcMaterial.Size = New System.Drawing.Size(683, 185)
        Me.gcMaterial.TabIndex = 49
        Me.gcMaterial.UseEmbeddedNavigator = True
        Me.gcMaterial.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMaterial})
        '
        'gvMaterial
        '
        Me.gvMaterial.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvMaterial.GridControl = Me.gcMaterial
        Me.gvMaterial.Name = "gvMaterial"
        Me.gvMaterial.OptionsBehavior.Editable = False
        Me.gvMaterial.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvMaterial.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvMaterial.OptionsView.ShowFooter = True
        Me.gvMaterial.OptionsView.ShowGroupPanel = False
        '
        'gcPlanung
        '
        Me.gcPlanung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcPlanung.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcPlanung.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcPlanung.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcPlanung.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcPlanung.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcPlanung.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcPlanung.Location = New System.Drawing.Point(5, 5)
        Me.gcPlanung.MainView = Me.gvPlanung
        Me.gcPlanung.Name = "gcPlanung"
        Me.gcPlanung.Size = New System.Drawing.Size(1213, 220)
        Me.gcPlanung.TabIndex = 1
        Me.gcPlanung.UseEmbeddedNavigator = True
        Me.gcPlanung.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPlanung})
        '
        'gvPlanung
        '
        Me.gvPlanung.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvPlanung.GridControl = Me.gcPlanung
        Me.gvPlanung.Name = "gvPlanung"
        Me.gvPlanung.OptionsBehavior.Editable = False
        Me.gvPlanung.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvPlanung.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvPlanung.OptionsView.ShowGroupPanel = False
        '
        'gcWpvPlan
        '
        Me.gcWpvPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcWpvPlan.Controls.Add(Me.uchRelTable3)
        Me.gcWpvPlan.Controls.Add(Me.uchRelTable2)
        Me.gcWpvPlan.Controls.Add(Me.uchRelTable1)
        Me.gcWpvPlan.Controls.Add(Me.ucnFreiNum3)
        Me.gcWpvPlan.Controls.Add(Me.ucnFreiNum2)
        Me.gcWpvPlan.Controls.Add(Me.ucnFreiNum1)
        Me.gcWpvPlan.Controls.Add(Me.uctFreiText3)
        Me.gcWpvPlan.Controls.Add(Me.uctFreiText2)
        Me.gcWpvPlan.Controls.Add(Me.uctFreiText1)
        Me.gcWpvPlan.Controls.Add(Me.uccFreiBit3)
        Me.gcWpvPlan.Controls.Add(Me.uccFreiBit2)
        Me.gcWpvPlan.Controls.Add(Me.uccFreiBit1)
        Me.gcWpvPlan.Controls.Add(Me.uchEinschlagsart)
        Me.gcWpvPlan.Controls.Add(Me.ucnHektar)
        Me.gcWpvPlan.Controls.Add(Me.uccJahrWiederkehr)
        Me.gcWpvPlan.Controls.Add(Me.ucdDatumPlan)
        Me.gcWpvPlan.Controls.Add(Me.uctBeschreibung)
        Me.gcWpvPlan.Controls.Add(Me.uchMassnahme)
        Me.gcWpvPlan.Controls.Add(Me.uctAusfuehrung)
        Me.gcWpvPlan.Controls.Add(Me.ucdDatumErledigt)
        Me.gcWpvPlan.Controls.Add(Me.uctOrtname)
        Me.gcWpvPlan.Controls.Add(Me.ucnMengeIst)
        Me.gcWpvPlan.Controls.Add(Me.ucnMengePlan)
        Me.gcWpvPlan.Controls.Add(Me.uchEinheit)
        Me.gcWpvPlan.Controls.Add(Me.uchHsGr)
        Me.gcWpvPlan.Controls.Add(Me.uchHaGr)
        Me.gcWpvPlan.Controls.Add(Me.uchNutzungsart)
        Me.gcWpvPlan.Location = New System.Drawing.Point(5, 443)
        Me.gcWpvPlan.Name = "gcWpvPlan"
        Me.gcWpvPlan.ShowCaption = False
        Me.gcWpvPlan.Size = New System.Drawing.Size(1213, 174)
        Me.gcWpvPlan.TabIndex = 0
        Me.gcWpvPlan.Text = "GroupControl1"
        '
        'uchEinschlagsart
        '
        Me.uchEinschlagsart.Location = New System.Drawing.Point(5, 50)
        Me.uchEinschlagsart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinschlagsart.Name = "uchEinschlagsart"
        Me.uchEinschlagsart.Size = New System.Drawing.Size(340, 20)
    End Sub

End Class
