Imports DevExpress.Utils
Imports DevExpress.Utils.Behaviors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Commands
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Extensions
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraScheduler
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports JaldeRio

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("glyph_mail", "MidetorSVGImageGallery.Icons.glyph_mail.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("glyph_phone", "MidetorSVGImageGallery.Icons.glyph_phone.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("gridcolumnfixedwidth", "MidetorSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("group", "MidetorSVGImageGallery.Icons.group.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("header", "MidetorSVGImageGallery.Icons.header.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("highlight", "MidetorSVGImageGallery.Icons.highlight.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("imageimport", "MidetorSVGImageGallery.Icons.imageimport.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("imageload", "MidetorSVGImageGallery.Icons.imageload.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("image_stretchmode", "MidetorSVGImageGallery.Icons.image_stretchmode.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("import", "MidetorSVGImageGallery.Icons.import.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("importmap", "MidetorSVGImageGallery.Icons.importmap.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("initialstate", "MidetorSVGImageGallery.Icons.initialstate.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("insertbubblemap", "MidetorSVGImageGallery.Icons.insertbubblemap.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("insertdatafield", "MidetorSVGImageGallery.Icons.insertdatafield.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("insertfield", "MidetorSVGImageGallery.Icons.insertfield.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("insertpiemap", "MidetorSVGImageGallery.Icons.insertpiemap.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("insertsheet", "MidetorSVGImageGallery.Icons.insertsheet.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("inserttablecells", "MidetorSVGImageGallery.Icons.inserttablecells.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("inserttableofcontents", "MidetorSVGImageGallery.Icons.inserttableofcontents.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("inserttablerowsbelow", "MidetorSVGImageGallery.Icons.inserttablerowsbelow.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("itemtypechecked", "MidetorSVGImageGallery.Icons.itemtypechecked.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("loadimage", "MidetorSVGImageGallery.Icons.loadimage.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("mailmerge", "MidetorSVGImageGallery.Icons.mailmerge.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("mapit", "MidetorSVGImageGallery.Icons.mapit.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("markcomplete", "MidetorSVGImageGallery.Icons.markcomplete.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("movedown", "MidetorSVGImageGallery.Icons.movedown.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("movepivottable", "MidetorSVGImageGallery.Icons.movepivottable.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("moveup", "MidetorSVGImageGallery.Icons.moveup.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("multipledocuments", "MidetorSVGImageGallery.Icons.multipledocuments.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("namemanager", "MidetorSVGImageGallery.Icons.namemanager.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("navigation", "MidetorSVGImageGallery.Icons.navigation.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("new", "MidetorSVGImageGallery.Icons.new.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("neworder", "MidetorSVGImageGallery.Icons.neworder.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("newproduct", "MidetorSVGImageGallery.Icons.newproduct.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("newtask", "MidetorSVGImageGallery.Icons.newtask.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("next", "MidetorSVGImageGallery.Icons.next.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("nextview", "MidetorSVGImageGallery.Icons.nextview.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("none", "MidetorSVGImageGallery.Icons.none.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("open", "MidetorSVGImageGallery.Icons.open.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("open2", "MidetorSVGImageGallery.Icons.open2.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("outlookimport", "MidetorSVGImageGallery.Icons.outlookimport.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("panelbottom", "MidetorSVGImageGallery.Icons.panelbottom.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("payment", "MidetorSVGImageGallery.Icons.payment.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("paymentunpaid", "MidetorSVGImageGallery.Icons.paymentunpaid.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("pencolor", "MidetorSVGImageGallery.Icons.pencolor.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("pinbutton", "MidetorSVGImageGallery.Icons.pinbutton.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("pivottablecalculationsfieldsitemssetsgroup", "MidetorSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("preview", "MidetorSVGImageGallery.Icons.preview.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("print", "MidetorSVGImageGallery.Icons.print.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("printarea", "MidetorSVGImageGallery.Icons.printarea.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("printlayoutview", "MidetorSVGImageGallery.Icons.printlayoutview.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("printquick", "MidetorSVGImageGallery.Icons.printquick.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("productorderdetail-21", "MidetorSVGImageGallery.Icons.productorderdetail-21.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("productquickshippments", "MidetorSVGImageGallery.Icons.productquickshippments.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("reddatabargradient", "MidetorSVGImageGallery.Icons.reddatabargradient.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("redtoblack", "MidetorSVGImageGallery.Icons.redtoblack.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("refund", "MidetorSVGImageGallery.Icons.refund.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("removecellscommandgroup", "MidetorSVGImageGallery.Icons.removecellscommandgroup.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("removegroupfooter", "MidetorSVGImageGallery.Icons.removegroupfooter.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("repeatcolumnheadersoneverypage", "MidetorSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("replace", "MidetorSVGImageGallery.Icons.replace.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("resetrange", "MidetorSVGImageGallery.Icons.resetrange.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("salesanalysis", "MidetorSVGImageGallery.Icons.salesanalysis.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("save", "MidetorSVGImageGallery.Icons.save.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("saveall", "MidetorSVGImageGallery.Icons.saveall.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("saveandclose", "MidetorSVGImageGallery.Icons.saveandclose.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("saveas", "MidetorSVGImageGallery.Icons.saveas.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("security_key", "MidetorSVGImageGallery.Icons.security_key.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("security_unlock", "MidetorSVGImageGallery.Icons.security_unlock.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("sendpdf", "MidetorSVGImageGallery.Icons.sendpdf.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("shipment", "MidetorSVGImageGallery.Icons.shipment.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("shopping_delivery", "MidetorSVGImageGallery.Icons.shopping_delivery.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("shortdate", "MidetorSVGImageGallery.Icons.shortdate.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("showprintpreview", "MidetorSVGImageGallery.Icons.showprintpreview.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("showranges", "MidetorSVGImageGallery.Icons.showranges.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("singlemasterfilter", "MidetorSVGImageGallery.Icons.singlemasterfilter.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("singlepageview", "MidetorSVGImageGallery.Icons.singlepageview.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("snapdeletelist", "MidetorSVGImageGallery.Icons.snapdeletelist.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("subtotal", "MidetorSVGImageGallery.Icons.subtotal.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("subtotalspivottable", "MidetorSVGImageGallery.Icons.subtotalspivottable.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("tableautofitcontents", "MidetorSVGImageGallery.Icons.tableautofitcontents.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("tableconverttorange", "MidetorSVGImageGallery.Icons.tableconverttorange.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("textannotation", "MidetorSVGImageGallery.Icons.textannotation.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("trackingchanges_allmarkup", "MidetorSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("trackingchanges_locktracking", "MidetorSVGImageGallery.Icons.trackingchanges_locktracking.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("travel_doorhanger", "MidetorSVGImageGallery.Icons.travel_doorhanger.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("travel_map", "MidetorSVGImageGallery.Icons.travel_map.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("travel_passport", "MidetorSVGImageGallery.Icons.travel_passport.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("travel_train", "MidetorSVGImageGallery.Icons.travel_train.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("travel_walk", "MidetorSVGImageGallery.Icons.travel_walk.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("treemap", "MidetorSVGImageGallery.Icons.treemap.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("undo", "MidetorSVGImageGallery.Icons.undo.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("ungroup", "MidetorSVGImageGallery.Icons.ungroup.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("unpinbutton", "MidetorSVGImageGallery.Icons.unpinbutton.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("workinghours", "MidetorSVGImageGallery.Icons.workinghours.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("yaxissettings", "MidetorSVGImageGallery.Icons.yaxissettings.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("Actions_Attach", "MidetorSVGImageGallery.Icons.Actions_Attach.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("actions_flag-yellow", "MidetorSVGImageGallery.Icons.actions_flag-yellow.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("actions_flag_blue", "MidetorSVGImageGallery.Icons.actions_flag_blue.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("actions_flag_green", "MidetorSVGImageGallery.Icons.actions_flag_green.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("adddatasource", "MidetorSVGImageGallery.Icons.adddatasource.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("addquery", "MidetorSVGImageGallery.Icons.addquery.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("alignmentcentercenter", "MidetorSVGImageGallery.Icons.alignmentcentercenter.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("Business_Target", "MidetorSVGImageGallery.Icons.Business_Target.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("CalcBool", "MidetorSVGImageGallery.Icons.CalcBool.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("charttype_polarline", "MidetorSVGImageGallery.Icons.charttype_polarline.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("charttype_radararea", "MidetorSVGImageGallery.Icons.charttype_radararea.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("charttype_radarline", "MidetorSVGImageGallery.Icons.charttype_radarline.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("deletedatasource", "MidetorSVGImageGallery.Icons.deletedatasource.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("enableclustering", "MidetorSVGImageGallery.Icons.enableclustering.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("ExportToXLSX", "MidetorSVGImageGallery.Icons.ExportToXLSX.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("first", "MidetorSVGImageGallery.Icons.first.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("last", "MidetorSVGImageGallery.Icons.last.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("mapit_blue", "MidetorSVGImageGallery.Icons.mapit_blue.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("mapit_green", "MidetorSVGImageGallery.Icons.mapit_green.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("mapit_yellow", "MidetorSVGImageGallery.Icons.mapit_yellow.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("multiplemasterfilter", "MidetorSVGImageGallery.Icons.multiplemasterfilter.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("next2", "MidetorSVGImageGallery.Icons.next2.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("prev", "MidetorSVGImageGallery.Icons.prev.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("sparklineline", "MidetorSVGImageGallery.Icons.sparklineline.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("zoomin", "MidetorSVGImageGallery.Icons.zoomin.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("zoomout", "MidetorSVGImageGallery.Icons.zoomout.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("insertcombobox", "MidetorSVGImageGallery.Icons.insertcombobox.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
        CType(Me.svgImageLarge, ImageCollection(Of Svg.SvgImage, SvgImageInfo)).Add("task", "MidetorSVGImageGallery.Icons.task.svg", "MidetorSVGImageGallery")
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgKonfiguration, Me.rpgSpecialAktionen, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgKonfiguration
        '
        Me.rpgKonfiguration.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.rpgKonfiguration.ItemLinks.Add(Me.bbiModelle)
        Me.rpgKonfiguration.ItemLinks.Add(Me.bsiModelle)
        Me.rpgKonfiguration.Name = "rpgKonfiguration"
        Me.rpgKonfiguration.Text = "Konfiguration$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.AllowTextClipping = False
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAuswahlFields)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLoschenAlles)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiHIZ)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAbfrageAnzeigen, True)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiSerienAnderung)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAnderungClose)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiVertagPreis)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiHabZertFill)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciFreigabenKopf)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciGesperrtKopf)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciAbgeschlossen)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Spezial Aktionen$"
        '
        'rpgClose
        '
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgClose.Text = "Beenden$"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.bsiInfo)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 811)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcAdr
        Me.RibbonStatusBar.Size = New System.Drawing.Size(818, 24)
        '
        'pmExport
        '
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.pmExport.Name = "pmExport"
        '
        'xtcHAB
        '
        Me.xtcHAB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcHAB.HeaderButtons = DevExpress.XtraTab.TabButtons.None
        Me.xtcHAB.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.xtcHAB.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcHAB.Location = New System.Drawing.Point(0, 158)
        Me.xtcHAB.Margin = New System.Windows.Forms.Padding(0)
        Me.xtcHAB.Name = "xtcHAB"
        Me.xtcHAB.SelectedTabPage = Me.xtpKopfdaten
        Me.xtcHAB.Size = New System.Drawing.Size(818, 653)
        Me.xtcHAB.TabIndex = 8
        Me.xtcHAB.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpKopfdaten, Me.xtpLosdaten, Me.xtpPolterdaten, Me.xtpHabdaten})
        '
        'xtpKopfdaten
        '
        Me.xtpKopfdaten.Controls.Add(Me.xtcKopfdaten)
        Me.xtpKopfdaten.Name = "xtpKopfdaten"
        Me.xtpKopfdaten.Size = New System.Drawing.Size(739, 651)
        Me.xtpKopfdaten.Text = "&Kopfdaten$"
        '
        'xtcKopfdaten
        '
        Me.xtcKopfdaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcKopfdaten.Location = New System.Drawing.Point(0, 0)
        Me.xtcKopfdaten.Name = "xtcKopfdaten"
        Me.xtcKopfdaten.SelectedTabPage = Me.xtpKopf
        Me.xtcKopfdaten.Size = New System.Drawing.Size(739, 651)
        Me.xtcKopfdaten.TabIndex = 0
        Me.xtcKopfdaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpKopf, Me.xtpKopfFrei, Me.xtpVermZuord})
        '
        'xtpKopf
        '
        Me.xtpKopf.Controls.Add(Me.XtraScrollableControl1)
        Me.xtpKopf.Name = "xtpKopf"
        Me.xtpKopf.Size = New System.Drawing.Size(737, 626)
        Me.xtpKopf.Text = "Kopfdaten$"
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.gcHABKopfDef_Frei)
        Me.XtraScrollableControl1.Controls.Add(Me.gcHABKopf)
        Me.XtraScrollableControl1.Controls.Add(Me.gcHABKopfDef_Rel)
        Me.XtraScrollableControl1.Controls.Add(Me.gcHABKopfDef)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(737, 626)
        Me.XtraScrollableControl1.TabIndex = 0
        '
        'gcHABKopfDef_Frei
        '
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uccFreiBit5)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uccFreiBit4)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uccFreiBit3)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uccFreiBit2)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uccFreiBit1)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucnFreiNum5)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucnFreiNum4)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucnFreiNum3)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucnFreiNum2)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucnFreiNum1)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uctFreiText5)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uctFreiText4)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uctFreiText3)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uctFreiText2)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uctFreiText1)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucdFreiDatum5)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucdFreiDatum4)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucdFreiDatum3)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucdFreiDatum2)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucdFreiDatum1)
        Me.gcHABKopfDef_Frei.Location = New System.Drawing.Point(5, 565)
        Me.gcHABKopfDef_Frei.Name = "gcHABKopfDef_Frei"
        Me.gcHABKopfDef_Frei.ShowCaption = False
        Me.gcHABKopfDef_Frei.Size = New System.Drawing.Size(693, 218)
        Me.gcHABKopfDef_Frei.TabIndex = 16
        Me.gcHABKopfDef_Frei.Text = "GroupControl1"
        '
        'uccFreiBit5
        '
        Me.uccFreiBit5.Location = New System.Drawing.Point(350, 185)
        Me.uccFreiBit5.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit5.Name = "uccFreiBit5"
        Me.uccFreiBit5.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit5.TabIndex = 57
        Me.uccFreiBit5.ValueCaption = "Freibit5$"
        Me.uccFreiBit5.ValueLongVisible = False
        '
        'uccFreiBit4
        '
        Me.uccFreiBit4.Location = New System.Drawing.Point(350, 165)
        Me.uccFreiBit4.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit4.Name = "uccFreiBit4"
        Me.uccFreiBit4.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit4.TabIndex = 56
        Me.uccFreiBit4.ValueCaption = "Freibit4$"
        Me.uccFreiBit4.ValueLongVisible = False
        '
        'uccFreiBit3
        '
        Me.uccFreiBit3.Location = New System.Drawing.Point(350, 145)
        Me.uccFreiBit3.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3.Name = "uccFreiBit3"
        Me.uccFreiBit3.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit3.TabIndex = 55
        Me.uccFreiBit3.ValueCaption = "Freibit3$"
        Me.uccFreiBit3.ValueLongVisible = False
        '
        'uccFreiBit2
        '
        Me.uccFreiBit2.Location = New System.Drawing.Point(350, 125)
        Me.uccFreiBit2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2.Name = "uccFreiBit2"
        Me.uccFreiBit2.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit2.TabIndex = 54
        Me.uccFreiBit2.ValueCaption = "Freibit2$"
        Me.uccFreiBit2.ValueLongVisible = False
        '
        'uccFreiBit1
        '
        Me.uccFreiBit1.Location = New System.Drawing.Point(350, 105)
        Me.uccFreiBit1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1.Name = "uccFreiBit1"
        Me.uccFreiBit1.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit1.TabIndex = 53
        Me.uccFreiBit1.ValueCaption = "Freibit1$"
        Me.uccFreiBit1.ValueLongVisible = False
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New System.Drawing.Point(350, 85)
        Me.ucnFreiNum5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum5.TabIndex = 47
        Me.ucnFreiNum5.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5.ValueDecimal = 2
        Me.ucnFreiNum5.ValueMinus = True
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New System.Drawing.Point(350, 65)
        Me.ucnFreiNum4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum4.TabIndex = 46
        Me.ucnFreiNum4.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4.ValueDecimal = 2
        Me.ucnFreiNum4.ValueMinus = True
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(350, 45)
        Me.ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum3.TabIndex = 45
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueDecimal = 2
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(350, 25)
        Me.ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum2.TabIndex = 44
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueDecimal = 2
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(350, 5)
        Me.ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum1.TabIndex = 43
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueDecimal = 2
        Me.ucnFreiNum1.ValueMinus = True
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New System.Drawing.Point(5, 185)
        Me.uctFreiText5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText5.TabIndex = 42
        Me.uctFreiText5.ValueCaption = "Freitext5$"
        Me.uctFreiText5.ValueMaxLenght = 50
        Me.uctFreiText5.ValueSizeLong = True
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New System.Drawing.Point(5, 165)
        Me.uctFreiText4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText4.TabIndex = 41
        Me.uctFreiText4.ValueCaption = "Freitext4$"
        Me.uctFreiText4.ValueMaxLenght = 50
        Me.uctFreiText4.ValueSizeLong = True
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(5, 145)
        Me.uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3.TabIndex = 40
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        Me.uctFreiText3.ValueSizeLong = True
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(5, 125)
        Me.uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2.TabIndex = 39
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        Me.uctFreiText2.ValueSizeLong = True
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(5, 105)
        Me.uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1.TabIndex = 38
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        Me.uctFreiText1.ValueSizeLong = True
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.Location = New System.Drawing.Point(5, 85)
        Me.ucdFreiDatum5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum5.TabIndex = 37
        Me.ucdFreiDatum5.Value = ""
        Me.ucdFreiDatum5.ValueCaption = "Freidatum5$"
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.Location = New System.Drawing.Point(5, 65)
        Me.ucdFreiDatum4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum4.TabIndex = 36
        Me.ucdFreiDatum4.Value = ""
        Me.ucdFreiDatum4.ValueCaption = "Freidatum4$"
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(5, 45)
        Me.ucdFreiDatum3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum3.TabIndex = 35
        Me.ucdFreiDatum3.Value = ""
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(5, 25)
        Me.ucdFreiDatum2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum2.TabIndex = 34
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(5, 5)
        Me.ucdFreiDatum1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum1.TabIndex = 33
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        '
        'gcHABKopf
        '
        Me.gcHABKopf.Controls.Add(Me.ucrBemerkungIntern)
        Me.gcHABKopf.Controls.Add(Me.ucdHab)
        Me.gcHABKopf.Controls.Add(Me.uchACL)
        Me.gcHABKopf.Controls.Add(Me.ucdDU)
        Me.gcHABKopf.Controls.Add(Me.uctName)
        Me.gcHABKopf.Controls.Add(Me.uchFWJ)
        Me.gcHABKopf.Location = New System.Drawing.Point(5, 5)
        Me.gcHABKopf.Name = "gcHABKopf"
        Me.gcHABKopf.ShowCaption = False
        Me.gcHABKopf.Size = New System.Drawing.Size(693, 220)
        Me.gcHABKopf.TabIndex = 12
        Me.gcHABKopf.Text = "GroupControl1"
        '
        'ucrBemerkungIntern
        '
        Me.ucrBemerkungIntern.Location = New System.Drawing.Point(5, 70)
        Me.ucrBemerkungIntern.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkungIntern.Name = "ucrBemerkungIntern"
        Me.ucrBemerkungIntern.Size = New System.Drawing.Size(685, 120)
        Me.ucrBemerkungIntern.TabIndex = 6
        Me.ucrBemerkungIntern.ValueCaption = "Bemerkung intern$"
        Me.ucrBemerkungIntern.ValueMaxLenght = 2000
        '
        'ucdHab
        '
        Me.ucdHab.Location = New System.Drawing.Point(350, 5)
        Me.ucdHab.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucdHab.Name = "ucdHab"
        Me.ucdHab.Size = New System.Drawing.Size(340, 20)
        Me.ucdHab.TabIndex = 4
        Me.ucdHab.Value = ""
        Me.ucdHab.ValueCaption = "HAB-Datum$"
        '
        'uchACL
        '
        Me.uchACL.Location = New System.Drawing.Point(5, 195)
        Me.uchACL.Margin = New System.Windows.Forms.Padding(1)
        Me.uchACL.Name = "uchACL"
        Me.uchACL.Size = New System.Drawing.Size(340, 20)
        Me.uchACL.TabIndex = 7
        Me.uchACL.ValueCaption = "Org. Einheit$"
        Me.uchACL.valueDataTableSQL = Nothing
        Me.uchACL.ValueModel = Nothing
        Me.uchACL.ValueRequired = True
        '
        'ucdDU
        '
        Me.ucdDU.Location = New System.Drawing.Point(5, 45)
        Me.ucdDU.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucdDU.Name = "ucdDU"
        Me.ucdDU.Size = New System.Drawing.Size(340, 20)
        Me.ucdDU.TabIndex = 3
        Me.ucdDU.Value = ""
        Me.ucdDU.ValueCaption = "DÜ-Datum$"
        '
        'uctName
        '
        Me.uctName.Location = New System.Drawing.Point(5, 25)
        Me.uctName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctName.Name = "uctName"
        Me.uctName.Size = New System.Drawing.Size(340, 20)
        Me.uctName.TabIndex = 2
        Me.uctName.ValueCaption = "HAB-Name$"
        Me.uctName.ValueMaxLenght = 20
        Me.uctName.ValueSizeLong = True
        '
        'uchFWJ
        '
        Me.uchFWJ.Location = New System.Drawing.Point(350, 25)
        Me.uchFWJ.Margin = New System.Windows.Forms.Padding(1)
        Me.uchFWJ.Name = "uchFWJ"
        Me.uchFWJ.Size = New System.Drawing.Size(340, 20)
        Me.uchFWJ.TabIndex = 5
        Me.uchFWJ.ValueCaption = "Forstwirtschaftsjahr$"
        Me.uchFWJ.valueDataTableSQL = Nothing
        Me.uchFWJ.ValueModel = Nothing
        '
        'gcHABKopfDef_Rel
        '
        Me.gcHABKopfDef_Rel.Controls.Add(Me.uchRelTable5)
        Me.gcHABKopfDef_Rel.Controls.Add(Me.uchRelTable4)
        Me.gcHABKopfDef_Rel.Controls.Add(Me.uchRelTable3)
        Me.gcHABKopfDef_Rel.Controls.Add(Me.uchRelTable2)
        Me.gcHABKopfDef_Rel.Controls.Add(Me.uchRelTable1)
        Me.gcHABKopfDef_Rel.Location = New System.Drawing.Point(5, 490)
        Me.gcHABKopfDef_Rel.Name = "gcHABKopfDef_Rel"
        Me.gcHABKopfDef_Rel.ShowCaption = False
        Me.gcHABKopfDef_Rel.Size = New System.Drawing.Size(693, 70)
        Me.gcHABKopfDef_Rel.TabIndex = 15
        Me.gcHABKopfDef_Rel.Text = "GroupControl1"
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New System.Drawing.Point(350, 25)
        Me.uchRelTable5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable5.TabIndex = 32
        Me.uchRelTable5.ValueCaption = "Reltable5$"
        Me.uchRelTable5.valueDataTableSQL = Nothing
        Me.uchRelTable5.ValueModel = Nothing
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New System.Drawing.Point(350, 5)
        Me.uchRelTable4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable4.TabIndex = 31
        Me.uchRelTable4.ValueCaption = "Reltable4$"
        Me.uchRelTable4.valueDataTableSQL = Nothing
        Me.uchRelTable4.ValueModel = Nothing
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(5, 45)
        Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3.TabIndex = 30
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        Me.uchRelTable3.valueDataTableSQL = Nothing
        Me.uchRelTable3.ValueModel = Nothing
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(5, 25)
        Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
    End Sub
End Class
