Partial Class F_DokumenteSpreadSheet
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim SpreadsheetCommandGalleryItemGroup13 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem13 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem14 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem15 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem16 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem17 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem18 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup14 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem19 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup15 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem20 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem21 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup16 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem22 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem23 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup17 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem24 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem25 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup18 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem26 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem27 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem28 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup19 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem29 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem30 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem31 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup20 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem32 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem33 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem34 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup21 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem35 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem36 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem37 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup22 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem38 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem39 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem40 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup23 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem41 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem42 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem43 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup24 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem44 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem45 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem46 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup25 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem47 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem48 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem49 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem50 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem51 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup26 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem52 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem53 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup27 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem54 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem55 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup28 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem56 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup29 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem57 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup30 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem58 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup31 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem59 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup32 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem60 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup33 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem61 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem62 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem63 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem64 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup34 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem65 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem66 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem67 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        '
        'SpreadsheetCommandBarButtonGalleryDropDownItem5
        '
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem5.Name = "SpreadsheetCommandBarButtonGalleryDropDownItem5"
        '
        'CommandBarGalleryDropDown7
        '
        Me.CommandBarGalleryDropDown7.Gallery.AllowFilter = False
        SpreadsheetCommandGalleryItemGroup13.CommandName = "InsertChartLine2DCommandGroup"
        SpreadsheetCommandGalleryItem13.CommandName = "InsertChartLine"
        SpreadsheetCommandGalleryItem14.CommandName = "InsertChartStackedLine"
        SpreadsheetCommandGalleryItem15.CommandName = "InsertChartPercentStackedLine"
        SpreadsheetCommandGalleryItem16.CommandName = "InsertChartLineWithMarkers"
        SpreadsheetCommandGalleryItem17.CommandName = "InsertChartStackedLineWithMarkers"
        SpreadsheetCommandGalleryItem18.CommandName = "InsertChartPercentStackedLineWithMarkers"
        SpreadsheetCommandGalleryItemGroup13.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem13, SpreadsheetCommandGalleryItem14, SpreadsheetCommandGalleryItem15, SpreadsheetCommandGalleryItem16, SpreadsheetCommandGalleryItem17, SpreadsheetCommandGalleryItem18})
        SpreadsheetCommandGalleryItemGroup14.CommandName = "InsertChartLine3DCommandGroup"
        SpreadsheetCommandGalleryItem19.CommandName = "InsertChartLine3D"
        SpreadsheetCommandGalleryItemGroup14.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem19})
        Me.CommandBarGalleryDropDown7.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {SpreadsheetCommandGalleryItemGroup13, SpreadsheetCommandGalleryItemGroup14})
        Me.CommandBarGalleryDropDown7.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.CommandBarGalleryDropDown7.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Auto
        Me.CommandBarGalleryDropDown7.Name = "CommandBarGalleryDropDown7"
        Me.CommandBarGalleryDropDown7.Ribbon = Me.RibbonControl
        '
        'SpreadsheetCommandBarButtonGalleryDropDownItem6
        '
        SpreadsheetCommandBarButtonGalleryDropDownItem6.CommandName = "InsertChartPieCommandGroup"
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem6.DropDownControl = Me.CommandBarGalleryDropDown8
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem6.Id = 165
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem6.Name = "SpreadsheetCommandBarButtonGalleryDropDownItem6"
        '
        'CommandBarGalleryDropDown8
        '
        Me.CommandBarGalleryDropDown8.Gallery.AllowFilter = False
        SpreadsheetCommandGalleryItemGroup15.CommandName = "InsertChartPie2DCommandGroup"
        SpreadsheetCommandGalleryItem20.CommandName = "InsertChartPie2D"
        SpreadsheetCommandGalleryItem21.CommandName = "InsertChartPieExploded2D"
        SpreadsheetCommandGalleryItemGroup15.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem20, SpreadsheetCommandGalleryItem21})
        SpreadsheetCommandGalleryItemGroup16.CommandName = "InsertChartPie3DCommandGroup"
        SpreadsheetCommandGalleryItem22.CommandName = "InsertChartPie3D"
        SpreadsheetCommandGalleryItem23.CommandName = "InsertChartPieExploded3D"
        SpreadsheetCommandGalleryItemGroup16.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem22, SpreadsheetCommandGalleryItem23})
        SpreadsheetCommandGalleryItemGroup17.CommandName = "InsertChartDoughnut2DCommandGroup"
        SpreadsheetCommandGalleryItem24.CommandName = "InsertChartDoughnut2D"
        SpreadsheetCommandGalleryItem25.CommandName = "InsertChartDoughnutExploded2D"
        SpreadsheetCommandGalleryItemGroup17.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem24, SpreadsheetCommandGalleryItem25})
        Me.CommandBarGalleryDropDown8.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {SpreadsheetCommandGalleryItemGroup15, SpreadsheetCommandGalleryItemGroup16, SpreadsheetCommandGalleryItemGroup17})
        Me.CommandBarGalleryDropDown8.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.CommandBarGalleryDropDown8.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Auto
        Me.CommandBarGalleryDropDown8.Name = "CommandBarGalleryDropDown8"
        Me.CommandBarGalleryDropDown8.Ribbon = Me.RibbonControl
        '
        'SpreadsheetCommandBarButtonGalleryDropDownItem7
        '
        SpreadsheetCommandBarButtonGalleryDropDownItem7.CommandName = "InsertChartBarCommandGroup"
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem7.DropDownControl = Me.CommandBarGalleryDropDown9
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem7.Id = 166
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem7.Name = "SpreadsheetCommandBarButtonGalleryDropDownItem7"
        '
        'CommandBarGalleryDropDown9
        '
        Me.CommandBarGalleryDropDown9.Gallery.AllowFilter = False
        SpreadsheetCommandGalleryItemGroup18.CommandName = "InsertChartBar2DCommandGroup"
        SpreadsheetCommandGalleryItem26.CommandName = "InsertChartBarClustered2D"
        SpreadsheetCommandGalleryItem27.CommandName = "InsertChartBarStacked2D"
        SpreadsheetCommandGalleryItem28.CommandName = "InsertChartBarPercentStacked2D"
        SpreadsheetCommandGalleryItemGroup18.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem26, SpreadsheetCommandGalleryItem27, SpreadsheetCommandGalleryItem28})
        SpreadsheetCommandGalleryItemGroup19.CommandName = "InsertChartBar3DCommandGroup"
        SpreadsheetCommandGalleryItem29.CommandName = "InsertChartBarClustered3D"
        SpreadsheetCommandGalleryItem30.CommandName = "InsertChartBarStacked3D"
        SpreadsheetCommandGalleryItem31.CommandName = "InsertChartBarPercentStacked3D"
        SpreadsheetCommandGalleryItemGroup19.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem29, SpreadsheetCommandGalleryItem30, SpreadsheetCommandGalleryItem31})
        SpreadsheetCommandGalleryItemGroup20.CommandName = "InsertChartHorizontalCylinderCommandGroup"
        SpreadsheetCommandGalleryItem32.CommandName = "InsertChartHorizontalCylinderClustered"
        SpreadsheetCommandGalleryItem33.CommandName = "InsertChartHorizontalCylinderStacked"
        SpreadsheetCommandGalleryItem34.CommandName = "InsertChartHorizontalCylinderPercentStacked"
        SpreadsheetCommandGalleryItemGroup20.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem32, SpreadsheetCommandGalleryItem33, SpreadsheetCommandGalleryItem34})
        SpreadsheetCommandGalleryItemGroup21.CommandName = "InsertChartHorizontalConeCommandGroup"
        SpreadsheetCommandGalleryItem35.CommandName = "InsertChartHorizontalConeClustered"
        SpreadsheetCommandGalleryItem36.CommandName = "InsertChartHorizontalConeStacked"
        SpreadsheetCommandGalleryItem37.CommandName = "InsertChartHorizontalConePercentStacked"
        SpreadsheetCommandGalleryItemGroup21.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem35, SpreadsheetCommandGalleryItem36, SpreadsheetCommandGalleryItem37})
        SpreadsheetCommandGalleryItemGroup22.CommandName = "InsertChartHorizontalPyramidCommandGroup"
        SpreadsheetCommandGalleryItem38.CommandName = "InsertChartHorizontalPyramidClustered"
        SpreadsheetCommandGalleryItem39.CommandName = "InsertChartHorizontalPyramidStacked"
        SpreadsheetCommandGalleryItem40.CommandName = "InsertChartHorizontalPyramidPercentStacked"
        SpreadsheetCommandGalleryItemGroup22.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem38, SpreadsheetCommandGalleryItem39, SpreadsheetCommandGalleryItem40})
        Me.CommandBarGalleryDropDown9.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {SpreadsheetCommandGalleryItemGroup18, SpreadsheetCommandGalleryItemGroup19, SpreadsheetCommandGalleryItemGroup20, SpreadsheetCommandGalleryItemGroup21, SpreadsheetCommandGalleryItemGroup22})
        Me.CommandBarGalleryDropDown9.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.CommandBarGalleryDropDown9.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Auto
        Me.CommandBarGalleryDropDown9.Name = "CommandBarGalleryDropDown9"
        Me.CommandBarGalleryDropDown9.Ribbon = Me.RibbonControl
        '
        'SpreadsheetCommandBarButtonGalleryDropDownItem8
        '
        SpreadsheetCommandBarButtonGalleryDropDownItem8.CommandName = "InsertChartAreaCommandGroup"
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem8.DropDownControl = Me.CommandBarGalleryDropDown10
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem8.Id = 167
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem8.Name = "SpreadsheetCommandBarButtonGalleryDropDownItem8"
        '
        'CommandBarGalleryDropDown10
        '
        Me.CommandBarGalleryDropDown10.Gallery.AllowFilter = False
        SpreadsheetCommandGalleryItemGroup23.CommandName = "InsertChartArea2DCommandGroup"
        SpreadsheetCommandGalleryItem41.CommandName = "InsertChartArea"
        SpreadsheetCommandGalleryItem42.CommandName = "InsertChartStackedArea"
        SpreadsheetCommandGalleryItem43.CommandName = "InsertChartPercentStackedArea"
        SpreadsheetCommandGalleryItemGroup23.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem41, SpreadsheetCommandGalleryItem42, SpreadsheetCommandGalleryItem43})
        SpreadsheetCommandGalleryItemGroup24.CommandName = "InsertChartArea3DCommandGroup"
        SpreadsheetCommandGalleryItem44.CommandName = "InsertChartArea3D"
        SpreadsheetCommandGalleryItem45.CommandName = "InsertChartStackedArea3D"
        SpreadsheetCommandGalleryItem46.CommandName = "InsertChartPercentStackedArea3D"
        SpreadsheetCommandGalleryItemGroup24.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem44, SpreadsheetCommandGalleryItem45, SpreadsheetCommandGalleryItem46})
        Me.CommandBarGalleryDropDown10.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {SpreadsheetCommandGalleryItemGroup23, SpreadsheetCommandGalleryItemGroup24})
        Me.CommandBarGalleryDropDown10.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.CommandBarGalleryDropDown10.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Auto
        Me.CommandBarGalleryDropDown10.Name = "CommandBarGalleryDropDown10"
        Me.CommandBarGalleryDropDown10.Ribbon = Me.RibbonControl
        '
        'SpreadsheetCommandBarButtonGalleryDropDownItem9
        '
        SpreadsheetCommandBarButtonGalleryDropDownItem9.CommandName = "InsertChartScatterCommandGroup"
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem9.DropDownControl = Me.CommandBarGalleryDropDown11
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem9.Id = 168
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem9.Name = "SpreadsheetCommandBarButtonGalleryDropDownItem9"
        '
        'CommandBarGalleryDropDown11
        '
        Me.CommandBarGalleryDropDown11.Gallery.AllowFilter = False
        SpreadsheetCommandGalleryItemGroup25.CommandName = "InsertChartScatterCommandGroup"
        SpreadsheetCommandGalleryItem47.CommandName = "InsertChartScatterMarkers"
        SpreadsheetCommandGalleryItem48.CommandName = "InsertChartScatterSmoothLinesAndMarkers"
        SpreadsheetCommandGalleryItem49.CommandName = "InsertChartScatterSmoothLines"
        SpreadsheetCommandGalleryItem50.CommandName = "InsertChartScatterLinesAndMarkers"
        SpreadsheetCommandGalleryItem51.CommandName = "InsertChartScatterLines"
        SpreadsheetCommandGalleryItemGroup25.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem47, SpreadsheetCommandGalleryItem48, SpreadsheetCommandGalleryItem49, SpreadsheetCommandGalleryItem50, SpreadsheetCommandGalleryItem51})
        SpreadsheetCommandGalleryItemGroup26.CommandName = "InsertChartBubbleCommandGroup"
        SpreadsheetCommandGalleryItem52.CommandName = "InsertChartBubble"
        SpreadsheetCommandGalleryItem53.CommandName = "InsertChartBubble3D"
        SpreadsheetCommandGalleryItemGroup26.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem52, SpreadsheetCommandGalleryItem53})
        Me.CommandBarGalleryDropDown11.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {SpreadsheetCommandGalleryItemGroup25, SpreadsheetCommandGalleryItemGroup26})
        Me.CommandBarGalleryDropDown11.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.CommandBarGalleryDropDown11.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Auto
        Me.CommandBarGalleryDropDown11.Name = "CommandBarGalleryDropDown11"
        Me.CommandBarGalleryDropDown11.Ribbon = Me.RibbonControl
        '
        'SpreadsheetCommandBarButtonGalleryDropDownItem10
        '
        SpreadsheetCommandBarButtonGalleryDropDownItem10.CommandName = "InsertChartStatisticCommandGroup"
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem10.DropDownControl = Me.CommandBarGalleryDropDown12
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem10.Id = 169
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem10.Name = "SpreadsheetCommandBarButtonGalleryDropDownItem10"
        '
        'CommandBarGalleryDropDown12
        '
        Me.CommandBarGalleryDropDown12.Gallery.AllowFilter = False
        SpreadsheetCommandGalleryItemGroup27.CommandName = "InsertChartHistogramCommandGroup"
        SpreadsheetCommandGalleryItem54.CommandName = "InsertChartHistogram"
        SpreadsheetCommandGalleryItem55.CommandName = "InsertChartPareto"
        SpreadsheetCommandGalleryItemGroup27.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem54, SpreadsheetCommandGalleryItem55})
        SpreadsheetCommandGalleryItemGroup28.CommandName = "InsertChartBoxAndWhiskerCommandGroup"
        SpreadsheetCommandGalleryItem56.CommandName = "InsertChartBoxAndWhisker"
        SpreadsheetCommandGalleryItemGroup28.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem56})
        Me.CommandBarGalleryDropDown12.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {SpreadsheetCommandGalleryItemGroup27, SpreadsheetCommandGalleryItemGroup28})
        Me.CommandBarGalleryDropDown12.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.CommandBarGalleryDropDown12.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Auto
        Me.CommandBarGalleryDropDown12.Name = "CommandBarGalleryDropDown12"
        Me.CommandBarGalleryDropDown12.Ribbon = Me.RibbonControl
        '
        'SpreadsheetCommandBarButtonGalleryDropDownItem11
        '
        SpreadsheetCommandBarButtonGalleryDropDownItem11.CommandName = "InsertChartHierarchyCommandGroup"
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem11.DropDownControl = Me.CommandBarGalleryDropDown13
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem11.Id = 170
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem11.Name = "SpreadsheetCommandBarButtonGalleryDropDownItem11"
        '
        'CommandBarGalleryDropDown13
        '
        Me.CommandBarGalleryDropDown13.Gallery.AllowFilter = False
        SpreadsheetCommandGalleryItemGroup29.CommandName = "InsertChartTreemapCommandGroup"
        SpreadsheetCommandGalleryItem57.CommandName = "InsertChartTreemap"
        SpreadsheetCommandGalleryItemGroup29.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem57})
        SpreadsheetCommandGalleryItemGroup30.CommandName = "InsertChartSunburstCommandGroup"
        SpreadsheetCommandGalleryItem58.CommandName = "InsertChartSunburst"
        SpreadsheetCommandGalleryItemGroup30.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem58})
        Me.CommandBarGalleryDropDown13.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {SpreadsheetCommandGalleryItemGroup29, SpreadsheetCommandGalleryItemGroup30})
        Me.CommandBarGalleryDropDown13.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.CommandBarGalleryDropDown13.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Auto
        Me.CommandBarGalleryDropDown13.Name = "CommandBarGalleryDropDown13"
        Me.CommandBarGalleryDropDown13.Ribbon = Me.RibbonControl
        '
        'SpreadsheetCommandBarButtonGalleryDropDownItem12
        '
        SpreadsheetCommandBarButtonGalleryDropDownItem12.CommandName = "InsertChartOtherCommandGroup"
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem12.DropDownControl = Me.CommandBarGalleryDropDown14
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem12.Id = 171
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem12.Name = "SpreadsheetCommandBarButtonGalleryDropDownItem12"
        '
        'CommandBarGalleryDropDown14
        '
        Me.CommandBarGalleryDropDown14.Gallery.AllowFilter = False
        SpreadsheetCommandGalleryItemGroup31.CommandName = "InsertChartWaterfallCommandGroup"
        SpreadsheetCommandGalleryItem59.CommandName = "InsertChartWaterfall"
        SpreadsheetCommandGalleryItemGroup31.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem59})
        SpreadsheetCommandGalleryItemGroup32.CommandName = "InsertChartFunnelCommandGroup"
        SpreadsheetCommandGalleryItem60.CommandName = "InsertChartFunnel"
        SpreadsheetCommandGalleryItemGroup32.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem60})
        SpreadsheetCommandGalleryItemGroup33.CommandName = "InsertChartStockCommandGroup"
        SpreadsheetCommandGalleryItem61.CommandName = "InsertChartStockHighLowClose"
        SpreadsheetCommandGalleryItem62.CommandName = "InsertChartStockOpenHighLowClose"
        SpreadsheetCommandGalleryItem63.CommandName = "InsertChartStockVolumeHighLowClose"
        SpreadsheetCommandGalleryItem64.CommandName = "InsertChartStockVolumeOpenHighLowClose"
        SpreadsheetCommandGalleryItemGroup33.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem61, SpreadsheetCommandGalleryItem62, SpreadsheetCommandGalleryItem63, SpreadsheetCommandGalleryItem64})
        SpreadsheetCommandGalleryItemGroup34.CommandName = "InsertChartRadarCommandGroup"
        SpreadsheetCommandGalleryItem65.CommandName = "InsertChartRadar"
        SpreadsheetCommandGalleryItem66.CommandName = "InsertChartRadarWithMarkers"
        SpreadsheetCommandGalleryItem67.CommandName = "InsertChartRadarFilled"
        SpreadsheetCommandGalleryItemGroup34.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem65, SpreadsheetCommandGalleryItem66, SpreadsheetCommandGalleryItem67})
        Me.CommandBarGalleryDropDown14.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {SpreadsheetCommandGalleryItemGroup31, SpreadsheetCommandGalleryItemGroup32, SpreadsheetCommandGalleryItemGroup33, SpreadsheetCommandGalleryItemGroup34})
        Me.CommandBarGalleryDropDown14.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.CommandBarGalleryDropDown14.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Auto
        Me.CommandBarGalleryDropDown14.Name = "CommandBarGalleryDropDown14"
        Me.CommandBarGalleryDropDown14.Ribbon = Me.RibbonControl
        '
        'SpreadsheetCommandBarButtonItem110
        '
        SpreadsheetCommandBarButtonItem110.CommandName = "InsertHyperlink"
        Me.SpreadsheetCommandBarButtonItem110.Id = 172
        Me.SpreadsheetCommandBarButtonItem110.Name = "SpreadsheetCommandBarButtonItem110"
        '
        'SpreadsheetCommandBarButtonItem111
        '
        SpreadsheetCommandBarButtonItem111.CommandName = "InsertSymbol"
        Me.SpreadsheetCommandBarButtonItem111.Id = 173
        Me.SpreadsheetCommandBarButtonItem111.Name = "SpreadsheetCommandBarButtonItem111"
        '
        'SpreadsheetCommandBarSubItem17
        '
        SpreadsheetCommandBarSubItem17.CommandName = "PageSetupMarginsCommandGroup"
        Me.SpreadsheetCommandBarSubItem17.Id = 174
        Me.SpreadsheetCommandBarSubItem17.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarCheckItem15), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarCheckItem16), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarCheckItem17), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem112)})
        Me.SpreadsheetCommandBarSubItem17.Name = "SpreadsheetCommandBarSubItem17"
        '
        'SpreadsheetCommandBarCheckItem15
        '
        Me.SpreadsheetCommandBarCheckItem15.CaptionDependOnUnits = True
        SpreadsheetCommandBarCheckItem15.CommandName = "PageSetupMarginsNormal"
        Me.SpreadsheetCommandBarCheckItem15.Id = 175
        Me.SpreadsheetCommandBarCheckItem15.Name = "SpreadsheetCommandBarCheckItem15"
        Me.SpreadsheetCommandBarCheckItem15.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarCheckItem16
        '
        Me.SpreadsheetCommandBarCheckItem16.CaptionDependOnUnits = True
        SpreadsheetCommandBarCheckItem16.CommandName = "PageSetupMarginsWide"
        Me.SpreadsheetCommandBarCheckItem16.Id = 176
        Me.SpreadsheetCommandBarCheckItem16.Name = "SpreadsheetCommandBarCheckItem16"
        Me.SpreadsheetCommandBarCheckItem16.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarCheckItem17
        '
        Me.SpreadsheetCommandBarCheckItem17.CaptionDependOnUnits = True
        SpreadsheetCommandBarCheckItem17.CommandName = "PageSetupMarginsNarrow"
        Me.SpreadsheetCommandBarCheckItem17.Id = 177
        Me.SpreadsheetCommandBarCheckItem17.Name = "SpreadsheetCommandBarCheckItem17"
        Me.SpreadsheetCommandBarCheckItem17.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonItem112
        '
        SpreadsheetCommandBarButtonItem112.CommandName = "PageSetupCustomMargins"
        Me.SpreadsheetCommandBarButtonItem112.Id = 178
        Me.SpreadsheetCommandBarButtonItem112.Name = "SpreadsheetCommandBarButtonItem112"
        '
        'SpreadsheetCommandBarSubItem18
        '
        SpreadsheetCommandBarSubItem18.CommandName = "PageSetupOrientationCommandGroup"
        Me.SpreadsheetCommandBarSubItem18.Id = 179
        Me.SpreadsheetCommandBarSubItem18.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarCheckItem18), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarCheckItem19)})
        Me.SpreadsheetCommandBarSubItem18.Name = "SpreadsheetCommandBarSubItem18"
        '
        'SpreadsheetCommandBarCheckItem18
        '
        SpreadsheetCommandBarCheckItem18.CommandName = "PageSetupOrientationPortrait"
        Me.SpreadsheetCommandBarCheckItem18.Id = 180
        Me.SpreadsheetCommandBarCheckItem18.Name = "SpreadsheetCommandBarCheckItem18"
        '
        'SpreadsheetCommandBarCheckItem19
        '
        SpreadsheetCommandBarCheckItem19.CommandName = "PageSetupOrientationLandscape"
        Me.SpreadsheetCommandBarCheckItem19.Id = 181
        Me.SpreadsheetCommandBarCheckItem19.Name = "SpreadsheetCommandBarCheckItem19"
        '
        'PageSetupPaperKindItem1
        '
        Me.PageSetupPaperKindItem1.Id = 182
        Me.PageSetupPaperKindItem1.Name = "PageSetupPaperKindItem1"
        '
        'SpreadsheetCommandBarSubItem19
        '
        SpreadsheetCommandBarSubItem19.CommandName = "PageSetupPrintAreaCommandGroup"
        Me.SpreadsheetCommandBarSubItem19.Id = 183
        Me.SpreadsheetCommandBarSubItem19.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem113), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem114), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem115)})
        Me.SpreadsheetCommandBarSubItem19.Name = "SpreadsheetCommandBarSubItem19"
        '
        'SpreadsheetCommandBarButtonItem113
        '
        SpreadsheetCommandBarButtonItem113.CommandName = "PageSetupSetPrintArea"
        Me.SpreadsheetCommandBarButtonItem113.Id = 184
        Me.SpreadsheetCommandBarButtonItem113.Name = "SpreadsheetCommandBarButtonItem113"
        '
        'SpreadsheetCommandBarButtonItem114
        '
        SpreadsheetCommandBarButtonItem114.CommandName = "PageSetupClearPrintArea"
        Me.SpreadsheetCommandBarButtonItem114.Id = 185
        Me.SpreadsheetCommandBarButtonItem114.Name = "SpreadsheetCommandBarButtonItem114"
        '
        'SpreadsheetCommandBarButtonItem115
        '
        SpreadsheetCommandBarButtonItem115.CommandName = "PageSetupAddPrintArea"
        Me.SpreadsheetCommandBarButtonItem115.Id = 186
        Me.SpreadsheetCommandBarButtonItem115.Name = "SpreadsheetCommandBarButtonItem115"
        '
        'SpreadsheetCommandBarButtonItem116
        '
        SpreadsheetCommandBarButtonItem116.CommandName = "PageSetupPrintTitles"
        Me.SpreadsheetCommandBarButtonItem116.Id = 187
        Me.SpreadsheetCommandBarButtonItem116.Name = "SpreadsheetCommandBarButtonItem116"
        '
        'SpreadsheetCommandBarCheckItem20
        '
        Me.SpreadsheetCommandBarCheckItem20.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        SpreadsheetCommandBarCheckItem20.CommandName = "ViewShowGridlines"
        Me.SpreadsheetCommandBarCheckItem20.Id = 188
        Me.SpreadsheetCommandBarCheckItem20.Name = "SpreadsheetCommandBarCheckItem20"
        '
        'SpreadsheetCommandBarCheckItem21
        '
        Me.SpreadsheetCommandBarCheckItem21.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        SpreadsheetCommandBarCheckItem21.CommandName = "ViewShowHeadings"
        Me.SpreadsheetCommandBarCheckItem21.Id = 189
        Me.SpreadsheetCommandBarCheckItem21.Name = "SpreadsheetCommandBarCheckItem21"
        '
        'SpreadsheetCommandBarCheckItem22
        '
        Me.SpreadsheetCommandBarCheckItem22.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        SpreadsheetCommandBarCheckItem22.CommandName = "PageSetupPrintGridlines"
        Me.SpreadsheetCommandBarCheckItem22.Id = 190
        Me.SpreadsheetCommandBarCheckItem22.Name = "SpreadsheetCommandBarCheckItem22"
        '
        'SpreadsheetCommandBarCheckItem23
        '
        Me.SpreadsheetCommandBarCheckItem23.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        SpreadsheetCommandBarCheckItem23.CommandName = "PageSetupPrintHeadings"
        Me.SpreadsheetCommandBarCheckItem23.Id = 191
        Me.SpreadsheetCommandBarCheckItem23.Name = "SpreadsheetCommandBarCheckItem23"
        '
        'SpreadsheetCommandBarSubItem20
        '
        SpreadsheetCommandBarSubItem20.CommandName = "ArrangeBringForwardCommandGroup"
        Me.SpreadsheetCommandBarSubItem20.Id = 192
        Me.SpreadsheetCommandBarSubItem20.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem117), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem118)})
        Me.SpreadsheetCommandBarSubItem20.Name = "SpreadsheetCommandBarSubItem20"
        '
        'SpreadsheetCommandBarButtonItem117
        '
        SpreadsheetCommandBarButtonItem117.CommandName = "ArrangeBringForward"
        Me.SpreadsheetCommandBarButtonItem117.Id = 193
        Me.SpreadsheetCommandBarButtonItem117.Name = "SpreadsheetCommandBarButtonItem117"
        '
        'SpreadsheetCommandBarButtonItem118
        '
        SpreadsheetCommandBarButtonItem118.CommandName = "ArrangeBringToFront"
        Me.SpreadsheetCommandBarButtonItem118.Id = 194
        Me.SpreadsheetCommandBarButtonItem118.Name = "SpreadsheetCommandBarButtonItem118"
        '
        'SpreadsheetCommandBarSubItem21
        '
        SpreadsheetCommandBarSubItem21.CommandName = "ArrangeSendBackwardCommandGroup"
        Me.SpreadsheetCommandBarSubItem21.Id = 195
        Me.SpreadsheetCommandBarSubItem21.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem119), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem120)})
        Me.SpreadsheetCommandBarSubItem21.Name = "SpreadsheetCommandBarSubItem21"
        '
        'SpreadsheetCommandBarButtonItem119
        '
        SpreadsheetCommandBarButtonItem119.CommandName = "ArrangeSendBackward"
        Me.SpreadsheetCommandBarButtonItem119.Id = 196
        Me.SpreadsheetCommandBarButtonItem119.Name = "SpreadsheetCommandBarButtonItem119"
        '
        'SpreadsheetCommandBarButtonItem120
        '
        SpreadsheetCommandBarButtonItem120.CommandName = "ArrangeSendToBack"
        Me.SpreadsheetCommandBarButtonItem120.Id = 197
        Me.SpreadsheetCommandBarButtonItem120.Name = "SpreadsheetCommandBarButtonItem120"
        '
        'SpreadsheetCommandBarSubItem22
        '
        SpreadsheetCommandBarSubItem22.CommandName = "FunctionsAutoSumCommandGroup"
        Me.SpreadsheetCommandBarSubItem22.Id = 198
        Me.SpreadsheetCommandBarSubItem22.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem81), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem82), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem83), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem84), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem85)})
        Me.SpreadsheetCommandBarSubItem22.Name = "SpreadsheetCommandBarSubItem22"
        '
        'FunctionsFinancialItem1
        '
        Me.FunctionsFinancialItem1.Id = 199
        Me.FunctionsFinancialItem1.Name = "FunctionsFinancialItem1"
        '
        'FunctionsLogicalItem1
        '
        Me.FunctionsLogicalItem1.Id = 200
        Me.FunctionsLogicalItem1.Name = "FunctionsLogicalItem1"
        '
        'FunctionsTextItem1
        '
        Me.FunctionsTextItem1.Id = 201
        Me.FunctionsTextItem1.Name = "FunctionsTextItem1"
        '
        'FunctionsDateAndTimeItem1
        '
        Me.FunctionsDateAndTimeItem1.Id = 202
        Me.FunctionsDateAndTimeItem1.Name = "FunctionsDateAndTimeItem1"
        '
        'FunctionsLookupAndReferenceItem1
        '
        Me.FunctionsLookupAndReferenceItem1.Id = 203
        Me.FunctionsLookupAndReferenceItem1.Name = "FunctionsLookupAndReferenceItem1"
        '
        'FunctionsMathAndTrigonometryItem1
        '
        Me.FunctionsMathAndTrigonometryItem1.Id = 204
        Me.FunctionsMathAndTrigonometryItem1.Name = "FunctionsMathAndTrigonometryItem1"
        '
        'SpreadsheetCommandBarSubItem23
        '
        SpreadsheetCommandBarSubItem23.CommandName = "FunctionsMoreCommandGroup"
        Me.SpreadsheetCommandBarSubItem23.Id = 205
        Me.SpreadsheetCommandBarSubItem23.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FunctionsStatisticalItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FunctionsEngineeringItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FunctionsInformationItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FunctionsCompatibilityItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FunctionsWebItem1)})
        Me.SpreadsheetCommandBarSubItem23.Name = "SpreadsheetCommandBarSubItem23"
        '
        'FunctionsStatisticalItem1
        '
        Me.FunctionsStatisticalItem1.Id = 206
        Me.FunctionsStatisticalItem1.Name = "FunctionsStatisticalItem1"
        '
        'FunctionsEngineeringItem1
        '
        Me.FunctionsEngineeringItem1.Id = 207
        Me.FunctionsEngineeringItem1.Name = "FunctionsEngineeringItem1"
        '
        'FunctionsInformationItem1
        '
        Me.FunctionsInformationItem1.Id = 208
        Me.FunctionsInformationItem1.Name = "FunctionsInformationItem1"
        '
        'FunctionsCompatibilityItem1
        '
        Me.FunctionsCompatibilityItem1.Id = 209
        Me.FunctionsCompatibilityItem1.Name = "FunctionsCompatibilityItem1"
        '
        'FunctionsWebItem1
        '
        Me.FunctionsWebItem1.Id = 210
        Me.FunctionsWebItem1.Name = "FunctionsWebItem1"
        '
        'SpreadsheetCommandBarButtonItem121
        '
        SpreadsheetCommandBarButtonItem121.CommandName = "FormulasShowNameManager"
        Me.SpreadsheetCommandBarButtonItem121.Id = 211
        Me.SpreadsheetCommandBarButtonItem121.Name = "SpreadsheetCommandBarButtonItem121"
        '
        'SpreadsheetCommandBarButtonItem122
        '
        SpreadsheetCommandBarButtonItem122.CommandName = "FormulasDefineNameCommand"
        Me.SpreadsheetCommandBarButtonItem122.Id = 212
        Me.SpreadsheetCommandBarButtonItem122.Name = "SpreadsheetCommandBarButtonItem122"
        Me.SpreadsheetCommandBarButtonItem122.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'DefinedNameListItem1
        '
        Me.DefinedNameListItem1.Id = 213
        Me.DefinedNameListItem1.Name = "DefinedNameListItem1"
        Me.DefinedNameListItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'SpreadsheetCommandBarButtonItem123
        '
        SpreadsheetCommandBarButtonItem123.CommandName = "FormulasCreateDefinedNamesFromSelection"
        Me.SpreadsheetCommandBarButtonItem123.Id = 214
        Me.SpreadsheetCommandBarButtonItem123.Name = "SpreadsheetCommandBarButtonItem123"
        Me.SpreadsheetCommandBarButtonItem123.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'SpreadsheetCommandBarCheckItem24
        '
        SpreadsheetCommandBarCheckItem24.CommandName = "ViewShowFormulas"
        Me.SpreadsheetCommandBarCheckItem24.Id = 215
        Me.SpreadsheetCommandBarCheckItem24.Name = "SpreadsheetCommandBarCheckItem24"
        '
        'SpreadsheetCommandBarSubItem24
        '
        SpreadsheetCommandBarSubItem24.CommandName = "FormulasCalculationOptionsCommandGroup"
        Me.SpreadsheetCommandBarSubItem24.Id = 216
        Me.SpreadsheetCommandBarSubItem24.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarCheckItem25), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarCheckItem26)})
        Me.SpreadsheetCommandBarSubItem24.Name = "SpreadsheetCommandBarSubItem24"
        '
        'SpreadsheetCommandBarCheckItem25
        '
        SpreadsheetCommandBarCheckItem25.CommandName = "FormulasCalculationModeAutomatic"
        Me.SpreadsheetCommandBarCheckItem25.Id = 217
        Me.SpreadsheetCommandBarCheckItem25.Name = "SpreadsheetCommandBarCheckItem25"
        '
        'SpreadsheetCommandBarCheckItem26
        '
        SpreadsheetCommandBarCheckItem26.CommandName = "FormulasCalculationModeManual"
        Me.SpreadsheetCommandBarCheckItem26.Id = 218
        Me.SpreadsheetCommandBarCheckItem26.Name = "SpreadsheetCommandBarCheckItem26"
        '
        'SpreadsheetCommandBarButtonItem124
        '
        SpreadsheetCommandBarButtonItem124.CommandName = "FormulasCalculateNow"
        Me.SpreadsheetCommandBarButtonItem124.Id = 219
        Me.SpreadsheetCommandBarButtonItem124.Name = "SpreadsheetCommandBarButtonItem124"
        Me.SpreadsheetCommandBarButtonItem124.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'SpreadsheetCommandBarButtonItem125
        '
        SpreadsheetCommandBarButtonItem125.CommandName = "FormulasCalculateSheet"
        Me.SpreadsheetCommandBarButtonItem125.Id = 220
        Me.SpreadsheetCommandBarButtonItem125.Name = "SpreadsheetCommandBarButtonItem125"
        Me.SpreadsheetCommandBarButtonItem125.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'SpreadsheetCommandBarSubItem25
        '
        SpreadsheetCommandBarSubItem25.CommandName = "DataToolsDataValidationCommandGroup"
        Me.SpreadsheetCommandBarSubItem25.Id = 221
        Me.SpreadsheetCommandBarSubItem25.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem126), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem127), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem128)})
        Me.SpreadsheetCommandBarSubItem25.Name = "SpreadsheetCommandBarSubItem25"
        '
        'SpreadsheetCommandBarButtonItem126
        '
        SpreadsheetCommandBarButtonItem126.CommandName = "DataToolsDataValidation"
        Me.SpreadsheetCommandBarButtonItem126.Id = 222
        Me.SpreadsheetCommandBarButtonItem126.Name = "SpreadsheetCommandBarButtonItem126"
        '
        'SpreadsheetCommandBarButtonItem127
        '
        SpreadsheetCommandBarButtonItem127.CommandName = "DataToolsCircleInvalidData"
        Me.SpreadsheetCommandBarButtonItem127.Id = 223
        Me.SpreadsheetCommandBarButtonItem127.Name = "SpreadsheetCommandBarButtonItem127"
        '
        'SpreadsheetCommandBarButtonItem128
        '
        SpreadsheetCommandBarButtonItem128.CommandName = "DataToolsClearValidationCircles"
        Me.SpreadsheetCommandBarButtonItem128.Id = 224
        Me.SpreadsheetCommandBarButtonItem128.Name = "SpreadsheetCommandBarButtonItem128"
        '
        'SpreadsheetCommandBarSubItem26
        '
        SpreadsheetCommandBarSubItem26.CommandName = "OutlineGroupCommandGroup"
    End Sub

End Class
