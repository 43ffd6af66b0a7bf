Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Microsoft.VisualBasic.CompilerServices
Imports System.ComponentModel
Imports ObraBex
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraScheduler
Imports System.Xml

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As ComponentResourceManager = New ComponentResourceManager(GetType(F_Main_Ribb))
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
        Me.svgImageSmall.Add("ExportToXML", "MidetorSVGImageGallery.Icons.ExportToXML.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("AI", "MidetorSVGImageGallery.Icons.AI.svg", "MidetorSVGImageGallery")
        '
        'bbiACL
        '
        Me.bbiACL.Caption = "ACL"
        Me.bbiACL.CategoryGuid = New System.Guid("eba3318e-4e8c-4d49-9f41-c5595caf8e37")
        Me.bbiACL.Description = "ACL"
        Me.bbiACL.Id = 4
        Me.bbiACL.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bbiACL.ItemAppearance.Normal.Options.UseFont = True
        Me.bbiACL.Name = "bbiACL"
        '
        'bsiBenutzerL
        '
        Me.bsiBenutzerL.Caption = "Benutzer:$"
        Me.bsiBenutzerL.CategoryGuid = New System.Guid("eba3318e-4e8c-4d49-9f41-c5595caf8e37")
        Me.bsiBenutzerL.Id = 8
        Me.bsiBenutzerL.Name = "bsiBenutzerL"
        '
        'bsiProductVersion
        '
        Me.bsiProductVersion.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bsiProductVersion.Caption = "Version: {0}"
        Me.bsiProductVersion.CategoryGuid = New System.Guid("eba3318e-4e8c-4d49-9f41-c5595caf8e37")
        Me.bsiProductVersion.Id = 10
        Me.bsiProductVersion.Name = "bsiProductVersion"
        '
        'rgbiSkins
        '
        Me.rgbiSkins.Caption = "Skins"
        Me.rgbiSkins.CategoryGuid = New System.Guid("223e56a0-eb9c-455e-8f11-e72a49e6998f")
        Me.rgbiSkins.Id = 12
        Me.rgbiSkins.Name = "rgbiSkins"
        Me.rgbiSkins.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiAbout
        '
        Me.bbiAbout.Caption = "About$"
        Me.bbiAbout.CategoryGuid = New System.Guid("223e56a0-eb9c-455e-8f11-e72a49e6998f")
        Me.bbiAbout.Description = "About this application..."
        Me.bbiAbout.Id = 13
        Me.bbiAbout.ImageOptions.ImageKey = "about"
        Me.bbiAbout.ImageOptions.LargeImageKey = "about"
        Me.bbiAbout.Name = "bbiAbout"
        '
        'bbiNeu
        '
        Me.bbiNeu.Caption = "Neu$"
        Me.bbiNeu.CategoryGuid = New System.Guid("8a36f528-0c62-456a-bce2-5b70a5a7250f")
        Me.bbiNeu.Id = 14
        Me.bbiNeu.ImageOptions.ImageKey = "new"
        Me.bbiNeu.ImageOptions.LargeImageKey = "new"
        Me.bbiNeu.Name = "bbiNeu"
        Me.bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten$"
        Me.bbiBearbeiten.CategoryGuid = New System.Guid("8a36f528-0c62-456a-bce2-5b70a5a7250f")
        Me.bbiBearbeiten.Id = 15
        Me.bbiBearbeiten.ImageOptions.ImageKey = "edit"
        Me.bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        Me.bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiLoschen
        '
        Me.bbiLoschen.Caption = "Löschen$"
        Me.bbiLoschen.CategoryGuid = New System.Guid("8a36f528-0c62-456a-bce2-5b70a5a7250f")
        Me.bbiLoschen.Id = 16
        Me.bbiLoschen.ImageOptions.ImageKey = "actions_trash"
        Me.bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
        Me.bbiLoschen.Name = "bbiLoschen"
        Me.bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bciFullView
        '
        Me.bciFullView.Caption = "Full-Window Mode$"
        Me.bciFullView.CategoryGuid = New System.Guid("4197e762-a0b7-42b4-8416-6e6746efadfe")
        Me.bciFullView.Id = 19
        Me.bciFullView.ImageOptions.ImageKey = "actions_fullscreen"
        Me.bciFullView.ImageOptions.LargeImageKey = "actions_fullscreen"
        Me.bciFullView.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F11)
        Me.bciFullView.Name = "bciFullView"
        '
        'bciFindenView
        '
        Me.bciFindenView.AccessibleDescription = "Filter Box"
        Me.bciFindenView.BindableChecked = True
        Me.bciFindenView.Caption = "Finden Box$"
        Me.bciFindenView.CategoryGuid = New System.Guid("4197e762-a0b7-42b4-8416-6e6746efadfe")
        Me.bciFindenView.Checked = True
        Me.bciFindenView.Id = 20
        Me.bciFindenView.ImageOptions.ImageKey = "actions_zoom"
        Me.bciFindenView.ImageOptions.LargeImageKey = "actions_zoom"
        Me.bciFindenView.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F3)
        Me.bciFindenView.Name = "bciFindenView"
        '
        'bsiModel_Spalten
        '
        Me.bsiModel_Spalten.Caption = "Modelle$"
        Me.bsiModel_Spalten.CategoryGuid = New System.Guid("4197e762-a0b7-42b4-8416-6e6746efadfe")
        Me.bsiModel_Spalten.Id = 22
        Me.bsiModel_Spalten.ImageOptions.ImageKey = "allowuserstoeditranges"
        Me.bsiModel_Spalten.ImageOptions.LargeImageKey = "allowuserstoeditranges"
        Me.bsiModel_Spalten.Name = "bsiModel_Spalten"
        '
        'bsiModel_Selektion
        '
        Me.bsiModel_Selektion.Caption = "Modelle$"
        Me.bsiModel_Selektion.CategoryGuid = New System.Guid("3d01f3d6-9b09-46d8-be81-659d55657ba9")
        Me.bsiModel_Selektion.Id = 23
        Me.bsiModel_Selektion.ImageOptions.ImageKey = "crossdatasourcefiltering"
        Me.bsiModel_Selektion.ImageOptions.LargeImageKey = "crossdatasourcefiltering"
        Me.bsiModel_Selektion.Name = "bsiModel_Selektion"
        '
        'bbiResetDXconfig
        '
        Me.bbiResetDXconfig.Caption = "Reset$"
        Me.bbiResetDXconfig.CategoryGuid = New System.Guid("4197e762-a0b7-42b4-8416-6e6746efadfe")
        Me.bbiResetDXconfig.Id = 24
        Me.bbiResetDXconfig.ImageOptions.ImageKey = "resetrange"
        Me.bbiResetDXconfig.ImageOptions.LargeImageKey = "resetrange"
        Me.bbiResetDXconfig.Name = "bbiResetDXconfig"
        '
        'bbiPrintPreview
        '
        Me.bbiPrintPreview.Caption = "Druck Preview$"
        Me.bbiPrintPreview.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiPrintPreview.Description = "Preview a report..."
        Me.bbiPrintPreview.Hint = "Preview the report"
        Me.bbiPrintPreview.Id = 25
        Me.bbiPrintPreview.ImageOptions.ImageKey = "showprintpreview"
        Me.bbiPrintPreview.ImageOptions.LargeImageKey = "showprintpreview"
        Me.bbiPrintPreview.Name = "bbiPrintPreview"
        '
        'bbiExport
        '
        Me.bbiExport.ActAsDropDown = True
        Me.bbiExport.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiExport.Caption = "Export$"
        Me.bbiExport.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExport.DropDownControl = Me.pmExport
        Me.bbiExport.Id = 27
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
        Me.pmExport.ItemLinks.Add(Me.bbiExportToCSV)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXML)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToImage)
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmExport.Name = "pmExport"
        Me.pmExport.Ribbon = Me.rcMain
        '
        'bbiExportToHTML
        '
        Me.bbiExportToHTML.Caption = "Export to HTML"
        Me.bbiExportToHTML.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToHTML.Id = 39
        Me.bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
        Me.bbiExportToHTML.Name = "bbiExportToHTML"
        Me.bbiExportToHTML.Tag = "AllowQuickAccess"
        '
        'bbiExportToXLS
        '
        Me.bbiExportToXLS.Caption = "Export to XLS"
        Me.bbiExportToXLS.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToXLS.Description = "Microsoft Excel Document"
        Me.bbiExportToXLS.Id = 41
        Me.bbiExportToXLS.Name = "bbiExportToXLS"
        Me.bbiExportToXLS.Tag = "AllowQuickAccess"
        '
        'bbiExportToXLSX
        '
        Me.bbiExportToXLSX.Caption = "Export to XLSX"
        Me.bbiExportToXLSX.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToXLSX.Description = "Microsoft Excel Document (Office 2007,2010)"
        Me.bbiExportToXLSX.Id = 42
        Me.bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLSX"
        Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
        Me.bbiExportToXLSX.Tag = "AllowQuickAccess"
        '
        'bbiExportToRTF
        '
        Me.bbiExportToRTF.Caption = "Export to RTF"
        Me.bbiExportToRTF.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToRTF.Id = 43
        Me.bbiExportToRTF.ImageOptions.ImageKey = "ExportToRTF"
        Me.bbiExportToRTF.Name = "bbiExportToRTF"
        Me.bbiExportToRTF.Tag = "AllowQuickAccess"
        '
        'bbiExportToPDF
        '
        Me.bbiExportToPDF.Caption = "Export to PDF"
        Me.bbiExportToPDF.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToPDF.Id = 37
        Me.bbiExportToPDF.ImageOptions.ImageKey = "ExportToPDF"
        Me.bbiExportToPDF.Name = "bbiExportToPDF"
        Me.bbiExportToPDF.Tag = "AllowQuickAccess"
        '
        'bbiExportToMHT
        '
        Me.bbiExportToMHT.Caption = "Export to MHT"
        Me.bbiExportToMHT.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToMHT.Id = 40
        Me.bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
        Me.bbiExportToMHT.Name = "bbiExportToMHT"
        Me.bbiExportToMHT.Tag = "AllowQuickAccess"
        '
        'bbiExportToText
        '
        Me.bbiExportToText.Caption = "Export to Text"
        Me.bbiExportToText.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToText.Id = 45
        Me.bbiExportToText.ImageOptions.ImageKey = "ExportToTXT"
        Me.bbiExportToText.Name = "bbiExportToText"
        Me.bbiExportToText.Tag = "AllowQuickAccess"
        '
        'bbiExportToCSV
        '
        Me.bbiExportToCSV.Caption = "Export to Csv"
        Me.bbiExportToCSV.Id = 281
        Me.bbiExportToCSV.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToCSV.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.bbiExportToCSV.Name = "bbiExportToCSV"
        Me.bbiExportToCSV.Tag = "AllowQuickAccess"
        '
        'bbiExportToXML
        '
        Me.bbiExportToXML.Caption = "Export to XML"
        Me.bbiExportToXML.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToXML.Enabled = False
        Me.bbiExportToXML.Id = 38
        Me.bbiExportToXML.ImageOptions.ImageKey = "ExportToXPS"
        Me.bbiExportToXML.Name = "bbiExportToXML"
        Me.bbiExportToXML.Tag = "AllowQuickAccess"
        '
        'bbiExportToImage
        '
        Me.bbiExportToImage.Caption = "Export to Image"
        Me.bbiExportToImage.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToImage.Enabled = False
        Me.bbiExportToImage.Id = 44
        Me.bbiExportToImage.ImageOptions.ImageKey = "ExportToIMG"
        Me.bbiExportToImage.Name = "bbiExportToImage"
        Me.bbiExportToImage.Tag = "AllowQuickAccess"
        '
        'bciFormSkin
        '
        Me.bciFormSkin.Caption = "Allow Form Skins"
        Me.bciFormSkin.CategoryGuid = New System.Guid("efcf8f3f-e52a-4f1e-b4e8-de40c0791fd9")
        Me.bciFormSkin.Id = 46
        Me.bciFormSkin.Name = "bciFormSkin"
        '
        'bbiSelektion
        '
        Me.bbiSelektion.Caption = "Selektion  einstellen$"
        Me.bbiSelektion.CategoryGuid = New System.Guid("3d01f3d6-9b09-46d8-be81-659d55657ba9")
        Me.bbiSelektion.Id = 52
        Me.bbiSelektion.ImageOptions.ImageKey = "editfilter"
        Me.bbiSelektion.ImageOptions.LargeImageKey = "editfilter"
        Me.bbiSelektion.Name = "bbiSelektion"
        '
        'bbiSelektionKI
        '
        Me.bbiSelektionKI.Caption = "KI-Selektion$"
        Me.bbiSelektionKI.Id = 298
        Me.bbiSelektionKI.ImageOptions.ImageKey = "AI"
        Me.bbiSelektionKI.ImageOptions.LargeImageKey = "AI"
        Me.bbiSelektionKI.Name = "bbiSelektionKI"
        '
        'bbiSkins
        '
        Me.bbiSkins.ActAsDropDown = True
        Me.bbiSkins.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiSkins.Caption = "Skins$"
        Me.bbiSkins.CategoryGuid = New System.Guid("efcf8f3f-e52a-4f1e-b4e8-de40c0791fd9")
        Me.bbiSkins.DropDownControl = Me.gddSkins
        Me.bbiSkins.Id = 57
        Me.bbiSkins.Name = "bbiSkins"
        '
        'gddSkins
        '
        Me.gddSkins.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.gddSkins.Name = "gddSkins"
        Me.gddSkins.Ribbon = Me.rcMain
        '
        'bbiModelle
        '
        Me.bbiModelle.Caption = "Modelle speichern$"
        Me.bbiModelle.CategoryGuid = New System.Guid("4197e762-a0b7-42b4-8416-6e6746efadfe")
        Me.bbiModelle.Id = 58
        Me.bbiModelle.ImageOptions.ImageKey = "saveas"
        Me.bbiModelle.ImageOptions.LargeImageKey = "saveas"
        Me.bbiModelle.Name = "bbiModelle"
        '
        'bsiVertreterL
        '
        Me.bsiVertreterL.Caption = "Vertreter für:$"
        Me.bsiVertreterL.Id = 64
        Me.bsiVertreterL.Name = "bsiVertreterL"
        '
        'bsiBenutzer
        '
        Me.bsiBenutzer.Caption = "Benutzer$"
        Me.bsiBenutzer.Id = 66
        Me.bsiBenutzer.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.bsiBenutzer.ItemAppearance.Normal.Options.UseFont = True
        Me.bsiBenutzer.Name = "bsiBenutzer"
        '
        'bsiVertreter
        '
        Me.bsiVertreter.Caption = "Vertreter$"
        Me.bsiVertreter.Id = 67
        Me.bsiVertreter.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.bsiVertreter.ItemAppearance.Normal.Options.UseFont = True
        Me.bsiVertreter.Name = "bsiVertreter"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.Id = 74
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiIZ
        '
        Me.bbiIZ.Caption = "Auswertungen$"
        Me.bbiIZ.Id = 78
        Me.bbiIZ.ImageOptions.ImageKey = "charttype_bar3d"
        Me.bbiIZ.ImageOptions.LargeImageKey = "charttype_bar3d"
        Me.bbiIZ.Name = "bbiIZ"
        '
        'bbiFullTextSearch
        '
        Me.bbiFullTextSearch.Caption = "FullTextSearch$"
        Me.bbiFullTextSearch.Id = 79
        Me.bbiFullTextSearch.ImageOptions.ImageKey = "find"
        Me.bbiFullTextSearch.ImageOptions.LargeImageKey = "find"
        Me.bbiFullTextSearch.Name = "bbiFullTextSearch"
        '
        'bbiAusdruck
        '
        Me.bbiAusdruck.ActAsDropDown = True
        Me.bbiAusdruck.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiAusdruck.Caption = "Ausdruck$"
        Me.bbiAusdruck.DropDownControl = Me.pmReportWPV
        Me.bbiAusdruck.Id = 80
        Me.bbiAusdruck.ImageOptions.ImageKey = "printarea"
        Me.bbiAusdruck.ImageOptions.LargeImageKey = "printarea"
        Me.bbiAusdruck.Name = "bbiAusdruck"
        '
        'pmReportWPV
        '
        Me.pmReportWPV.ItemLinks.Add(Me.bbiR_WPV01)
        Me.pmReportWPV.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmReportWPV.Name = "pmReportWPV"
        Me.pmReportWPV.Ribbon = Me.rcMain
        '
        'bbiR_WPV01
        '
        Me.bbiR_WPV01.Caption = "WPV01-Waldpflegevertrag"
        Me.bbiR_WPV01.Id = 81
        Me.bbiR_WPV01.ImageOptions.ImageKey = "definename"
        Me.bbiR_WPV01.ImageOptions.LargeImageKey = "deletequery"
        Me.bbiR_WPV01.Name = "bbiR_WPV01"
        '
        'bbiAusdruckEinfachHolz
        '
        Me.bbiAusdruckEinfachHolz.ActAsDropDown = True
        Me.bbiAusdruckEinfachHolz.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiAusdruckEinfachHolz.Caption = "Einfacher Holzlistenausdruck$"
        Me.bbiAusdruckEinfachHolz.DropDownControl = Me.pmReportWPV
        Me.bbiAusdruckEinfachHolz.Id = 80
        Me.bbiAusdruckEinfachHolz.ImageOptions.ImageKey = "printquick"
        Me.bbiAusdruckEinfachHolz.ImageOptions.LargeImageKey = "printquick"
        Me.bbiAusdruckEinfachHolz.Name = "bbiAusdruckEinfachHolz"
        '
        'bbiR_VERTR01
        '
        Me.bbiR_VERTR01.Caption = "VERTR01-Vertrag Selektionen"
        Me.bbiR_VERTR01.Id = 81
        Me.bbiR_VERTR01.ImageOptions.ImageKey = "definename"
        Me.bbiR_VERTR01.ImageOptions.LargeImageKey = "deletequery"
        Me.bbiR_VERTR01.Name = "bbiR_VERTR01"
        '
        'bbiR_Adr01
        '
        Me.bbiR_Adr01.Caption = "ADR01-Adressejournal"
        Me.bbiR_Adr01.Id = 82
        Me.bbiR_Adr01.ImageOptions.ImageKey = "definename"
        Me.bbiR_Adr01.ImageOptions.LargeImageKey = "deletequery"
        Me.bbiR_Adr01.Name = "bbiR_Adr01"
        '
        'bbiOutlookContactSynch
        '
        Me.bbiOutlookContactSynch.Caption = "Outlook Contact Synch$"
        Me.bbiOutlookContactSynch.Id = 83
        Me.bbiOutlookContactSynch.ImageOptions.ImageKey = "bo_contact"
        Me.bbiOutlookContactSynch.ImageOptions.LargeImageKey = "bo_contact"
        Me.bbiOutlookContactSynch.Name = "bbiOutlookContactSynch"
        '
        'bbiR_Adr02
        '
        Me.bbiR_Adr02.Caption = "ADR02-Adresse"
        Me.bbiR_Adr02.Id = 99
        Me.bbiR_Adr02.ImageOptions.ImageKey = "defaultprinter"
        Me.bbiR_Adr02.ImageOptions.LargeImageKey = "defaultprinter"
        Me.bbiR_Adr02.Name = "bbiR_Adr02"
        '
        'bbiR_HAB
        '
        Me.bbiR_HAB.Caption = "HAB"
        Me.bbiR_HAB.Id = 99
        Me.bbiR_HAB.ImageOptions.ImageKey = "defaultprinter"
        Me.bbiR_HAB.ImageOptions.LargeImageKey = "defaultprinter"
        Me.bbiR_HAB.Name = "bbiR_HAB"
        '
        'bbiR_HAB01
        '
        Me.bbiR_HAB01.Caption = "HAB01"
        Me.bbiR_HAB01.Id = 99
        Me.bbiR_HAB01.ImageOptions.ImageKey = "defaultprinter"
        Me.bbiR_HAB01.ImageOptions.LargeImageKey = "defaultprinter"
        Me.bbiR_HAB01.Name = "bbiR_HAB01"
        Me.bbiR_HAB01.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiTest
        '
        Me.bbiTest.Caption = "Test"


    End Sub


End Class
