Partial Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        '
        'svgImageSmall
        '
        Me.svgImageSmall.Add("functionsweb", "MidetorSVGImageGallery.Icons.functionsweb.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("geopointmaps", "MidetorSVGImageGallery.Icons.geopointmaps.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("glyph_mail", "MidetorSVGImageGallery.Icons.glyph_mail.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("glyph_phone", "MidetorSVGImageGallery.Icons.glyph_phone.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("gridcolumnfixedwidth", "MidetorSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("group", "MidetorSVGImageGallery.Icons.group.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("header", "MidetorSVGImageGallery.Icons.header.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("highlight", "MidetorSVGImageGallery.Icons.highlight.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("imageimport", "MidetorSVGImageGallery.Icons.imageimport.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("imageload", "MidetorSVGImageGallery.Icons.imageload.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("image_stretchmode", "MidetorSVGImageGallery.Icons.image_stretchmode.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("import", "MidetorSVGImageGallery.Icons.import.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("importmap", "MidetorSVGImageGallery.Icons.importmap.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("initialstate", "MidetorSVGImageGallery.Icons.initialstate.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("insertbubblemap", "MidetorSVGImageGallery.Icons.insertbubblemap.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("insertdatafield", "MidetorSVGImageGallery.Icons.insertdatafield.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("insertfield", "MidetorSVGImageGallery.Icons.insertfield.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("insertpiemap", "MidetorSVGImageGallery.Icons.insertpiemap.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("insertsheet", "MidetorSVGImageGallery.Icons.insertsheet.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("inserttablecells", "MidetorSVGImageGallery.Icons.inserttablecells.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("inserttableofcontents", "MidetorSVGImageGallery.Icons.inserttableofcontents.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("inserttablerowsbelow", "MidetorSVGImageGallery.Icons.inserttablerowsbelow.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("itemtypechecked", "MidetorSVGImageGallery.Icons.itemtypechecked.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("loadimage", "MidetorSVGImageGallery.Icons.loadimage.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("mailmerge", "MidetorSVGImageGallery.Icons.mailmerge.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("mapit", "MidetorSVGImageGallery.Icons.mapit.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("markcomplete", "MidetorSVGImageGallery.Icons.markcomplete.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("movedown", "MidetorSVGImageGallery.Icons.movedown.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("movepivottable", "MidetorSVGImageGallery.Icons.movepivottable.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("moveup", "MidetorSVGImageGallery.Icons.moveup.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("multipledocuments", "MidetorSVGImageGallery.Icons.multipledocuments.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("namemanager", "MidetorSVGImageGallery.Icons.namemanager.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("navigation", "MidetorSVGImageGallery.Icons.navigation.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("new", "MidetorSVGImageGallery.Icons.new.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("neworder", "MidetorSVGImageGallery.Icons.neworder.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("newproduct", "MidetorSVGImageGallery.Icons.newproduct.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("newtask", "MidetorSVGImageGallery.Icons.newtask.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("next", "MidetorSVGImageGallery.Icons.next.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("nextview", "MidetorSVGImageGallery.Icons.nextview.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("none", "MidetorSVGImageGallery.Icons.none.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("open", "MidetorSVGImageGallery.Icons.open.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("open2", "MidetorSVGImageGallery.Icons.open2.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("outlookimport", "MidetorSVGImageGallery.Icons.outlookimport.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("panelbottom", "MidetorSVGImageGallery.Icons.panelbottom.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("payment", "MidetorSVGImageGallery.Icons.payment.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("paymentunpaid", "MidetorSVGImageGallery.Icons.paymentunpaid.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("pencolor", "MidetorSVGImageGallery.Icons.pencolor.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("pinbutton", "MidetorSVGImageGallery.Icons.pinbutton.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("pivottablecalculationsfieldsitemssetsgroup", "MidetorSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("preview", "MidetorSVGImageGallery.Icons.preview.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("print", "MidetorSVGImageGallery.Icons.print.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("printarea", "MidetorSVGImageGallery.Icons.printarea.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("printlayoutview", "MidetorSVGImageGallery.Icons.printlayoutview.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("printquick", "MidetorSVGImageGallery.Icons.printquick.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("productorderdetail-21", "MidetorSVGImageGallery.Icons.productorderdetail-21.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("productquickshippments", "MidetorSVGImageGallery.Icons.productquickshippments.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("reddatabargradient", "MidetorSVGImageGallery.Icons.reddatabargradient.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("redtoblack", "MidetorSVGImageGallery.Icons.redtoblack.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("refund", "MidetorSVGImageGallery.Icons.refund.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("removecellscommandgroup", "MidetorSVGImageGallery.Icons.removecellscommandgroup.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("removegroupfooter", "MidetorSVGImageGallery.Icons.removegroupfooter.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("repeatcolumnheadersoneverypage", "MidetorSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("replace", "MidetorSVGImageGallery.Icons.replace.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("resetrange", "MidetorSVGImageGallery.Icons.resetrange.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("salesanalysis", "MidetorSVGImageGallery.Icons.salesanalysis.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("save", "MidetorSVGImageGallery.Icons.save.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("saveall", "MidetorSVGImageGallery.Icons.saveall.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("saveandclose", "MidetorSVGImageGallery.Icons.saveandclose.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("saveas", "MidetorSVGImageGallery.Icons.saveas.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("security_key", "MidetorSVGImageGallery.Icons.security_key.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("security_unlock", "MidetorSVGImageGallery.Icons.security_unlock.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("sendpdf", "MidetorSVGImageGallery.Icons.sendpdf.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("shipment", "MidetorSVGImageGallery.Icons.shipment.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("shopping_delivery", "MidetorSVGImageGallery.Icons.shopping_delivery.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("shortdate", "MidetorSVGImageGallery.Icons.shortdate.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("showprintpreview", "MidetorSVGImageGallery.Icons.showprintpreview.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("showranges", "MidetorSVGImageGallery.Icons.showranges.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("singlemasterfilter", "MidetorSVGImageGallery.Icons.singlemasterfilter.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("singlepageview", "MidetorSVGImageGallery.Icons.singlepageview.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("snapdeletelist", "MidetorSVGImageGallery.Icons.snapdeletelist.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("subtotal", "MidetorSVGImageGallery.Icons.subtotal.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("subtotalspivottable", "MidetorSVGImageGallery.Icons.subtotalspivottable.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("tableautofitcontents", "MidetorSVGImageGallery.Icons.tableautofitcontents.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("tableconverttorange", "MidetorSVGImageGallery.Icons.tableconverttorange.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("textannotation", "MidetorSVGImageGallery.Icons.textannotation.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("trackingchanges_allmarkup", "MidetorSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("trackingchanges_locktracking", "MidetorSVGImageGallery.Icons.trackingchanges_locktracking.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("travel_doorhanger", "MidetorSVGImageGallery.Icons.travel_doorhanger.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("travel_map", "MidetorSVGImageGallery.Icons.travel_map.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("travel_passport", "MidetorSVGImageGallery.Icons.travel_passport.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("travel_train", "MidetorSVGImageGallery.Icons.travel_train.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("travel_walk", "MidetorSVGImageGallery.Icons.travel_walk.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("treemap", "MidetorSVGImageGallery.Icons.treemap.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("undo", "MidetorSVGImageGallery.Icons.undo.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("ungroup", "MidetorSVGImageGallery.Icons.ungroup.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("unpinbutton", "MidetorSVGImageGallery.Icons.unpinbutton.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("workinghours", "MidetorSVGImageGallery.Icons.workinghours.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("yaxissettings", "MidetorSVGImageGallery.Icons.yaxissettings.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("Actions_Attach", "MidetorSVGImageGallery.Icons.Actions_Attach.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("actions_flag-yellow", "MidetorSVGImageGallery.Icons.actions_flag-yellow.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("actions_flag_blue", "MidetorSVGImageGallery.Icons.actions_flag_blue.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("actions_flag_green", "MidetorSVGImageGallery.Icons.actions_flag_green.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("adddatasource", "MidetorSVGImageGallery.Icons.adddatasource.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("addquery", "MidetorSVGImageGallery.Icons.addquery.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("alignmentcentercenter", "MidetorSVGImageGallery.Icons.alignmentcentercenter.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("Business_Target", "MidetorSVGImageGallery.Icons.Business_Target.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("CalcBool", "MidetorSVGImageGallery.Icons.CalcBool.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("charttype_polarline", "MidetorSVGImageGallery.Icons.charttype_polarline.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("charttype_radararea", "MidetorSVGImageGallery.Icons.charttype_radararea.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("charttype_radarline", "MidetorSVGImageGallery.Icons.charttype_radarline.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("deletedatasource", "MidetorSVGImageGallery.Icons.deletedatasource.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("enableclustering", "MidetorSVGImageGallery.Icons.enableclustering.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("ExportToXLSX", "MidetorSVGImageGallery.Icons.ExportToXLSX.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("first", "MidetorSVGImageGallery.Icons.first.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("last", "MidetorSVGImageGallery.Icons.last.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("mapit_blue", "MidetorSVGImageGallery.Icons.mapit_blue.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("mapit_green", "MidetorSVGImageGallery.Icons.mapit_green.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("mapit_yellow", "MidetorSVGImageGallery.Icons.mapit_yellow.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("multiplemasterfilter", "MidetorSVGImageGallery.Icons.multiplemasterfilter.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("next2", "MidetorSVGImageGallery.Icons.next2.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("prev", "MidetorSVGImageGallery.Icons.prev.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("sparklineline", "MidetorSVGImageGallery.Icons.sparklineline.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("zoomin", "MidetorSVGImageGallery.Icons.zoomin.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("zoomout", "MidetorSVGImageGallery.Icons.zoomout.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("insertcombobox", "MidetorSVGImageGallery.Icons.insertcombobox.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("task", "MidetorSVGImageGallery.Icons.task.svg", "MidetorSVGImageGallery")
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten$"
        Me.bbiBearbeiten.Id = 1
        Me.bbiBearbeiten.ImageOptions.ImageKey = "edit"
        Me.bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        '
        'bbiSpeichern
        '
        Me.bbiSpeichern.Caption = "Speichern$"
        Me.bbiSpeichern.CausesValidation = True
        Me.bbiSpeichern.Id = 2
        Me.bbiSpeichern.ImageOptions.ImageKey = "save"
        Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
        Me.bbiSpeichern.Name = "bbiSpeichern"
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.Id = 3
        Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
        Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Close$"
        Me.bbiClose.Id = 4
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        '
        'bbiNeu
        '
        Me.bbiNeu.Caption = "Neu$"
        Me.bbiNeu.Id = 5
        Me.bbiNeu.ImageOptions.ImageKey = "new"
        Me.bbiNeu.ImageOptions.LargeImageKey = "new"
        Me.bbiNeu.Name = "bbiNeu"
        '
        'bbiSpeichernClose
        '
        Me.bbiSpeichernClose.Caption = "SpeichernClose$"
        Me.bbiSpeichernClose.CausesValidation = True
        Me.bbiSpeichernClose.Id = 6
        Me.bbiSpeichernClose.ImageOptions.ImageKey = "saveandclose"
        Me.bbiSpeichernClose.ImageOptions.LargeImageKey = "saveandclose"
        Me.bbiSpeichernClose.Name = "bbiSpeichernClose"
        '
        'bbiLoschen
        '
        Me.bbiLoschen.Caption = "Loschen$"
        Me.bbiLoschen.Id = 7
        Me.bbiLoschen.ImageOptions.ImageKey = "actions_trash"
        Me.bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
        Me.bbiLoschen.Name = "bbiLoschen"
        '
        'bbiInfo
        '
        Me.bbiInfo.Caption = "Info$"
        Me.bbiInfo.Id = 8
        Me.bbiInfo.ImageOptions.ImageKey = "functionsinformation"
        Me.bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
        Me.bbiInfo.Name = "bbiInfo"
        '
        'bbiArbeitsplatz
        '
        Me.bbiArbeitsplatz.Caption = "Arbeitsplatz$"
        Me.bbiArbeitsplatz.Id = 9
        Me.bbiArbeitsplatz.ImageOptions.ImageKey = "bo_position"
        Me.bbiArbeitsplatz.ImageOptions.LargeImageKey = "bo_position"
        Me.bbiArbeitsplatz.Name = "bbiArbeitsplatz"
        '
        'bbiVorlagen
        '
        Me.bbiVorlagen.Caption = "Vorlagen$"
        Me.bbiVorlagen.Id = 10
        Me.bbiVorlagen.ImageOptions.ImageKey = "open2"
        Me.bbiVorlagen.ImageOptions.LargeImageKey = "open2"
        Me.bbiVorlagen.Name = "bbiVorlagen"
        Me.bbiVorlagen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiEmail
        '
        Me.bbiEmail.Caption = "Email$"
        Me.bbiEmail.Id = 11
        Me.bbiEmail.ImageOptions.ImageKey = "glyph_mail"
        Me.bbiEmail.ImageOptions.LargeImageKey = "glyph_mail"
        Me.bbiEmail.Name = "bbiEmail"
        Me.bbiEmail.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiPrintPreview
        '
        Me.bbiPrintPreview.Caption = "Druck Preview$"
        Me.bbiPrintPreview.Id = 12
        Me.bbiPrintPreview.ImageOptions.ImageKey = "showprintpreview"
        Me.bbiPrintPreview.ImageOptions.LargeImageKey = "showprintpreview"
        Me.bbiPrintPreview.Name = "bbiPrintPreview"
        '
        'bbiExport
        '
        Me.bbiExport.ActAsDropDown = True
        Me.bbiExport.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiExport.Caption = "Export$"
        Me.bbiExport.DropDownControl = Me.pmExport
        Me.bbiExport.Id = 13
        Me.bbiExport.ImageOptions.ImageKey = "exportas"
        Me.bbiExport.ImageOptions.LargeImageKey = "exportas"
        Me.bbiExport.Name = "bbiExport"
        '
        'pmExport
        '
        Me.pmExport.ItemLinks.Add(Me.bbiExportToHTML)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLS)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLSX)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToRTF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToPDF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToMHT)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToText)
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmExport.Name = "pmExport"
        Me.pmExport.Ribbon = Me.RibbonControl
        '
        'bbiExportToHTML
        '
        Me.bbiExportToHTML.Caption = "Export to HTML"
        Me.bbiExportToHTML.Id = 11
        Me.bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
        Me.bbiExportToHTML.Name = "bbiExportToHTML"
        '
        'bbiExportToXLS
        '
        Me.bbiExportToXLS.Caption = "Export to XLS"
        Me.bbiExportToXLS.Id = 14
        Me.bbiExportToXLS.ImageOptions.ImageKey = "ExportToXLS"
        Me.bbiExportToXLS.Name = "bbiExportToXLS"
        '
        'bbiExportToXLSX
        '
        Me.bbiExportToXLSX.Caption = "Export to XLSX"
        Me.bbiExportToXLSX.Id = 10
        Me.bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLSX"
        Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
        '
        'bbiExportToRTF
        '
        Me.bbiExportToRTF.Caption = "Export to RTF"
        Me.bbiExportToRTF.Id = 15
        Me.bbiExportToRTF.ImageOptions.ImageKey = "ExportToRTF"
        Me.bbiExportToRTF.Name = "bbiExportToRTF"
        '
        'bbiExportToPDF
        '
        Me.bbiExportToPDF.Caption = "Export to PDF"
        Me.bbiExportToPDF.Id = 9
        Me.bbiExportToPDF.ImageOptions.ImageKey = "ExportToPDF"
        Me.bbiExportToPDF.Name = "bbiExportToPDF"
        '
        'bbiExportToMHT
        '
        Me.bbiExportToMHT.Caption = "Export to MHT"
        Me.bbiExportToMHT.Id = 13
        Me.bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
        Me.bbiExportToMHT.Name = "bbiExportToMHT"
        '
        'bbiExportToText
        '
        Me.bbiExportToText.Caption = "Export to Text"
        Me.bbiExportToText.Id = 12
        Me.bbiExportToText.ImageOptions.ImageKey = "ExportToTXT"
        Me.bbiExportToText.Name = "bbiExportToText"
        '
        'bbiErinnTermin
        '
        Me.bbiErinnTermin.Caption = "Wiedervorlage$"
        Me.bbiErinnTermin.Id = 14
        Me.bbiErinnTermin.ImageOptions.ImageKey = "actions_calendar"
        Me.bbiErinnTermin.ImageOptions.LargeImageKey = "actions_calendar"
        Me.bbiErinnTermin.Name = "bbiErinnTermin"
        '
        'bbiDocNeu
        '
        Me.bbiDocNeu.Caption = "Neues Dokument$"
        Me.bbiDocNeu.Id = 15
        Me.bbiDocNeu.ImageOptions.ImageKey = "addfile"
        Me.bbiDocNeu.ImageOptions.LargeImageKey = "addfile"
        Me.bbiDocNeu.Name = "bbiDocNeu"
        '
        'bbiHIZ
        '
        Me.bbiHIZ.Caption = "Holz$"
        Me.bbiHIZ.Id = 16
        Me.bbiHIZ.ImageOptions.ImageKey = "inserttablecells"
        Me.bbiHIZ.ImageOptions.LargeImageKey = "inserttablecells"
        Me.bbiHIZ.Name = "bbiHIZ"
        '
        'beiKatPreise
        '
        Me.beiKatPreise.Caption = "Kat.Preise$"
        Me.beiKatPreise.Edit = Me.ricbKatPreise
        Me.beiKatPreise.EditWidth = 70
        Me.beiKatPreise.Id = 20
        Me.beiKatPreise.Name = "beiKatPreise"
        '
        'ricbKatPreise
        '
        Me.ricbKatPreise.AutoHeight = False
        Me.ricbKatPreise.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricbKatPreise.Name = "ricbKatPreise"
        Me.ricbKatPreise.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'bbiModel_Spalten_KALKUL
        '
        Me.bbiModel_Spalten_KALKUL.Caption = "ModelleKALKUL"
        Me.bbiModel_Spalten_KALKUL.Id = 21
        Me.bbiModel_Spalten_KALKUL.ImageOptions.ImageKey = "allowuserstoeditranges"
        Me.bbiModel_Spalten_KALKUL.ImageOptions.LargeImageKey = "allowuserstoeditranges"
        Me.bbiModel_Spalten_KALKUL.Name = "bbiModel_Spalten_KALKUL"
        '
        'bbiArtPos
        '
        Me.bbiArtPos.Caption = "Art.Pos.$   "
        Me.bbiArtPos.Id = 22
        Me.bbiArtPos.ImageOptions.ImageKey = "bo_order_item"
        Me.bbiArtPos.ImageOptions.LargeImageKey = "bo_order_item"
        Me.bbiArtPos.Name = "bbiArtPos"
        '
        'bbiArtSpalten
        '
        Me.bbiArtSpalten.Caption = "Art.Spalten$"
        Me.bbiArtSpalten.Id = 23
        Me.bbiArtSpalten.ImageOptions.ImageKey = "tableautofitcontents"
        Me.bbiArtSpalten.ImageOptions.LargeImageKey = "tableautofitcontents"
        Me.bbiArtSpalten.Name = "bbiArtSpalten"
        '
        'bbiModelle
        '
        Me.bbiModelle.Caption = "Modelle einstellen$ "
        Me.bbiModelle.Id = 24
        Me.bbiModelle.ImageOptions.ImageKey = "saveas"
        Me.bbiModelle.ImageOptions.LargeImageKey = "saveas"
        Me.bbiModelle.Name = "bbiModelle"
        '
        'bbiModel_Spalten_ANGEBOT
        '
        Me.bbiModel_Spalten_ANGEBOT.Caption = "ModelleANGEBOT$"
        Me.bbiModel_Spalten_ANGEBOT.Id = 25
        Me.bbiModel_Spalten_ANGEBOT.ImageOptions.ImageKey = "allowuserstoeditranges"
        Me.bbiModel_Spalten_ANGEBOT.ImageOptions.LargeImageKey = "allowuserstoeditranges"
        Me.bbiModel_Spalten_ANGEBOT.Name = "bbiModel_Spalten_ANGEBOT"
        '
        'bbiModel_Spalten_BESTAT
        '
        Me.bbiModel_Spalten_BESTAT.Caption = "ModelleBESTAT$"
        Me.bbiModel_Spalten_BESTAT.Id = 26
        Me.bbiModel_Spalten_BESTAT.ImageOptions.ImageKey = "allowuserstoeditranges"
        Me.bbiModel_Spalten_BESTAT.ImageOptions.LargeImageKey = "allowuserstoeditranges"
        Me.bbiModel_Spalten_BESTAT.Name = "bbiModel_Spalten_BESTAT"
        '
        'bbiModel_Spalten_ABNAHME
        '
        Me.bbiModel_Spalten_ABNAHME.Caption = "ModelleABNAHME$"
        Me.bbiModel_Spalten_ABNAHME.Id = 27
        Me.bbiModel_Spalten_ABNAHME.ImageOptions.ImageKey = "allowuserstoeditranges"
        Me.bbiModel_Spalten_ABNAHME.ImageOptions.LargeImageKey = "allowuserstoeditranges"
        Me.bbiModel_Spalten_ABNAHME.Name = "bbiModel_Spalten_ABNAHME"
        '
        'bciNicht_Notig_Angebot
        '
        Me.bciNicht_Notig_Angebot.Caption = "Angebot nicht nötig$"
        Me.bciNicht_Notig_Angebot.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciNicht_Notig_Angebot.Id = 30
        Me.bciNicht_Notig_Angebot.Name = "bciNicht_Notig_Angebot"
        '
        'bciNicht_Notig_Kalkulation
        '
        Me.bciNicht_Notig_Kalkulation.Caption = "Kalkulation nicht nötig$"
        Me.bciNicht_Notig_Kalkulation.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciNicht_Notig_Kalkulation.Id = 34
        Me.bciNicht_Notig_Kalkulation.Name = "bciNicht_Notig_Kalkulation"
        '
        'bciNicht_Notig_Bestatigung
        '
        Me.bciNicht_Notig_Bestatigung.Caption = "Bestätigung nicht nötig$"
        Me.bciNicht_Notig_Bestatigung.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciNicht_Notig_Bestatigung.Id = 35
        Me.bciNicht_Notig_Bestatigung.Name = "bciNicht_Notig_Bestatigung"
        '
        'bbiDruck
        '
        Me.bbiDruck.Caption = "Drucken$"
        Me.bbiDruck.Id = 37
        Me.bbiDruck.ImageOptions.ImageKey = "print"
        Me.bbiDruck.ImageOptions.LargeImageKey = "print"
        Me.bbiDruck.Name = "bbiDruck"
        '
        'bbiEmailWaren
        '
        Me.bbiEmailWaren.Caption = "Drucken – per Mail senden$"
        Me.bbiEmailWaren.Id = 38
        Me.bbiEmailWaren.ImageOptions.ImageKey = "sendpdf"
        Me.bbiEmailWaren.ImageOptions.LargeImageKey = "sendpdf"
        Me.bbiEmailWaren.Name = "bbiEmailWaren"
        '
        'bbiNewKalkulation
        '
        Me.bbiNewKalkulation.Caption = "Neu Kalkulation$"
        Me.bbiNewKalkulation.Id = 39
        Me.bbiNewKalkulation.ImageOptions.ImageKey = "new"
        Me.bbiNewKalkulation.ImageOptions.LargeImageKey = "new"
        Me.bbiNewKalkulation.Name = "bbiNewKalkulation"
        '
        'bbiNewAngebot
        '
        Me.bbiNewAngebot.Caption = "von Kalkulation$"
        Me.bbiNewAngebot.Id = 40
        Me.bbiNewAngebot.ImageOptions.ImageKey = "new"
        Me.bbiNewAngebot.ImageOptions.LargeImageKey = "new"
        Me.bbiNewAngebot.Name = "bbiNewAngebot"
        '
        'bbiNewBestatigung
        '
        Me.bbiNewBestatigung.Caption = "von Angebot$"
        Me.bbiNewBestatigung.Id = 41
        Me.bbiNewBestatigung.ImageOptions.ImageKey = "new"
        Me.bbiNewBestatigung.ImageOptions.LargeImageKey = "new"
        Me.bbiNewBestatigung.Name = "bbiNewBestatigung"
        '
        'bbiNewAbnahme
        '
        Me.bbiNewAbnahme.Caption = "von Bestatigung$"
        Me.bbiNewAbnahme.Id = 42
        Me.bbiNewAbnahme.ImageOptions.ImageKey = "new"
        Me.bbiNewAbnahme.ImageOptions.LargeImageKey = "new"
        Me.bbiNewAbnahme.Name = "bbiNewAbnahme"
        '
        'bsiRepTemplate
        '
        Me.bsiRepTemplate.Caption = "RepTemplate$"
        Me.bsiRepTemplate.Id = 43
        Me.bsiRepTemplate.ImageOptions.ImageKey = "definename"
        Me.bsiRepTemplate.ImageOptions.LargeImageKey = "definename"
        Me.bsiRepTemplate.Name = "bsiRepTemplate"
        '
        'bbiReportPreview
        '
        Me.bbiReportPreview.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiReportPreview.Caption = "ReportPreview$"
        Me.bbiReportPreview.DropDownControl = Me.pmReport
        Me.bbiReportPreview.Id = 44
        Me.bbiReportPreview.ImageOptions.ImageKey = "printarea"
        Me.bbiReportPreview.ImageOptions.LargeImageKey = "printarea"
        Me.bbiReportPreview.Name = "bbiReportPreview"
        '
        'pmReport
        '
        Me.pmReport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmReport.Name = "pmReport"
        '
        'btsiStammdaten
        '
        Me.btsiStammdaten.Caption = "Alle/Eigene Stammdaten$"
        Me.btsiStammdaten.Id = 45
        Me.btsiStammdaten.Name = "btsiStammdaten"
        '
        'btsAbgeschlossen
        '
        Me.btsAbgeschlossen.Caption = "Abgeschlossen$"
        Me.btsAbgeschlossen.Id = 46
        Me.btsAbgeschlossen.Name = "btsAbgeschlossen"
        '
        'btsZeiterfassung
        '
        Me.btsZeiterfassung.Caption = "für Zeiterfassung$"
        Me.btsZeiterfassung.Id = 47
        Me.btsZeiterfassung.Name = "btsZeiterfassung"
        '
        'bbiVersandMailDruck
        '
        Me.bbiVersandMailDruck.Caption = "VersandMailDruck$"
        Me.bbiVersandMailDruck.Id = 48
        Me.bbiVersandMailDruck.ImageOptions.ImageKey = "actions_send"
        Me.bbiVersandMailDruck.ImageOptions.LargeImageKey = "actions_send"
        Me.bbiVersandMailDruck.Name = "bbiVersandMailDruck"
        '
        'bbiVersandMailDruckBckg
        '
        Me.bbiVersandMailDruckBckg.Caption = "VersandMailDruck Background$"
        Me.bbiVersandMailDruckBckg.Id = 48
        Me.bbiVersandMailDruckBckg.ImageOptions.ImageKey = "actions_send"
        Me.bbiVersandMailDruckBckg.ImageOptions.LargeImageKey = "actions_send"
        Me.bbiVersandMailDruckBckg.Name = "bbiVersandMailDruckBckg"
        '
        'bbiZusTxt1Delete
        '
        Me.bbiZusTxt1Delete.Caption = "Leeren$"
        Me.bbiZusTxt1Delete.Id = 49
        Me.bbiZusTxt1Delete.ImageOptions.ImageKey = "actions_trash"
        Me.bbiZusTxt1Delete.ImageOptions.LargeImageKey = "actions_trash"
        Me.bbiZusTxt1Delete.Name = "bbiZusTxt1Delete"
        Me.bbiZusTxt1Delete.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiZusTxt2Delete
        '
        Me.bbiZusTxt2Delete.Caption = "Leeren$"
        Me.bbiZusTxt2Delete.Id = 50
        Me.bbiZusTxt2Delete.ImageOptions.ImageKey = "actions_trash"
        Me.bbiZusTxt2Delete.ImageOptions.LargeImageKey = "actions_trash"
        Me.bbiZusTxt2Delete.Name = "bbiZusTxt2Delete"
        Me.bbiZusTxt2Delete.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiAlert
        '
        Me.bbiAlert.Caption = "Alert$"
        Me.bbiAlert.Id = 51
        Me.bbiAlert.ImageOptions.ImageKey = "bo_notifications"
        Me.bbiAlert.ImageOptions.LargeImageKey = "bo_notifications"
        Me.bbiAlert.Name = "bbiAlert"
        '
        'bciNicht_Notig_Abnahme
        '
        Me.bciNicht_Notig_Abnahme.Caption = "Abnahme nicht notig$"
        Me.bciNicht_Notig_Abnahme.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciNicht_Notig_Abnahme.Id = 52
        Me.bciNicht_Notig_Abnahme.Name = "bciNicht_Notig_Abnahme"
        '
        'btsiGeoPflicht
        '
        Me.btsiGeoPflicht.Caption = "GEO Koordinaten erfassen$"
        Me.btsiGeoPflicht.Id = 53
        Me.btsiGeoPflicht.Name = "btsiGeoPflicht"
        '
        'bbiAdd
        '
        Me.bbiAdd.Caption = "Angebot Wählen$"
        Me.bbiAdd.Id = 54
        Me.bbiAdd.ImageOptions.ImageKey = "actions_add"
        Me.bbiAdd.ImageOptions.LargeImageKey = "actions_add"
        Me.bbiAdd.Name = "bbiAdd"
        '
        'bbiEUDR_New
        '
        Me.bbiEUDR_New.Caption = "EUDR New$"
        Me.bbiEUDR_New.Id = 55
        Me.bbiEUDR_New.ImageOptions.ImageKey = "new"
        Me.bbiEUDR_New.ImageOptions.LargeImageKey = "new"
        Me.bbiEUDR_New.Name = "bbiEUDR_New"
        '
        'bbiEUDR_Add
        '
        Me.bbiEUDR_Add.Caption = "EUDR Add$"
        Me.bbiEUDR_Add.Id = 56
        Me.bbiEUDR_Add.ImageOptions.ImageKey = "actions_add"
        Me.bbiEUDR_Add.ImageOptions.LargeImageKey = "actions_add"
        Me.bbiEUDR_Add.Name = "bbiEUDR_Add"
        '
        'bbiEUDR_Del
        '
        Me.bbiEUDR_Del.Caption = "EUDR Del$"
        Me.bbiEUDR_Del.Id = 57
        Me.bbiEUDR_Del.ImageOptions.ImageKey = "actions_remove"
        Me.bbiEUDR_Del.ImageOptions.LargeImageKey = "actions_remove"
        Me.bbiEUDR_Del.Name = "bbiEUDR_Del"
        '
        'bbiAddPOI
        '
        Me.bbiAddPOI.Caption = "Add POI$"
        Me.bbiAddPOI.Id = 58
        Me.bbiAddPOI.ImageOptions.ImageKey = "mapit"
        Me.bbiAddPOI.ImageOptions.LargeImageKey = "mapit"
        Me.bbiAddPOI.Name = "bbiAddPOI"
        '
        'bbiAddText
        '
        Me.bbiAddText.Caption = "Add Text$"
        Me.bbiAddText.Id = 59
        Me.bbiAddText.ImageOptions.ImageKey = "textannotation"
        Me.bbiAddText.ImageOptions.LargeImageKey = "textannotation"
        Me.bbiAddText.Name = "bbiAddText"
        '
        'bbiAddLine
        '
        Me.bbiAddLine.Caption = "Add Line$"
        Me.bbiAddLine.Id = 60
        Me.bbiAddLine.ImageOptions.ImageKey = "chartdatalabels_linecenter"
        Me.bbiAddLine.ImageOptions.LargeImageKey = "chartdatalabels_linecenter"
        Me.bbiAddLine.Name = "bbiAddLine"
        '
        'bbiAddPolygon
        '
        Me.bbiAddPolygon.Caption = "Add Polygon$"
        Me.bbiAddPolygon.Id = 61
        Me.bbiAddPolygon.ImageOptions.ImageKey = "charttype_polarline"
        Me.bbiAddPolygon.ImageOptions.LargeImageKey = "charttype_polarline"
        Me.bbiAddPolygon.Name = "bbiAddPolygon"
        '
        'bbiAddSymbol
        '
        Me.bbiAddSymbol.Caption = "Add Symbol$"
        Me.bbiAddSymbol.Id = 62
        Me.bbiAddSymbol.ImageOptions.ImageKey = "3flags"
        Me.bbiAddSymbol.ImageOptions.LargeImageKey = "3flags"
        Me.bbiAddSymbol.Name = "bbiAddSymbol"
        '
        'bbiAddPicture
        '
        Me.bbiAddPicture.Caption = "Add Picture$"
        Me.bbiAddPicture.Id = 63
        Me.bbiAddPicture.ImageOptions.ImageKey = "insertbubblemap"
        Me.bbiAddPicture.ImageOptions.LargeImageKey = "insertbubblemap"
        Me.bbiAddPicture.Name = "bbiAddPicture"
        '
        'svgImageLarge
        '
        Me.svgImageLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.svgImageLarge.Add("3flags", "MidetorSVGImageGallery.Icons.3flags.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("3trafficlightsrimmed", "MidetorSVGImageGallery.Icons.3trafficlightsrimmed.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("5quarters", "MidetorSVGImageGallery.Icons.5quarters.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("about", "MidetorSVGImageGallery.Icons.about.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("accounting", "MidetorSVGImageGallery.Icons.accounting.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("actions_add", "MidetorSVGImageGallery.Icons.actions_add.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("actions_calendar", "MidetorSVGImageGallery.Icons.actions_calendar.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("Actions_Check", "MidetorSVGImageGallery.Icons.Actions_Check.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("Actions_Clear", "MidetorSVGImageGallery.Icons.Actions_Clear.svg", "MidetorSVGImageGallery")

    End Sub


End Class
