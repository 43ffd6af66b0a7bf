Partial Class ucAdrTabLohn
  Inherits DevExpress.XtraEditors.XtraUserControl

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponentPart3()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucAdrTabLohn))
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
    Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgInfo, Me.rpgClose})
    Me.rpMainMenu.Name = "rpMainMenu"
    Me.rpMainMenu.Text = "Hauptmenu$"
    '
    'rpgAktionen
    '
    Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
    Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichernClose)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
    Me.rpgAktionen.Name = "rpgAktionen"
    Me.rpgAktionen.Text = "Aktionen$"
    '
    'rpgSpecialAktionen
    '
    Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAlert)
    Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
    Me.rpgSpecialAktionen.Text = "Spezial Aktionen$"
    '
    'rpgInfo
    '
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
    Me.rpgExport.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
    Me.rpgExport.ItemLinks.Add(Me.bbiAusdruck)
    Me.rpgExport.Name = "rpgExport"
    Me.rpgExport.Text = "Druck und Export$"
    '
    'badcAdrDx
    '
    Me.badcAdrDx.PaintStyleName = "Skin"
    Me.badcAdrDx.PropertiesBar.AllowLinkLighting = False
    Me.badcAdrDx.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
    '
    'pmExport
    '
    Me.pmExport.ItemLinks.Add(Me.bbiExportToHTML)
    Me.pmExport.ItemLinks.Add(Me.bbiExportToPDF)
    Me.pmExport.ItemLinks.Add(Me.bbiExportToXLS)
    Me.pmExport.ItemLinks.Add(Me.bbiExportToText)
    Me.pmExport.ItemLinks.Add(Me.bbiExportToXLSX)
    Me.pmExport.ItemLinks.Add(Me.bbiExportToRTF)
    Me.pmExport.ItemLinks.Add(Me.bbiExportToMHT)
    Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
    Me.pmExport.Name = "pmExport"
    Me.pmExport.Ribbon = Me.rcAdr
    '
    'gcForm
    '
    Me.gcForm.Controls.Add(Me.gcLohnControls)
    Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gcForm.Location = New System.Drawing.Point(0, 150)
    Me.gcForm.Name = "gcForm"
    Me.gcForm.ShowCaption = False
    Me.gcForm.Size = New System.Drawing.Size(830, 670)
    Me.gcForm.TabIndex = 2
    Me.gcForm.Text = "GroupControl1"
    '
    'gcLohnControls
    '
    Me.gcLohnControls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcLohnControls.Controls.Add(Me.uccSaldoKommenGehen)
    Me.gcLohnControls.Controls.Add(Me.uchRelTable5)
    Me.gcLohnControls.Controls.Add(Me.uchRelTable4)
    Me.gcLohnControls.Controls.Add(Me.uchRelTable3)
    Me.gcLohnControls.Controls.Add(Me.uchRelTable2)
    Me.gcLohnControls.Controls.Add(Me.uchRelTable1)
    Me.gcLohnControls.Controls.Add(Me.uccKommenGehen)
    Me.gcLohnControls.Controls.Add(Me.uchAclZeit)
    Me.gcLohnControls.Controls.Add(Me.lcEUR1)
    Me.gcLohnControls.Controls.Add(Me.ucnKostenSatz)
    Me.gcLohnControls.Controls.Add(Me.uchArtikel)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiWertVon3)
    Me.gcLohnControls.Controls.Add(Me.sbFreiWert3)
    Me.gcLohnControls.Controls.Add(Me.lcFreiWertBis3)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiWertBis3)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiWert3)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiWertVon2)
    Me.gcLohnControls.Controls.Add(Me.sbFreiWert2)
    Me.gcLohnControls.Controls.Add(Me.lcFreiWertBis2)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiWertBis2)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiWert2)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiWertVon1)
    Me.gcLohnControls.Controls.Add(Me.sbFreiWert1)
    Me.gcLohnControls.Controls.Add(Me.lcFreiWertBis1)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiWertBis1)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiWert1)
    Me.gcLohnControls.Controls.Add(Me.ucdSollStundenFaktorVon)
    Me.gcLohnControls.Controls.Add(Me.sbSollStundenFaktor)
    Me.gcLohnControls.Controls.Add(Me.lcSollStundenFaktorBis)
    Me.gcLohnControls.Controls.Add(Me.ucdSollStundenFaktorBis)
    Me.gcLohnControls.Controls.Add(Me.ucnSollStundenFaktor)
    Me.gcLohnControls.Controls.Add(Me.uchLohngruppe)
    Me.gcLohnControls.Controls.Add(Me.ucdLohngruppeVon)
    Me.gcLohnControls.Controls.Add(Me.sbLohnGruppe)
    Me.gcLohnControls.Controls.Add(Me.lcLohngruppeBis)
    Me.gcLohnControls.Controls.Add(Me.ucdLohngruppeBis)
    Me.gcLohnControls.Controls.Add(Me.sbFreiGutHaben2)
    Me.gcLohnControls.Controls.Add(Me.lcFreiGutHaben2)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiGutHaben2)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiGutHaben2)
    Me.gcLohnControls.Controls.Add(Me.sbFreiGutHaben1)
    Me.gcLohnControls.Controls.Add(Me.lcFreiGutHaben1)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiGutHaben1)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiGutHaben1)
    Me.gcLohnControls.Controls.Add(Me.sbDienstAltersGeschenk)
    Me.gcLohnControls.Controls.Add(Me.lcDienstAltersGeschenk)
    Me.gcLohnControls.Controls.Add(Me.ucdDienstAltersGeschenk)
    Me.gcLohnControls.Controls.Add(Me.ucnDienstAltersGeschenk)
    Me.gcLohnControls.Controls.Add(Me.sbUeberzeit)
    Me.gcLohnControls.Controls.Add(Me.lcUeberzeit)
    Me.gcLohnControls.Controls.Add(Me.ucdUeberzeit)
    Me.gcLohnControls.Controls.Add(Me.ucnUeberzeit)
    Me.gcLohnControls.Controls.Add(Me.sbFerienGutHaben)
    Me.gcLohnControls.Controls.Add(Me.lcFerienGutHaben)
    Me.gcLohnControls.Controls.Add(Me.ucdFerienGutHaben)
    Me.gcLohnControls.Controls.Add(Me.ucnFerienGutHaben)
    Me.gcLohnControls.Controls.Add(Me.ucdLohnAustritt)
    Me.gcLohnControls.Controls.Add(Me.ucdLohnEintritt)
    Me.gcLohnControls.Controls.Add(Me.uccFreiAuswahlLohn5)
    Me.gcLohnControls.Controls.Add(Me.uccFreiAuswahlLohn4)
    Me.gcLohnControls.Controls.Add(Me.uccFreiAuswahlLohn3)
    Me.gcLohnControls.Controls.Add(Me.uccFreiAuswahlLohn2)
    Me.gcLohnControls.Controls.Add(Me.uccFreiAuswahlLohn1)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiNumLohn10)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiNumLohn3)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiNumLohn2)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiNumLohn1)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiNumLohn6)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiNumLohn5)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiNumLohn4)
    Me.gcLohnControls.Controls.Add(Me.uctFreiTextLohn5)
    Me.gcLohnControls.Controls.Add(Me.uctFreiTextLohn4)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiDatumLohn5)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiDatumLohn4)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiNumLohn9)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiNumLohn8)
    Me.gcLohnControls.Controls.Add(Me.uctFreiTextLohn3)
    Me.gcLohnControls.Controls.Add(Me.ucnFreiNumLohn7)
    Me.gcLohnControls.Controls.Add(Me.uctFreiTextLohn2)
    Me.gcLohnControls.Controls.Add(Me.uctFreiTextLohn1)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiDatumLohn3)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiDatumLohn2)
    Me.gcLohnControls.Controls.Add(Me.ucdFreiDatumLohn1)
    Me.gcLohnControls.Location = New System.Drawing.Point(5, 5)
    Me.gcLohnControls.Name = "gcLohnControls"
    Me.gcLohnControls.ShowCaption = False
    Me.gcLohnControls.Size = New System.Drawing.Size(820, 658)
    Me.gcLohnControls.TabIndex = 3
    Me.gcLohnControls.Text = "gcArbLohn"
    '
    'uchRelTable5
    '
    Me.uchRelTable5.Location = New System.Drawing.Point(10, 630)
    Me.uchRelTable5.Margin = New System.Windows.Forms.Padding(0)
    Me.uchRelTable5.Name = "uchRelTable5"
    Me.uchRelTable5.Size = New System.Drawing.Size(340, 20)
    Me.uchRelTable5.TabIndex = 88
    Me.uchRelTable5.ValueCaption = "Reltable5$"
    Me.uchRelTable5.valueDataTableSQL = Nothing
    Me.uchRelTable5.ValueModel = Nothing
    '
    'uchRelTable4
    '
    Me.uchRelTable4.Location = New System.Drawing.Point(10, 610)
    Me.uchRelTable4.Margin = New System.Windows.Forms.Padding(0)
    Me.uchRelTable4.Name = "uchRelTable4"
    Me.uchRelTable4.Size = New System.Drawing.Size(340, 20)
    Me.uchRelTable4.TabIndex = 87
    Me.uchRelTable4.ValueCaption = "Reltable4$"
    Me.uchRelTable4.valueDataTableSQL = Nothing
    Me.uchRelTable4.ValueModel = Nothing
    '
    'uchRelTable3
    '
    Me.uchRelTable3.Location = New System.Drawing.Point(10, 590)
    Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
    Me.uchRelTable3.Name = "uchRelTable3"
    Me.uchRelTable3.Size = New System.Drawing.Size(340, 20)
    Me.uchRelTable3.TabIndex = 86
    Me.uchRelTable3.ValueCaption = "Reltable3$"
    Me.uchRelTable3.valueDataTableSQL = Nothing
    Me.uchRelTable3.ValueModel = Nothing
    '
    'uchRelTable2
    '
    Me.uchRelTable2.Location = New System.Drawing.Point(10, 570)
    Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
    Me.uchRelTable2.Name = "uchRelTable2"
    Me.uchRelTable2.Size = New System.Drawing.Size(340, 20)
    Me.uchRelTable2.TabIndex = 85
    Me.uchRelTable2.ValueCaption = "Reltable2$"
    Me.uchRelTable2.valueDataTableSQL = Nothing
    Me.uchRelTable2.ValueModel = Nothing
    '
    'uchRelTable1
    '
    Me.uchRelTable1.Location = New System.Drawing.Point(10, 550)
    Me.uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
    Me.uchRelTable1.Name = "uchRelTable1"
    Me.uchRelTable1.Size = New System.Drawing.Size(340, 20)
    Me.uchRelTable1.TabIndex = 84
    Me.uchRelTable1.ValueCaption = "Reltable1$"
    Me.uchRelTable1.valueDataTableSQL = Nothing
    Me.uchRelTable1.ValueModel = Nothing
    '
    'uccKommenGehen
    '
    Me.uccKommenGehen.Location = New System.Drawing.Point(355, 470)
    Me.uccKommenGehen.Margin = New System.Windows.Forms.Padding(0)
    Me.uccKommenGehen.Name = "uccKommenGehen"
    Me.uccKommenGehen.Size = New System.Drawing.Size(170, 20)
    Me.uccKommenGehen.TabIndex = 81
    Me.uccKommenGehen.ValueCaption = "Kommen Gehen$"
    Me.uccKommenGehen.ValueLongVisible = False
    '
    'uchAclZeit
    '
    Me.uchAclZeit.Location = New System.Drawing.Point(355, 450)
    Me.uchAclZeit.Margin = New System.Windows.Forms.Padding(1)
    Me.uchAclZeit.Name = "uchAclZeit"
    Me.uchAclZeit.Size = New System.Drawing.Size(340, 20)
    Me.uchAclZeit.TabIndex = 80
    Me.uchAclZeit.ValueCaption = "Org. Zeit$"
    Me.uchAclZeit.valueDataTableSQL = Nothing
    Me.uchAclZeit.ValueModel = Nothing
    '
    'lcEUR1
    '
    Me.lcEUR1.Location = New System.Drawing.Point(530, 260)
    Me.lcEUR1.Name = "lcEUR1"
    Me.lcEUR1.Size = New System.Drawing.Size(26, 13)
    Me.lcEUR1.TabIndex = 75
    Me.lcEUR1.Text = "EUR$"
    '
    'ucnKostenSatz
    '
    Me.ucnKostenSatz.Location = New System.Drawing.Point(355, 255)
    Me.ucnKostenSatz.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnKostenSatz.Name = "ucnKostenSatz"
    Me.ucnKostenSatz.Size = New System.Drawing.Size(170, 20)
    Me.ucnKostenSatz.TabIndex = 72
    Me.ucnKostenSatz.TabStop = False
    Me.ucnKostenSatz.ValueCaption = "Kostensatz$"
    Me.ucnKostenSatz.ValueDecimal = 2
    Me.ucnKostenSatz.ValueLock = True
    Me.ucnKostenSatz.ValueLongVisible = False
    Me.ucnKostenSatz.ValueRequired = True
    Me.ucnKostenSatz.ValueSize = 5
    '
    'uchArtikel
    '
    Me.uchArtikel.Location = New System.Drawing.Point(355, 235)
    Me.uchArtikel.Margin = New System.Windows.Forms.Padding(0)
    Me.uchArtikel.Name = "uchArtikel"
    Me.uchArtikel.Size = New System.Drawing.Size(340, 20)
    Me.uchArtikel.TabIndex = 74
    Me.uchArtikel.TabStop = False
    Me.uchArtikel.ValueCaption = "Artikel$"
    Me.uchArtikel.valueDataTableSQL = Nothing
    Me.uchArtikel.ValueLock = True
    Me.uchArtikel.ValueModel = Nothing
    '
    'ucdFreiWertVon3
    '
    Me.ucdFreiWertVon3.Location = New System.Drawing.Point(355, 390)
    Me.ucdFreiWertVon3.Name = "ucdFreiWertVon3"
    Me.ucdFreiWertVon3.Size = New System.Drawing.Size(170, 20)
    Me.ucdFreiWertVon3.TabIndex = 41
    Me.ucdFreiWertVon3.TabStop = False
    Me.ucdFreiWertVon3.Value = ""
    Me.ucdFreiWertVon3.ValueCaption = "von$"
    Me.ucdFreiWertVon3.ValueLock = True
    Me.ucdFreiWertVon3.ValueLongVisible = False
    '
    'sbFreiWert3
    '
    Me.sbFreiWert3.ImageOptions.Image = CType(resources.GetObject("sbFreiWert3.ImageOptions.Image"), System.Drawing.Image)
    Me.sbFreiWert3.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
    Me.sbFreiWert3.Location = New System.Drawing.Point(620, 390)
    Me.sbFreiWert3.Name = "sbFreiWert3"
    Me.sbFreiWert3.Size = New System.Drawing.Size(40, 20)
    Me.sbFreiWert3.TabIndex = 71
    Me.sbFreiWert3.Text = "..."
    '
    'lcFreiWertBis3
    '
    Me.lcFreiWertBis3.Location = New System.Drawing.Point(530, 395)
    Me.lcFreiWertBis3.Name = "lcFreiWertBis3"
    Me.lcFreiWertBis3.Size = New System.Drawing.Size(19, 13)
    Me.lcFreiWertBis3.TabIndex = 51
    Me.lcFreiWertBis3.Text = "bis$"
    '
    'ucdFreiWertBis3
    '
    Me.ucdFreiWertBis3.Location = New System.Drawing.Point(550, 390)
    Me.ucdFreiWertBis3.Name = "ucdFreiWertBis3"
    Me.ucdFreiWertBis3.Size = New System.Drawing.Size(70, 20)
    Me.ucdFreiWertBis3.TabIndex = 61
    Me.ucdFreiWertBis3.TabStop = False
    Me.ucdFreiWertBis3.Value = ""
    Me.ucdFreiWertBis3.ValueCaptionVisible = False
    Me.ucdFreiWertBis3.ValueLock = True
    Me.ucdFreiWertBis3.ValueLongVisible = False
    Me.ucdFreiWertBis3.ValueWidth = 70
    '
    'ucnFreiWert3
    '
    Me.ucnFreiWert3.Location = New System.Drawing.Point(355, 370)
    Me.ucnFreiWert3.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFreiWert3.Name = "ucnFreiWert3"
    Me.ucnFreiWert3.Size = New System.Drawing.Size(170, 20)
    Me.ucnFreiWert3.TabIndex = 40
    Me.ucnFreiWert3.TabStop = False
    Me.ucnFreiWert3.ValueCaption = "VonBisDatumFrei3$"
    Me.ucnFreiWert3.ValueDecimal = 2
    Me.ucnFreiWert3.ValueLock = True
    Me.ucnFreiWert3.ValueLongVisible = False
    Me.ucnFreiWert3.ValueSize = 6
    '
    'ucdFreiWertVon2
    '
    Me.ucdFreiWertVon2.Location = New System.Drawing.Point(355, 350)
    Me.ucdFreiWertVon2.Name = "ucdFreiWertVon2"
    Me.ucdFreiWertVon2.Size = New System.Drawing.Size(170, 20)
    Me.ucdFreiWertVon2.TabIndex = 39
    Me.ucdFreiWertVon2.TabStop = False
    Me.ucdFreiWertVon2.Value = ""
    Me.ucdFreiWertVon2.ValueCaption = "von$"
    Me.ucdFreiWertVon2.ValueLock = True
    Me.ucdFreiWertVon2.ValueLongVisible = False
    '
    'sbFreiWert2
    '
    Me.sbFreiWert2.ImageOptions.Image = CType(resources.GetObject("sbFreiWert2.ImageOptions.Image"), System.Drawing.Image)
    Me.sbFreiWert2.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
    Me.sbFreiWert2.Location = New System.Drawing.Point(620, 350)
    Me.sbFreiWert2.Name = "sbFreiWert2"
    Me.sbFreiWert2.Size = New System.Drawing.Size(40, 20)
    Me.sbFreiWert2.TabIndex = 70
    Me.sbFreiWert2.Text = "..."
    '
    'lcFreiWertBis2
    '
    Me.lcFreiWertBis2.Location = New System.Drawing.Point(530, 355)
    Me.lcFreiWertBis2.Name = "lcFreiWertBis2"
    Me.lcFreiWertBis2.Size = New System.Drawing.Size(19, 13)
    Me.lcFreiWertBis2.TabIndex = 50
    Me.lcFreiWertBis2.Text = "bis$"
    '
    'ucdFreiWertBis2
    '
    Me.ucdFreiWertBis2.Location = New System.Drawing.Point(550, 350)
    Me.ucdFreiWertBis2.Name = "ucdFreiWertBis2"
    Me.ucdFreiWertBis2.Size = New System.Drawing.Size(70, 20)
    Me.ucdFreiWertBis2.TabIndex = 60
    Me.ucdFreiWertBis2.TabStop = False
    Me.ucdFreiWertBis2.Value = ""
    Me.ucdFreiWertBis2.ValueCaptionVisible = False
    Me.ucdFreiWertBis2.ValueLock = True
    Me.ucdFreiWertBis2.ValueLongVisible = False
    Me.ucdFreiWertBis2.ValueWidth = 70
    '
    'ucnFreiWert2
    '
    Me.ucnFreiWert2.Location = New System.Drawing.Point(355, 330)
    Me.ucnFreiWert2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFreiWert2.Name = "ucnFreiWert2"
    Me.ucnFreiWert2.Size = New System.Drawing.Size(170, 20)
    Me.ucnFreiWert2.TabIndex = 38
    Me.ucnFreiWert2.TabStop = False
    Me.ucnFreiWert2.ValueCaption = "VonBisDatumFrei2$"
    Me.ucnFreiWert2.ValueDecimal = 2
    Me.ucnFreiWert2.ValueLock = True
    Me.ucnFreiWert2.ValueLongVisible = False
    Me.ucnFreiWert2.ValueSize = 6
    '
    'ucdFreiWertVon1
    '
    Me.ucdFreiWertVon1.Location = New System.Drawing.Point(355, 310)
    Me.ucdFreiWertVon1.Name = "ucdFreiWertVon1"
    Me.ucdFreiWertVon1.Size = New System.Drawing.Size(170, 20)
    Me.ucdFreiWertVon1.TabIndex = 37
    Me.ucdFreiWertVon1.TabStop = False
    Me.ucdFreiWertVon1.Value = ""
    Me.ucdFreiWertVon1.ValueCaption = "von$"
    Me.ucdFreiWertVon1.ValueLock = True
    Me.ucdFreiWertVon1.ValueLongVisible = False
    '
    'sbFreiWert1
    '
    Me.sbFreiWert1.ImageOptions.Image = CType(resources.GetObject("sbFreiWert1.ImageOptions.Image"), System.Drawing.Image)
    Me.sbFreiWert1.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
    Me.sbFreiWert1.Location = New System.Drawing.Point(620, 310)
    Me.sbFreiWert1.Name = "sbFreiWert1"
    Me.sbFreiWert1.Size = New System.Drawing.Size(40, 20)
    Me.sbFreiWert1.TabIndex = 69
    Me.sbFreiWert1.Text = "..."
    '
    'lcFreiWertBis1
    '
    Me.lcFreiWertBis1.Location = New System.Drawing.Point(530, 315)
    Me.lcFreiWertBis1.Name = "lcFreiWertBis1"
    Me.lcFreiWertBis1.Size = New System.Drawing.Size(19, 13)
    Me.lcFreiWertBis1.TabIndex = 49
    Me.lcFreiWertBis1.Text = "bis$"
    '
    'ucdFreiWertBis1
    '
    Me.ucdFreiWertBis1.Location = New System.Drawing.Point(550, 310)
    Me.ucdFreiWertBis1.Name = "ucdFreiWertBis1"
    Me.ucdFreiWertBis1.Size = New System.Drawing.Size(70, 20)
    Me.ucdFreiWertBis1.TabIndex = 59
    Me.ucdFreiWertBis1.TabStop = False
    Me.ucdFreiWertBis1.Value = ""
    Me.ucdFreiWertBis1.ValueCaptionVisible = False
    Me.ucdFreiWertBis1.ValueLock = True
    Me.ucdFreiWertBis1.ValueLongVisible = False
    Me.ucdFreiWertBis1.ValueWidth = 70
    '
    'ucnFreiWert1
    '
    Me.ucnFreiWert1.Location = New System.Drawing.Point(355, 290)
    Me.ucnFreiWert1.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFreiWert1.Name = "ucnFreiWert1"
    Me.ucnFreiWert1.Size = New System.Drawing.Size(170, 20)
    Me.ucnFreiWert1.TabIndex = 36
    Me.ucnFreiWert1.TabStop = False
    Me.ucnFreiWert1.ValueCaption = "VonBisDatumFrei1$"
    Me.ucnFreiWert1.ValueDecimal = 2
    Me.ucnFreiWert1.ValueLock = True
    Me.ucnFreiWert1.ValueLongVisible = False
    Me.ucnFreiWert1.ValueSize = 6
    '
    'ucdSollStundenFaktorVon
    '
    Me.ucdSollStundenFaktorVon.Location = New System.Drawing.Point(355, 160)
    Me.ucdSollStundenFaktorVon.Name = "ucdSollStundenFaktorVon"
    Me.ucdSollStundenFaktorVon.Size = New System.Drawing.Size(170, 20)
    Me.ucdSollStundenFaktorVon.TabIndex = 33
    Me.ucdSollStundenFaktorVon.TabStop = False
    Me.ucdSollStundenFaktorVon.Value = ""
    Me.ucdSollStundenFaktorVon.ValueCaption = "von$"
    Me.ucdSollStundenFaktorVon.ValueLock = True
    Me.ucdSollStundenFaktorVon.ValueLongVisible = False
    '
    'sbSollStundenFaktor
    '
    Me.sbSollStundenFaktor.ImageOptions.Image = CType(resources.GetObject("sbSollStundenFaktor.ImageOptions.Image"), System.Drawing.Image)
    Me.sbSollStundenFaktor.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
    Me.sbSollStundenFaktor.Location = New System.Drawing.Point(620, 160)
    Me.sbSollStundenFaktor.Name = "sbSollStundenFaktor"
    Me.sbSollStundenFaktor.Size = New System.Drawing.Size(40, 20)
    Me.sbSollStundenFaktor.TabIndex = 67
    Me.sbSollStundenFaktor.Text = "..."
    '
    'lcSollStundenFaktorBis
    '
    Me.lcSollStundenFaktorBis.Location = New System.Drawing.Point(530, 165)
    Me.lcSollStundenFaktorBis.Name = "lcSollStundenFaktorBis"
    Me.lcSollStundenFaktorBis.Size = New System.Drawing.Size(19, 13)
    Me.lcSollStundenFaktorBis.TabIndex = 47
    Me.lcSollStundenFaktorBis.Text = "bis$"
    '
    'ucdSollStundenFaktorBis
    '
    Me.ucdSollStundenFaktorBis.Location = New System.Drawing.Point(550, 160)
    Me.ucdSollStundenFaktorBis.Name = "ucdSollStundenFaktorBis"
    Me.ucdSollStundenFaktorBis.Size = New System.Drawing.Size(70, 20)
    Me.ucdSollStundenFaktorBis.TabIndex = 57
    Me.ucdSollStundenFaktorBis.TabStop = False
    Me.ucdSollStundenFaktorBis.Value = ""
    Me.ucdSollStundenFaktorBis.ValueCaptionVisible = False
    Me.ucdSollStundenFaktorBis.ValueLock = True
    Me.ucdSollStundenFaktorBis.ValueLongVisible = False
    Me.ucdSollStundenFaktorBis.ValueWidth = 70
    '
    'ucnSollStundenFaktor
    '
    Me.ucnSollStundenFaktor.Location = New System.Drawing.Point(355, 140)
    Me.ucnSollStundenFaktor.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnSollStundenFaktor.Name = "ucnSollStundenFaktor"
    Me.ucnSollStundenFaktor.Size = New System.Drawing.Size(170, 20)
    Me.ucnSollStundenFaktor.TabIndex = 32
    Me.ucnSollStundenFaktor.TabStop = False
    Me.ucnSollStundenFaktor.ValueCaption = "Sollstundenfaktor$"
    Me.ucnSollStundenFaktor.ValueDecimal = 8
    Me.ucnSollStundenFaktor.ValueLock = True
    Me.ucnSollStundenFaktor.ValueLongVisible = False
    Me.ucnSollStundenFaktor.ValueSize = 9
    '
    'uchLohngruppe
    '
    Me.uchLohngruppe.Location = New System.Drawing.Point(355, 195)
    Me.uchLohngruppe.Margin = New System.Windows.Forms.Padding(0)
    Me.uchLohngruppe.Name = "uchLohngruppe"
    Me.uchLohngruppe.Size = New System.Drawing.Size(340, 20)
    Me.uchLohngruppe.TabIndex = 34
  End Sub


End Class
