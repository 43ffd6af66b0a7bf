Partial Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Für die folgende Prozedur ist der Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
      Me.svgImageSmall.Add("removegroupfooter", "WfpSVGImageGallery.Icons.removegroupfooter.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("repeatcolumnheadersoneverypage", "WfpSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("replace", "WfpSVGImageGallery.Icons.replace.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("resetrange", "WfpSVGImageGallery.Icons.resetrange.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("salesanalysis", "WfpSVGImageGallery.Icons.salesanalysis.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("saveall", "WfpSVGImageGallery.Icons.saveall.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("saveandclose", "WfpSVGImageGallery.Icons.saveandclose.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("saveas", "WfpSVGImageGallery.Icons.saveas.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("security_key", "WfpSVGImageGallery.Icons.security_key.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("security_unlock", "WfpSVGImageGallery.Icons.security_unlock.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("sendpdf", "WfpSVGImageGallery.Icons.sendpdf.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("shipment", "WfpSVGImageGallery.Icons.shipment.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("shopping_delivery", "WfpSVGImageGallery.Icons.shopping_delivery.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("shortdate", "WfpSVGImageGallery.Icons.shortdate.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("showprintpreview", "WfpSVGImageGallery.Icons.showprintpreview.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("showranges", "WfpSVGImageGallery.Icons.showranges.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("singlemasterfilter", "WfpSVGImageGallery.Icons.singlemasterfilter.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("singlepageview", "WfpSVGImageGallery.Icons.singlepageview.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("snapdeletelist", "WfpSVGImageGallery.Icons.snapdeletelist.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("subtotal", "WfpSVGImageGallery.Icons.subtotal.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("subtotalspivottable", "WfpSVGImageGallery.Icons.subtotalspivottable.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("tableautofitcontents", "WfpSVGImageGallery.Icons.tableautofitcontents.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("tableconverttorange", "WfpSVGImageGallery.Icons.tableconverttorange.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("textannotation", "WfpSVGImageGallery.Icons.textannotation.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("trackingchanges_allmarkup", "WfpSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("trackingchanges_locktracking", "WfpSVGImageGallery.Icons.trackingchanges_locktracking.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("travel_doorhanger", "WfpSVGImageGallery.Icons.travel_doorhanger.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("travel_map", "WfpSVGImageGallery.Icons.travel_map.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("travel_passport", "WfpSVGImageGallery.Icons.travel_passport.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("travel_train", "WfpSVGImageGallery.Icons.travel_train.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("travel_walk", "WfpSVGImageGallery.Icons.travel_walk.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("treemap", "WfpSVGImageGallery.Icons.treemap.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("ungroup", "WfpSVGImageGallery.Icons.ungroup.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("unpinbutton", "WfpSVGImageGallery.Icons.unpinbutton.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("workinghours", "WfpSVGImageGallery.Icons.workinghours.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("yaxissettings", "WfpSVGImageGallery.Icons.yaxissettings.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("Actions_Attach", "WfpSVGImageGallery.Icons.Actions_Attach.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("actions_flag-yellow", "WfpSVGImageGallery.Icons.actions_flag-yellow.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("actions_flag_blue", "WfpSVGImageGallery.Icons.actions_flag_blue.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("actions_flag_green", "WfpSVGImageGallery.Icons.actions_flag_green.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("adddatasource", "WfpSVGImageGallery.Icons.adddatasource.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("addquery", "WfpSVGImageGallery.Icons.addquery.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("alignmentcentercenter", "WfpSVGImageGallery.Icons.alignmentcentercenter.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("Business_Target", "WfpSVGImageGallery.Icons.Business_Target.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("CalcBool", "WfpSVGImageGallery.Icons.CalcBool.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("charttype_polarline", "WfpSVGImageGallery.Icons.charttype_polarline.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("charttype_radararea", "WfpSVGImageGallery.Icons.charttype_radararea.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("charttype_radarline", "WfpSVGImageGallery.Icons.charttype_radarline.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("deletedatasource", "WfpSVGImageGallery.Icons.deletedatasource.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("enableclustering", "WfpSVGImageGallery.Icons.enableclustering.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("ExportToXLSX", "WfpSVGImageGallery.Icons.ExportToXLSX.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("first", "WfpSVGImageGallery.Icons.first.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("last", "WfpSVGImageGallery.Icons.last.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("mapit_blue", "WfpSVGImageGallery.Icons.mapit_blue.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("mapit_green", "WfpSVGImageGallery.Icons.mapit_green.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("mapit_yellow", "WfpSVGImageGallery.Icons.mapit_yellow.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("multiplemasterfilter", "WfpSVGImageGallery.Icons.multiplemasterfilter.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("next2", "WfpSVGImageGallery.Icons.next2.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("prev", "WfpSVGImageGallery.Icons.prev.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("sparklineline", "WfpSVGImageGallery.Icons.sparklineline.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("zoomin", "WfpSVGImageGallery.Icons.zoomin.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("zoomout", "WfpSVGImageGallery.Icons.zoomout.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("insertcombobox", "WfpSVGImageGallery.Icons.insertcombobox.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("listbullets", "WfpSVGImageGallery.Icons.listbullets.svg", "WfpSVGImageGallery")
      Me.svgImageSmall.Add("task", "WfpSVGImageGallery.Icons.task.svg", "WfpSVGImageGallery")
      '
      'bbiNeu
      '
      Me.bbiNeu.Caption = "Neu$"
      Me.bbiNeu.Id = 1
      Me.bbiNeu.ImageOptions.ImageKey = "new"
      Me.bbiNeu.ImageOptions.LargeImageKey = "new"
      Me.bbiNeu.Name = "bbiNeu"
      Me.bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
      '
      'bbiBearbeiten
      '
      Me.bbiBearbeiten.Caption = "Bearbeiten$"
      Me.bbiBearbeiten.Id = 2
      Me.bbiBearbeiten.ImageOptions.ImageKey = "edit"
      Me.bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
      Me.bbiBearbeiten.Name = "bbiBearbeiten"
      Me.bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
      '
      'bbiSpeichern
      '
      Me.bbiSpeichern.Caption = "Speichern$"
      Me.bbiSpeichern.CausesValidation = True
      Me.bbiSpeichern.Id = 3
      Me.bbiSpeichern.ImageOptions.ImageKey = "save"
      Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
      Me.bbiSpeichern.Name = "bbiSpeichern"
      Me.bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
      '
      'bbiAbbrechen
      '
      Me.bbiAbbrechen.Caption = "Abbrechen$"
      Me.bbiAbbrechen.Id = 4
      Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
      Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
      Me.bbiAbbrechen.Name = "bbiAbbrechen"
      Me.bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
      '
      'bbiLoschen
      '
      Me.bbiLoschen.Caption = "Löschen$"
      Me.bbiLoschen.Id = 5
      Me.bbiLoschen.ImageOptions.ImageKey = "actions_trash"
      Me.bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
      Me.bbiLoschen.Name = "bbiLoschen"
      Me.bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
      '
      'bbiPrintPreview
      '
      Me.bbiPrintPreview.Caption = "Druck Preview$"
      Me.bbiPrintPreview.Id = 6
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
      Me.bbiExport.Id = 7
      Me.bbiExport.ImageOptions.ImageKey = "exportas"
      Me.bbiExport.ImageOptions.LargeImageKey = "exportas"
      Me.bbiExport.Name = "bbiExport"
      '
      'pmExport
      '
      Me.pmExport.ItemLinks.Add(Me.bbiExportToHTML)
      Me.pmExport.ItemLinks.Add(Me.bbiExportToPDF)
      Me.pmExport.ItemLinks.Add(Me.bbiExportToXLSX)
      Me.pmExport.ItemLinks.Add(Me.bbiExportToRTF)
      Me.pmExport.ItemLinks.Add(Me.bbiExportToText)
      Me.pmExport.ItemLinks.Add(Me.bbiExportToXLS)
      Me.pmExport.ItemLinks.Add(Me.bbiExportToMHT)
      Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
      Me.pmExport.Name = "pmExport"
      Me.pmExport.Ribbon = Me.rcWPV
      '
      'bbiExportToHTML
      '
      Me.bbiExportToHTML.Caption = "Export to HTML"
      Me.bbiExportToHTML.Id = 10
      Me.bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
      Me.bbiExportToHTML.Name = "bbiExportToHTML"
      '
      'bbiExportToPDF
      '
      Me.bbiExportToPDF.Caption = "Export to PDF"
      Me.bbiExportToPDF.Id = 9
      Me.bbiExportToPDF.ImageOptions.ImageKey = "ExportToPDF"
      Me.bbiExportToPDF.Name = "bbiExportToPDF"
      '
      'bbiExportToXLSX
      '
      Me.bbiExportToXLSX.Caption = "Export to XLSX"
      Me.bbiExportToXLSX.Id = 11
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
      'bbiExportToText
      '
      Me.bbiExportToText.Caption = "Export to Text"
      Me.bbiExportToText.Id = 13
      Me.bbiExportToText.ImageOptions.ImageKey = "ExportToTXT"
      Me.bbiExportToText.Name = "bbiExportToText"
      '
      'bbiExportToXLS
      '
      Me.bbiExportToXLS.Caption = "Export to XLS"
      Me.bbiExportToXLS.Id = 14
      Me.bbiExportToXLS.ImageOptions.ImageKey = "ExportToXLS"
      Me.bbiExportToXLS.Name = "bbiExportToXLS"
      '
      'bbiExportToMHT
      '
      Me.bbiExportToMHT.Caption = "Export to MHT"
      Me.bbiExportToMHT.Id = 12
      Me.bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
      Me.bbiExportToMHT.Name = "bbiExportToMHT"
      '
      'bbiClose
      '
      Me.bbiClose.Caption = "Schließen$"
      Me.bbiClose.Id = 8
      Me.bbiClose.ImageOptions.ImageKey = "close"
      Me.bbiClose.ImageOptions.LargeImageKey = "close"
      Me.bbiClose.Name = "bbiClose"
      Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
      '
      'bbiAusdruck
      '
      Me.bbiAusdruck.ActAsDropDown = True
      Me.bbiAusdruck.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
      Me.bbiAusdruck.Caption = "Ausdruck$"
      Me.bbiAusdruck.DropDownControl = Me.pmReport
      Me.bbiAusdruck.Id = 16
      Me.bbiAusdruck.ImageOptions.ImageKey = "defaultprinter"
      Me.bbiAusdruck.ImageOptions.LargeImageKey = "defaultprinter"
      Me.bbiAusdruck.Name = "bbiAusdruck"
      '
      'pmReport
      '
      Me.pmReport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
      Me.pmReport.Name = "pmReport"
      Me.pmReport.Ribbon = Me.rcWPV
      '
      'bbiWPVExport
      '
      Me.bbiWPVExport.Caption = "WPV Exportieren$"
      Me.bbiWPVExport.Id = 18
      Me.bbiWPVExport.ImageOptions.ImageKey = "editrangepermission"
      Me.bbiWPVExport.Name = "bbiWPVExport"
      Me.bbiWPVExport.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
      '
      'bbiInfo
      '
      Me.bbiInfo.Caption = "Info$"
      Me.bbiInfo.Id = 19
      Me.bbiInfo.ImageOptions.ImageKey = "functionsinformation"
      Me.bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
      Me.bbiInfo.Name = "bbiInfo"
      '
      'bbiOpenDoc
      '
      Me.bbiOpenDoc.Caption = "Offnen Dokumente$"
      Me.bbiOpenDoc.Id = 20
      Me.bbiOpenDoc.ImageOptions.ImageKey = "open2"
      Me.bbiOpenDoc.ImageOptions.LargeImageKey = "open2"
      Me.bbiOpenDoc.Name = "bbiOpenDoc"
      '
      'bbiQGIS
      '
      Me.bbiQGIS.Caption = "QGIS anzeigen$"
      Me.bbiQGIS.Id = 22
      Me.bbiQGIS.ImageOptions.ImageKey = "geopointmaps"
      Me.bbiQGIS.Name = "bbiQGIS"
      '
      'bbiSpeichernClose
      '
      Me.bbiSpeichernClose.Caption = "Speichern und schließen$"
      Me.bbiSpeichernClose.CausesValidation = True
      Me.bbiSpeichernClose.Id = 23
      Me.bbiSpeichernClose.ImageOptions.ImageKey = "saveandclose"
      Me.bbiSpeichernClose.ImageOptions.LargeImageKey = "saveandclose"
      Me.bbiSpeichernClose.Name = "bbiSpeichernClose"
      Me.bbiSpeichernClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
      '
      'bbiAddData
      '
      Me.bbiAddData.Caption = "Neu$"
      Me.bbiAddData.Id = 28
      Me.bbiAddData.ImageOptions.ImageKey = "actions_add"
      Me.bbiAddData.ImageOptions.LargeImageKey = "actions_add"
      Me.bbiAddData.Name = "bbiAddData"
      '
      'bbiEditData
      '
      Me.bbiEditData.Caption = "Ofnen$"
      Me.bbiEditData.Id = 29
      Me.bbiEditData.ImageOptions.ImageKey = "actions_edit"
      Me.bbiEditData.ImageOptions.LargeImageKey = "actions_edit"
      Me.bbiEditData.Name = "bbiEditData"
      '
      'bbiDelData
      '
      Me.bbiDelData.Caption = "Loschen$"
      Me.bbiDelData.Id = 30
      Me.bbiDelData.ImageOptions.ImageKey = "actions_remove"
      Me.bbiDelData.ImageOptions.LargeImageKey = "actions_remove"
      Me.bbiDelData.Name = "bbiDelData"
      '
      'svgImageLarge
      '
      Me.svgImageLarge.ImageSize = New System.Drawing.Size(32, 32)
      Me.svgImageLarge.Add("3flags", "WfpSVGImageGallery.Icons.3flags.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("3trafficlightsrimmed", "WfpSVGImageGallery.Icons.3trafficlightsrimmed.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("5quarters", "WfpSVGImageGallery.Icons.5quarters.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("about", "WfpSVGImageGallery.Icons.about.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("accounting", "WfpSVGImageGallery.Icons.accounting.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_add", "WfpSVGImageGallery.Icons.actions_add.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_calendar", "WfpSVGImageGallery.Icons.actions_calendar.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("Actions_Check", "WfpSVGImageGallery.Icons.Actions_Check.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("Actions_Clear", "WfpSVGImageGallery.Icons.Actions_Clear.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_comment", "WfpSVGImageGallery.Icons.actions_comment.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_deletecircled", "WfpSVGImageGallery.Icons.actions_deletecircled.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_edit", "WfpSVGImageGallery.Icons.actions_edit.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_flag", "WfpSVGImageGallery.Icons.actions_flag.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_forbid", "WfpSVGImageGallery.Icons.actions_forbid.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_fullscreen", "WfpSVGImageGallery.Icons.actions_fullscreen.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_list", "WfpSVGImageGallery.Icons.actions_list.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_refresh", "WfpSVGImageGallery.Icons.actions_refresh.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_remove", "WfpSVGImageGallery.Icons.actions_remove.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_send", "WfpSVGImageGallery.Icons.actions_send.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_table", "WfpSVGImageGallery.Icons.actions_table.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_trash", "WfpSVGImageGallery.Icons.actions_trash.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_user", "WfpSVGImageGallery.Icons.actions_user.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("actions_zoom", "WfpSVGImageGallery.Icons.actions_zoom.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("addfile", "WfpSVGImageGallery.Icons.addfile.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("alignhorizontalbottom", "WfpSVGImageGallery.Icons.alignhorizontalbottom.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("alignhorizontalcenter", "WfpSVGImageGallery.Icons.alignhorizontalcenter.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("alignhorizontaltop", "WfpSVGImageGallery.Icons.alignhorizontaltop.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("alignverticalcenter", "WfpSVGImageGallery.Icons.alignverticalcenter.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("allowuserstoeditranges", "WfpSVGImageGallery.Icons.allowuserstoeditranges.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("applychanges", "WfpSVGImageGallery.Icons.applychanges.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("assigntask", "WfpSVGImageGallery.Icons.assigntask.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("boundimage", "WfpSVGImageGallery.Icons.boundimage.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_appointment", "WfpSVGImageGallery.Icons.bo_appointment.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_contact", "WfpSVGImageGallery.Icons.bo_contact.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_contract", "WfpSVGImageGallery.Icons.bo_contract.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_department", "WfpSVGImageGallery.Icons.bo_department.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_employee", "WfpSVGImageGallery.Icons.bo_employee.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_lead", "WfpSVGImageGallery.Icons.bo_lead.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_localization", "WfpSVGImageGallery.Icons.bo_localization.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_mydetails", "WfpSVGImageGallery.Icons.bo_mydetails.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_notifications", "WfpSVGImageGallery.Icons.bo_notifications.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_order", "WfpSVGImageGallery.Icons.bo_order.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_order_item", "WfpSVGImageGallery.Icons.bo_order_item.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_person", "WfpSVGImageGallery.Icons.bo_person.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_position", "WfpSVGImageGallery.Icons.bo_position.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_price", "WfpSVGImageGallery.Icons.bo_price.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_product_group", "WfpSVGImageGallery.Icons.bo_product_group.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_security_permission", "WfpSVGImageGallery.Icons.bo_security_permission.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_security_permission_member", "WfpSVGImageGallery.Icons.bo_security_permission_member.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_statemachine", "WfpSVGImageGallery.Icons.bo_statemachine.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_user", "WfpSVGImageGallery.Icons.bo_user.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("bo_Vendor", "WfpSVGImageGallery.Icons.bo_Vendor.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("business_businesswoman", "WfpSVGImageGallery.Icons.business_businesswoman.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("business_cash", "WfpSVGImageGallery.Icons.business_cash.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("business_euro", "WfpSVGImageGallery.Icons.business_euro.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("business_eurocircled", "WfpSVGImageGallery.Icons.business_eurocircled.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("business_money", "WfpSVGImageGallery.Icons.business_money.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("business_world", "WfpSVGImageGallery.Icons.business_world.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("calculatenow", "WfpSVGImageGallery.Icons.calculatenow.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("cancel", "WfpSVGImageGallery.Icons.cancel.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("cellsautoheight", "WfpSVGImageGallery.Icons.cellsautoheight.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("chart", "WfpSVGImageGallery.Icons.chart.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("chartdatalabels_linecenter", "WfpSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("charttype_bar3d", "WfpSVGImageGallery.Icons.charttype_bar3d.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("charttype_point", "WfpSVGImageGallery.Icons.charttype_point.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("charttype_polararea", "WfpSVGImageGallery.Icons.charttype_polararea.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("charttype_rangebar", "WfpSVGImageGallery.Icons.charttype_rangebar.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("chartverticalaxis_logscale", "WfpSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("checkbox", "WfpSVGImageGallery.Icons.checkbox.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("choroplethmap", "WfpSVGImageGallery.Icons.choroplethmap.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("circularlayout", "WfpSVGImageGallery.Icons.circularlayout.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("clearhyperlinks", "WfpSVGImageGallery.Icons.clearhyperlinks.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("close", "WfpSVGImageGallery.Icons.close.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("colors", "WfpSVGImageGallery.Icons.colors.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("conditionalformatting", "WfpSVGImageGallery.Icons.conditionalformatting.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("copy", "WfpSVGImageGallery.Icons.copy.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("createconemanhattanbarchart", "WfpSVGImageGallery.Icons.createconemanhattanbarchart.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("crossdatasourcefiltering", "WfpSVGImageGallery.Icons.crossdatasourcefiltering.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("customercontactdirectory", "WfpSVGImageGallery.Icons.customercontactdirectory.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("customerquicklocations", "WfpSVGImageGallery.Icons.customerquicklocations.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("customerquicksales", "WfpSVGImageGallery.Icons.customerquicksales.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("datapanel", "WfpSVGImageGallery.Icons.datapanel.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("defaultmap", "WfpSVGImageGallery.Icons.defaultmap.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("defaultprinter", "WfpSVGImageGallery.Icons.defaultprinter.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("definednameuseinformula", "WfpSVGImageGallery.Icons.definednameuseinformula.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("definename", "WfpSVGImageGallery.Icons.definename.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("del", "WfpSVGImageGallery.Icons.del.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("deletequery", "WfpSVGImageGallery.Icons.deletequery.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("deletetable", "WfpSVGImageGallery.Icons.deletetable.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("documentpdf", "WfpSVGImageGallery.Icons.documentpdf.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("drilldown", "WfpSVGImageGallery.Icons.drilldown.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("droplinesnone", "WfpSVGImageGallery.Icons.droplinesnone.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("edit", "WfpSVGImageGallery.Icons.edit.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("editdatetimeperiods", "WfpSVGImageGallery.Icons.editdatetimeperiods.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("editfilter", "WfpSVGImageGallery.Icons.editfilter.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("editnames", "WfpSVGImageGallery.Icons.editnames.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("editquery", "WfpSVGImageGallery.Icons.editquery.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("editrangepermission", "WfpSVGImageGallery.Icons.editrangepermission.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("employeeprofile", "WfpSVGImageGallery.Icons.employeeprofile.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("employeequickexellece", "WfpSVGImageGallery.Icons.employeequickexellece.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("employeequickwelcome", "WfpSVGImageGallery.Icons.employeequickwelcome.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("expandbookmark", "WfpSVGImageGallery.Icons.expandbookmark.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("expandcollapse", "WfpSVGImageGallery.Icons.expandcollapse.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("expandfieldpivottable", "WfpSVGImageGallery.Icons.expandfieldpivottable.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("Export", "WfpSVGImageGallery.Icons.Export.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("exportas", "WfpSVGImageGallery.Icons.exportas.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("exportdiagram_jpeg", "WfpSVGImageGallery.Icons.exportdiagram_jpeg.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("exportfile", "WfpSVGImageGallery.Icons.exportfile.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToCSV", "WfpSVGImageGallery.Icons.ExportToCSV.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToDOC", "WfpSVGImageGallery.Icons.ExportToDOC.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToDOCX", "WfpSVGImageGallery.Icons.ExportToDOCX.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToEPUB", "WfpSVGImageGallery.Icons.ExportToEPUB.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToHTML", "WfpSVGImageGallery.Icons.ExportToHTML.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToIMG", "WfpSVGImageGallery.Icons.ExportToIMG.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToMHT", "WfpSVGImageGallery.Icons.ExportToMHT.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToODT", "WfpSVGImageGallery.Icons.ExportToODT.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToPDF", "WfpSVGImageGallery.Icons.ExportToPDF.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToRTF", "WfpSVGImageGallery.Icons.ExportToRTF.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToTXT", "WfpSVGImageGallery.Icons.ExportToTXT.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToXLS", "WfpSVGImageGallery.Icons.ExportToXLS.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("ExportToXPS", "WfpSVGImageGallery.Icons.ExportToXPS.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("filldown", "WfpSVGImageGallery.Icons.filldown.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("find", "WfpSVGImageGallery.Icons.find.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("floatingobjectsendbehindtext", "WfpSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("folderpanel", "WfpSVGImageGallery.Icons.folderpanel.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("footer", "WfpSVGImageGallery.Icons.footer.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("functionscompatibility", "WfpSVGImageGallery.Icons.functionscompatibility.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("functionsinformation", "WfpSVGImageGallery.Icons.functionsinformation.svg", "WfpSVGImageGallery")
      Me.svgImageLarge.Add("functionsweb", "WfpSVGImageGallery.Icons.functionsweb.svg", "WfpSVGImageGallery")

    End Sub

  End Class
