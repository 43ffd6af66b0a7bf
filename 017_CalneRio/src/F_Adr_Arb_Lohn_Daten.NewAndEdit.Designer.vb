Partial Class F_Adr_Arb_Lohn_Daten
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponentPart3()
    svgImageLarge.Add("imageload", "MidetorSVGImageGallery.Icons.imageload.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("image_stretchmode", "MidetorSVGImageGallery.Icons.image_stretchmode.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("import", "MidetorSVGImageGallery.Icons.import.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("importmap", "MidetorSVGImageGallery.Icons.importmap.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("initialstate", "MidetorSVGImageGallery.Icons.initialstate.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("insertbubblemap", "MidetorSVGImageGallery.Icons.insertbubblemap.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("insertdatafield", "MidetorSVGImageGallery.Icons.insertdatafield.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("insertfield", "MidetorSVGImageGallery.Icons.insertfield.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("insertpiemap", "MidetorSVGImageGallery.Icons.insertpiemap.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("insertsheet", "MidetorSVGImageGallery.Icons.insertsheet.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("inserttablecells", "MidetorSVGImageGallery.Icons.inserttablecells.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("inserttableofcontents", "MidetorSVGImageGallery.Icons.inserttableofcontents.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("inserttablerowsbelow", "MidetorSVGImageGallery.Icons.inserttablerowsbelow.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("itemtypechecked", "MidetorSVGImageGallery.Icons.itemtypechecked.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("loadimage", "MidetorSVGImageGallery.Icons.loadimage.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("mailmerge", "MidetorSVGImageGallery.Icons.mailmerge.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("mapit", "MidetorSVGImageGallery.Icons.mapit.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("markcomplete", "MidetorSVGImageGallery.Icons.markcomplete.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("movedown", "MidetorSVGImageGallery.Icons.movedown.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("movepivottable", "MidetorSVGImageGallery.Icons.movepivottable.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("moveup", "MidetorSVGImageGallery.Icons.moveup.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("multipledocuments", "MidetorSVGImageGallery.Icons.multipledocuments.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("namemanager", "MidetorSVGImageGallery.Icons.namemanager.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("navigation", "MidetorSVGImageGallery.Icons.navigation.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("new", "MidetorSVGImageGallery.Icons.new.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("neworder", "MidetorSVGImageGallery.Icons.neworder.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("newproduct", "MidetorSVGImageGallery.Icons.newproduct.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("newtask", "MidetorSVGImageGallery.Icons.newtask.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("next", "MidetorSVGImageGallery.Icons.next.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("nextview", "MidetorSVGImageGallery.Icons.nextview.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("none", "MidetorSVGImageGallery.Icons.none.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("open", "MidetorSVGImageGallery.Icons.open.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("open2", "MidetorSVGImageGallery.Icons.open2.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("outlookimport", "MidetorSVGImageGallery.Icons.outlookimport.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("panelbottom", "MidetorSVGImageGallery.Icons.panelbottom.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("payment", "MidetorSVGImageGallery.Icons.payment.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("paymentunpaid", "MidetorSVGImageGallery.Icons.paymentunpaid.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("pencolor", "MidetorSVGImageGallery.Icons.pencolor.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("pinbutton", "MidetorSVGImageGallery.Icons.pinbutton.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("pivottablecalculationsfieldsitemssetsgroup", "MidetorSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("preview", "MidetorSVGImageGallery.Icons.preview.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("print", "MidetorSVGImageGallery.Icons.print.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("printarea", "MidetorSVGImageGallery.Icons.printarea.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("printlayoutview", "MidetorSVGImageGallery.Icons.printlayoutview.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("printquick", "MidetorSVGImageGallery.Icons.printquick.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("productorderdetail-21", "MidetorSVGImageGallery.Icons.productorderdetail-21.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("productquickshippments", "MidetorSVGImageGallery.Icons.productquickshippments.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("reddatabargradient", "MidetorSVGImageGallery.Icons.reddatabargradient.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("redtoblack", "MidetorSVGImageGallery.Icons.redtoblack.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("refund", "MidetorSVGImageGallery.Icons.refund.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("removecellscommandgroup", "MidetorSVGImageGallery.Icons.removecellscommandgroup.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("removegroupfooter", "MidetorSVGImageGallery.Icons.removegroupfooter.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("repeatcolumnheadersoneverypage", "MidetorSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("replace", "MidetorSVGImageGallery.Icons.replace.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("resetrange", "MidetorSVGImageGallery.Icons.resetrange.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("salesanalysis", "MidetorSVGImageGallery.Icons.salesanalysis.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("save", "MidetorSVGImageGallery.Icons.save.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("saveall", "MidetorSVGImageGallery.Icons.saveall.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("saveandclose", "MidetorSVGImageGallery.Icons.saveandclose.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("saveas", "MidetorSVGImageGallery.Icons.saveas.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("security_key", "MidetorSVGImageGallery.Icons.security_key.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("security_unlock", "MidetorSVGImageGallery.Icons.security_unlock.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("sendpdf", "MidetorSVGImageGallery.Icons.sendpdf.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("shipment", "MidetorSVGImageGallery.Icons.shipment.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("shopping_delivery", "MidetorSVGImageGallery.Icons.shopping_delivery.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("shortdate", "MidetorSVGImageGallery.Icons.shortdate.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("showprintpreview", "MidetorSVGImageGallery.Icons.showprintpreview.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("showranges", "MidetorSVGImageGallery.Icons.showranges.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("singlemasterfilter", "MidetorSVGImageGallery.Icons.singlemasterfilter.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("singlepageview", "MidetorSVGImageGallery.Icons.singlepageview.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("snapdeletelist", "MidetorSVGImageGallery.Icons.snapdeletelist.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("subtotal", "MidetorSVGImageGallery.Icons.subtotal.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("subtotalspivottable", "MidetorSVGImageGallery.Icons.subtotalspivottable.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("tableautofitcontents", "MidetorSVGImageGallery.Icons.tableautofitcontents.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("tableconverttorange", "MidetorSVGImageGallery.Icons.tableconverttorange.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("textannotation", "MidetorSVGImageGallery.Icons.textannotation.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("trackingchanges_allmarkup", "MidetorSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("trackingchanges_locktracking", "MidetorSVGImageGallery.Icons.trackingchanges_locktracking.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("travel_doorhanger", "MidetorSVGImageGallery.Icons.travel_doorhanger.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("travel_map", "MidetorSVGImageGallery.Icons.travel_map.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("travel_passport", "MidetorSVGImageGallery.Icons.travel_passport.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("travel_train", "MidetorSVGImageGallery.Icons.travel_train.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("travel_walk", "MidetorSVGImageGallery.Icons.travel_walk.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("treemap", "MidetorSVGImageGallery.Icons.treemap.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("undo", "MidetorSVGImageGallery.Icons.undo.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("ungroup", "MidetorSVGImageGallery.Icons.ungroup.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("unpinbutton", "MidetorSVGImageGallery.Icons.unpinbutton.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("workinghours", "MidetorSVGImageGallery.Icons.workinghours.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("yaxissettings", "MidetorSVGImageGallery.Icons.yaxissettings.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("Actions_Attach", "MidetorSVGImageGallery.Icons.Actions_Attach.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("actions_flag-yellow", "MidetorSVGImageGallery.Icons.actions_flag-yellow.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("actions_flag_blue", "MidetorSVGImageGallery.Icons.actions_flag_blue.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("actions_flag_green", "MidetorSVGImageGallery.Icons.actions_flag_green.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("adddatasource", "MidetorSVGImageGallery.Icons.adddatasource.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("addquery", "MidetorSVGImageGallery.Icons.addquery.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("alignmentcentercenter", "MidetorSVGImageGallery.Icons.alignmentcentercenter.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("Business_Target", "MidetorSVGImageGallery.Icons.Business_Target.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("CalcBool", "MidetorSVGImageGallery.Icons.CalcBool.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("charttype_polarline", "MidetorSVGImageGallery.Icons.charttype_polarline.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("charttype_radararea", "MidetorSVGImageGallery.Icons.charttype_radararea.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("charttype_radarline", "MidetorSVGImageGallery.Icons.charttype_radarline.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("deletedatasource", "MidetorSVGImageGallery.Icons.deletedatasource.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("enableclustering", "MidetorSVGImageGallery.Icons.enableclustering.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("ExportToXLSX", "MidetorSVGImageGallery.Icons.ExportToXLSX.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("first", "MidetorSVGImageGallery.Icons.first.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("last", "MidetorSVGImageGallery.Icons.last.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("mapit_blue", "MidetorSVGImageGallery.Icons.mapit_blue.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("mapit_green", "MidetorSVGImageGallery.Icons.mapit_green.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("mapit_yellow", "MidetorSVGImageGallery.Icons.mapit_yellow.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("multiplemasterfilter", "MidetorSVGImageGallery.Icons.multiplemasterfilter.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("next2", "MidetorSVGImageGallery.Icons.next2.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("prev", "MidetorSVGImageGallery.Icons.prev.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("sparklineline", "MidetorSVGImageGallery.Icons.sparklineline.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("zoomin", "MidetorSVGImageGallery.Icons.zoomin.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("zoomout", "MidetorSVGImageGallery.Icons.zoomout.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("insertcombobox", "MidetorSVGImageGallery.Icons.insertcombobox.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
    svgImageLarge.Add("task", "MidetorSVGImageGallery.Icons.task.svg", "MidetorSVGImageGallery")
    '
    'rpMainMenu
    '
    Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgInfo, Me.rpgClose})
    Me.rpMainMenu.Name = "rpMainMenu"
    Me.rpMainMenu.Text = "Hauptmenu$"
    '
    'rpgAktionen
    '
    Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
    Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
    Me.rpgAktionen.Name = "rpgAktionen"
    Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.[Expanded]
    Me.rpgAktionen.Text = "Aktionen$"
    '
    'rpgInfo
    '
    Me.rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
    Me.rpgInfo.ItemLinks.Add(Me.bbiInfo)
    Me.rpgInfo.Name = "rpgInfo"
    Me.rpgInfo.Text = "Info$"
    '
    'rpgClose
    '
    Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
    Me.rpgClose.ItemLinks.Add(Me.bbiClose)
    Me.rpgClose.Name = "rpgClose"
    Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.[Expanded]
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
    Me.rpgExport.Name = "rpgExport"
    Me.rpgExport.Text = "Druck und Export$"
    '
    'RibbonStatusBar
    '
    Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 536)
    Me.RibbonStatusBar.Name = "RibbonStatusBar"
    Me.RibbonStatusBar.Ribbon = Me.rcLohnDaten
    Me.RibbonStatusBar.Size = New System.Drawing.Size(845, 24)
    '
    'xtcLohnDaten
    '
    Me.xtcLohnDaten.Dock = System.Windows.Forms.DockStyle.Fill
    Me.xtcLohnDaten.HeaderButtons = DevExpress.XtraTab.TabButtons.None
    Me.xtcLohnDaten.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
    Me.xtcLohnDaten.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
    Me.xtcLohnDaten.Location = New System.Drawing.Point(0, 158)
    Me.xtcLohnDaten.Name = "xtcLohnDaten"
    Me.xtcLohnDaten.SelectedTabPage = Me.xtpVonBisDatumFrei3
    Me.xtcLohnDaten.Size = New System.Drawing.Size(845, 378)
    Me.xtcLohnDaten.TabIndex = 2
    Me.xtcLohnDaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpFerienguthaben, Me.xtpUberzeit, Me.xtpDienstaltersgeschenk, Me.xtpVonDatumFrei1, Me.xtpVonDatumFrei2, Me.xtpSollstundenfaktor, Me.xtpLohngruppe, Me.xtpVonBisDatumFrei1, Me.xtpVonBisDatumFrei2, Me.xtpVonBisDatumFrei3})
    '
    'xtpVonBisDatumFrei3
    '
    Me.xtpVonBisDatumFrei3.Controls.Add(Me.gcVonBisDatumFrei3Main)
    Me.xtpVonBisDatumFrei3.Controls.Add(Me.gcVonBisDatumFrei3)
    Me.xtpVonBisDatumFrei3.Name = "xtpVonBisDatumFrei3"
    Me.xtpVonBisDatumFrei3.Size = New System.Drawing.Size(720, 376)
    Me.xtpVonBisDatumFrei3.Text = "VonBisDatumFrei3$"
    '
    'gcVonBisDatumFrei3Main
    '
    Me.gcVonBisDatumFrei3Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcVonBisDatumFrei3Main.Controls.Add(Me.ucrBemerkung_VonBisDatumFrei3)
    Me.gcVonBisDatumFrei3Main.Controls.Add(Me.ucdDatumBisFreiWert3)
    Me.gcVonBisDatumFrei3Main.Controls.Add(Me.ucnWertFreiWert3)
    Me.gcVonBisDatumFrei3Main.Controls.Add(Me.ucdDatumVonFreiWert3)
    Me.gcVonBisDatumFrei3Main.Location = New System.Drawing.Point(5, 296)
    Me.gcVonBisDatumFrei3Main.Name = "gcVonBisDatumFrei3Main"
    Me.gcVonBisDatumFrei3Main.ShowCaption = False
    Me.gcVonBisDatumFrei3Main.Size = New System.Drawing.Size(705, 73)
    Me.gcVonBisDatumFrei3Main.TabIndex = 55
    Me.gcVonBisDatumFrei3Main.Text = "GroupControl1"
    '
    'ucrBemerkung_VonBisDatumFrei3
    '
    Me.ucrBemerkung_VonBisDatumFrei3.Location = New System.Drawing.Point(350, 5)
    Me.ucrBemerkung_VonBisDatumFrei3.Margin = New System.Windows.Forms.Padding(0)
    Me.ucrBemerkung_VonBisDatumFrei3.Name = "ucrBemerkung_VonBisDatumFrei3"
    Me.ucrBemerkung_VonBisDatumFrei3.Size = New System.Drawing.Size(350, 60)
    Me.ucrBemerkung_VonBisDatumFrei3.TabIndex = 3
    Me.ucrBemerkung_VonBisDatumFrei3.ValueCaption = "Bemerkung$"
    Me.ucrBemerkung_VonBisDatumFrei3.ValueEnabled = False
    Me.ucrBemerkung_VonBisDatumFrei3.ValueMaxLenght = 150
    '
    'ucdDatumBisFreiWert3
    '
    Me.ucdDatumBisFreiWert3.Location = New System.Drawing.Point(5, 25)
    Me.ucdDatumBisFreiWert3.Name = "ucdDatumBisFreiWert3"
    Me.ucdDatumBisFreiWert3.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumBisFreiWert3.TabIndex = 1
    Me.ucdDatumBisFreiWert3.Value = ""
    Me.ucdDatumBisFreiWert3.ValueCaption = "Datum bis$"
    Me.ucdDatumBisFreiWert3.ValueRequired = True
    '
    'ucnWertFreiWert3
    '
    Me.ucnWertFreiWert3.Location = New System.Drawing.Point(5, 45)
    Me.ucnWertFreiWert3.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnWertFreiWert3.Name = "ucnWertFreiWert3"
    Me.ucnWertFreiWert3.Size = New System.Drawing.Size(340, 20)
    Me.ucnWertFreiWert3.TabIndex = 2
    Me.ucnWertFreiWert3.ValueCaption = "Wert$"
    Me.ucnWertFreiWert3.ValueDecimal = 2
    Me.ucnWertFreiWert3.ValueMinus = True
    Me.ucnWertFreiWert3.ValueRequired = True
    Me.ucnWertFreiWert3.ValueSize = 6
    '
    'ucdDatumVonFreiWert3
    '
    Me.ucdDatumVonFreiWert3.Location = New System.Drawing.Point(5, 5)
    Me.ucdDatumVonFreiWert3.Name = "ucdDatumVonFreiWert3"
    Me.ucdDatumVonFreiWert3.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumVonFreiWert3.TabIndex = 0
    Me.ucdDatumVonFreiWert3.Value = ""
    Me.ucdDatumVonFreiWert3.ValueCaption = "Datum von$"
    Me.ucdDatumVonFreiWert3.ValueRequired = True
    '
    'gcVonBisDatumFrei3
    '
    Me.gcVonBisDatumFrei3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcVonBisDatumFrei3.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcVonBisDatumFrei3.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcVonBisDatumFrei3.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcVonBisDatumFrei3.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcVonBisDatumFrei3.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcVonBisDatumFrei3.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcVonBisDatumFrei3.Location = New System.Drawing.Point(5, 5)
    Me.gcVonBisDatumFrei3.MainView = Me.gvVonBisDatumFrei3
    Me.gcVonBisDatumFrei3.Name = "gcVonBisDatumFrei3"
    Me.gcVonBisDatumFrei3.Size = New System.Drawing.Size(705, 286)
    Me.gcVonBisDatumFrei3.TabIndex = 50
    Me.gcVonBisDatumFrei3.UseEmbeddedNavigator = True
    Me.gcVonBisDatumFrei3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVonBisDatumFrei3})
    '
    'gvVonBisDatumFrei3
    '
    Me.gvVonBisDatumFrei3.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvVonBisDatumFrei3.GridControl = Me.gcVonBisDatumFrei3
    Me.gvVonBisDatumFrei3.Name = "gvVonBisDatumFrei3"
    Me.gvVonBisDatumFrei3.OptionsBehavior.Editable = False
    Me.gvVonBisDatumFrei3.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvVonBisDatumFrei3.OptionsView.ShowGroupPanel = False
    '
    'xtpFerienguthaben
    '
    Me.xtpFerienguthaben.Controls.Add(Me.gcFerienguthabenMain)
    Me.xtpFerienguthaben.Controls.Add(Me.gcFerienguthaben)
    Me.xtpFerienguthaben.Name = "xtpFerienguthaben"
    Me.xtpFerienguthaben.Size = New System.Drawing.Size(720, 370)
    Me.xtpFerienguthaben.Text = "Ferienguthaben$"
    '
    'gcFerienguthabenMain
    '
    Me.gcFerienguthabenMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcFerienguthabenMain.Controls.Add(Me.ucrBemerkung_Ferienguthaben)
    Me.gcFerienguthabenMain.Controls.Add(Me.ucnGuthabenFerien)
    Me.gcFerienguthabenMain.Controls.Add(Me.ucdDatumFerien)
    Me.gcFerienguthabenMain.Controls.Add(Me.uccManuelleBuchungFerien)
    Me.gcFerienguthabenMain.Location = New System.Drawing.Point(5, 302)
    Me.gcFerienguthabenMain.Name = "gcFerienguthabenMain"
    Me.gcFerienguthabenMain.ShowCaption = False
    Me.gcFerienguthabenMain.Size = New System.Drawing.Size(705, 74)
    Me.gcFerienguthabenMain.TabIndex = 53
    Me.gcFerienguthabenMain.Text = "GroupControl1"
    '
    'ucrBemerkung_Ferienguthaben
    '
    Me.ucrBemerkung_Ferienguthaben.Location = New System.Drawing.Point(350, 5)
    Me.ucrBemerkung_Ferienguthaben.Margin = New System.Windows.Forms.Padding(0)
    Me.ucrBemerkung_Ferienguthaben.Name = "ucrBemerkung_Ferienguthaben"
    Me.ucrBemerkung_Ferienguthaben.Size = New System.Drawing.Size(350, 60)
    Me.ucrBemerkung_Ferienguthaben.TabIndex = 3
    Me.ucrBemerkung_Ferienguthaben.ValueCaption = "Bemerkung$"
    Me.ucrBemerkung_Ferienguthaben.ValueEnabled = False
    Me.ucrBemerkung_Ferienguthaben.ValueMaxLenght = 150
    '
    'ucnGuthabenFerien
    '
    Me.ucnGuthabenFerien.Location = New System.Drawing.Point(5, 25)
    Me.ucnGuthabenFerien.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnGuthabenFerien.Name = "ucnGuthabenFerien"
    Me.ucnGuthabenFerien.Size = New System.Drawing.Size(340, 20)
    Me.ucnGuthabenFerien.TabIndex = 1
    Me.ucnGuthabenFerien.ValueCaption = "Guthaben$"
    Me.ucnGuthabenFerien.ValueDecimal = 2
    Me.ucnGuthabenFerien.ValueMinus = True
    Me.ucnGuthabenFerien.ValueRequired = True
    Me.ucnGuthabenFerien.ValueSize = 6
    '
    'ucdDatumFerien
    '
    Me.ucdDatumFerien.Location = New System.Drawing.Point(5, 5)
    Me.ucdDatumFerien.Name = "ucdDatumFerien"
    Me.ucdDatumFerien.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumFerien.TabIndex = 0
    Me.ucdDatumFerien.Value = ""
    Me.ucdDatumFerien.ValueCaption = "Datum$"
    Me.ucdDatumFerien.ValueRequired = True
    '
    'uccManuelleBuchungFerien
    '
    Me.uccManuelleBuchungFerien.Location = New System.Drawing.Point(5, 45)
    Me.uccManuelleBuchungFerien.Margin = New System.Windows.Forms.Padding(0)
    Me.uccManuelleBuchungFerien.Name = "uccManuelleBuchungFerien"
    Me.uccManuelleBuchungFerien.Size = New System.Drawing.Size(340, 20)
    Me.uccManuelleBuchungFerien.TabIndex = 2
    Me.uccManuelleBuchungFerien.TabStop = False
    Me.uccManuelleBuchungFerien.ValueCaption = "Manuelle Buchung$"
    Me.uccManuelleBuchungFerien.ValueEnabled = False
    Me.uccManuelleBuchungFerien.ValueLock = True
    '
    'gcFerienguthaben
    '
    Me.gcFerienguthaben.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcFerienguthaben.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcFerienguthaben.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcFerienguthaben.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcFerienguthaben.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcFerienguthaben.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcFerienguthaben.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcFerienguthaben.Location = New System.Drawing.Point(5, 5)
    Me.gcFerienguthaben.MainView = Me.gvFerienguthaben
    Me.gcFerienguthaben.Name = "gcFerienguthaben"
    Me.gcFerienguthaben.Size = New System.Drawing.Size(705, 292)
    Me.gcFerienguthaben.TabIndex = 52
    Me.gcFerienguthaben.UseEmbeddedNavigator = True
    Me.gcFerienguthaben.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFerienguthaben})
    '
    'gvFerienguthaben
    '
    Me.gvFerienguthaben.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvFerienguthaben.GridControl = Me.gcFerienguthaben
    Me.gvFerienguthaben.Name = "gvFerienguthaben"
    Me.gvFerienguthaben.OptionsBehavior.Editable = False
    Me.gvFerienguthaben.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvFerienguthaben.OptionsView.ShowGroupPanel = False
    '
    'xtpUberzeit
    '
    Me.xtpUberzeit.Controls.Add(Me.gcUberzeitMain)
    Me.xtpUberzeit.Controls.Add(Me.gcUberzeit)
    Me.xtpUberzeit.Name = "xtpUberzeit"
    Me.xtpUberzeit.Size = New System.Drawing.Size(720, 370)
    Me.xtpUberzeit.Text = "Überzeit$"
    '
    'gcUberzeitMain
    '
    Me.gcUberzeitMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcUberzeitMain.Controls.Add(Me.ucrBemerkung_Uberzeit)
    Me.gcUberzeitMain.Controls.Add(Me.ucnGuthabenUberzeit)
    Me.gcUberzeitMain.Controls.Add(Me.ucdDatumUberzeit)
    Me.gcUberzeitMain.Controls.Add(Me.uccManuelleBuchungUberzeit)
    Me.gcUberzeitMain.Location = New System.Drawing.Point(5, 296)
    Me.gcUberzeitMain.Name = "gcUberzeitMain"
    Me.gcUberzeitMain.ShowCaption = False
    Me.gcUberzeitMain.Size = New System.Drawing.Size(705, 75)
    Me.gcUberzeitMain.TabIndex = 54
    Me.gcUberzeitMain.Text = "GroupControl1"
    '
    'ucrBemerkung_Uberzeit
    '
    Me.ucrBemerkung_Uberzeit.Location = New System.Drawing.Point(350, 5)
    Me.ucrBemerkung_Uberzeit.Margin = New System.Windows.Forms.Padding(0)
    Me.ucrBemerkung_Uberzeit.Name = "ucrBemerkung_Uberzeit"
    Me.ucrBemerkung_Uberzeit.Size = New System.Drawing.Size(350, 60)
    Me.ucrBemerkung_Uberzeit.TabIndex = 3
    Me.ucrBemerkung_Uberzeit.ValueCaption = "Bemerkung$"
    Me.ucrBemerkung_Uberzeit.ValueEnabled = False
    Me.ucrBemerkung_Uberzeit.ValueMaxLenght = 150
    '
    'ucnGuthabenUberzeit
    '
    Me.ucnGuthabenUberzeit.Location = New System.Drawing.Point(5, 25)
    Me.ucnGuthabenUberzeit.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnGuthabenUberzeit.Name = "ucnGuthabenUberzeit"
    Me.ucnGuthabenUberzeit.Size = New System.Drawing.Size(340, 20)
    Me.ucnGuthabenUberzeit.TabIndex = 1
    Me.ucnGuthabenUberzeit.ValueCaption = "Guthaben$"
    Me.ucnGuthabenUberzeit.ValueDecimal = 2
    Me.ucnGuthabenUberzeit.ValueMinus = True
    Me.ucnGuthabenUberzeit.ValueRequired = True
    Me.ucnGuthabenUberzeit.ValueSize = 6
    '
    'ucdDatumUberzeit
    '
    Me.ucdDatumUberzeit.Location = New System.Drawing.Point(5, 5)
    Me.ucdDatumUberzeit.Name = "ucdDatumUberzeit"
    Me.ucdDatumUberzeit.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumUberzeit.TabIndex = 0
    Me.ucdDatumUberzeit.Value = ""
    Me.ucdDatumUberzeit.ValueCaption = "Datum$"
    Me.ucdDatumUberzeit.ValueRequired = True
    '
    'uccManuelleBuchungUberzeit
    '
    Me.uccManuelleBuchungUberzeit.Location = New System.Drawing.Point(5, 45)
    Me.uccManuelleBuchungUberzeit.Margin = New System.Windows.Forms.Padding(0)
    Me.uccManuelleBuchungUberzeit.Name = "uccManuelleBuchungUberzeit"
    Me.uccManuelleBuchungUberzeit.Size = New System.Drawing.Size(340, 20)
    Me.uccManuelleBuchungUberzeit.TabIndex = 2
    Me.uccManuelleBuchungUberzeit.TabStop = False
    Me.uccManuelleBuchungUberzeit.ValueCaption = "Manuelle Buchung$"
    Me.uccManuelleBuchungUberzeit.ValueEnabled = False
    Me.uccManuelleBuchungUberzeit.ValueLock = True
    '
    'gcUberzeit
    '
    Me.gcUberzeit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcUberzeit.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcUberzeit.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcUberzeit.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcUberzeit.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcUberzeit.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcUberzeit.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcUberzeit.Location = New System.Drawing.Point(5, 5)
    Me.gcUberzeit.MainView = Me.gvUberzeit
    Me.gcUberzeit.Name = "gcUberzeit"
    Me.gcUberzeit.Size = New System.Drawing.Size(705, 286)
    Me.gcUberzeit.TabIndex = 51
    Me.gcUberzeit.UseEmbeddedNavigator = True
    Me.gcUberzeit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvUberzeit})
    '
    'gvUberzeit
    '
    Me.gvUberzeit.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvUberzeit.GridControl = Me.gcUberzeit
    Me.gvUberzeit.Name = "gvUberzeit"
    Me.gvUberzeit.OptionsBehavior.Editable = False
    Me.gvUberzeit.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvUberzeit.OptionsView.ShowGroupPanel = False
    '
    'xtpDienstaltersgeschenk
    '
    Me.xtpDienstaltersgeschenk.Controls.Add(Me.gcDienstaltersgeschenkMain)
    Me.xtpDienstaltersgeschenk.Controls.Add(Me.gcDienstaltersgeschenk)
    Me.xtpDienstaltersgeschenk.Name = "xtpDienstaltersgeschenk"
    Me.xtpDienstaltersgeschenk.Size = New System.Drawing.Size(720, 370)
    Me.xtpDienstaltersgeschenk.Text = "Dienstaltersgeschenk$"
    '
    'gcDienstaltersgeschenkMain
    '
    Me.gcDienstaltersgeschenkMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcDienstaltersgeschenkMain.Controls.Add(Me.ucrBemerkung_Dienstaltersgeschenk)
    Me.gcDienstaltersgeschenkMain.Controls.Add(Me.uccAktuellesDAG)
    Me.gcDienstaltersgeschenkMain.Controls.Add(Me.ucnGuthabenDienstal)
    Me.gcDienstaltersgeschenkMain.Controls.Add(Me.ucdDatumDienstal)
    Me.gcDienstaltersgeschenkMain.Controls.Add(Me.uccManuelleBuchungDienstal)
    Me.gcDienstaltersgeschenkMain.Location = New System.Drawing.Point(5, 290)
    Me.gcDienstaltersgeschenkMain.Name = "gcDienstaltersgeschenkMain"
    Me.gcDienstaltersgeschenkMain.ShowCaption = False
    Me.gcDienstaltersgeschenkMain.Size = New System.Drawing.Size(705, 75)
    Me.gcDienstaltersgeschenkMain.TabIndex = 54
    Me.gcDienstaltersgeschenkMain.Text = "GroupControl1"
    '
    'ucrBemerkung_Dienstaltersgeschenk
    '
    Me.ucrBemerkung_Dienstaltersgeschenk.Location = New System.Drawing.Point(350, 5)
    Me.ucrBemerkung_Dienstaltersgeschenk.Margin = New System.Windows.Forms.Padding(0)
    Me.ucrBemerkung_Dienstaltersgeschenk.Name = "ucrBemerkung_Dienstaltersgeschenk"
    Me.ucrBemerkung_Dienstaltersgeschenk.Size = New System.Drawing.Size(350, 60)
    Me.ucrBemerkung_Dienstaltersgeschenk.TabIndex = 4
    Me.ucrBemerkung_Dienstaltersgeschenk.ValueCaption = "Bemerkung$"
    Me.ucrBemerkung_Dienstaltersgeschenk.ValueEnabled = False
    Me.ucrBemerkung_Dienstaltersgeschenk.ValueMaxLenght = 150
    '
    'uccAktuellesDAG
    '
    Me.uccAktuellesDAG.Location = New System.Drawing.Point(180, 5)
    Me.uccAktuellesDAG.Margin = New System.Windows.Forms.Padding(0)
    Me.uccAktuellesDAG.Name = "uccAktuellesDAG"
    Me.uccAktuellesDAG.Size = New System.Drawing.Size(170, 20)
    Me.uccAktuellesDAG.TabIndex = 3
    Me.uccAktuellesDAG.ValueCaption = "Aktuelles DAG$"
    Me.uccAktuellesDAG.ValueLongVisible = False
    '
    'ucnGuthabenDienstal
    '
    Me.ucnGuthabenDienstal.Location = New System.Drawing.Point(5, 25)
    Me.ucnGuthabenDienstal.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnGuthabenDienstal.Name = "ucnGuthabenDienstal"
    Me.ucnGuthabenDienstal.Size = New System.Drawing.Size(170, 20)
    Me.ucnGuthabenDienstal.TabIndex = 1
    Me.ucnGuthabenDienstal.ValueCaption = "Guthaben$"
    Me.ucnGuthabenDienstal.ValueDecimal = 2
    Me.ucnGuthabenDienstal.ValueLongVisible = False
    Me.ucnGuthabenDienstal.ValueRequired = True
    Me.ucnGuthabenDienstal.ValueSize = 6
    '
    'ucdDatumDienstal
    '
    Me.ucdDatumDienstal.Location = New System.Drawing.Point(5, 5)
    Me.ucdDatumDienstal.Name = "ucdDatumDienstal"
    Me.ucdDatumDienstal.Size = New System.Drawing.Size(170, 20)
    Me.ucdDatumDienstal.TabIndex = 0
    Me.ucdDatumDienstal.Value = ""
    Me.ucdDatumDienstal.ValueCaption = "Datum$"
    Me.ucdDatumDienstal.ValueLongVisible = False
    Me.ucdDatumDienstal.ValueRequired = True
    '
    'uccManuelleBuchungDienstal
    '
    Me.uccManuelleBuchungDienstal.Location = New System.Drawing.Point(5, 45)
    Me.uccManuelleBuchungDienstal.Margin = New System.Windows.Forms.Padding(0)
    Me.uccManuelleBuchungDienstal.Name = "uccManuelleBuchungDienstal"
    Me.uccManuelleBuchungDienstal.Size = New System.Drawing.Size(170, 20)
    Me.uccManuelleBuchungDienstal.TabIndex = 2
    Me.uccManuelleBuchungDienstal.TabStop = False
    Me.uccManuelleBuchungDienstal.ValueCaption = "Manuelle Buchung$"
    Me.uccManuelleBuchungDienstal.ValueEnabled = False
  End Sub
End Class
