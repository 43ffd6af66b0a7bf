Partial Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough>
    Private Sub InitializeComponentPart3()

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
        rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgAktionen, rpgSpecialAktionen, rpgClose})
        rpMainMenu.Name = "rpMainMenu"
        rpMainMenu.Text = "Hauptmenu$"
        rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgAktionen.ItemLinks.Add(bbiNeu)
        rpgAktionen.ItemLinks.Add(bbiBearbeiten)
        rpgAktionen.ItemLinks.Add(bbiSpeichern)
        rpgAktionen.ItemLinks.Add(bbiAbbrechen)
        rpgAktionen.ItemLinks.Add(bbiLoschen)
        rpgAktionen.Name = "rpgAktionen"
        rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgAktionen.Text = "Aktionen$"
        rpgSpecialAktionen.AllowTextClipping = False
        rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgSpecialAktionen.ItemLinks.Add(bbiAuswahlFields)
        rpgSpecialAktionen.ItemLinks.Add(bbiLoschenAlles)
        rpgSpecialAktionen.ItemLinks.Add(bbiAbfrageAnzeigen)
        rpgSpecialAktionen.ItemLinks.Add(bbiAnderung)
        rpgSpecialAktionen.ItemLinks.Add(bbiJALVEVIAVersand)
        rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        rpgSpecialAktionen.Text = "Spezial Aktionen$"
        rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgClose.ItemLinks.Add(bbiClose)
        rpgClose.Name = "rpgClose"
        rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgClose.Text = "Beenden$"
        RibbonStatusBar.ItemLinks.Add(bsiInfo)
        RibbonStatusBar.Location = New System.Drawing.Point(0, 686)
        RibbonStatusBar.Name = "RibbonStatusBar"
        RibbonStatusBar.Ribbon = rcAdr
        RibbonStatusBar.Size = New System.Drawing.Size(805, 24)
        xtcAdr.Dock = System.Windows.Forms.DockStyle.Fill
        xtcAdr.HeaderButtons = DevExpress.XtraTab.TabButtons.None
        xtcAdr.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        xtcAdr.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        xtcAdr.Location = New System.Drawing.Point(0, 158)
        xtcAdr.Margin = New System.Windows.Forms.Padding(0)
        xtcAdr.Name = "xtcAdr"
        xtcAdr.SelectedTabPage = xtpAdresse1
        xtcAdr.Size = New System.Drawing.Size(805, 528)
        xtcAdr.TabIndex = 2
        xtcAdr.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpAdresse1, xtpAdresse2, xtpAdresse3, xtpKategorie, xtpWaldb, xtpZert, xtpBeitrage, xtpGebuhren})
        xtpAdresse1.Controls.Add(gcAdresse1)
        xtpAdresse1.Name = "xtpAdresse1"
        xtpAdresse1.Size = New System.Drawing.Size(707, 526)
        xtpAdresse1.Text = "Adresse&1$"
        gcAdresse1.Controls.Add(uccBMErhalten)
        gcAdresse1.Controls.Add(uccBelegErhalten)
        gcAdresse1.Controls.Add(uccIstLogistikKoord)
        gcAdresse1.Controls.Add(uctPostfach)
        gcAdresse1.Controls.Add(uccXRechnungErhalten)
        gcAdresse1.Controls.Add(uctNamenszusatz)
        gcAdresse1.Controls.Add(uctAkademischerTitel)
        gcAdresse1.Controls.Add(uctTelefonPrivat)
        gcAdresse1.Controls.Add(uctMobilGesch)
        gcAdresse1.Controls.Add(uctMobilPrivat)
        gcAdresse1.Controls.Add(uctTelefonGesch)
        gcAdresse1.Controls.Add(uctOrtteil)
        gcAdresse1.Controls.Add(uchACLOrg)
        gcAdresse1.Controls.Add(uchLandkreis)
        gcAdresse1.Controls.Add(uchBundesland)
        gcAdresse1.Controls.Add(ucrFirma)
        gcAdresse1.Controls.Add(uctMatchCode)
        gcAdresse1.Controls.Add(ucrBemerkung)
        gcAdresse1.Controls.Add(uctEmail)
        gcAdresse1.Controls.Add(uctMobil)
        gcAdresse1.Controls.Add(uctTelefax)
        gcAdresse1.Controls.Add(uctTelefon)
        gcAdresse1.Controls.Add(uchNationen)
        gcAdresse1.Controls.Add(uctORT)
        gcAdresse1.Controls.Add(uctPLZ)
        gcAdresse1.Controls.Add(uctStrasse)
        gcAdresse1.Controls.Add(uctName)
        gcAdresse1.Controls.Add(uctVorName)
        gcAdresse1.Controls.Add(uctAnrede)
        gcAdresse1.Controls.Add(uctKurzbezeichnung)
        gcAdresse1.Dock = System.Windows.Forms.DockStyle.Fill
        gcAdresse1.Location = New System.Drawing.Point(0, 0)
        gcAdresse1.Name = "gcAdresse1"
        gcAdresse1.ShowCaption = False
        gcAdresse1.Size = New System.Drawing.Size(707, 526)
        gcAdresse1.TabIndex = 0
        gcAdresse1.Text = "GroupControl1"
        uccIstLogistikKoord.Location = New System.Drawing.Point(345, 265)
        uccIstLogistikKoord.Margin = New System.Windows.Forms.Padding(0)
        uccIstLogistikKoord.Name = "uccIstLogistikKoord"
        uccIstLogistikKoord.Size = New System.Drawing.Size(340, 20)
        uccIstLogistikKoord.TabIndex = 26
        uccIstLogistikKoord.ValueCaption = "JALVEVIA-Logistikkoordinator$"
        uccIstLogistikKoord.ValueEnabled = False
        uctPostfach.Location = New System.Drawing.Point(5, 280)
        uctPostfach.Margin = New System.Windows.Forms.Padding(0)
        uctPostfach.Name = "uctPostfach"
        uctPostfach.Size = New System.Drawing.Size(340, 20)
        uctPostfach.TabIndex = 10
        uctPostfach.ValueCaption = "Postfach$"
        uctPostfach.ValueMaxLenght = 10
        uccXRechnungErhalten.Location = New System.Drawing.Point(5, 400)
        uccXRechnungErhalten.Margin = New System.Windows.Forms.Padding(0)
        uccXRechnungErhalten.Name = "uccXRechnungErhalten"
        uccXRechnungErhalten.Size = New System.Drawing.Size(340, 20)
        uccXRechnungErhalten.TabIndex = 16
        uccXRechnungErhalten.ValueCaption = "XRechnung erhalten$"
        uccXRechnungErhalten.ValueEnabled = False
        uctNamenszusatz.Location = New System.Drawing.Point(5, 200)
        uctNamenszusatz.Margin = New System.Windows.Forms.Padding(0)
        uctNamenszusatz.Name = "uctNamenszusatz"
        uctNamenszusatz.Size = New System.Drawing.Size(340, 20)
        uctNamenszusatz.TabIndex = 6
        uctNamenszusatz.ValueCaption = "Namenszusatz$"
        uctNamenszusatz.ValueMaxLenght = 75
        uctAkademischerTitel.Location = New System.Drawing.Point(5, 160)
        uctAkademischerTitel.Margin = New System.Windows.Forms.Padding(0)
        uctAkademischerTitel.Name = "uctAkademischerTitel"
        uctAkademischerTitel.Size = New System.Drawing.Size(340, 20)
        uctAkademischerTitel.TabIndex = 4
        uctAkademischerTitel.ValueCaption = "Akademischer Titel$"
        uctAkademischerTitel.ValueMaxLenght = 50
        uctTelefonPrivat.Location = New System.Drawing.Point(345, 125)
        uctTelefonPrivat.Margin = New System.Windows.Forms.Padding(0)
        uctTelefonPrivat.Name = "uctTelefonPrivat"
        uctTelefonPrivat.Size = New System.Drawing.Size(340, 20)
        uctTelefonPrivat.TabIndex = 19
        uctTelefonPrivat.ValueCaption = "Telefon Privat$"
        uctTelefonPrivat.ValueMaxLenght = 50
        uctTelefonPrivat.ValueSizeLong = True
        uctMobilGesch.Location = New System.Drawing.Point(345, 225)
        uctMobilGesch.Margin = New System.Windows.Forms.Padding(0)
        uctMobilGesch.Name = "uctMobilGesch"
        uctMobilGesch.Size = New System.Drawing.Size(340, 20)
        uctMobilGesch.TabIndex = 24
        uctMobilGesch.ValueCaption = "Mobil Gesch.$"
        uctMobilGesch.ValueMaxLenght = 50
        uctMobilGesch.ValueSizeLong = True
        uctMobilPrivat.Location = New System.Drawing.Point(345, 205)
        uctMobilPrivat.Margin = New System.Windows.Forms.Padding(0)
        uctMobilPrivat.Name = "uctMobilPrivat"
        uctMobilPrivat.Size = New System.Drawing.Size(340, 20)
        uctMobilPrivat.TabIndex = 23
        uctMobilPrivat.ValueCaption = "Mobil Privat$"
        uctMobilPrivat.ValueMaxLenght = 50
        uctMobilPrivat.ValueSizeLong = True
        uctTelefonGesch.Location = New System.Drawing.Point(345, 145)
        uctTelefonGesch.Margin = New System.Windows.Forms.Padding(0)
        uctTelefonGesch.Name = "uctTelefonGesch"
        uctTelefonGesch.Size = New System.Drawing.Size(340, 20)
        uctTelefonGesch.TabIndex = 20
        uctTelefonGesch.ValueCaption = "Telefon Gesch.$"
        uctTelefonGesch.ValueMaxLenght = 50
        uctTelefonGesch.ValueSizeLong = True
        uctOrtteil.Location = New System.Drawing.Point(5, 240)
        uctOrtteil.Margin = New System.Windows.Forms.Padding(0)
        uctOrtteil.Name = "uctOrtteil"
        uctOrtteil.Size = New System.Drawing.Size(340, 20)
        uctOrtteil.TabIndex = 8
        uctOrtteil.ValueCaption = "Ortsteil$"
        uctOrtteil.ValueMaxLenght = 70
        uctOrtteil.ValueSizeLong = True
        uchACLOrg.Location = New System.Drawing.Point(345, 295)
        uchACLOrg.Margin = New System.Windows.Forms.Padding(1)
        uchACLOrg.Name = "uchACLOrg"
        uchACLOrg.Size = New System.Drawing.Size(340, 20)
        uchACLOrg.TabIndex = 27
        uchACLOrg.ValueCaption = "Org. Einheit verwendbar$"
        uchACLOrg.valueDataTableSQL = Nothing
        uchACLOrg.ValueModel = Nothing
        uchLandkreis.Location = New System.Drawing.Point(5, 380)
        uchLandkreis.Margin = New System.Windows.Forms.Padding(0)
        uchLandkreis.Name = "uchLandkreis"
        uchLandkreis.Size = New System.Drawing.Size(340, 20)
        uchLandkreis.TabIndex = 15
        uchLandkreis.ValueCaption = "Landkreis/Bezirk$"
        uchLandkreis.valueDataTableSQL = Nothing
        uchLandkreis.ValueModel = Nothing
        uchBundesland.Location = New System.Drawing.Point(5, 360)
        uchBundesland.Margin = New System.Windows.Forms.Padding(0)
        uchBundesland.Name = "uchBundesland"
        uchBundesland.Size = New System.Drawing.Size(340, 20)
        uchBundesland.TabIndex = 14
        uchBundesland.ValueCaption = "Bundesland$"
        uchBundesland.valueDataTableSQL = Nothing
        uchBundesland.ValueModel = Nothing
        ucrFirma.Location = New System.Drawing.Point(5, 65)
        ucrFirma.Margin = New System.Windows.Forms.Padding(0)
        ucrFirma.Name = "ucrFirma"
        ucrFirma.Size = New System.Drawing.Size(335, 75)
        ucrFirma.TabIndex = 2
        ucrFirma.ValueCaption = "Firmenbezeichnung$"
        ucrFirma.ValueMaxLenght = 500
        uctMatchCode.Location = New System.Drawing.Point(5, 25)
        uctMatchCode.Margin = New System.Windows.Forms.Padding(0)
        uctMatchCode.Name = "uctMatchCode"
        uctMatchCode.Size = New System.Drawing.Size(340, 20)
        uctMatchCode.TabIndex = 0
        uctMatchCode.ValueCaption = "Matchcode$"
        uctMatchCode.ValueMaxLenght = 20
        uctMatchCode.ValueSizeLong = True
        ucrBemerkung.Location = New System.Drawing.Point(345, 5)
        ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        ucrBemerkung.Name = "ucrBemerkung"
        ucrBemerkung.Size = New System.Drawing.Size(340, 100)
        ucrBemerkung.TabIndex = 17
        ucrBemerkung.ValueCaption = "Bemerkung$"
        ucrBemerkung.ValueMaxLenght = 2000
        uctEmail.Location = New System.Drawing.Point(345, 245)
        uctEmail.Margin = New System.Windows.Forms.Padding(0)
        uctEmail.Name = "uctEmail"
        uctEmail.Size = New System.Drawing.Size(340, 20)
        uctEmail.TabIndex = 25
        uctEmail.ValueCaption = "Email$"
        uctEmail.ValueMaxLenght = 150
        uctEmail.ValueSizeLong = True
        uctMobil.Location = New System.Drawing.Point(345, 185)
        uctMobil.Margin = New System.Windows.Forms.Padding(0)
        uctMobil.Name = "uctMobil"
        uctMobil.Size = New System.Drawing.Size(340, 20)
        uctMobil.TabIndex = 22
        uctMobil.ValueCaption = "Mobil$"
        uctMobil.ValueMaxLenght = 50
        uctMobil.ValueSizeLong = True
        uctTelefax.Location = New System.Drawing.Point(345, 165)
        uctTelefax.Margin = New System.Windows.Forms.Padding(0)
        uctTelefax.Name = "uctTelefax"
        uctTelefax.Size = New System.Drawing.Size(340, 20)
        uctTelefax.TabIndex = 21
        uctTelefax.ValueCaption = "Telefax$"
        uctTelefax.ValueMaxLenght = 50
        uctTelefax.ValueSizeLong = True
        uctTelefon.Location = New System.Drawing.Point(345, 105)
        uctTelefon.Margin = New System.Windows.Forms.Padding(0)
        uctTelefon.Name = "uctTelefon"
        uctTelefon.Size = New System.Drawing.Size(340, 20)
        uctTelefon.TabIndex = 18
        uctTelefon.ValueCaption = "Telefon$"
        uctTelefon.ValueMaxLenght = 50
        uctTelefon.ValueSizeLong = True
        uchNationen.Location = New System.Drawing.Point(5, 340)
        uchNationen.Margin = New System.Windows.Forms.Padding(0)
        uchNationen.Name = "uchNationen"
        uchNationen.Size = New System.Drawing.Size(340, 20)
        uchNationen.TabIndex = 13
        uchNationen.ValueCaption = "Nation$"
        uchNationen.valueDataTableSQL = Nothing
        uchNationen.ValueModel = Nothing
        uchNationen.ValueRequired = True
        uctORT.Location = New System.Drawing.Point(5, 320)
        uctORT.Margin = New System.Windows.Forms.Padding(0)
        uctORT.Name = "uctORT"
        uctORT.Size = New System.Drawing.Size(340, 20)
        uctORT.TabIndex = 12
        uctORT.ValueCaption = "ORT$"
        uctORT.ValueMaxLenght = 70
        uctORT.ValueSizeLong = True
        uctPLZ.Location = New System.Drawing.Point(5, 300)
        uctPLZ.Margin = New System.Windows.Forms.Padding(0)
        uctPLZ.Name = "uctPLZ"
        uctPLZ.Size = New System.Drawing.Size(340, 20)
        uctPLZ.TabIndex = 11
        uctPLZ.ValueCaption = "PLZ$"
        uctPLZ.ValueMaxLenght = 10
        uctStrasse.Location = New System.Drawing.Point(5, 260)
        uctStrasse.Margin = New System.Windows.Forms.Padding(0)
        uctStrasse.Name = "uctStrasse"
        uctStrasse.Size = New System.Drawing.Size(340, 20)
        uctStrasse.TabIndex = 9
        uctStrasse.ValueCaption = "Strasse$"
        uctStrasse.ValueMaxLenght = 70
        uctStrasse.ValueSizeLong = True
        uctName.Location = New System.Drawing.Point(5, 220)
        uctName.Margin = New System.Windows.Forms.Padding(0)
        uctName.Name = "uctName"
        uctName.Size = New System.Drawing.Size(340, 20)
        uctName.TabIndex = 7
        uctName.ValueCaption = "Name$"
        uctName.ValueMaxLenght = 70
        uctName.ValueSizeLong = True
        uctVorName.Location = New System.Drawing.Point(5, 180)
        uctVorName.Margin = New System.Windows.Forms.Padding(0)
        uctVorName.Name = "uctVorName"
        uctVorName.Size = New System.Drawing.Size(340, 20)
        uctVorName.TabIndex = 5
        uctVorName.ValueCaption = "Vorname$"
        uctVorName.ValueMaxLenght = 70
        uctVorName.ValueSizeLong = True
        uctAnrede.Location = New System.Drawing.Point(5, 140)
        uctAnrede.Margin = New System.Windows.Forms.Padding(0)
        uctAnrede.Name = "uctAnrede"
        uctAnrede.Size = New System.Drawing.Size(340, 20)
        uctAnrede.TabIndex = 3
        uctAnrede.ValueCaption = "Anrede$"
        uctAnrede.ValueMaxLenght = 70
        uctAnrede.ValueSizeLong = True
        uctKurzbezeichnung.Location = New System.Drawing.Point(5, 45)
        uctKurzbezeichnung.Margin = New System.Windows.Forms.Padding(0)
        uctKurzbezeichnung.Name = "uctKurzbezeichnung"
        uctKurzbezeichnung.Size = New System.Drawing.Size(340, 20)
        uctKurzbezeichnung.TabIndex = 1
        uctKurzbezeichnung.ValueCaption = "Kurzbezeichnung$"
        uctKurzbezeichnung.ValueMaxLenght = 50
        uctKurzbezeichnung.ValueRequired = True
        uctKurzbezeichnung.ValueSizeLong = True
        xtpAdresse2.Controls.Add(gcAdresse2)
        xtpAdresse2.Name = "xtpAdresse2"
        xtpAdresse2.Size = New System.Drawing.Size(707, 526)
        xtpAdresse2.Text = "Adresse&2$"
        gcAdresse2.Controls.Add(uchLanguage)
        gcAdresse2.Controls.Add(gcKartendarstellung)
        gcAdresse2.Controls.Add(gcKreditor)
        gcAdresse2.Controls.Add(gcDebitor)
        gcAdresse2.Controls.Add(uchWahrung)
        gcAdresse2.Controls.Add(uchZahlartEingang)
        gcAdresse2.Controls.Add(uchZahlartAusgang)
        gcAdresse2.Controls.Add(uchKatPreise)
        gcAdresse2.Controls.Add(uchMWST)
        gcAdresse2.Controls.Add(uctUID_Nr)
        gcAdresse2.Controls.Add(uctSteuerNr)
        gcAdresse2.Controls.Add(uccIst_KleinMengen)
        gcAdresse2.Controls.Add(ucdGeburtsDatum)
        gcAdresse2.Controls.Add(uctVOIP)
        gcAdresse2.Controls.Add(uctSocialMedia)
        gcAdresse2.Controls.Add(uctInternet)
        gcAdresse2.Controls.Add(uchNationen_LI)
        gcAdresse2.Controls.Add(uctORT_LI)
        gcAdresse2.Controls.Add(uctPLZ_LI)
        gcAdresse2.Controls.Add(uctStrasse_LI)
        gcAdresse2.Controls.Add(uccUnzulassig)
        gcAdresse2.Dock = System.Windows.Forms.DockStyle.Fill
        gcAdresse2.Location = New System.Drawing.Point(0, 0)
        gcAdresse2.Name = "gcAdresse2"
        gcAdresse2.ShowCaption = False
        gcAdresse2.Size = New System.Drawing.Size(707, 526)
        gcAdresse2.TabIndex = 0
        gcAdresse2.Text = "GroupControl1"
        uchLanguage.Location = New System.Drawing.Point(5, 305)
        uchLanguage.Margin = New System.Windows.Forms.Padding(0)
        uchLanguage.Name = "uchLanguage"
        uchLanguage.Size = New System.Drawing.Size(340, 20)
        uchLanguage.TabIndex = 15
        uchLanguage.ValueCaption = "Sprache$"
        uchLanguage.valueDataTableSQL = Nothing
        uchLanguage.ValueModel = Nothing
        gcKartendarstellung.Controls.Add(lcFarbeBackground)
        gcKartendarstellung.Controls.Add(cpeFarbeBackground)
        gcKartendarstellung.Controls.Add(lcFarbeText)
        gcKartendarstellung.Controls.Add(cpeFarbeText)
        gcKartendarstellung.Controls.Add(uctSymbol)
        gcKartendarstellung.Location = New System.Drawing.Point(345, 375)
        gcKartendarstellung.Name = "gcKartendarstellung"
        gcKartendarstellung.Size = New System.Drawing.Size(355, 90)
        gcKartendarstellung.TabIndex = 25
        gcKartendarstellung.Text = "Kartendarstellung$"
        lcFarbeBackground.Location = New System.Drawing.Point(10, 70)
        lcFarbeBackground.Name = "lcFarbeBackground"
        lcFarbeBackground.Size = New System.Drawing.Size(89, 13)
        lcFarbeBackground.TabIndex = 45
        lcFarbeBackground.Text = "Hintergrundfarbe$"
        cpeFarbeBackground.EditValue = Drawing.Color.Empty
        cpeFarbeBackground.Location = New System.Drawing.Point(110, 65)
        cpeFarbeBackground.Name = "cpeFarbeBackground"
        cpeFarbeBackground.Properties.AutomaticColor = Drawing.Color.Black
        cpeFarbeBackground.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cpeFarbeBackground.Properties.ColorDialogType = DevExpress.XtraEditors.Popup.ColorDialogType.Advanced
        cpeFarbeBackground.Size = New System.Drawing.Size(235, 20)
        cpeFarbeBackground.TabIndex = 44
        lcFarbeText.Location = New System.Drawing.Point(10, 50)
        lcFarbeText.Name = "lcFarbeText"
        lcFarbeText.Size = New System.Drawing.Size(54, 13)
        lcFarbeText.TabIndex = 43
        lcFarbeText.Text = "Textfarbe$"
        cpeFarbeText.EditValue = Drawing.Color.Empty
        cpeFarbeText.Location = New System.Drawing.Point(110, 45)
        cpeFarbeText.Name = "cpeFarbeText"
        cpeFarbeText.Properties.AutomaticColor = Drawing.Color.Black
        cpeFarbeText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    End Sub

End Class
