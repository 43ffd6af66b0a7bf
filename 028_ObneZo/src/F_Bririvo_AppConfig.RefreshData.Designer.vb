Partial Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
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
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgKonfiguration, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.btsiEdit)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.AllowTextClipping = False
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiExportConfig)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiImportConfig)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Special Aktionen$"
        '
        'rpgKonfiguration
        '
        Me.rpgKonfiguration.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgKonfiguration.ItemLinks.Add(Me.bbiModelle)
        Me.rpgKonfiguration.ItemLinks.Add(Me.bsiModelle)
        Me.rpgKonfiguration.Name = "rpgKonfiguration"
        Me.rpgKonfiguration.Text = "Konfiguration$"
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
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 777)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1202, 24)
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.xtcBRIRIVO)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 158)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(1202, 619)
        Me.gcForm.TabIndex = 1415
        Me.gcForm.Text = "GroupControl1"
        '
        'xtcBRIRIVO
        '
        Me.xtcBRIRIVO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcBRIRIVO.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.xtcBRIRIVO.Location = New System.Drawing.Point(2, 2)
        Me.xtcBRIRIVO.Name = "xtcBRIRIVO"
        Me.xtcBRIRIVO.SelectedTabPage = Me.xtpTO
        Me.xtcBRIRIVO.Size = New System.Drawing.Size(1198, 615)
        Me.xtcBRIRIVO.TabIndex = 0
        Me.xtcBRIRIVO.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpTO, Me.xtpTOFilter, Me.xtpTDN, Me.xtpSIN, Me.xtpSINFilter, Me.xtpVertrag, Me.xtpEinstelungen, Me.xtpText})
        '
        'xtpTO
        '
        Me.xtpTO.Controls.Add(Me.acTO)
        Me.xtpTO.Controls.Add(Me.ucTOgrid)
        Me.xtpTO.Name = "xtpTO"
        Me.xtpTO.Size = New System.Drawing.Size(1196, 590)
        Me.xtpTO.Text = "TO$"
        '
        'acTO
        '
        Me.acTO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.acTO.Controls.Add(Me.AccordionContentContainer1)
        Me.acTO.Controls.Add(Me.AccordionContentContainer2)
        Me.acTO.Controls.Add(Me.AccordionContentContainer3)
        Me.acTO.Controls.Add(Me.AccordionContentContainer4)
        Me.acTO.Controls.Add(Me.AccordionContentContainer5)
        Me.acTO.Controls.Add(Me.AccordionContentContainer6)
        Me.acTO.Controls.Add(Me.AccordionContentContainer22)
        Me.acTO.Controls.Add(Me.AccordionContentContainer23)
        Me.acTO.Controls.Add(Me.AccordionContentContainer7)
        Me.acTO.Controls.Add(Me.AccordionContentContainer28)
        Me.acTO.Controls.Add(Me.AccordionContentContainer29)
        Me.acTO.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.AccordionControlElement1, Me.AccordionControlElement2, Me.AccordionControlElement3, Me.AccordionControlElement4, Me.AccordionControlElement5, Me.AccordionControlElement6, Me.AccordionControlElement28, Me.AccordionControlElement29, Me.AccordionControlElement30, Me.AccordionControlElement31, Me.AccordionControlElement7})
        Me.acTO.ExpandElementMode = DevExpress.XtraBars.Navigation.ExpandElementMode.Multiple
        Me.acTO.Location = New System.Drawing.Point(825, 5)
        Me.acTO.Name = "acTO"
        Me.acTO.Size = New System.Drawing.Size(365, 580)
        Me.acTO.TabIndex = 8
        '
        'AccordionContentContainer1
        '
        Me.AccordionContentContainer1.Controls.Add(Me.ucTODetail)
        Me.AccordionContentContainer1.Name = "AccordionContentContainer1"
        Me.AccordionContentContainer1.Size = New System.Drawing.Size(346, 225)
        Me.AccordionContentContainer1.TabIndex = 1
        '
        'ucTODetail
        '
        Me.ucTODetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTODetail.Jalvevia = ""
        Me.ucTODetail.FieldType = ""
        Me.ucTODetail.GridCaption = ""
        Me.ucTODetail.Location = New System.Drawing.Point(0, 0)
        Me.ucTODetail.Name = "ucTODetail"
        Me.ucTODetail.Size = New System.Drawing.Size(346, 225)
        Me.ucTODetail.TabIndex = 1
        '
        'AccordionContentContainer2
        '
        Me.AccordionContentContainer2.Controls.Add(Me.ucTOOverview)
        Me.AccordionContentContainer2.Name = "AccordionContentContainer2"
        Me.AccordionContentContainer2.Size = New System.Drawing.Size(346, 250)
        Me.AccordionContentContainer2.TabIndex = 2
        '
        'ucTOOverview
        '
        Me.ucTOOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTOOverview.Jalvevia = ""
        Me.ucTOOverview.FieldType = ""
        Me.ucTOOverview.GridCaption = ""
        Me.ucTOOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucTOOverview.Name = "ucTOOverview"
        Me.ucTOOverview.Size = New System.Drawing.Size(346, 250)
        Me.ucTOOverview.TabIndex = 2
        '
        'AccordionContentContainer3
        '
        Me.AccordionContentContainer3.Controls.Add(Me.ucTOProjDetail)
        Me.AccordionContentContainer3.Name = "AccordionContentContainer3"
        Me.AccordionContentContainer3.Size = New System.Drawing.Size(346, 250)
        Me.AccordionContentContainer3.TabIndex = 3
        '
        'ucTOProjDetail
        '
        Me.ucTOProjDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTOProjDetail.Jalvevia = ""
        Me.ucTOProjDetail.FieldType = ""
        Me.ucTOProjDetail.GridCaption = ""
        Me.ucTOProjDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucTOProjDetail.Name = "ucTOProjDetail"
        Me.ucTOProjDetail.Size = New System.Drawing.Size(346, 250)
        Me.ucTOProjDetail.TabIndex = 3
        '
        'AccordionContentContainer4
        '
        Me.AccordionContentContainer4.Controls.Add(Me.ucTOProjOverview)
        Me.AccordionContentContainer4.Name = "AccordionContentContainer4"
        Me.AccordionContentContainer4.Size = New System.Drawing.Size(346, 250)
        Me.AccordionContentContainer4.TabIndex = 4
        '
        'ucTOProjOverview
        '
        Me.ucTOProjOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTOProjOverview.Jalvevia = ""
        Me.ucTOProjOverview.FieldType = ""
        Me.ucTOProjOverview.GridCaption = ""
        Me.ucTOProjOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucTOProjOverview.Name = "ucTOProjOverview"
        Me.ucTOProjOverview.Size = New System.Drawing.Size(346, 250)
        Me.ucTOProjOverview.TabIndex = 4
        '
        'AccordionContentContainer5
        '
        Me.AccordionContentContainer5.Controls.Add(Me.ucTOWarenDetail)
        Me.AccordionContentContainer5.Name = "AccordionContentContainer5"
        Me.AccordionContentContainer5.Size = New System.Drawing.Size(346, 250)
        Me.AccordionContentContainer5.TabIndex = 5
        '
        'ucTOWarenDetail
        '
        Me.ucTOWarenDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTOWarenDetail.Jalvevia = ""
        Me.ucTOWarenDetail.FieldType = ""
        Me.ucTOWarenDetail.GridCaption = ""
        Me.ucTOWarenDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucTOWarenDetail.Name = "ucTOWarenDetail"
        Me.ucTOWarenDetail.Size = New System.Drawing.Size(346, 250)
        Me.ucTOWarenDetail.TabIndex = 6
        '
        'AccordionContentContainer6
        '
        Me.AccordionContentContainer6.Controls.Add(Me.ucTOWarenOverview)
        Me.AccordionContentContainer6.Name = "AccordionContentContainer6"
        Me.AccordionContentContainer6.Size = New System.Drawing.Size(346, 250)
        Me.AccordionContentContainer6.TabIndex = 6
        '
        'ucTOWarenOverview
        '
        Me.ucTOWarenOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTOWarenOverview.Jalvevia = ""
        Me.ucTOWarenOverview.FieldType = ""
        Me.ucTOWarenOverview.GridCaption = ""
        Me.ucTOWarenOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucTOWarenOverview.Name = "ucTOWarenOverview"
        Me.ucTOWarenOverview.Size = New System.Drawing.Size(346, 250)
        Me.ucTOWarenOverview.TabIndex = 7
        '
        'AccordionContentContainer22
        '
        Me.AccordionContentContainer22.Controls.Add(Me.ucTOEudrDetail)
        Me.AccordionContentContainer22.Name = "AccordionContentContainer22"
        Me.AccordionContentContainer22.Size = New System.Drawing.Size(346, 163)
        Me.AccordionContentContainer22.TabIndex = 9
        '
        'ucTOEudrDetail
        '
        Me.ucTOEudrDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTOEudrDetail.Jalvevia = ""
        Me.ucTOEudrDetail.FieldType = ""
        Me.ucTOEudrDetail.GridCaption = ""
        Me.ucTOEudrDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucTOEudrDetail.Name = "ucTOEudrDetail"
        Me.ucTOEudrDetail.Size = New System.Drawing.Size(346, 163)
        Me.ucTOEudrDetail.TabIndex = 16
        '
        'AccordionContentContainer23
        '
        Me.AccordionContentContainer23.Controls.Add(Me.ucTOEudrOverview)
        Me.AccordionContentContainer23.Name = "AccordionContentContainer23"
        Me.AccordionContentContainer23.Size = New System.Drawing.Size(346, 130)
        Me.AccordionContentContainer23.TabIndex = 10
        '
        'ucTOEudrOverview
        '
        Me.ucTOEudrOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTOEudrOverview.Jalvevia = ""
        Me.ucTOEudrOverview.FieldType = ""
        Me.ucTOEudrOverview.GridCaption = ""
        Me.ucTOEudrOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucTOEudrOverview.Name = "ucTOEudrOverview"
        Me.ucTOEudrOverview.Size = New System.Drawing.Size(346, 130)
        Me.ucTOEudrOverview.TabIndex = 17
        '
        'AccordionContentContainer7
        '
        Me.AccordionContentContainer7.Controls.Add(Me.ucTOMap)
        Me.AccordionContentContainer7.Name = "AccordionContentContainer7"
        Me.AccordionContentContainer7.Size = New System.Drawing.Size(346, 250)
        Me.AccordionContentContainer7.TabIndex = 7
        '
        'ucTOMap
        '
        Me.ucTOMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTOMap.Jalvevia = ""
        Me.ucTOMap.FieldType = ""
        Me.ucTOMap.GridCaption = ""
        Me.ucTOMap.Location = New System.Drawing.Point(0, 0)
        Me.ucTOMap.Name = "ucTOMap"
        Me.ucTOMap.Size = New System.Drawing.Size(346, 250)
        Me.ucTOMap.TabIndex = 5
        '
        'AccordionContentContainer28
        '
        Me.AccordionContentContainer28.Controls.Add(Me.ucTOCertDetail)
        Me.AccordionContentContainer28.Name = "AccordionContentContainer28"
        Me.AccordionContentContainer28.Size = New System.Drawing.Size(346, 144)
        Me.AccordionContentContainer28.TabIndex = 12
        '
        'ucTOCertDetail
        '
        Me.ucTOCertDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTOCertDetail.Jalvevia = ""
        Me.ucTOCertDetail.FieldType = ""
        Me.ucTOCertDetail.GridCaption = ""
        Me.ucTOCertDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucTOCertDetail.Name = "ucTOCertDetail"
        Me.ucTOCertDetail.Size = New System.Drawing.Size(346, 144)
        Me.ucTOCertDetail.TabIndex = 9
        '
        'AccordionContentContainer29
        '
        Me.AccordionContentContainer29.Controls.Add(Me.ucTOCertDetailOverview)
        Me.AccordionContentContainer29.Name = "AccordionContentContainer29"
        Me.AccordionContentContainer29.Size = New System.Drawing.Size(346, 135)
        Me.AccordionContentContainer29.TabIndex = 13
        '
        'ucTOCertDetailOverview
        '
        Me.ucTOCertDetailOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTOCertDetailOverview.Jalvevia = ""
        Me.ucTOCertDetailOverview.FieldType = ""
        Me.ucTOCertDetailOverview.GridCaption = ""
        Me.ucTOCertDetailOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucTOCertDetailOverview.Name = "ucTOCertDetailOverview"
        Me.ucTOCertDetailOverview.Size = New System.Drawing.Size(346, 135)
        Me.ucTOCertDetailOverview.TabIndex = 10
        '
        'AccordionControlElement1
        '
        Me.AccordionControlElement1.ContentContainer = Me.AccordionContentContainer1
        Me.AccordionControlElement1.Expanded = True
        Me.AccordionControlElement1.Name = "AccordionControlElement1"
        Me.AccordionControlElement1.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement1.Text = "TODetail$"
        '
        'AccordionControlElement2
        '
        Me.AccordionControlElement2.ContentContainer = Me.AccordionContentContainer2
        Me.AccordionControlElement2.Expanded = True
        Me.AccordionControlElement2.Name = "AccordionControlElement2"
        Me.AccordionControlElement2.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement2.Text = "TOOverview$"
        '
        'AccordionControlElement3
        '
        Me.AccordionControlElement3.ContentContainer = Me.AccordionContentContainer3
        Me.AccordionControlElement3.Name = "AccordionControlElement3"
        Me.AccordionControlElement3.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement3.Text = "TOProjDetail$"
        '
        'AccordionControlElement4
        '
        Me.AccordionControlElement4.ContentContainer = Me.AccordionContentContainer4
        Me.AccordionControlElement4.Name = "AccordionControlElement4"
        Me.AccordionControlElement4.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement4.Text = "TOProjOverview$"
        '
        'AccordionControlElement5
        '
        Me.AccordionControlElement5.ContentContainer = Me.AccordionContentContainer5
        Me.AccordionControlElement5.Name = "AccordionControlElement5"
        Me.AccordionControlElement5.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement5.Text = "TOWarenDetail$"
        '
        'AccordionControlElement6
        '
        Me.AccordionControlElement6.ContentContainer = Me.AccordionContentContainer6
        Me.AccordionControlElement6.Name = "AccordionControlElement6"
        Me.AccordionControlElement6.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement6.Text = "TOWarenOverview$"
        '
        'AccordionControlElement28
        '
        Me.AccordionControlElement28.ContentContainer = Me.AccordionContentContainer22
        Me.AccordionControlElement28.Name = "AccordionControlElement28"
        Me.AccordionControlElement28.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement28.Text = "TOEudrDetail$"
        '
        'AccordionControlElement29
        '
        Me.AccordionControlElement29.ContentContainer = Me.AccordionContentContainer23
        Me.AccordionControlElement29.Name = "AccordionControlElement29"
        Me.AccordionControlElement29.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement29.Text = "TOEudrOverview$"
        '
        'AccordionControlElement30
        '
        Me.AccordionControlElement30.ContentContainer = Me.AccordionContentContainer28
        Me.AccordionControlElement30.Name = "AccordionControlElement30"
        Me.AccordionControlElement30.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement30.Text = "TOCertDetail$"
        '
        'AccordionControlElement31
        '
        Me.AccordionControlElement31.ContentContainer = Me.AccordionContentContainer29
        Me.AccordionControlElement31.Name = "AccordionControlElement31"
        Me.AccordionControlElement31.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement31.Text = "TOCertDetailOverview$"
        '
        'AccordionControlElement7
        '
        Me.AccordionControlElement7.ContentContainer = Me.AccordionContentContainer7
        Me.AccordionControlElement7.Name = "AccordionControlElement7"
        Me.AccordionControlElement7.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement7.Text = "TOMap$"
        '
        'ucTOgrid
        '
        Me.ucTOgrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucTOgrid.Jalvevia = ""
        Me.ucTOgrid.GridType = ""
        Me.ucTOgrid.Id_Kopf = 0
        Me.ucTOgrid.Location = New System.Drawing.Point(5, 5)
        Me.ucTOgrid.Name = "ucTOgrid"
        Me.ucTOgrid.Size = New System.Drawing.Size(810, 580)
        Me.ucTOgrid.TabIndex = 0
        '
        'xtpTOFilter
        '
        Me.xtpTOFilter.Controls.Add(Me.ucTOFilterOverview)
        Me.xtpTOFilter.Controls.Add(Me.ucTOgridFilter)
        Me.xtpTOFilter.Name = "xtpTOFilter"
        Me.xtpTOFilter.Size = New System.Drawing.Size(1196, 590)
        Me.xtpTOFilter.Text = "To Filter$"
        '
        'ucTOFilterOverview
        '
        Me.ucTOFilterOverview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucTOFilterOverview.Jalvevia = ""
        Me.ucTOFilterOverview.FieldType = ""
        Me.ucTOFilterOverview.GridCaption = ""
        Me.ucTOFilterOverview.Location = New System.Drawing.Point(890, 5)
        Me.ucTOFilterOverview.Name = "ucTOFilterOverview"
        Me.ucTOFilterOverview.Size = New System.Drawing.Size(300, 570)
        Me.ucTOFilterOverview.TabIndex = 1
        '
        'ucTOgridFilter
        '
        Me.ucTOgridFilter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucTOgridFilter.Jalvevia = ""
        Me.ucTOgridFilter.GridType = ""
        Me.ucTOgridFilter.Id_Kopf = 0
        Me.ucTOgridFilter.Location = New System.Drawing.Point(5, 5)
        Me.ucTOgridFilter.Name = "ucTOgridFilter"
        Me.ucTOgridFilter.Size = New System.Drawing.Size(880, 570)
        Me.ucTOgridFilter.TabIndex = 0
        '
        'xtpTDN
        '
        Me.xtpTDN.Controls.Add(Me.acTDN)
        Me.xtpTDN.Controls.Add(Me.ucTDNgrid)
        Me.xtpTDN.Name = "xtpTDN"
        Me.xtpTDN.Size = New System.Drawing.Size(1196, 590)
        Me.xtpTDN.Text = "TDN$"
        '
        'acTDN
        '
        Me.acTDN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.acTDN.Controls.Add(Me.AccordionContentContainer8)
        Me.acTDN.Controls.Add(Me.AccordionContentContainer9)
        Me.acTDN.Controls.Add(Me.AccordionContentContainer10)
        Me.acTDN.Controls.Add(Me.AccordionContentContainer11)
        Me.acTDN.Controls.Add(Me.AccordionContentContainer12)
        Me.acTDN.Controls.Add(Me.AccordionContentContainer13)
        Me.acTDN.Controls.Add(Me.AccordionContentContainer24)
        Me.acTDN.Controls.Add(Me.AccordionContentContainer25)
        Me.acTDN.Controls.Add(Me.AccordionContentContainer30)
        Me.acTDN.Controls.Add(Me.AccordionContentContainer31)
        Me.acTDN.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.AccordionControlElement8, Me.AccordionControlElement9, Me.AccordionControlElement10, Me.AccordionControlElement11, Me.AccordionControlElement12, Me.AccordionControlElement13, Me.AccordionControlElement14, Me.AccordionControlElement15, Me.AccordionControlElement32, Me.AccordionControlElement33})
        Me.acTDN.ExpandElementMode = DevExpress.XtraBars.Navigation.ExpandElementMode.Multiple
        Me.acTDN.Location = New System.Drawing.Point(825, 5)
        Me.acTDN.Name = "acTDN"
        Me.acTDN.Size = New System.Drawing.Size(365, 580)
        Me.acTDN.TabIndex = 12
        '
        'AccordionContentContainer8
        '
        Me.AccordionContentContainer8.Controls.Add(Me.ucTDNDetail)
        Me.AccordionContentContainer8.Name = "AccordionContentContainer8"
        Me.AccordionContentContainer8.Size = New System.Drawing.Size(346, 245)
        Me.AccordionContentContainer8.TabIndex = 1
        '
        'ucTDNDetail
        '
        Me.ucTDNDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTDNDetail.Jalvevia = ""
        Me.ucTDNDetail.FieldType = ""
        Me.ucTDNDetail.GridCaption = ""
        Me.ucTDNDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucTDNDetail.Name = "ucTDNDetail"
        Me.ucTDNDetail.Size = New System.Drawing.Size(346, 245)
        Me.ucTDNDetail.TabIndex = 6
        '
        'AccordionContentContainer9
        '
        Me.AccordionContentContainer9.Controls.Add(Me.ucTDNOverview)
        Me.AccordionContentContainer9.Name = "AccordionContentContainer9"
        Me.AccordionContentContainer9.Size = New System.Drawing.Size(346, 201)
        Me.AccordionContentContainer9.TabIndex = 2
        '
        'ucTDNOverview
        '
        Me.ucTDNOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTDNOverview.Jalvevia = ""
        Me.ucTDNOverview.FieldType = ""
        Me.ucTDNOverview.GridCaption = ""
        Me.ucTDNOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucTDNOverview.Name = "ucTDNOverview"
        Me.ucTDNOverview.Size = New System.Drawing.Size(346, 201)
        Me.ucTDNOverview.TabIndex = 7
        '
        'AccordionContentContainer10
        '
        Me.AccordionContentContainer10.Controls.Add(Me.ucTDNProjDetail)
        Me.AccordionContentContainer10.Name = "AccordionContentContainer10"
        Me.AccordionContentContainer10.Size = New System.Drawing.Size(346, 230)
        Me.AccordionContentContainer10.TabIndex = 3
        '
        'ucTDNProjDetail
        '
        Me.ucTDNProjDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTDNProjDetail.Jalvevia = ""
        Me.ucTDNProjDetail.FieldType = ""
        Me.ucTDNProjDetail.GridCaption = ""
        Me.ucTDNProjDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucTDNProjDetail.Name = "ucTDNProjDetail"
        Me.ucTDNProjDetail.Size = New System.Drawing.Size(346, 230)
        Me.ucTDNProjDetail.TabIndex = 8
        '
        'AccordionContentContainer11
        '
        Me.AccordionContentContainer11.Controls.Add(Me.ucTDNProjOverview)
        Me.AccordionContentContainer11.Name = "AccordionContentContainer11"
        Me.AccordionContentContainer11.Size = New System.Drawing.Size(346, 191)
        Me.AccordionContentContainer11.TabIndex = 4
        '
        'ucTDNProjOverview
        '
        Me.ucTDNProjOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTDNProjOverview.Jalvevia = ""
        Me.ucTDNProjOverview.FieldType = ""
        Me.ucTDNProjOverview.GridCaption = ""
        Me.ucTDNProjOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucTDNProjOverview.Name = "ucTDNProjOverview"
        Me.ucTDNProjOverview.Size = New System.Drawing.Size(346, 191)
        Me.ucTDNProjOverview.TabIndex = 9
        '
        'AccordionContentContainer12
        '
        Me.AccordionContentContainer12.Controls.Add(Me.ucTDNWarenDetail)
        Me.AccordionContentContainer12.Name = "AccordionContentContainer12"
        Me.AccordionContentContainer12.Size = New System.Drawing.Size(346, 178)
        Me.AccordionContentContainer12.TabIndex = 5
        '
        'ucTDNWarenDetail
        '
        Me.ucTDNWarenDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTDNWarenDetail.Jalvevia = ""
        Me.ucTDNWarenDetail.FieldType = ""
        Me.ucTDNWarenDetail.GridCaption = ""
        Me.ucTDNWarenDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucTDNWarenDetail.Name = "ucTDNWarenDetail"
        Me.ucTDNWarenDetail.Size = New System.Drawing.Size(346, 178)
        Me.ucTDNWarenDetail.TabIndex = 10
        '
        'AccordionContentContainer13
        '
        Me.AccordionContentContainer13.Controls.Add(Me.ucTDNWarenOverview)
        Me.AccordionContentContainer13.Name = "AccordionContentContainer13"
        Me.AccordionContentContainer13.Size = New System.Drawing.Size(346, 179)
        Me.AccordionContentContainer13.TabIndex = 6
        '
        'ucTDNWarenOverview
        '
        Me.ucTDNWarenOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTDNWarenOverview.Jalvevia = ""
        Me.ucTDNWarenOverview.FieldType = ""
        Me.ucTDNWarenOverview.GridCaption = ""
        Me.ucTDNWarenOverview.Location = New System.Drawing.Point(0, 0)
    End Sub

End Class
