Partial Class F_HAB
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponentPart2()
		svgImageSmall.Add("expandcollapse", "MidetorSVGImageGallery.Icons.expandcollapse.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("expandfieldpivottable", "MidetorSVGImageGallery.Icons.expandfieldpivottable.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("Export", "MidetorSVGImageGallery.Icons.Export.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("exportas", "MidetorSVGImageGallery.Icons.exportas.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("exportdiagram_jpeg", "MidetorSVGImageGallery.Icons.exportdiagram_jpeg.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("exportfile", "MidetorSVGImageGallery.Icons.exportfile.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToCSV", "MidetorSVGImageGallery.Icons.ExportToCSV.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToDOC", "MidetorSVGImageGallery.Icons.ExportToDOC.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToDOCX", "MidetorSVGImageGallery.Icons.ExportToDOCX.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToEPUB", "MidetorSVGImageGallery.Icons.ExportToEPUB.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToHTML", "MidetorSVGImageGallery.Icons.ExportToHTML.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToIMG", "MidetorSVGImageGallery.Icons.ExportToIMG.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToMHT", "MidetorSVGImageGallery.Icons.ExportToMHT.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToODT", "MidetorSVGImageGallery.Icons.ExportToODT.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToPDF", "MidetorSVGImageGallery.Icons.ExportToPDF.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToRTF", "MidetorSVGImageGallery.Icons.ExportToRTF.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToTXT", "MidetorSVGImageGallery.Icons.ExportToTXT.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToXLS", "MidetorSVGImageGallery.Icons.ExportToXLS.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToXPS", "MidetorSVGImageGallery.Icons.ExportToXPS.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("filldown", "MidetorSVGImageGallery.Icons.filldown.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("find", "MidetorSVGImageGallery.Icons.find.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("floatingobjectsendbehindtext", "MidetorSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("folderpanel", "MidetorSVGImageGallery.Icons.folderpanel.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("footer", "MidetorSVGImageGallery.Icons.footer.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("functionscompatibility", "MidetorSVGImageGallery.Icons.functionscompatibility.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("functionsinformation", "MidetorSVGImageGallery.Icons.functionsinformation.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("functionsweb", "MidetorSVGImageGallery.Icons.functionsweb.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("geopointmaps", "MidetorSVGImageGallery.Icons.geopointmaps.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("glyph_mail", "MidetorSVGImageGallery.Icons.glyph_mail.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("glyph_phone", "MidetorSVGImageGallery.Icons.glyph_phone.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("gridcolumnfixedwidth", "MidetorSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("group", "MidetorSVGImageGallery.Icons.group.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("header", "MidetorSVGImageGallery.Icons.header.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("highlight", "MidetorSVGImageGallery.Icons.highlight.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("imageimport", "MidetorSVGImageGallery.Icons.imageimport.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("imageload", "MidetorSVGImageGallery.Icons.imageload.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("image_stretchmode", "MidetorSVGImageGallery.Icons.image_stretchmode.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("import", "MidetorSVGImageGallery.Icons.import.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("importmap", "MidetorSVGImageGallery.Icons.importmap.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("initialstate", "MidetorSVGImageGallery.Icons.initialstate.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("insertbubblemap", "MidetorSVGImageGallery.Icons.insertbubblemap.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("insertdatafield", "MidetorSVGImageGallery.Icons.insertdatafield.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("insertfield", "MidetorSVGImageGallery.Icons.insertfield.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("insertpiemap", "MidetorSVGImageGallery.Icons.insertpiemap.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("insertsheet", "MidetorSVGImageGallery.Icons.insertsheet.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("inserttablecells", "MidetorSVGImageGallery.Icons.inserttablecells.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("inserttableofcontents", "MidetorSVGImageGallery.Icons.inserttableofcontents.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("inserttablerowsbelow", "MidetorSVGImageGallery.Icons.inserttablerowsbelow.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("itemtypechecked", "MidetorSVGImageGallery.Icons.itemtypechecked.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("loadimage", "MidetorSVGImageGallery.Icons.loadimage.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("mailmerge", "MidetorSVGImageGallery.Icons.mailmerge.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("mapit", "MidetorSVGImageGallery.Icons.mapit.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("markcomplete", "MidetorSVGImageGallery.Icons.markcomplete.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("movedown", "MidetorSVGImageGallery.Icons.movedown.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("movepivottable", "MidetorSVGImageGallery.Icons.movepivottable.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("moveup", "MidetorSVGImageGallery.Icons.moveup.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("multipledocuments", "MidetorSVGImageGallery.Icons.multipledocuments.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("namemanager", "MidetorSVGImageGallery.Icons.namemanager.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("navigation", "MidetorSVGImageGallery.Icons.navigation.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("new", "MidetorSVGImageGallery.Icons.new.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("neworder", "MidetorSVGImageGallery.Icons.neworder.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("newproduct", "MidetorSVGImageGallery.Icons.newproduct.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("newtask", "MidetorSVGImageGallery.Icons.newtask.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("next", "MidetorSVGImageGallery.Icons.next.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("nextview", "MidetorSVGImageGallery.Icons.nextview.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("none", "MidetorSVGImageGallery.Icons.none.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("open", "MidetorSVGImageGallery.Icons.open.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("open2", "MidetorSVGImageGallery.Icons.open2.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("outlookimport", "MidetorSVGImageGallery.Icons.outlookimport.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("panelbottom", "MidetorSVGImageGallery.Icons.panelbottom.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("payment", "MidetorSVGImageGallery.Icons.payment.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("paymentunpaid", "MidetorSVGImageGallery.Icons.paymentunpaid.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("pencolor", "MidetorSVGImageGallery.Icons.pencolor.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("pinbutton", "MidetorSVGImageGallery.Icons.pinbutton.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("pivottablecalculationsfieldsitemssetsgroup", "MidetorSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("preview", "MidetorSVGImageGallery.Icons.preview.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("print", "MidetorSVGImageGallery.Icons.print.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("printarea", "MidetorSVGImageGallery.Icons.printarea.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("printlayoutview", "MidetorSVGImageGallery.Icons.printlayoutview.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("printquick", "MidetorSVGImageGallery.Icons.printquick.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("productorderdetail-21", "MidetorSVGImageGallery.Icons.productorderdetail-21.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("productquickshippments", "MidetorSVGImageGallery.Icons.productquickshippments.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("reddatabargradient", "MidetorSVGImageGallery.Icons.reddatabargradient.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("redtoblack", "MidetorSVGImageGallery.Icons.redtoblack.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("refund", "MidetorSVGImageGallery.Icons.refund.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("removecellscommandgroup", "MidetorSVGImageGallery.Icons.removecellscommandgroup.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("removegroupfooter", "MidetorSVGImageGallery.Icons.removegroupfooter.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("repeatcolumnheadersoneverypage", "MidetorSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("replace", "MidetorSVGImageGallery.Icons.replace.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("resetrange", "MidetorSVGImageGallery.Icons.resetrange.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("salesanalysis", "MidetorSVGImageGallery.Icons.salesanalysis.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("save", "MidetorSVGImageGallery.Icons.save.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("saveall", "MidetorSVGImageGallery.Icons.saveall.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("saveandclose", "MidetorSVGImageGallery.Icons.saveandclose.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("saveas", "MidetorSVGImageGallery.Icons.saveas.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("security_key", "MidetorSVGImageGallery.Icons.security_key.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("security_unlock", "MidetorSVGImageGallery.Icons.security_unlock.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("sendpdf", "MidetorSVGImageGallery.Icons.sendpdf.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("shipment", "MidetorSVGImageGallery.Icons.shipment.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("shopping_delivery", "MidetorSVGImageGallery.Icons.shopping_delivery.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("shortdate", "MidetorSVGImageGallery.Icons.shortdate.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("showprintpreview", "MidetorSVGImageGallery.Icons.showprintpreview.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("showranges", "MidetorSVGImageGallery.Icons.showranges.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("singlemasterfilter", "MidetorSVGImageGallery.Icons.singlemasterfilter.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("singlepageview", "MidetorSVGImageGallery.Icons.singlepageview.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("snapdeletelist", "MidetorSVGImageGallery.Icons.snapdeletelist.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("subtotal", "MidetorSVGImageGallery.Icons.subtotal.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("subtotalspivottable", "MidetorSVGImageGallery.Icons.subtotalspivottable.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("tableautofitcontents", "MidetorSVGImageGallery.Icons.tableautofitcontents.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("tableconverttorange", "MidetorSVGImageGallery.Icons.tableconverttorange.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("textannotation", "MidetorSVGImageGallery.Icons.textannotation.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("trackingchanges_allmarkup", "MidetorSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("trackingchanges_locktracking", "MidetorSVGImageGallery.Icons.trackingchanges_locktracking.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("travel_doorhanger", "MidetorSVGImageGallery.Icons.travel_doorhanger.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("travel_map", "MidetorSVGImageGallery.Icons.travel_map.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("travel_passport", "MidetorSVGImageGallery.Icons.travel_passport.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("travel_train", "MidetorSVGImageGallery.Icons.travel_train.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("travel_walk", "MidetorSVGImageGallery.Icons.travel_walk.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("treemap", "MidetorSVGImageGallery.Icons.treemap.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("undo", "MidetorSVGImageGallery.Icons.undo.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ungroup", "MidetorSVGImageGallery.Icons.ungroup.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("unpinbutton", "MidetorSVGImageGallery.Icons.unpinbutton.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("workinghours", "MidetorSVGImageGallery.Icons.workinghours.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("yaxissettings", "MidetorSVGImageGallery.Icons.yaxissettings.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("Actions_Attach", "MidetorSVGImageGallery.Icons.Actions_Attach.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("actions_flag-yellow", "MidetorSVGImageGallery.Icons.actions_flag-yellow.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("actions_flag_blue", "MidetorSVGImageGallery.Icons.actions_flag_blue.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("actions_flag_green", "MidetorSVGImageGallery.Icons.actions_flag_green.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("adddatasource", "MidetorSVGImageGallery.Icons.adddatasource.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("addquery", "MidetorSVGImageGallery.Icons.addquery.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("alignmentcentercenter", "MidetorSVGImageGallery.Icons.alignmentcentercenter.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("Business_Target", "MidetorSVGImageGallery.Icons.Business_Target.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("CalcBool", "MidetorSVGImageGallery.Icons.CalcBool.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("charttype_polarline", "MidetorSVGImageGallery.Icons.charttype_polarline.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("charttype_radararea", "MidetorSVGImageGallery.Icons.charttype_radararea.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("charttype_radarline", "MidetorSVGImageGallery.Icons.charttype_radarline.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("deletedatasource", "MidetorSVGImageGallery.Icons.deletedatasource.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("enableclustering", "MidetorSVGImageGallery.Icons.enableclustering.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("ExportToXLSX", "MidetorSVGImageGallery.Icons.ExportToXLSX.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("first", "MidetorSVGImageGallery.Icons.first.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("last", "MidetorSVGImageGallery.Icons.last.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("mapit_blue", "MidetorSVGImageGallery.Icons.mapit_blue.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("mapit_green", "MidetorSVGImageGallery.Icons.mapit_green.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("mapit_yellow", "MidetorSVGImageGallery.Icons.mapit_yellow.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("multiplemasterfilter", "MidetorSVGImageGallery.Icons.multiplemasterfilter.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("next2", "MidetorSVGImageGallery.Icons.next2.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("prev", "MidetorSVGImageGallery.Icons.prev.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("sparklineline", "MidetorSVGImageGallery.Icons.sparklineline.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("zoomin", "MidetorSVGImageGallery.Icons.zoomin.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("zoomout", "MidetorSVGImageGallery.Icons.zoomout.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("insertcombobox", "MidetorSVGImageGallery.Icons.insertcombobox.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("task", "MidetorSVGImageGallery.Icons.task.svg", "MidetorSVGImageGallery")
		svgImageSmall.Add("PercentStyle", "MidetorSVGImageGallery.Icons.PercentStyle.svg", "MidetorSVGImageGallery")
		'
		'bbiNeu
		'
		bbiNeu.Caption = "Neu$"
		bbiNeu.Id = 1
		bbiNeu.ImageOptions.ImageKey = "new"
		bbiNeu.ImageOptions.LargeImageKey = "new"
		bbiNeu.Name = "bbiNeu"
		bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
		'
		'bbiBearbeiten
		'
		bbiBearbeiten.Caption = "Bearbeiten$"
		bbiBearbeiten.Id = 2
		bbiBearbeiten.ImageOptions.ImageKey = "edit"
		bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
		bbiBearbeiten.Name = "bbiBearbeiten"
		bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
		'
		'bbiSpeichern
		'
		bbiSpeichern.Caption = "Speichern$"
		bbiSpeichern.CausesValidation = True
		bbiSpeichern.Id = 3
		bbiSpeichern.ImageOptions.ImageKey = "save"
		bbiSpeichern.ImageOptions.LargeImageKey = "save"
		bbiSpeichern.Name = "bbiSpeichern"
		bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
		'
		'bbiAbbrechen
		'
		bbiAbbrechen.Caption = "Abbrechen$"
		bbiAbbrechen.Id = 4
		bbiAbbrechen.ImageOptions.ImageKey = "undo"
		bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
		bbiAbbrechen.Name = "bbiAbbrechen"
		bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
		'
		'bbiLoschen
		'
		bbiLoschen.Caption = "Löschen$"
		bbiLoschen.Id = 5
		bbiLoschen.ImageOptions.ImageKey = "actions_trash"
		bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
		bbiLoschen.Name = "bbiLoschen"
		bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
		'
		'bbiClose
		'
		bbiClose.Caption = "Schließen$"
		bbiClose.Id = 6
		bbiClose.ImageOptions.ImageKey = "close"
		bbiClose.ImageOptions.LargeImageKey = "close"
		bbiClose.Name = "bbiClose"
		bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
		'
		'bbiPrintPreview
		'
		bbiPrintPreview.Caption = "Druck Preview$"
		bbiPrintPreview.Id = 7
		bbiPrintPreview.ImageOptions.ImageKey = "showprintpreview"
		bbiPrintPreview.ImageOptions.LargeImageKey = "showprintpreview"
		bbiPrintPreview.Name = "bbiPrintPreview"
		'
		'bbiExport
		'
		bbiExport.ActAsDropDown = True
		bbiExport.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
		bbiExport.Caption = "Export$"
		bbiExport.DropDownControl = pmExport
		bbiExport.Id = 8
		bbiExport.ImageOptions.ImageKey = "exportas"
		bbiExport.ImageOptions.LargeImageKey = "exportas"
		bbiExport.Name = "bbiExport"
		'
		'pmExport
		'
		pmExport.ItemLinks.Add(bbiExportToPDF)
		pmExport.ItemLinks.Add(bbiExportToXLSX)
		pmExport.ItemLinks.Add(bbiExportToHTML)
		pmExport.ItemLinks.Add(bbiExportToText)
		pmExport.ItemLinks.Add(bbiExportToMHT)
		pmExport.ItemLinks.Add(bbiExportToXLS)
		pmExport.ItemLinks.Add(bbiExportToRTF)
		pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
		pmExport.Name = "pmExport"
		pmExport.Ribbon = rcHAB
		'
		'bbiExportToPDF
		'
		bbiExportToPDF.Caption = "Export to PDF"
		bbiExportToPDF.Id = 9
		bbiExportToPDF.ImageOptions.ImageKey = "ExportToPDF"
		bbiExportToPDF.Name = "bbiExportToPDF"
		'
		'bbiExportToXLSX
		'
		bbiExportToXLSX.Caption = "Export to XLSX"
		bbiExportToXLSX.Id = 10
		bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLSX"
		bbiExportToXLSX.Name = "bbiExportToXLSX"
		'
		'bbiExportToHTML
		'
		bbiExportToHTML.Caption = "Export to HTML"
		bbiExportToHTML.Id = 11
		bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
		bbiExportToHTML.Name = "bbiExportToHTML"
		'
		'bbiExportToText
		'
		bbiExportToText.Caption = "Export to Text"
		bbiExportToText.Id = 12
		bbiExportToText.ImageOptions.ImageKey = "ExportToTXT"
		bbiExportToText.Name = "bbiExportToText"
		'
		'bbiExportToMHT
		'
		bbiExportToMHT.Caption = "Export to MHT"
		bbiExportToMHT.Id = 13
		bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
		bbiExportToMHT.Name = "bbiExportToMHT"
		'
		'bbiExportToXLS
		'
		bbiExportToXLS.Caption = "Export to XLS"
		bbiExportToXLS.Id = 14
		bbiExportToXLS.ImageOptions.ImageKey = "ExportToXLS"
		bbiExportToXLS.Name = "bbiExportToXLS"
		'
		'bbiExportToRTF
		'
		bbiExportToRTF.Caption = "Export to RTF"
		bbiExportToRTF.Id = 15
		bbiExportToRTF.ImageOptions.ImageKey = "ExportToRTF"
		bbiExportToRTF.Name = "bbiExportToRTF"
		'
		'bbiGmapRoute
		'
		bbiGmapRoute.Caption = "GMap Routing$"
		bbiGmapRoute.Id = 16
		bbiGmapRoute.ImageOptions.ImageKey = "3trafficlightsrimmed"
		bbiGmapRoute.ImageOptions.LargeImageKey = "3trafficlightsrimmed"
		bbiGmapRoute.Name = "bbiGmapRoute"
		'
		'bbiInfo
		'
		bbiInfo.Caption = "Info$"
		bbiInfo.Id = 17
		bbiInfo.ImageOptions.ImageKey = "functionsinformation"
		bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
		bbiInfo.Name = "bbiInfo"
		'
		'bbiHDSUbernehmen
		'
		bbiHDSUbernehmen.Caption = "HDS übernehmen$"
		bbiHDSUbernehmen.Id = 18
		bbiHDSUbernehmen.ImageOptions.ImageKey = "expandfieldpivottable"
		bbiHDSUbernehmen.ImageOptions.LargeImageKey = "expandfieldpivottable"
		bbiHDSUbernehmen.Name = "bbiHDSUbernehmen"
		'
		'bbiAllePolter
		'
		bbiAllePolter.Caption = "Alle Polter anzeigen$"
		bbiAllePolter.Id = 19
		bbiAllePolter.ImageOptions.ImageKey = "insertbubblemap"
		bbiAllePolter.ImageOptions.LargeImageKey = "insertbubblemap"
		bbiAllePolter.Name = "bbiAllePolter"
		'
		'bbiPolterPosition
		'
		bbiPolterPosition.Caption = "Polter positionieren$"
		bbiPolterPosition.Id = 20
		bbiPolterPosition.ImageOptions.ImageKey = "mapit"
		bbiPolterPosition.ImageOptions.LargeImageKey = "mapit"
		bbiPolterPosition.Name = "bbiPolterPosition"
		'
		'bbiEinzelstamm
		'
		bbiEinzelstamm.Caption = "Einzelstamm$"
		bbiEinzelstamm.Id = 22
		bbiEinzelstamm.ImageOptions.ImageKey = "redtoblack"
		bbiEinzelstamm.ImageOptions.LargeImageKey = "redtoblack"
		bbiEinzelstamm.Name = "bbiEinzelstamm"
		'
		'BarButtonItem1
		'
		BarButtonItem1.Caption = "BarButtonItem1"
		BarButtonItem1.Id = 23
		BarButtonItem1.Name = "BarButtonItem1"
		'
		'bbiExportMap
		'
		bbiExportMap.Caption = "Karte speichern$"
		bbiExportMap.Id = 24
		bbiExportMap.ImageOptions.ImageKey = "loadimage"
		bbiExportMap.ImageOptions.LargeImageKey = "loadimage"
		bbiExportMap.Name = "bbiExportMap"
		'
		'bbiStartPoint
		'
		bbiStartPoint.Caption = "Start Point$"
		bbiStartPoint.Id = 25
		bbiStartPoint.Name = "bbiStartPoint"
		'
		'bbiEndPoint
		'
		bbiEndPoint.Caption = "End Point$"
		bbiEndPoint.Id = 26
		bbiEndPoint.Name = "bbiEndPoint"
		'
		'bbiShowRoute
		'
		bbiShowRoute.Caption = "Show Route$"
		bbiShowRoute.Id = 27
		bbiShowRoute.Name = "bbiShowRoute"
		'
		'bbiClerarRoute
		'
		bbiClerarRoute.Caption = "Clear route$"
		bbiClerarRoute.Id = 28
		bbiClerarRoute.Name = "bbiClerarRoute"
		'
		'bbiSpeichernClose
		'
		bbiSpeichernClose.Caption = "Speichern und Schließen$"
		bbiSpeichernClose.CausesValidation = True
		bbiSpeichernClose.Id = 33
		bbiSpeichernClose.ImageOptions.ImageKey = "saveandclose"
		bbiSpeichernClose.ImageOptions.LargeImageKey = "saveandclose"
		bbiSpeichernClose.Name = "bbiSpeichernClose"
		bbiSpeichernClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
		'
		'bbiRechDefault
		'
		bbiRechDefault.Caption = "HAB-Vermaktung$"
		bbiRechDefault.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
		bbiRechDefault.Id = 34
		bbiRechDefault.ImageOptions.ImageKey = "definednameuseinformula"
		bbiRechDefault.Name = "bbiRechDefault"
		'
		'bbiVertikal
		'
		bbiVertikal.Caption = "Vertikal Bezeichnungen$"
		bbiVertikal.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
		bbiVertikal.Id = 35
		bbiVertikal.Name = "bbiVertikal"
		'
		'bbiHorizontal
		'
		bbiHorizontal.Caption = "Horizontal Bezeichnungen$"
		bbiHorizontal.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
		bbiHorizontal.Id = 36
		bbiHorizontal.Name = "bbiHorizontal"
		'
		'bbiMengen
		'
		bbiMengen.Caption = "Mengen$"
		bbiMengen.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
		bbiMengen.CausesValidation = True
		bbiMengen.Id = 37
		bbiMengen.ImageOptions.ImageKey = "5quarters"
		bbiMengen.ImageOptions.LargeImageKey = "5quarters"
		bbiMengen.Name = "bbiMengen"
		'
		'bbiMantel
		'
		bbiMantel.Caption = "Mantel$"
		bbiMantel.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
		bbiMantel.Id = 38
		bbiMantel.ImageOptions.ImageKey = "createconemanhattanbarchart"
		bbiMantel.ImageOptions.LargeImageKey = "createconemanhattanbarchart"
		bbiMantel.Name = "bbiMantel"
		bbiMantel.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
		'
		'bbiDocNeu
		'
		bbiDocNeu.Caption = "Neu$"
		bbiDocNeu.Id = 39
		bbiDocNeu.ImageOptions.ImageKey = "addfile"
		bbiDocNeu.ImageOptions.LargeImageKey = "addfile"
		bbiDocNeu.Name = "bbiDocNeu"
		'
		'bbiDocOpen
		'
		bbiDocOpen.Caption = "Öffnen$"
		bbiDocOpen.Id = 40
		bbiDocOpen.ImageOptions.ImageKey = "open2"
		bbiDocOpen.ImageOptions.LargeImageKey = "open2"
		bbiDocOpen.Name = "bbiDocOpen"
		'
		'bbiDocLoschen
		'
		bbiDocLoschen.Caption = "Löschen$"
		bbiDocLoschen.Id = 41
		bbiDocLoschen.ImageOptions.ImageKey = "snapdeletelist"
		bbiDocLoschen.ImageOptions.LargeImageKey = "snapdeletelist"
		bbiDocLoschen.Name = "bbiDocLoschen"
		'
		'bciGesperrt
		'
		bciGesperrt.Caption = "Gesperrt$"
		bciGesperrt.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
		bciGesperrt.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
		bciGesperrt.Id = 42
		bciGesperrt.Name = "bciGesperrt"
		'
		'bciFreigaben
		'
		bciFreigaben.Caption = "Freigaben$"
		bciFreigaben.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
		bciFreigaben.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
		bciFreigaben.Id = 43
		bciFreigaben.Name = "bciFreigaben"
		'
		'bbiAusfuhren
		'
		bbiAusfuhren.Caption = "Ausführen$"
		bbiAusfuhren.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
		bbiAusfuhren.Id = 50
		bbiAusfuhren.ImageOptions.ImageKey = "movepivottable"
		bbiAusfuhren.ImageOptions.LargeImageKey = "movepivottable"
		bbiAusfuhren.Name = "bbiAusfuhren"
		'
		'bbiModelleLos
		'
		bbiModelleLos.Caption = "Modelle speichern$"
		bbiModelleLos.Id = 54
		bbiModelleLos.ImageOptions.ImageKey = "saveas"
		bbiModelleLos.ImageOptions.LargeImageKey = "saveas"
		bbiModelleLos.Name = "bbiModelleLos"
		'
		'bsiModel_SpaltenLos
		'
		bsiModel_SpaltenLos.Caption = "Modelle$"
		bsiModel_SpaltenLos.Id = 45
		bsiModel_SpaltenLos.ImageOptions.ImageKey = "allowuserstoeditranges"
		bsiModel_SpaltenLos.ImageOptions.LargeImageKey = "allowuserstoeditranges"
		bsiModel_SpaltenLos.Name = "bsiModel_SpaltenLos"
		'
		'bbiModellePolter
		'
		bbiModellePolter.Caption = "Modelle speichern$"
		bbiModellePolter.Id = 55
		bbiModellePolter.ImageOptions.ImageKey = "saveas"
		bbiModellePolter.ImageOptions.LargeImageKey = "saveas"
		bbiModellePolter.Name = "bbiModellePolter"
		'
		'bsiModel_SpaltenPolter
		'
		bsiModel_SpaltenPolter.Caption = "Modelle$"
		bsiModel_SpaltenPolter.Id = 46
		bsiModel_SpaltenPolter.ImageOptions.ImageKey = "allowuserstoeditranges"
		bsiModel_SpaltenPolter.ImageOptions.LargeImageKey = "allowuserstoeditranges"
		bsiModel_SpaltenPolter.Name = "bsiModel_SpaltenPolter"
		'
		'bbiModelleHabdaten
		'
		bbiModelleHabdaten.Caption = "Modelle speichern$"
		bbiModelleHabdaten.Id = 56
		bbiModelleHabdaten.ImageOptions.ImageKey = "saveas"
		bbiModelleHabdaten.ImageOptions.LargeImageKey = "saveas"
		bbiModelleHabdaten.Name = "bbiModelleHabdaten"
		'
		'bsiModel_SpaltenHabdaten
		'
		bsiModel_SpaltenHabdaten.Caption = "Modelle$"
		bsiModel_SpaltenHabdaten.Id = 47
		bsiModel_SpaltenHabdaten.ImageOptions.ImageKey = "allowuserstoeditranges"
		bsiModel_SpaltenHabdaten.ImageOptions.LargeImageKey = "allowuserstoeditranges"
		bsiModel_SpaltenHabdaten.Name = "bsiModel_SpaltenHabdaten"
		'
		'bbiHoehen
		'
		bbiHoehen.Caption = "Höhen$"
		bbiHoehen.Id = 109
		bbiHoehen.ImageOptions.ImageKey = "cellsautoheight"
		bbiHoehen.ImageOptions.LargeImageKey = "cellsautoheight"
		bbiHoehen.Name = "bbiHoehen"
		bbiHoehen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
		'
		'bbiAusdruckEinfachHolz
		'
		bbiAusdruckEinfachHolz.Caption = "Einfacher Holzlistenausdruck$"
		bbiAusdruckEinfachHolz.Id = 124
		bbiAusdruckEinfachHolz.ImageOptions.ImageKey = "printquick"
		bbiAusdruckEinfachHolz.ImageOptions.LargeImageKey = "printquick"
		bbiAusdruckEinfachHolz.Name = "bbiAusdruckEinfachHolz"
		'
		'BarButtonItem2
		'
		BarButtonItem2.Caption = "HAB"
		BarButtonItem2.Id = 125
		BarButtonItem2.Name = "BarButtonItem2"
		'
		'bbiEmailHab
		'
		bbiEmailHab.Caption = "Drucken – per Mail senden$"
		bbiEmailHab.Id = 127
		bbiEmailHab.ImageOptions.ImageKey = "actions_send"
		bbiEmailHab.ImageOptions.LargeImageKey = "actions_send"
		bbiEmailHab.Name = "bbiEmailHab"
		'
		'bsiRepTemplate
		'
		bsiRepTemplate.Caption = "RepTemplates"
		bsiRepTemplate.Id = 128
		bsiRepTemplate.ImageOptions.ImageKey = "definename"
		bsiRepTemplate.ImageOptions.LargeImageKey = "definename"
		bsiRepTemplate.Name = "bsiRepTemplate"
		'
		'bbiCursorSteuerung
		'
		bbiCursorSteuerung.Caption = "CursorSteuerung$"
		bbiCursorSteuerung.Id = 129
		bbiCursorSteuerung.ImageOptions.ImageKey = "itemtypechecked"
		bbiCursorSteuerung.ImageOptions.LargeImageKey = "itemtypechecked"
		bbiCursorSteuerung.Name = "bbiCursorSteuerung"
		'
		'bbiFolgeFelder
		'
		bbiFolgeFelder.Caption = "FolgeFelder$"
		bbiFolgeFelder.Id = 130
		bbiFolgeFelder.ImageOptions.ImageKey = "insertfield"
		bbiFolgeFelder.ImageOptions.LargeImageKey = "insertfield"
		bbiFolgeFelder.Name = "bbiFolgeFelder"
		'
		'bbiPreiskalkulation
		'
		bbiPreiskalkulation.Caption = "Preiskalkulation$"
	End Sub
End Class
