Partial Class F_DokumenteSpreadSheet
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim colorScalesGroup As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim colorScaleGreenYellowRed As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim colorScaleRedYellowGreen As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim colorScaleGreenWhiteRed As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim colorScaleRedWhiteGreen As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim colorScaleBlueWhiteRed As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim colorScaleRedWhiteBlue As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim colorScaleWhiteRed As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim colorScaleRedWhite As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim colorScaleGreenWhite As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim colorScaleWhiteGreen As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim colorScaleGreenYellow As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim colorScaleYellowGreen As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetsDirectionalGroup As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim iconSetArrows3Colored As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetArrows3Grayed As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetArrows4Colored As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetArrows4Grayed As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetArrows5Colored As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetArrows5Grayed As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetTriangles3 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetsShapesGroup As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim iconSetTrafficLights3 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetTrafficLights3Rimmed As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetTrafficLights4 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetSigns3 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetRedToBlack As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetsIndicatorsGroup As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim iconSetSymbols3Circled As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetSymbols3 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetFlags3 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetsRatingsGroup As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim iconSetStars3 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetRatings4 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetRatings5 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetQuarters5 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim iconSetBoxes5 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartColumn2DGroup As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim chartColumnClustered2D As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartColumnStacked2D As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartColumnPercentStacked2D As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartColumn3DGroup As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim chartColumnClustered3D As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartColumnStacked3D As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartColumnPercentStacked3D As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartColumn3D As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartCylinderGroup As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim chartCylinderClustered As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartCylinderStacked As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartCylinderPercentStacked As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartCylinder As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartConeGroup As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim chartConeClustered As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartConeStacked As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartConePercentStacked As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartCone As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartPyramidGroup As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim chartPyramidClustered As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartPyramidStacked As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartPyramidPercentStacked As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim chartPyramid As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        colorScalesGroup.CommandName = "ConditionalFormattingColorScalesCommandGroup"
        colorScaleGreenYellowRed.CommandName = "ConditionalFormattingColorScaleGreenYellowRed"
        colorScaleRedYellowGreen.CommandName = "ConditionalFormattingColorScaleRedYellowGreen"
        colorScaleGreenWhiteRed.CommandName = "ConditionalFormattingColorScaleGreenWhiteRed"
        colorScaleRedWhiteGreen.CommandName = "ConditionalFormattingColorScaleRedWhiteGreen"
        colorScaleBlueWhiteRed.CommandName = "ConditionalFormattingColorScaleBlueWhiteRed"
        colorScaleRedWhiteBlue.CommandName = "ConditionalFormattingColorScaleRedWhiteBlue"
        colorScaleWhiteRed.CommandName = "ConditionalFormattingColorScaleWhiteRed"
        colorScaleRedWhite.CommandName = "ConditionalFormattingColorScaleRedWhite"
        colorScaleGreenWhite.CommandName = "ConditionalFormattingColorScaleGreenWhite"
        colorScaleWhiteGreen.CommandName = "ConditionalFormattingColorScaleWhiteGreen"
        colorScaleGreenYellow.CommandName = "ConditionalFormattingColorScaleGreenYellow"
        colorScaleYellowGreen.CommandName = "ConditionalFormattingColorScaleYellowGreen"
        colorScalesGroup.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {colorScaleGreenYellowRed, colorScaleRedYellowGreen, colorScaleGreenWhiteRed, colorScaleRedWhiteGreen, colorScaleBlueWhiteRed, colorScaleRedWhiteBlue, colorScaleWhiteRed, colorScaleRedWhite, colorScaleGreenWhite, colorScaleWhiteGreen, colorScaleGreenYellow, colorScaleYellowGreen})
        Me.CommandBarGalleryDropDown3.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {colorScalesGroup})
        Me.CommandBarGalleryDropDown3.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.CommandBarGalleryDropDown3.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Auto
        Me.CommandBarGalleryDropDown3.Name = "CommandBarGalleryDropDown3"
        Me.CommandBarGalleryDropDown3.Ribbon = Me.RibbonControl
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem3.CommandName = "ConditionalFormattingIconSetsCommandGroup"
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem3.DropDownControl = Me.CommandBarGalleryDropDown4
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem3.Id = 85
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem3.Name = "SpreadsheetCommandBarButtonGalleryDropDownItem3"
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem3.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        Me.CommandBarGalleryDropDown4.Gallery.AllowFilter = False
        iconSetsDirectionalGroup.CommandName = "ConditionalFormattingIconSetsDirectionalCommandGroup"
        iconSetArrows3Colored.CommandName = "ConditionalFormattingIconSetArrows3Colored"
        iconSetArrows3Grayed.CommandName = "ConditionalFormattingIconSetArrows3Grayed"
        iconSetArrows4Colored.CommandName = "ConditionalFormattingIconSetArrows4Colored"
        iconSetArrows4Grayed.CommandName = "ConditionalFormattingIconSetArrows4Grayed"
        iconSetArrows5Colored.CommandName = "ConditionalFormattingIconSetArrows5Colored"
        iconSetArrows5Grayed.CommandName = "ConditionalFormattingIconSetArrows5Grayed"
        iconSetTriangles3.CommandName = "ConditionalFormattingIconSetTriangles3"
        iconSetsDirectionalGroup.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {iconSetArrows3Colored, iconSetArrows3Grayed, iconSetArrows4Colored, iconSetArrows4Grayed, iconSetArrows5Colored, iconSetArrows5Grayed, iconSetTriangles3})
        iconSetsShapesGroup.CommandName = "ConditionalFormattingIconSetsShapesCommandGroup"
        iconSetTrafficLights3.CommandName = "ConditionalFormattingIconSetTrafficLights3"
        iconSetTrafficLights3Rimmed.CommandName = "ConditionalFormattingIconSetTrafficLights3Rimmed"
        iconSetTrafficLights4.CommandName = "ConditionalFormattingIconSetTrafficLights4"
        iconSetSigns3.CommandName = "ConditionalFormattingIconSetSigns3"
        iconSetRedToBlack.CommandName = "ConditionalFormattingIconSetRedToBlack"
        iconSetsShapesGroup.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {iconSetTrafficLights3, iconSetTrafficLights3Rimmed, iconSetTrafficLights4, iconSetSigns3, iconSetRedToBlack})
        iconSetsIndicatorsGroup.CommandName = "ConditionalFormattingIconSetsIndicatorsCommandGroup"
        iconSetSymbols3Circled.CommandName = "ConditionalFormattingIconSetSymbols3Circled"
        iconSetSymbols3.CommandName = "ConditionalFormattingIconSetSymbols3"
        iconSetFlags3.CommandName = "ConditionalFormattingIconSetFlags3"
        iconSetsIndicatorsGroup.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {iconSetSymbols3Circled, iconSetSymbols3, iconSetFlags3})
        iconSetsRatingsGroup.CommandName = "ConditionalFormattingIconSetsRatingsCommandGroup"
        iconSetStars3.CommandName = "ConditionalFormattingIconSetStars3"
        iconSetRatings4.CommandName = "ConditionalFormattingIconSetRatings4"
        iconSetRatings5.CommandName = "ConditionalFormattingIconSetRatings5"
        iconSetQuarters5.CommandName = "ConditionalFormattingIconSetQuarters5"
        iconSetBoxes5.CommandName = "ConditionalFormattingIconSetBoxes5"
        iconSetsRatingsGroup.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {iconSetStars3, iconSetRatings4, iconSetRatings5, iconSetQuarters5, iconSetBoxes5})
        Me.CommandBarGalleryDropDown4.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {iconSetsDirectionalGroup, iconSetsShapesGroup, iconSetsIndicatorsGroup, iconSetsRatingsGroup})
        Me.CommandBarGalleryDropDown4.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.CommandBarGalleryDropDown4.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Auto
        Me.CommandBarGalleryDropDown4.Name = "CommandBarGalleryDropDown4"
        Me.CommandBarGalleryDropDown4.Ribbon = Me.RibbonControl
        Me.SpreadsheetCommandBarButtonItem48.CommandName = "NewConditionalFormattingRule"
        Me.SpreadsheetCommandBarButtonItem48.Id = 86
        Me.SpreadsheetCommandBarButtonItem48.Name = "SpreadsheetCommandBarButtonItem48"
        Me.SpreadsheetCommandBarSubItem6.CommandName = "ConditionalFormattingRemoveCommandGroup"
        Me.SpreadsheetCommandBarSubItem6.Id = 89
        Me.SpreadsheetCommandBarSubItem6.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem49), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem50)})
        Me.SpreadsheetCommandBarSubItem6.Name = "SpreadsheetCommandBarSubItem6"
        Me.SpreadsheetCommandBarButtonItem49.CommandName = "ConditionalFormattingRemoveFromSheet"
        Me.SpreadsheetCommandBarButtonItem49.Id = 87
        Me.SpreadsheetCommandBarButtonItem49.Name = "SpreadsheetCommandBarButtonItem49"
        Me.SpreadsheetCommandBarButtonItem50.CommandName = "ConditionalFormattingRemove"
        Me.SpreadsheetCommandBarButtonItem50.Id = 88
        Me.SpreadsheetCommandBarButtonItem50.Name = "SpreadsheetCommandBarButtonItem50"
        Me.SpreadsheetCommandBarButtonItem51.CommandName = "ConditionalFormattingRulesManager"
        Me.SpreadsheetCommandBarButtonItem51.Id = 90
        Me.SpreadsheetCommandBarButtonItem51.Name = "SpreadsheetCommandBarButtonItem51"
        Me.GalleryFormatAsTableItem1.DropDownControl = Me.CommandBarGalleryDropDown5
        Me.GalleryFormatAsTableItem1.Id = 91
        Me.GalleryFormatAsTableItem1.Name = "GalleryFormatAsTableItem1"
        Me.CommandBarGalleryDropDown5.Gallery.AllowFilter = False
        Me.CommandBarGalleryDropDown5.Gallery.ColumnCount = 7
        Me.CommandBarGalleryDropDown5.Gallery.DrawImageBackground = False
        Me.CommandBarGalleryDropDown5.Gallery.ItemAutoSizeMode = DevExpress.XtraBars.Ribbon.Gallery.GalleryItemAutoSizeMode.None
        Me.CommandBarGalleryDropDown5.Gallery.ItemSize = New System.Drawing.Size(73, 58)
        Me.CommandBarGalleryDropDown5.Gallery.RowCount = 10
        Me.CommandBarGalleryDropDown5.Name = "CommandBarGalleryDropDown5"
        Me.CommandBarGalleryDropDown5.Ribbon = Me.RibbonControl
        Me.GalleryChangeStyleItem1.Gallery.DrawImageBackground = False
        Me.GalleryChangeStyleItem1.Gallery.ImageSize = New System.Drawing.Size(65, 46)
        Me.GalleryChangeStyleItem1.Gallery.ItemAutoSizeMode = DevExpress.XtraBars.Ribbon.Gallery.GalleryItemAutoSizeMode.None
        Me.GalleryChangeStyleItem1.Gallery.ItemSize = New System.Drawing.Size(106, 28)
        Me.GalleryChangeStyleItem1.Gallery.RowCount = 9
        Me.GalleryChangeStyleItem1.Gallery.ShowItemText = True
        Me.GalleryChangeStyleItem1.Id = 92
        Me.GalleryChangeStyleItem1.Name = "GalleryChangeStyleItem1"
        Me.SpreadsheetCommandBarSubItem8.CommandName = "InsertCellsCommandGroup"
        Me.SpreadsheetCommandBarSubItem8.Id = 93
        Me.SpreadsheetCommandBarSubItem8.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem52), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem53), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem54), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem55), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem56), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem57), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem58), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem59)})
        Me.SpreadsheetCommandBarSubItem8.Name = "SpreadsheetCommandBarSubItem8"
        Me.SpreadsheetCommandBarButtonItem52.CommandName = "InsertCells"
        Me.SpreadsheetCommandBarButtonItem52.Id = 94
        Me.SpreadsheetCommandBarButtonItem52.Name = "SpreadsheetCommandBarButtonItem52"
        Me.SpreadsheetCommandBarButtonItem53.CommandName = "InsertSheetRows"
        Me.SpreadsheetCommandBarButtonItem53.Id = 95
        Me.SpreadsheetCommandBarButtonItem53.Name = "SpreadsheetCommandBarButtonItem53"
        Me.SpreadsheetCommandBarButtonItem54.CommandName = "InsertSheetColumns"
        Me.SpreadsheetCommandBarButtonItem54.Id = 96
        Me.SpreadsheetCommandBarButtonItem54.Name = "SpreadsheetCommandBarButtonItem54"
        Me.SpreadsheetCommandBarButtonItem55.CommandName = "InsertTableRowsAbove"
        Me.SpreadsheetCommandBarButtonItem55.Id = 97
        Me.SpreadsheetCommandBarButtonItem55.Name = "SpreadsheetCommandBarButtonItem55"
        Me.SpreadsheetCommandBarButtonItem56.CommandName = "InsertTableRowBelow"
        Me.SpreadsheetCommandBarButtonItem56.Id = 98
        Me.SpreadsheetCommandBarButtonItem56.Name = "SpreadsheetCommandBarButtonItem56"
        Me.SpreadsheetCommandBarButtonItem57.CommandName = "InsertTableColumnsToTheLeft"
        Me.SpreadsheetCommandBarButtonItem57.Id = 99
        Me.SpreadsheetCommandBarButtonItem57.Name = "SpreadsheetCommandBarButtonItem57"
        Me.SpreadsheetCommandBarButtonItem58.CommandName = "InsertTableColumnToTheRight"
        Me.SpreadsheetCommandBarButtonItem58.Id = 100
        Me.SpreadsheetCommandBarButtonItem58.Name = "SpreadsheetCommandBarButtonItem58"
        Me.SpreadsheetCommandBarButtonItem59.CommandName = "InsertSheet"
        Me.SpreadsheetCommandBarButtonItem59.Id = 101
        Me.SpreadsheetCommandBarButtonItem59.Name = "SpreadsheetCommandBarButtonItem59"
        Me.SpreadsheetCommandBarSubItem9.CommandName = "RemoveCellsCommandGroup"
        Me.SpreadsheetCommandBarSubItem9.Id = 102
        Me.SpreadsheetCommandBarSubItem9.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem60), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem61), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem62), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem63), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem64), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem65)})
        Me.SpreadsheetCommandBarSubItem9.Name = "SpreadsheetCommandBarSubItem9"
        Me.SpreadsheetCommandBarButtonItem60.CommandName = "RemoveCells"
        Me.SpreadsheetCommandBarButtonItem60.Id = 103
        Me.SpreadsheetCommandBarButtonItem60.Name = "SpreadsheetCommandBarButtonItem60"
        Me.SpreadsheetCommandBarButtonItem61.CommandName = "RemoveSheetRows"
        Me.SpreadsheetCommandBarButtonItem61.Id = 104
        Me.SpreadsheetCommandBarButtonItem61.Name = "SpreadsheetCommandBarButtonItem61"
        Me.SpreadsheetCommandBarButtonItem62.CommandName = "RemoveSheetColumns"
        Me.SpreadsheetCommandBarButtonItem62.Id = 105
        Me.SpreadsheetCommandBarButtonItem62.Name = "SpreadsheetCommandBarButtonItem62"
        Me.SpreadsheetCommandBarButtonItem63.CommandName = "RemoveTableRows"
        Me.SpreadsheetCommandBarButtonItem63.Id = 106
        Me.SpreadsheetCommandBarButtonItem63.Name = "SpreadsheetCommandBarButtonItem63"
        Me.SpreadsheetCommandBarButtonItem64.CommandName = "RemoveTableColumns"
        Me.SpreadsheetCommandBarButtonItem64.Id = 107
        Me.SpreadsheetCommandBarButtonItem64.Name = "SpreadsheetCommandBarButtonItem64"
        Me.SpreadsheetCommandBarButtonItem65.CommandName = "RemoveSheet"
        Me.SpreadsheetCommandBarButtonItem65.Id = 108
        Me.SpreadsheetCommandBarButtonItem65.Name = "SpreadsheetCommandBarButtonItem65"
        Me.SpreadsheetCommandBarSubItem11.CommandName = "FormatCommandGroup"
        Me.SpreadsheetCommandBarSubItem11.Id = 109
        Me.SpreadsheetCommandBarSubItem11.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem66), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem67), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem68), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem69), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem70), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarSubItem10), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem77), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem78), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeSheetTabColorItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem79), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarCheckItem13), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem80)})
        Me.SpreadsheetCommandBarSubItem11.Name = "SpreadsheetCommandBarSubItem11"
        Me.SpreadsheetCommandBarButtonItem66.CommandName = "FormatRowHeight"
        Me.SpreadsheetCommandBarButtonItem66.Id = 110
        Me.SpreadsheetCommandBarButtonItem66.Name = "SpreadsheetCommandBarButtonItem66"
        Me.SpreadsheetCommandBarButtonItem67.CommandName = "FormatAutoFitRowHeight"
        Me.SpreadsheetCommandBarButtonItem67.Id = 111
        Me.SpreadsheetCommandBarButtonItem67.Name = "SpreadsheetCommandBarButtonItem67"
        Me.SpreadsheetCommandBarButtonItem68.CommandName = "FormatColumnWidth"
        Me.SpreadsheetCommandBarButtonItem68.Id = 112
        Me.SpreadsheetCommandBarButtonItem68.Name = "SpreadsheetCommandBarButtonItem68"
        Me.SpreadsheetCommandBarButtonItem69.CommandName = "FormatAutoFitColumnWidth"
        Me.SpreadsheetCommandBarButtonItem69.Id = 113
        Me.SpreadsheetCommandBarButtonItem69.Name = "SpreadsheetCommandBarButtonItem69"
        Me.SpreadsheetCommandBarButtonItem70.CommandName = "FormatDefaultColumnWidth"
        Me.SpreadsheetCommandBarButtonItem70.Id = 114
        Me.SpreadsheetCommandBarButtonItem70.Name = "SpreadsheetCommandBarButtonItem70"
        Me.SpreadsheetCommandBarSubItem10.CommandName = "HideAndUnhideCommandGroup"
        Me.SpreadsheetCommandBarSubItem10.Id = 121
        Me.SpreadsheetCommandBarSubItem10.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem71), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem72), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem73), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem74), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem75), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem76)})
        Me.SpreadsheetCommandBarSubItem10.Name = "SpreadsheetCommandBarSubItem10"
        Me.SpreadsheetCommandBarButtonItem71.CommandName = "HideRows"
        Me.SpreadsheetCommandBarButtonItem71.Id = 115
        Me.SpreadsheetCommandBarButtonItem71.Name = "SpreadsheetCommandBarButtonItem71"
        Me.SpreadsheetCommandBarButtonItem72.CommandName = "HideColumns"
        Me.SpreadsheetCommandBarButtonItem72.Id = 116
        Me.SpreadsheetCommandBarButtonItem72.Name = "SpreadsheetCommandBarButtonItem72"
        Me.SpreadsheetCommandBarButtonItem73.CommandName = "HideSheet"
        Me.SpreadsheetCommandBarButtonItem73.Id = 117
        Me.SpreadsheetCommandBarButtonItem73.Name = "SpreadsheetCommandBarButtonItem73"
        Me.SpreadsheetCommandBarButtonItem74.CommandName = "UnhideRows"
        Me.SpreadsheetCommandBarButtonItem74.Id = 118
        Me.SpreadsheetCommandBarButtonItem74.Name = "SpreadsheetCommandBarButtonItem74"
        Me.SpreadsheetCommandBarButtonItem75.CommandName = "UnhideColumns"
        Me.SpreadsheetCommandBarButtonItem75.Id = 119
        Me.SpreadsheetCommandBarButtonItem75.Name = "SpreadsheetCommandBarButtonItem75"
        Me.SpreadsheetCommandBarButtonItem76.CommandName = "UnhideSheet"
        Me.SpreadsheetCommandBarButtonItem76.Id = 120
        Me.SpreadsheetCommandBarButtonItem76.Name = "SpreadsheetCommandBarButtonItem76"
        Me.SpreadsheetCommandBarButtonItem77.CommandName = "RenameSheet"
        Me.SpreadsheetCommandBarButtonItem77.Id = 122
        Me.SpreadsheetCommandBarButtonItem77.Name = "SpreadsheetCommandBarButtonItem77"
        Me.SpreadsheetCommandBarButtonItem78.CommandName = "MoveOrCopySheet"
        Me.SpreadsheetCommandBarButtonItem78.Id = 123
        Me.SpreadsheetCommandBarButtonItem78.Name = "SpreadsheetCommandBarButtonItem78"
        Me.ChangeSheetTabColorItem1.ActAsDropDown = True
        Me.ChangeSheetTabColorItem1.Id = 124
        Me.ChangeSheetTabColorItem1.Name = "ChangeSheetTabColorItem1"
        Me.SpreadsheetCommandBarButtonItem79.CommandName = "ReviewProtectSheet"
        Me.SpreadsheetCommandBarButtonItem79.Id = 125
        Me.SpreadsheetCommandBarButtonItem79.Name = "SpreadsheetCommandBarButtonItem79"
        Me.SpreadsheetCommandBarCheckItem13.CommandName = "FormatCellLocked"
        Me.SpreadsheetCommandBarCheckItem13.Id = 126
        Me.SpreadsheetCommandBarCheckItem13.Name = "SpreadsheetCommandBarCheckItem13"
        Me.SpreadsheetCommandBarButtonItem80.CommandName = "FormatCellsContextMenuItem"
        Me.SpreadsheetCommandBarButtonItem80.Id = 127
        Me.SpreadsheetCommandBarButtonItem80.Name = "SpreadsheetCommandBarButtonItem80"
        Me.SpreadsheetCommandBarSubItem12.CommandName = "EditingAutoSumCommandGroup"
        Me.SpreadsheetCommandBarSubItem12.Id = 128
        Me.SpreadsheetCommandBarSubItem12.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem81), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem82), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem83), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem84), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem85)})
        Me.SpreadsheetCommandBarSubItem12.Name = "SpreadsheetCommandBarSubItem12"
        Me.SpreadsheetCommandBarSubItem12.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.SpreadsheetCommandBarButtonItem81.CommandName = "FunctionsInsertSum"
        Me.SpreadsheetCommandBarButtonItem81.Id = 129
        Me.SpreadsheetCommandBarButtonItem81.Name = "SpreadsheetCommandBarButtonItem81"
        Me.SpreadsheetCommandBarButtonItem82.CommandName = "FunctionsInsertAverage"
        Me.SpreadsheetCommandBarButtonItem82.Id = 130
        Me.SpreadsheetCommandBarButtonItem82.Name = "SpreadsheetCommandBarButtonItem82"
        Me.SpreadsheetCommandBarButtonItem83.CommandName = "FunctionsInsertCountNumbers"
        Me.SpreadsheetCommandBarButtonItem83.Id = 131
        Me.SpreadsheetCommandBarButtonItem83.Name = "SpreadsheetCommandBarButtonItem83"
        Me.SpreadsheetCommandBarButtonItem84.CommandName = "FunctionsInsertMax"
        Me.SpreadsheetCommandBarButtonItem84.Id = 132
        Me.SpreadsheetCommandBarButtonItem84.Name = "SpreadsheetCommandBarButtonItem84"
        Me.SpreadsheetCommandBarButtonItem85.CommandName = "FunctionsInsertMin"
        Me.SpreadsheetCommandBarButtonItem85.Id = 133
        Me.SpreadsheetCommandBarButtonItem85.Name = "SpreadsheetCommandBarButtonItem85"
        Me.SpreadsheetCommandBarSubItem13.CommandName = "EditingFillCommandGroup"
        Me.SpreadsheetCommandBarSubItem13.Id = 134
        Me.SpreadsheetCommandBarSubItem13.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem86), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem87), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem88), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem89)})
        Me.SpreadsheetCommandBarSubItem13.Name = "SpreadsheetCommandBarSubItem13"
        Me.SpreadsheetCommandBarSubItem13.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.SpreadsheetCommandBarButtonItem86.CommandName = "EditingFillDown"
        Me.SpreadsheetCommandBarButtonItem86.Id = 135
        Me.SpreadsheetCommandBarButtonItem86.Name = "SpreadsheetCommandBarButtonItem86"
        Me.SpreadsheetCommandBarButtonItem87.CommandName = "EditingFillRight"
        Me.SpreadsheetCommandBarButtonItem87.Id = 136
        Me.SpreadsheetCommandBarButtonItem87.Name = "SpreadsheetCommandBarButtonItem87"
        Me.SpreadsheetCommandBarButtonItem88.CommandName = "EditingFillUp"
        Me.SpreadsheetCommandBarButtonItem88.Id = 137
        Me.SpreadsheetCommandBarButtonItem88.Name = "SpreadsheetCommandBarButtonItem88"
        Me.SpreadsheetCommandBarButtonItem89.CommandName = "EditingFillLeft"
        Me.SpreadsheetCommandBarButtonItem89.Id = 138
        Me.SpreadsheetCommandBarButtonItem89.Name = "SpreadsheetCommandBarButtonItem89"
        Me.SpreadsheetCommandBarSubItem14.CommandName = "FormatClearCommandGroup"
        Me.SpreadsheetCommandBarSubItem14.Id = 139
        Me.SpreadsheetCommandBarSubItem14.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem90), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem91), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem92), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem93), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem94), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem95)})
        Me.SpreadsheetCommandBarSubItem14.Name = "SpreadsheetCommandBarSubItem14"
        Me.SpreadsheetCommandBarSubItem14.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.SpreadsheetCommandBarButtonItem90.CommandName = "FormatClearAll"
        Me.SpreadsheetCommandBarButtonItem90.Id = 140
        Me.SpreadsheetCommandBarButtonItem90.Name = "SpreadsheetCommandBarButtonItem90"
        Me.SpreadsheetCommandBarButtonItem91.CommandName = "FormatClearFormats"
        Me.SpreadsheetCommandBarButtonItem91.Id = 141
        Me.SpreadsheetCommandBarButtonItem91.Name = "SpreadsheetCommandBarButtonItem91"
        Me.SpreadsheetCommandBarButtonItem92.CommandName = "FormatClearContents"
        Me.SpreadsheetCommandBarButtonItem92.Id = 142
        Me.SpreadsheetCommandBarButtonItem92.Name = "SpreadsheetCommandBarButtonItem92"
        Me.SpreadsheetCommandBarButtonItem93.CommandName = "FormatClearComments"
        Me.SpreadsheetCommandBarButtonItem93.Id = 143
        Me.SpreadsheetCommandBarButtonItem93.Name = "SpreadsheetCommandBarButtonItem93"
        Me.SpreadsheetCommandBarButtonItem94.CommandName = "FormatClearHyperlinks"
        Me.SpreadsheetCommandBarButtonItem94.Id = 144
        Me.SpreadsheetCommandBarButtonItem94.Name = "SpreadsheetCommandBarButtonItem94"
        Me.SpreadsheetCommandBarButtonItem95.CommandName = "FormatRemoveHyperlinks"
        Me.SpreadsheetCommandBarButtonItem95.Id = 145
        Me.SpreadsheetCommandBarButtonItem95.Name = "SpreadsheetCommandBarButtonItem95"
        Me.SpreadsheetCommandBarSubItem15.CommandName = "EditingSortAndFilterCommandGroup"
        Me.SpreadsheetCommandBarSubItem15.Id = 146
        Me.SpreadsheetCommandBarSubItem15.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem96), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem97), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarCheckItem14), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem98), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem99)})
        Me.SpreadsheetCommandBarSubItem15.Name = "SpreadsheetCommandBarSubItem15"
        Me.SpreadsheetCommandBarButtonItem96.CommandName = "DataSortAscending"
        Me.SpreadsheetCommandBarButtonItem96.Id = 147
        Me.SpreadsheetCommandBarButtonItem96.Name = "SpreadsheetCommandBarButtonItem96"
        Me.SpreadsheetCommandBarButtonItem97.CommandName = "DataSortDescending"
        Me.SpreadsheetCommandBarButtonItem97.Id = 148
        Me.SpreadsheetCommandBarButtonItem97.Name = "SpreadsheetCommandBarButtonItem97"
        Me.SpreadsheetCommandBarCheckItem14.CommandName = "DataFilterToggle"
        Me.SpreadsheetCommandBarCheckItem14.Id = 149
        Me.SpreadsheetCommandBarCheckItem14.Name = "SpreadsheetCommandBarCheckItem14"
        Me.SpreadsheetCommandBarButtonItem98.CommandName = "DataFilterClear"
        Me.SpreadsheetCommandBarButtonItem98.Id = 150
        Me.SpreadsheetCommandBarButtonItem98.Name = "SpreadsheetCommandBarButtonItem98"
        Me.SpreadsheetCommandBarButtonItem99.CommandName = "DataFilterReApply"
        Me.SpreadsheetCommandBarButtonItem99.Id = 151
        Me.SpreadsheetCommandBarButtonItem99.Name = "SpreadsheetCommandBarButtonItem99"
        Me.SpreadsheetCommandBarSubItem16.CommandName = "EditingFindAndSelectCommandGroup"
        Me.SpreadsheetCommandBarSubItem16.Id = 152
        Me.SpreadsheetCommandBarSubItem16.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem100), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem101), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem102), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem103), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem104), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem105), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem106)})
        Me.SpreadsheetCommandBarSubItem16.Name = "SpreadsheetCommandBarSubItem16"
        Me.SpreadsheetCommandBarButtonItem100.CommandName = "EditingFind"
        Me.SpreadsheetCommandBarButtonItem100.Id = 153
        Me.SpreadsheetCommandBarButtonItem100.Name = "SpreadsheetCommandBarButtonItem100"
        Me.SpreadsheetCommandBarButtonItem101.CommandName = "EditingReplace"
        Me.SpreadsheetCommandBarButtonItem101.Id = 154
        Me.SpreadsheetCommandBarButtonItem101.Name = "SpreadsheetCommandBarButtonItem101"
        Me.SpreadsheetCommandBarButtonItem102.CommandName = "EditingSelectFormulas"
        Me.SpreadsheetCommandBarButtonItem102.Id = 155
        Me.SpreadsheetCommandBarButtonItem102.Name = "SpreadsheetCommandBarButtonItem102"
        Me.SpreadsheetCommandBarButtonItem103.CommandName = "EditingSelectComments"
        Me.SpreadsheetCommandBarButtonItem103.Id = 156
        Me.SpreadsheetCommandBarButtonItem103.Name = "SpreadsheetCommandBarButtonItem103"
        Me.SpreadsheetCommandBarButtonItem104.CommandName = "EditingSelectConditionalFormatting"
        Me.SpreadsheetCommandBarButtonItem104.Id = 157
        Me.SpreadsheetCommandBarButtonItem104.Name = "SpreadsheetCommandBarButtonItem104"
        Me.SpreadsheetCommandBarButtonItem105.CommandName = "EditingSelectConstants"
        Me.SpreadsheetCommandBarButtonItem105.Id = 158
        Me.SpreadsheetCommandBarButtonItem105.Name = "SpreadsheetCommandBarButtonItem105"
        Me.SpreadsheetCommandBarButtonItem106.CommandName = "EditingSelectDataValidation"
        Me.SpreadsheetCommandBarButtonItem106.Id = 159
        Me.SpreadsheetCommandBarButtonItem106.Name = "SpreadsheetCommandBarButtonItem106"
        Me.SpreadsheetCommandBarButtonItem107.CommandName = "InsertPivotTable"
        Me.SpreadsheetCommandBarButtonItem107.Id = 160
        Me.SpreadsheetCommandBarButtonItem107.Name = "SpreadsheetCommandBarButtonItem107"
        Me.SpreadsheetCommandBarButtonItem108.CommandName = "InsertTable"
        Me.SpreadsheetCommandBarButtonItem108.Id = 161
        Me.SpreadsheetCommandBarButtonItem108.Name = "SpreadsheetCommandBarButtonItem108"
        Me.SpreadsheetCommandBarButtonItem109.CommandName = "InsertPicture"
        Me.SpreadsheetCommandBarButtonItem109.Id = 162
        Me.SpreadsheetCommandBarButtonItem109.Name = "SpreadsheetCommandBarButtonItem109"
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem4.CommandName = "InsertChartColumnCommandGroup"
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem4.DropDownControl = Me.CommandBarGalleryDropDown6
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem4.Id = 163
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem4.Name = "SpreadsheetCommandBarButtonGalleryDropDownItem4"
        Me.CommandBarGalleryDropDown6.Gallery.AllowFilter = False
        chartColumn2DGroup.CommandName = "InsertChartColumn2DCommandGroup"
        chartColumnClustered2D.CommandName = "InsertChartColumnClustered2D"
        chartColumnStacked2D.CommandName = "InsertChartColumnStacked2D"
        chartColumnPercentStacked2D.CommandName = "InsertChartColumnPercentStacked2D"
        chartColumn2DGroup.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartColumnClustered2D, chartColumnStacked2D, chartColumnPercentStacked2D})
        chartColumn3DGroup.CommandName = "InsertChartColumn3DCommandGroup"
        chartColumnClustered3D.CommandName = "InsertChartColumnClustered3D"
        chartColumnStacked3D.CommandName = "InsertChartColumnStacked3D"
        chartColumnPercentStacked3D.CommandName = "InsertChartColumnPercentStacked3D"
        chartColumn3D.CommandName = "InsertChartColumn3D"
        chartColumn3DGroup.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartColumnClustered3D, chartColumnStacked3D, chartColumnPercentStacked3D, chartColumn3D})
        chartCylinderGroup.CommandName = "InsertChartCylinderCommandGroup"
        chartCylinderClustered.CommandName = "InsertChartCylinderClustered"
        chartCylinderStacked.CommandName = "InsertChartCylinderStacked"
        chartCylinderPercentStacked.CommandName = "InsertChartCylinderPercentStacked"
        chartCylinder.CommandName = "InsertChartCylinder"
        chartCylinderGroup.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartCylinderClustered, chartCylinderStacked, chartCylinderPercentStacked, chartCylinder})
        chartConeGroup.CommandName = "InsertChartConeCommandGroup"
        chartConeClustered.CommandName = "InsertChartConeClustered"
        chartConeStacked.CommandName = "InsertChartConeStacked"
        chartConePercentStacked.CommandName = "InsertChartConePercentStacked"
        chartCone.CommandName = "InsertChartCone"
        chartConeGroup.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartConeClustered, chartConeStacked, chartConePercentStacked, chartCone})
        chartPyramidGroup.CommandName = "InsertChartPyramidCommandGroup"
        chartPyramidClustered.CommandName = "InsertChartPyramidClustered"
        chartPyramidStacked.CommandName = "InsertChartPyramidStacked"
        chartPyramidPercentStacked.CommandName = "InsertChartPyramidPercentStacked"
        chartPyramid.CommandName = "InsertChartPyramid"
        chartPyramidGroup.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartPyramidClustered, chartPyramidStacked, chartPyramidPercentStacked, chartPyramid})
        Me.CommandBarGalleryDropDown6.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {chartColumn2DGroup, chartColumn3DGroup, chartCylinderGroup, chartConeGroup, chartPyramidGroup})
        Me.CommandBarGalleryDropDown6.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.CommandBarGalleryDropDown6.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Auto
        Me.CommandBarGalleryDropDown6.Name = "CommandBarGalleryDropDown6"
        Me.CommandBarGalleryDropDown6.Ribbon = Me.RibbonControl
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem5.CommandName = "InsertChartLineCommandGroup"
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem5.DropDownControl = Me.CommandBarGalleryDropDown7
        Me.SpreadsheetCommandBarButtonGalleryDropDownItem5.Id = 164
    End Sub

    '''<summary>
    ''' SpreadsheetCommandBarButtonGalleryDropDownItem4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonGalleryDropDownItem4 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonGalleryDropDownItem

    '''<summary>
    ''' CommandBarGalleryDropDown6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CommandBarGalleryDropDown6 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown

    '''<summary>
    ''' SpreadsheetCommandBarButtonGalleryDropDownItem5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonGalleryDropDownItem5 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonGalleryDropDownItem

    '''<summary>
    ''' CommandBarGalleryDropDown7 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CommandBarGalleryDropDown7 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown

    '''<summary>
    ''' SpreadsheetCommandBarButtonGalleryDropDownItem6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonGalleryDropDownItem6 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonGalleryDropDownItem

    '''<summary>
    ''' CommandBarGalleryDropDown8 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CommandBarGalleryDropDown8 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown

    '''<summary>
    ''' SpreadsheetCommandBarButtonGalleryDropDownItem7 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonGalleryDropDownItem7 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonGalleryDropDownItem

    '''<summary>
    ''' CommandBarGalleryDropDown9 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CommandBarGalleryDropDown9 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown

    '''<summary>
    ''' CommandBarGalleryDropDown10 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CommandBarGalleryDropDown10 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown

    '''<summary>
    ''' SpreadsheetCommandBarSubItem4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarSubItem4 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem44 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem44 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem45 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem45 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonGalleryDropDownItem1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonGalleryDropDownItem1 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonGalleryDropDownItem

    '''<summary>
    ''' CommandBarGalleryDropDown1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CommandBarGalleryDropDown1 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown

    '''<summary>
    ''' SpreadsheetCommandBarButtonGalleryDropDownItem2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonGalleryDropDownItem2 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonGalleryDropDownItem

    '''<summary>
    ''' CommandBarGalleryDropDown2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CommandBarGalleryDropDown2 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown

    '''<summary>
    ''' SpreadsheetCommandBarButtonGalleryDropDownItem3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonGalleryDropDownItem3 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonGalleryDropDownItem

    '''<summary>
    ''' CommandBarGalleryDropDown3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CommandBarGalleryDropDown3 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown

    '''<summary>
    ''' CommandBarGalleryDropDown4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CommandBarGalleryDropDown4 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem48 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem48 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarSubItem6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarSubItem6 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem49 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem49 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem50 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem50 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem51 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem51 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' GalleryFormatAsTableItem1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents GalleryFormatAsTableItem1 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonGalleryDropDownItem

    '''<summary>
    ''' CommandBarGalleryDropDown5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CommandBarGalleryDropDown5 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown

    '''<summary>
    ''' GalleryChangeStyleItem1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents GalleryChangeStyleItem1 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarGalleryItem

    '''<summary>
    ''' SpreadsheetCommandBarSubItem8 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarSubItem8 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem52 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem52 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem53 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem53 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem54 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem54 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem55 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem55 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem56 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem56 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem57 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem57 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem58 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem58 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem59 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem59 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarSubItem9 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarSubItem9 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem

    '''<summary>
    ''' SpreadsheetCommandBarSubItem7 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarSubItem7 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem60 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem60 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem61 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem61 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem62 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem62 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem63 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem63 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem64 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem64 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem65 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem65 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarSubItem11 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarSubItem11 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem66 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem66 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem67 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem67 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem68 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem68 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem69 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem69 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem70 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem70 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarSubItem10 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarSubItem10 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem71 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem71 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem72 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem72 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem73 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem73 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem74 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem74 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem75 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem75 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem76 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem76 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem77 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem77 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem78 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem78 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' ChangeSheetTabColorItem1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ChangeSheetTabColorItem1 As DevExpress.XtraSpreadsheet.UI.ChangeSheetTabColorItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem79 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem79 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarCheckItem13 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarCheckItem13 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarCheckItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem80 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem80 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarSubItem12 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarSubItem12 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem81 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem81 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem82 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem82 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem83 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem83 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem84 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem84 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem85 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem85 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarSubItem13 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarSubItem13 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem86 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem86 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem87 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem87 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem88 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem88 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem89 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem89 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarSubItem14 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarSubItem14 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem90 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem90 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem91 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem91 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem92 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem92 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem93 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem93 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem94 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem94 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem95 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem95 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarSubItem15 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarSubItem15 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem96 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem96 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem97 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem97 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarCheckItem14 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarCheckItem14 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarCheckItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem98 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem98 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem99 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem99 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarSubItem16 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarSubItem16 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem100 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem100 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem101 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem101 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem102 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem102 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem103 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem103 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem104 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem104 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem105 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem105 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem106 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem106 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem107 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem107 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem108 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem108 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem

    '''<summary>
    ''' SpreadsheetCommandBarButtonItem109 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SpreadsheetCommandBarButtonItem109 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem


End Class
