Partial Class F_OBRINO_Massnahme
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        svgImageLarge.Add("createconemanhattanbarchart", "WfpSVGImageGallery.Icons.createconemanhattanbarchart.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("crossdatasourcefiltering", "WfpSVGImageGallery.Icons.crossdatasourcefiltering.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("customercontactdirectory", "WfpSVGImageGallery.Icons.customercontactdirectory.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("customerquicklocations", "WfpSVGImageGallery.Icons.customerquicklocations.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("customerquicksales", "WfpSVGImageGallery.Icons.customerquicksales.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("datapanel", "WfpSVGImageGallery.Icons.datapanel.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("defaultmap", "WfpSVGImageGallery.Icons.defaultmap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("defaultprinter", "WfpSVGImageGallery.Icons.defaultprinter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("definednameuseinformula", "WfpSVGImageGallery.Icons.definednameuseinformula.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("definename", "WfpSVGImageGallery.Icons.definename.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("del", "WfpSVGImageGallery.Icons.del.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("deletequery", "WfpSVGImageGallery.Icons.deletequery.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("deletetable", "WfpSVGImageGallery.Icons.deletetable.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("documentpdf", "WfpSVGImageGallery.Icons.documentpdf.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("drilldown", "WfpSVGImageGallery.Icons.drilldown.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("droplinesnone", "WfpSVGImageGallery.Icons.droplinesnone.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("edit", "WfpSVGImageGallery.Icons.edit.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editdatetimeperiods", "WfpSVGImageGallery.Icons.editdatetimeperiods.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editfilter", "WfpSVGImageGallery.Icons.editfilter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editnames", "WfpSVGImageGallery.Icons.editnames.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editquery", "WfpSVGImageGallery.Icons.editquery.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editrangepermission", "WfpSVGImageGallery.Icons.editrangepermission.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("employeeprofile", "WfpSVGImageGallery.Icons.employeeprofile.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("employeequickexellece", "WfpSVGImageGallery.Icons.employeequickexellece.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("employeequickwelcome", "WfpSVGImageGallery.Icons.employeequickwelcome.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("expandbookmark", "WfpSVGImageGallery.Icons.expandbookmark.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("expandcollapse", "WfpSVGImageGallery.Icons.expandcollapse.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("expandfieldpivottable", "WfpSVGImageGallery.Icons.expandfieldpivottable.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Export", "WfpSVGImageGallery.Icons.Export.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("exportas", "WfpSVGImageGallery.Icons.exportas.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("exportdiagram_jpeg", "WfpSVGImageGallery.Icons.exportdiagram_jpeg.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("exportfile", "WfpSVGImageGallery.Icons.exportfile.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToCSV", "WfpSVGImageGallery.Icons.ExportToCSV.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToDOC", "WfpSVGImageGallery.Icons.ExportToDOC.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToDOCX", "WfpSVGImageGallery.Icons.ExportToDOCX.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToEPUB", "WfpSVGImageGallery.Icons.ExportToEPUB.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToHTML", "WfpSVGImageGallery.Icons.ExportToHTML.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToIMG", "WfpSVGImageGallery.Icons.ExportToIMG.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToMHT", "WfpSVGImageGallery.Icons.ExportToMHT.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToODT", "WfpSVGImageGallery.Icons.ExportToODT.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToPDF", "WfpSVGImageGallery.Icons.ExportToPDF.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToRTF", "WfpSVGImageGallery.Icons.ExportToRTF.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToTXT", "WfpSVGImageGallery.Icons.ExportToTXT.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToXLS", "WfpSVGImageGallery.Icons.ExportToXLS.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToXPS", "WfpSVGImageGallery.Icons.ExportToXPS.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("filldown", "WfpSVGImageGallery.Icons.filldown.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("find", "WfpSVGImageGallery.Icons.find.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("floatingobjectsendbehindtext", "WfpSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("folderpanel", "WfpSVGImageGallery.Icons.folderpanel.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("footer", "WfpSVGImageGallery.Icons.footer.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("functionscompatibility", "WfpSVGImageGallery.Icons.functionscompatibility.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("functionsinformation", "WfpSVGImageGallery.Icons.functionsinformation.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("functionsweb", "WfpSVGImageGallery.Icons.functionsweb.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("geopointmaps", "WfpSVGImageGallery.Icons.geopointmaps.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("glyph_mail", "WfpSVGImageGallery.Icons.glyph_mail.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("glyph_phone", "WfpSVGImageGallery.Icons.glyph_phone.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("gridcolumnfixedwidth", "WfpSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("group", "WfpSVGImageGallery.Icons.group.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("header", "WfpSVGImageGallery.Icons.header.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("highlight", "WfpSVGImageGallery.Icons.highlight.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("imageimport", "WfpSVGImageGallery.Icons.imageimport.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("imageload", "WfpSVGImageGallery.Icons.imageload.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("image_stretchmode", "WfpSVGImageGallery.Icons.image_stretchmode.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("import", "WfpSVGImageGallery.Icons.import.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("importmap", "WfpSVGImageGallery.Icons.importmap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("initialstate", "WfpSVGImageGallery.Icons.initialstate.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertbubblemap", "WfpSVGImageGallery.Icons.insertbubblemap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertdatafield", "WfpSVGImageGallery.Icons.insertdatafield.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertfield", "WfpSVGImageGallery.Icons.insertfield.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertpiemap", "WfpSVGImageGallery.Icons.insertpiemap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertsheet", "WfpSVGImageGallery.Icons.insertsheet.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("inserttablecells", "WfpSVGImageGallery.Icons.inserttablecells.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("inserttableofcontents", "WfpSVGImageGallery.Icons.inserttableofcontents.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("inserttablerowsbelow", "WfpSVGImageGallery.Icons.inserttablerowsbelow.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("itemtypechecked", "WfpSVGImageGallery.Icons.itemtypechecked.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("loadimage", "WfpSVGImageGallery.Icons.loadimage.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mailmerge", "WfpSVGImageGallery.Icons.mailmerge.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mapit", "WfpSVGImageGallery.Icons.mapit.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("markcomplete", "WfpSVGImageGallery.Icons.markcomplete.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("movedown", "WfpSVGImageGallery.Icons.movedown.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("movepivottable", "WfpSVGImageGallery.Icons.movepivottable.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("moveup", "WfpSVGImageGallery.Icons.moveup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("multipledocuments", "WfpSVGImageGallery.Icons.multipledocuments.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("namemanager", "WfpSVGImageGallery.Icons.namemanager.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("navigation", "WfpSVGImageGallery.Icons.navigation.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("new", "WfpSVGImageGallery.Icons.new.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("neworder", "WfpSVGImageGallery.Icons.neworder.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("newproduct", "WfpSVGImageGallery.Icons.newproduct.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("newtask", "WfpSVGImageGallery.Icons.newtask.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("next", "WfpSVGImageGallery.Icons.next.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("nextview", "WfpSVGImageGallery.Icons.nextview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("none", "WfpSVGImageGallery.Icons.none.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("open", "WfpSVGImageGallery.Icons.open.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("open2", "WfpSVGImageGallery.Icons.open2.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("outlookimport", "WfpSVGImageGallery.Icons.outlookimport.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("panelbottom", "WfpSVGImageGallery.Icons.panelbottom.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("payment", "WfpSVGImageGallery.Icons.payment.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("paymentunpaid", "WfpSVGImageGallery.Icons.paymentunpaid.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("pencolor", "WfpSVGImageGallery.Icons.pencolor.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("pinbutton", "WfpSVGImageGallery.Icons.pinbutton.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("pivottablecalculationsfieldsitemssetsgroup", "WfpSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("preview", "WfpSVGImageGallery.Icons.preview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("print", "WfpSVGImageGallery.Icons.print.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("printarea", "WfpSVGImageGallery.Icons.printarea.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("printlayoutview", "WfpSVGImageGallery.Icons.printlayoutview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("printquick", "WfpSVGImageGallery.Icons.printquick.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("productorderdetail-21", "WfpSVGImageGallery.Icons.productorderdetail-21.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("productquickshippments", "WfpSVGImageGallery.Icons.productquickshippments.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("reddatabargradient", "WfpSVGImageGallery.Icons.reddatabargradient.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("redtoblack", "WfpSVGImageGallery.Icons.redtoblack.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("refund", "WfpSVGImageGallery.Icons.refund.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("removecellscommandgroup", "WfpSVGImageGallery.Icons.removecellscommandgroup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("removegroupfooter", "WfpSVGImageGallery.Icons.removegroupfooter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("repeatcolumnheadersoneverypage", "WfpSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("replace", "WfpSVGImageGallery.Icons.replace.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("resetrange", "WfpSVGImageGallery.Icons.resetrange.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("salesanalysis", "WfpSVGImageGallery.Icons.salesanalysis.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("saveall", "WfpSVGImageGallery.Icons.saveall.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("saveandclose", "WfpSVGImageGallery.Icons.saveandclose.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("saveas", "WfpSVGImageGallery.Icons.saveas.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("security_key", "WfpSVGImageGallery.Icons.security_key.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("security_unlock", "WfpSVGImageGallery.Icons.security_unlock.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("sendpdf", "WfpSVGImageGallery.Icons.sendpdf.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("shipment", "WfpSVGImageGallery.Icons.shipment.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("shopping_delivery", "WfpSVGImageGallery.Icons.shopping_delivery.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("shortdate", "WfpSVGImageGallery.Icons.shortdate.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("showprintpreview", "WfpSVGImageGallery.Icons.showprintpreview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("showranges", "WfpSVGImageGallery.Icons.showranges.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("singlemasterfilter", "WfpSVGImageGallery.Icons.singlemasterfilter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("singlepageview", "WfpSVGImageGallery.Icons.singlepageview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("snapdeletelist", "WfpSVGImageGallery.Icons.snapdeletelist.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("subtotal", "WfpSVGImageGallery.Icons.subtotal.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("subtotalspivottable", "WfpSVGImageGallery.Icons.subtotalspivottable.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("tableautofitcontents", "WfpSVGImageGallery.Icons.tableautofitcontents.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("tableconverttorange", "WfpSVGImageGallery.Icons.tableconverttorange.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("textannotation", "WfpSVGImageGallery.Icons.textannotation.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("trackingchanges_allmarkup", "WfpSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("trackingchanges_locktracking", "WfpSVGImageGallery.Icons.trackingchanges_locktracking.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_doorhanger", "WfpSVGImageGallery.Icons.travel_doorhanger.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_map", "WfpSVGImageGallery.Icons.travel_map.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_passport", "WfpSVGImageGallery.Icons.travel_passport.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_train", "WfpSVGImageGallery.Icons.travel_train.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_walk", "WfpSVGImageGallery.Icons.travel_walk.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("treemap", "WfpSVGImageGallery.Icons.treemap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ungroup", "WfpSVGImageGallery.Icons.ungroup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("unpinbutton", "WfpSVGImageGallery.Icons.unpinbutton.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("workinghours", "WfpSVGImageGallery.Icons.workinghours.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("yaxissettings", "WfpSVGImageGallery.Icons.yaxissettings.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Actions_Attach", "WfpSVGImageGallery.Icons.Actions_Attach.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_flag-yellow", "WfpSVGImageGallery.Icons.actions_flag-yellow.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_flag_blue", "WfpSVGImageGallery.Icons.actions_flag_blue.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_flag_green", "WfpSVGImageGallery.Icons.actions_flag_green.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("adddatasource", "WfpSVGImageGallery.Icons.adddatasource.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("addquery", "WfpSVGImageGallery.Icons.addquery.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("alignmentcentercenter", "WfpSVGImageGallery.Icons.alignmentcentercenter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Business_Target", "WfpSVGImageGallery.Icons.Business_Target.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("CalcBool", "WfpSVGImageGallery.Icons.CalcBool.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_polarline", "WfpSVGImageGallery.Icons.charttype_polarline.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_radararea", "WfpSVGImageGallery.Icons.charttype_radararea.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_radarline", "WfpSVGImageGallery.Icons.charttype_radarline.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("deletedatasource", "WfpSVGImageGallery.Icons.deletedatasource.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("enableclustering", "WfpSVGImageGallery.Icons.enableclustering.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToXLSX", "WfpSVGImageGallery.Icons.ExportToXLSX.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("first", "WfpSVGImageGallery.Icons.first.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("last", "WfpSVGImageGallery.Icons.last.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mapit_blue", "WfpSVGImageGallery.Icons.mapit_blue.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mapit_green", "WfpSVGImageGallery.Icons.mapit_green.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mapit_yellow", "WfpSVGImageGallery.Icons.mapit_yellow.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("multiplemasterfilter", "WfpSVGImageGallery.Icons.multiplemasterfilter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("next2", "WfpSVGImageGallery.Icons.next2.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("prev", "WfpSVGImageGallery.Icons.prev.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("sparklineline", "WfpSVGImageGallery.Icons.sparklineline.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("zoomin", "WfpSVGImageGallery.Icons.zoomin.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("zoomout", "WfpSVGImageGallery.Icons.zoomout.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertcombobox", "WfpSVGImageGallery.Icons.insertcombobox.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("listbullets", "WfpSVGImageGallery.Icons.listbullets.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("task", "WfpSVGImageGallery.Icons.task.svg", "WfpSVGImageGallery")
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgWoGem, Me.rpgDokumenten, Me.rpgSpecialAktionen, Me.rpgKartenfunktionen, Me.rpgInfo, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeuVollzug)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichernClose)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgWoGem
        '
        Me.rpgWoGem.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
        Me.rpgWoGem.ItemLinks.Add(Me.bbiAddWOGem)
        Me.rpgWoGem.ItemLinks.Add(Me.bbiDelWOGem)
        Me.rpgWoGem.ItemLinks.Add(Me.bbiDruckQuasator)
        Me.rpgWoGem.Name = "rpgWoGem"
        Me.rpgWoGem.Text = "Quasator/Gemarkung$"
        '
        'rpgDokumenten
        '
        Me.rpgDokumenten.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocNeu)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocOpen)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocLoschen)
        Me.rpgDokumenten.Name = "rpgDokumenten"
        Me.rpgDokumenten.Text = "Dokumenten$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.tgsFreigabe)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.tgsGesppert)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.tgsShowMap)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiImportGeo)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAddAuftrag)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiSucheWOGemarkung)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bliFlacheSoll)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiFreiText)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiGeoFromQuasator)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Special Aktionen$"
        '
        'rpgKartenfunktionen
        '
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.tgsShowWO)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.tgsShowGem)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddPOI, True)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddText)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddLine)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddPolygon)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddSymbol)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddPicture)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiMapImageSave, True)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiGeoBeschreibung)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiMapImage)
        Me.rpgKartenfunktionen.Name = "rpgKartenfunktionen"
        Me.rpgKartenfunktionen.Text = "Kartenfunktionen$"
        '
        'rpgInfo
        '
        Me.rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
        Me.rpgInfo.ItemLinks.Add(Me.bbiInfo)
        Me.rpgInfo.Name = "rpgInfo"
        Me.rpgInfo.Text = "Info$"
        Me.rpgInfo.Visible = False
        '
        'rpgClose
        '
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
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
        Me.rpgExport.ItemLinks.Add(Me.bbiReportPreview)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Druck und Export$"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 976)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcOBRINO
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1442, 24)
        '
        'xtpKopf
        '
        Me.xtpKopf.Controls.Add(Me.xsc)
        Me.xtpKopf.Name = "xtpKopf"
        Me.xtpKopf.Size = New System.Drawing.Size(1347, 791)
        Me.xtpKopf.Text = "&Kopf$"
        '
        'xsc
        '
        Me.xsc.Controls.Add(Me.gcMainKopf)
        Me.xsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xsc.Location = New System.Drawing.Point(0, 0)
        Me.xsc.Name = "xsc"
        Me.xsc.Size = New System.Drawing.Size(1347, 791)
        Me.xsc.TabIndex = 11
        '
        'gcMainKopf
        '
        Me.gcMainKopf.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcMainKopf.Controls.Add(Me.gcControlsKopf)
        Me.gcMainKopf.Controls.Add(Me.gcSpitter)
        Me.gcMainKopf.Controls.Add(Me.gcControlsKopfFrei)
        Me.gcMainKopf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMainKopf.Location = New System.Drawing.Point(0, 0)
        Me.gcMainKopf.Name = "gcMainKopf"
        Me.gcMainKopf.ShowCaption = False
        Me.gcMainKopf.Size = New System.Drawing.Size(1347, 791)
        Me.gcMainKopf.TabIndex = 0
        Me.gcMainKopf.Text = "GroupControl1"
        '
        'gcControlsKopf
        '
        Me.gcControlsKopf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControlsKopf.Controls.Add(Me.uccBeteiligung)
        Me.gcControlsKopf.Controls.Add(Me.uchAdrWB)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatumGesperrt)
        Me.gcControlsKopf.Controls.Add(Me.uctGesperrtName)
        Me.gcControlsKopf.Controls.Add(Me.uctFreigabeName)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatumFreigabe)
        Me.gcControlsKopf.Controls.Add(Me.ucrBemerkung)
        Me.gcControlsKopf.Controls.Add(Me.ucrGefahrenlage)
        Me.gcControlsKopf.Controls.Add(Me.uchSchaedling)
        Me.gcControlsKopf.Controls.Add(Me.uccZE)
        Me.gcControlsKopf.Controls.Add(Me.uccAusfallgefaehr)
        Me.gcControlsKopf.Controls.Add(Me.uccVerkehrssicher)
        Me.gcControlsKopf.Controls.Add(Me.uctForderungNr)
        Me.gcControlsKopf.Controls.Add(Me.uccForderung)
        Me.gcControlsKopf.Controls.Add(Me.uchFWJ)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatumTurnus)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatumEnd)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatumBegin)
        Me.gcControlsKopf.Controls.Add(Me.uchMerkmal)
        Me.gcControlsKopf.Controls.Add(Me.uchAdrEinsatzleiter)
        Me.gcControlsKopf.Controls.Add(Me.uchAdrAnspp)
        Me.gcControlsKopf.Controls.Add(Me.uchDringlichkeit)
        Me.gcControlsKopf.Controls.Add(Me.uchAclOrg)
        Me.gcControlsKopf.Controls.Add(Me.uchMassnahme)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatum)
        Me.gcControlsKopf.Controls.Add(Me.uctName)
        Me.gcControlsKopf.Location = New System.Drawing.Point(5, 5)
        Me.gcControlsKopf.Name = "gcControlsKopf"
        Me.gcControlsKopf.ShowCaption = False
        Me.gcControlsKopf.Size = New System.Drawing.Size(1337, 295)
        Me.gcControlsKopf.TabIndex = 0
        Me.gcControlsKopf.Text = "GroupControl1"
        '
        'uccBeteiligung
        '
        Me.uccBeteiligung.Location = New System.Drawing.Point(360, 70)
        Me.uccBeteiligung.Margin = New System.Windows.Forms.Padding(0)
        Me.uccBeteiligung.Name = "uccBeteiligung"
        Me.uccBeteiligung.Size = New System.Drawing.Size(340, 20)
        Me.uccBeteiligung.TabIndex = 17
        Me.uccBeteiligung.ValueCaption = "Beteiligung UNB notw$"
        '
        'uchAdrWB
        '
        Me.uchAdrWB.Location = New System.Drawing.Point(10, 70)
        Me.uchAdrWB.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrWB.Name = "uchAdrWB"
        Me.uchAdrWB.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrWB.TabIndex = 3
        Me.uchAdrWB.ValueCaption = "Waldbesitzer$"
        Me.uchAdrWB.valueDataTableSQL = Nothing
        Me.uchAdrWB.ValueModel = Nothing
        '
        'ucdDatumGesperrt
        '
        Me.ucdDatumGesperrt.Location = New System.Drawing.Point(355, 270)
        Me.ucdDatumGesperrt.Name = "ucdDatumGesperrt"
        Me.ucdDatumGesperrt.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumGesperrt.TabIndex = 23
        Me.ucdDatumGesperrt.TabStop = False
        Me.ucdDatumGesperrt.Value = ""
        Me.ucdDatumGesperrt.ValueCaption = "Gesperrtdatum$"
        Me.ucdDatumGesperrt.ValueLock = True
        Me.ucdDatumGesperrt.ValueLongVisible = False
        '
        'uctGesperrtName
        '
        Me.uctGesperrtName.Location = New System.Drawing.Point(535, 270)
        Me.uctGesperrtName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGesperrtName.Name = "uctGesperrtName"
        Me.uctGesperrtName.Size = New System.Drawing.Size(340, 20)
        Me.uctGesperrtName.TabIndex = 24
        Me.uctGesperrtName.TabStop = False
        Me.uctGesperrtName.ValueCaption = "Gesperrt von$"
        Me.uctGesperrtName.ValueLock = True
        Me.uctGesperrtName.ValueMaxLenght = 10
        Me.uctGesperrtName.ValueSizeLong = True
        '
        'uctFreigabeName
        '
        Me.uctFreigabeName.Location = New System.Drawing.Point(535, 250)
        Me.uctFreigabeName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreigabeName.Name = "uctFreigabeName"
        Me.uctFreigabeName.Size = New System.Drawing.Size(340, 20)
        Me.uctFreigabeName.TabIndex = 22
    End Sub
End Class
