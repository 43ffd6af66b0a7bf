Partial Class F_DokumenteSpreadSheet
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten ist mit dem Code-Editor nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem1 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem2 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem3 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem4 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem5 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem6 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem7 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem8 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem9 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem10 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem11 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup1 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem12 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem13 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem14 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem15 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem16 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem17 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItemGroup2 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup()
        Dim SpreadsheetCommandGalleryItem18 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem19 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem20 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem21 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem22 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        Dim SpreadsheetCommandGalleryItem23 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem()
        '
        'SpreadsheetCommandBarButtonItem6
        '
        SpreadsheetCommandBarButtonItem6.Name = "SpreadsheetCommandBarButtonItem6"
        SpreadsheetCommandBarButtonItem6.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'BarButtonGroup2
        '
        BarButtonGroup2.Id = 2
        BarButtonGroup2.ItemLinks.Add(SpreadsheetCommandBarCheckItem1)
        BarButtonGroup2.ItemLinks.Add(SpreadsheetCommandBarCheckItem2)
        BarButtonGroup2.ItemLinks.Add(SpreadsheetCommandBarCheckItem3)
        BarButtonGroup2.ItemLinks.Add(SpreadsheetCommandBarCheckItem4)
        BarButtonGroup2.Name = "BarButtonGroup2"
        BarButtonGroup2.Tag = "{56C139FB-52E5-405B-A03F-FA7DCABD1D17}"
        '
        'SpreadsheetCommandBarCheckItem1
        '
        SpreadsheetCommandBarCheckItem1.ButtonGroupTag = "{56C139FB-52E5-405B-A03F-FA7DCABD1D17}"
        SpreadsheetCommandBarCheckItem1.CommandName = "FormatFontBold"
        SpreadsheetCommandBarCheckItem1.Id = 19
        SpreadsheetCommandBarCheckItem1.Name = "SpreadsheetCommandBarCheckItem1"
        SpreadsheetCommandBarCheckItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarCheckItem2
        '
        SpreadsheetCommandBarCheckItem2.ButtonGroupTag = "{56C139FB-52E5-405B-A03F-FA7DCABD1D17}"
        SpreadsheetCommandBarCheckItem2.CommandName = "FormatFontItalic"
        SpreadsheetCommandBarCheckItem2.Id = 20
        SpreadsheetCommandBarCheckItem2.Name = "SpreadsheetCommandBarCheckItem2"
        SpreadsheetCommandBarCheckItem2.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarCheckItem3
        '
        SpreadsheetCommandBarCheckItem3.ButtonGroupTag = "{56C139FB-52E5-405B-A03F-FA7DCABD1D17}"
        SpreadsheetCommandBarCheckItem3.CommandName = "FormatFontUnderline"
        SpreadsheetCommandBarCheckItem3.Id = 21
        SpreadsheetCommandBarCheckItem3.Name = "SpreadsheetCommandBarCheckItem3"
        SpreadsheetCommandBarCheckItem3.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarCheckItem4
        '
        SpreadsheetCommandBarCheckItem4.ButtonGroupTag = "{56C139FB-52E5-405B-A03F-FA7DCABD1D17}"
        SpreadsheetCommandBarCheckItem4.CommandName = "FormatFontStrikeout"
        SpreadsheetCommandBarCheckItem4.Id = 22
        SpreadsheetCommandBarCheckItem4.Name = "SpreadsheetCommandBarCheckItem4"
        SpreadsheetCommandBarCheckItem4.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'BarButtonGroup3
        '
        BarButtonGroup3.Id = 3
        BarButtonGroup3.ItemLinks.Add(SpreadsheetCommandBarSubItem1)
        BarButtonGroup3.Name = "BarButtonGroup3"
        BarButtonGroup3.Tag = "{DDB05A32-9207-4556-85CB-FE3403A197C7}"
        '
        'SpreadsheetCommandBarSubItem1
        '
        SpreadsheetCommandBarSubItem1.ButtonGroupTag = "{DDB05A32-9207-4556-85CB-FE3403A197C7}"
        SpreadsheetCommandBarSubItem1.CommandName = "FormatBordersCommandGroup"
        SpreadsheetCommandBarSubItem1.Id = 23
        SpreadsheetCommandBarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem7), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem8), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem9), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem10), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem11), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem12), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem13), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem14), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem15), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem16), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem17), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem18), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem19), New DevExpress.XtraBars.LinkPersistInfo(ChangeBorderLineColorItem1), New DevExpress.XtraBars.LinkPersistInfo(ChangeBorderLineStyleItem1)})
        SpreadsheetCommandBarSubItem1.Name = "SpreadsheetCommandBarSubItem1"
        SpreadsheetCommandBarSubItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarButtonItem7
        '
        SpreadsheetCommandBarButtonItem7.CommandName = "FormatBottomBorder"
        SpreadsheetCommandBarButtonItem7.Id = 24
        SpreadsheetCommandBarButtonItem7.Name = "SpreadsheetCommandBarButtonItem7"
        '
        'SpreadsheetCommandBarButtonItem8
        '
        SpreadsheetCommandBarButtonItem8.CommandName = "FormatTopBorder"
        SpreadsheetCommandBarButtonItem8.Id = 25
        SpreadsheetCommandBarButtonItem8.Name = "SpreadsheetCommandBarButtonItem8"
        '
        'SpreadsheetCommandBarButtonItem9
        '
        SpreadsheetCommandBarButtonItem9.CommandName = "FormatLeftBorder"
        SpreadsheetCommandBarButtonItem9.Id = 26
        SpreadsheetCommandBarButtonItem9.Name = "SpreadsheetCommandBarButtonItem9"
        '
        'SpreadsheetCommandBarButtonItem10
        '
        SpreadsheetCommandBarButtonItem10.CommandName = "FormatRightBorder"
        SpreadsheetCommandBarButtonItem10.Id = 27
        SpreadsheetCommandBarButtonItem10.Name = "SpreadsheetCommandBarButtonItem10"
        '
        'SpreadsheetCommandBarButtonItem11
        '
        SpreadsheetCommandBarButtonItem11.CommandName = "FormatNoBorders"
        SpreadsheetCommandBarButtonItem11.Id = 28
        SpreadsheetCommandBarButtonItem11.Name = "SpreadsheetCommandBarButtonItem11"
        '
        'SpreadsheetCommandBarButtonItem12
        '
        SpreadsheetCommandBarButtonItem12.CommandName = "FormatAllBorders"
        SpreadsheetCommandBarButtonItem12.Id = 29
        SpreadsheetCommandBarButtonItem12.Name = "SpreadsheetCommandBarButtonItem12"
        '
        'SpreadsheetCommandBarButtonItem13
        '
        SpreadsheetCommandBarButtonItem13.CommandName = "FormatOutsideBorders"
        SpreadsheetCommandBarButtonItem13.Id = 30
        SpreadsheetCommandBarButtonItem13.Name = "SpreadsheetCommandBarButtonItem13"
        '
        'SpreadsheetCommandBarButtonItem14
        '
        SpreadsheetCommandBarButtonItem14.CommandName = "FormatThickBorder"
        SpreadsheetCommandBarButtonItem14.Id = 31
        SpreadsheetCommandBarButtonItem14.Name = "SpreadsheetCommandBarButtonItem14"
        '
        'SpreadsheetCommandBarButtonItem15
        '
        SpreadsheetCommandBarButtonItem15.CommandName = "FormatBottomDoubleBorder"
        SpreadsheetCommandBarButtonItem15.Id = 32
        SpreadsheetCommandBarButtonItem15.Name = "SpreadsheetCommandBarButtonItem15"
        '
        'SpreadsheetCommandBarButtonItem16
        '
        SpreadsheetCommandBarButtonItem16.CommandName = "FormatBottomThickBorder"
        SpreadsheetCommandBarButtonItem16.Id = 33
        SpreadsheetCommandBarButtonItem16.Name = "SpreadsheetCommandBarButtonItem16"
        '
        'SpreadsheetCommandBarButtonItem17
        '
        SpreadsheetCommandBarButtonItem17.CommandName = "FormatTopAndBottomBorder"
        SpreadsheetCommandBarButtonItem17.Id = 34
        SpreadsheetCommandBarButtonItem17.Name = "SpreadsheetCommandBarButtonItem17"
        '
        'SpreadsheetCommandBarButtonItem18
        '
        SpreadsheetCommandBarButtonItem18.CommandName = "FormatTopAndThickBottomBorder"
        SpreadsheetCommandBarButtonItem18.Id = 35
        SpreadsheetCommandBarButtonItem18.Name = "SpreadsheetCommandBarButtonItem18"
        '
        'SpreadsheetCommandBarButtonItem19
        '
        SpreadsheetCommandBarButtonItem19.CommandName = "FormatTopAndDoubleBottomBorder"
        SpreadsheetCommandBarButtonItem19.Id = 36
        SpreadsheetCommandBarButtonItem19.Name = "SpreadsheetCommandBarButtonItem19"
        '
        'ChangeBorderLineColorItem1
        '
        ChangeBorderLineColorItem1.ActAsDropDown = True
        ChangeBorderLineColorItem1.Id = 37
        ChangeBorderLineColorItem1.Name = "ChangeBorderLineColorItem1"
        '
        'ChangeBorderLineStyleItem1
        '
        ChangeBorderLineStyleItem1.DropDownControl = CommandBarGalleryDropDown1
        ChangeBorderLineStyleItem1.Id = 38
        ChangeBorderLineStyleItem1.Name = "ChangeBorderLineStyleItem1"
        '
        'CommandBarGalleryDropDown1
        '
        '
        '
        '
        CommandBarGalleryDropDown1.Gallery.AllowFilter = False
        CommandBarGalleryDropDown1.Gallery.ColumnCount = 1
        CommandBarGalleryDropDown1.Gallery.DrawImageBackground = False
        CommandBarGalleryDropDown1.Gallery.ImageSize = New System.Drawing.Size(65, 46)
        CommandBarGalleryDropDown1.Gallery.ItemAutoSizeMode = DevExpress.XtraBars.Ribbon.Gallery.GalleryItemAutoSizeMode.None
        CommandBarGalleryDropDown1.Gallery.ItemSize = New System.Drawing.Size(136, 26)
        CommandBarGalleryDropDown1.Gallery.RowCount = 14
        CommandBarGalleryDropDown1.Gallery.ShowGroupCaption = False
        CommandBarGalleryDropDown1.Gallery.ShowItemText = True
        CommandBarGalleryDropDown1.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Show
        CommandBarGalleryDropDown1.Name = "CommandBarGalleryDropDown1"
        CommandBarGalleryDropDown1.Ribbon = RibbonControl
        '
        'BarButtonGroup4
        '
        BarButtonGroup4.Id = 4
        BarButtonGroup4.ItemLinks.Add(ChangeCellFillColorItem1)
        BarButtonGroup4.ItemLinks.Add(ChangeFontColorItem1)
        BarButtonGroup4.Name = "BarButtonGroup4"
        BarButtonGroup4.Tag = "{C2275623-04A3-41E8-8D6A-EB5C7F8541D1}"
        '
        'ChangeCellFillColorItem1
        '
        ChangeCellFillColorItem1.Id = 39
        ChangeCellFillColorItem1.Name = "ChangeCellFillColorItem1"
        '
        'ChangeFontColorItem1
        '
        ChangeFontColorItem1.Id = 40
        ChangeFontColorItem1.Name = "ChangeFontColorItem1"
        '
        'BarButtonGroup5
        '
        BarButtonGroup5.Id = 5
        BarButtonGroup5.ItemLinks.Add(SpreadsheetCommandBarCheckItem5)
        BarButtonGroup5.ItemLinks.Add(SpreadsheetCommandBarCheckItem6)
        BarButtonGroup5.ItemLinks.Add(SpreadsheetCommandBarCheckItem7)
        BarButtonGroup5.Name = "BarButtonGroup5"
        BarButtonGroup5.Tag = "{03A0322B-12A2-4434-A487-8B5AAF64CCFC}"
        '
        'SpreadsheetCommandBarCheckItem5
        '
        SpreadsheetCommandBarCheckItem5.ButtonGroupTag = "{03A0322B-12A2-4434-A487-8B5AAF64CCFC}"
        SpreadsheetCommandBarCheckItem5.CommandName = "FormatAlignmentTop"
        SpreadsheetCommandBarCheckItem5.Id = 41
        SpreadsheetCommandBarCheckItem5.Name = "SpreadsheetCommandBarCheckItem5"
        SpreadsheetCommandBarCheckItem5.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarCheckItem6
        '
        SpreadsheetCommandBarCheckItem6.ButtonGroupTag = "{03A0322B-12A2-4434-A487-8B5AAF64CCFC}"
        SpreadsheetCommandBarCheckItem6.CommandName = "FormatAlignmentMiddle"
        SpreadsheetCommandBarCheckItem6.Id = 42
        SpreadsheetCommandBarCheckItem6.Name = "SpreadsheetCommandBarCheckItem6"
        SpreadsheetCommandBarCheckItem6.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarCheckItem7
        '
        SpreadsheetCommandBarCheckItem7.ButtonGroupTag = "{03A0322B-12A2-4434-A487-8B5AAF64CCFC}"
        SpreadsheetCommandBarCheckItem7.CommandName = "FormatAlignmentBottom"
        SpreadsheetCommandBarCheckItem7.Id = 43
        SpreadsheetCommandBarCheckItem7.Name = "SpreadsheetCommandBarCheckItem7"
        SpreadsheetCommandBarCheckItem7.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'BarButtonGroup6
        '
        BarButtonGroup6.Id = 6
        BarButtonGroup6.ItemLinks.Add(SpreadsheetCommandBarCheckItem8)
        BarButtonGroup6.ItemLinks.Add(SpreadsheetCommandBarCheckItem9)
        BarButtonGroup6.ItemLinks.Add(SpreadsheetCommandBarCheckItem10)
        BarButtonGroup6.Name = "BarButtonGroup6"
        BarButtonGroup6.Tag = "{ECC693B7-EF59-4007-A0DB-A9550214A0F2}"
        '
        'SpreadsheetCommandBarCheckItem8
        '
        SpreadsheetCommandBarCheckItem8.ButtonGroupTag = "{ECC693B7-EF59-4007-A0DB-A9550214A0F2}"
        SpreadsheetCommandBarCheckItem8.CommandName = "FormatAlignmentLeft"
        SpreadsheetCommandBarCheckItem8.Id = 44
        SpreadsheetCommandBarCheckItem8.Name = "SpreadsheetCommandBarCheckItem8"
        SpreadsheetCommandBarCheckItem8.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarCheckItem9
        '
        SpreadsheetCommandBarCheckItem9.ButtonGroupTag = "{ECC693B7-EF59-4007-A0DB-A9550214A0F2}"
        SpreadsheetCommandBarCheckItem9.CommandName = "FormatAlignmentCenter"
        SpreadsheetCommandBarCheckItem9.Id = 45
        SpreadsheetCommandBarCheckItem9.Name = "SpreadsheetCommandBarCheckItem9"
        SpreadsheetCommandBarCheckItem9.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarCheckItem10
        '
        SpreadsheetCommandBarCheckItem10.ButtonGroupTag = "{ECC693B7-EF59-4007-A0DB-A9550214A0F2}"
        SpreadsheetCommandBarCheckItem10.CommandName = "FormatAlignmentRight"
        SpreadsheetCommandBarCheckItem10.Id = 46
        SpreadsheetCommandBarCheckItem10.Name = "SpreadsheetCommandBarCheckItem10"
        SpreadsheetCommandBarCheckItem10.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'BarButtonGroup7
        '
        BarButtonGroup7.Id = 7
        BarButtonGroup7.ItemLinks.Add(SpreadsheetCommandBarButtonItem20)
        BarButtonGroup7.ItemLinks.Add(SpreadsheetCommandBarButtonItem21)
        BarButtonGroup7.Name = "BarButtonGroup7"
        BarButtonGroup7.Tag = "{A5E37DED-106E-44FC-8044-CE3824C08225}"
        '
        'SpreadsheetCommandBarButtonItem20
        '
        SpreadsheetCommandBarButtonItem20.ButtonGroupTag = "{A5E37DED-106E-44FC-8044-CE3824C08225}"
        SpreadsheetCommandBarButtonItem20.CommandName = "FormatDecreaseIndent"
        SpreadsheetCommandBarButtonItem20.Id = 47
        SpreadsheetCommandBarButtonItem20.Name = "SpreadsheetCommandBarButtonItem20"
        SpreadsheetCommandBarButtonItem20.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarButtonItem21
        '
        SpreadsheetCommandBarButtonItem21.ButtonGroupTag = "{A5E37DED-106E-44FC-8044-CE3824C08225}"
        SpreadsheetCommandBarButtonItem21.CommandName = "FormatIncreaseIndent"
        SpreadsheetCommandBarButtonItem21.Id = 48
        SpreadsheetCommandBarButtonItem21.Name = "SpreadsheetCommandBarButtonItem21"
        SpreadsheetCommandBarButtonItem21.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarCheckItem11
        '
        SpreadsheetCommandBarCheckItem11.CommandName = "FormatWrapText"
        SpreadsheetCommandBarCheckItem11.Id = 49
        SpreadsheetCommandBarCheckItem11.Name = "SpreadsheetCommandBarCheckItem11"
        SpreadsheetCommandBarCheckItem11.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'SpreadsheetCommandBarSubItem2
        '
        SpreadsheetCommandBarSubItem2.CommandName = "EditingMergeCellsCommandGroup"
        SpreadsheetCommandBarSubItem2.Id = 50
        SpreadsheetCommandBarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarCheckItem12), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem22), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem23), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem24)})
        SpreadsheetCommandBarSubItem2.Name = "SpreadsheetCommandBarSubItem2"
        SpreadsheetCommandBarSubItem2.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'SpreadsheetCommandBarCheckItem12
        '
        SpreadsheetCommandBarCheckItem12.CommandName = "EditingMergeAndCenterCells"
        SpreadsheetCommandBarCheckItem12.Id = 51
        SpreadsheetCommandBarCheckItem12.Name = "SpreadsheetCommandBarCheckItem12"
        '
        'SpreadsheetCommandBarButtonItem22
        '
        SpreadsheetCommandBarButtonItem22.CommandName = "EditingMergeCellsAcross"
        SpreadsheetCommandBarButtonItem22.Id = 52
        SpreadsheetCommandBarButtonItem22.Name = "SpreadsheetCommandBarButtonItem22"
        '
        'SpreadsheetCommandBarButtonItem23
        '
        SpreadsheetCommandBarButtonItem23.CommandName = "EditingMergeCells"
        SpreadsheetCommandBarButtonItem23.Id = 53
        SpreadsheetCommandBarButtonItem23.Name = "SpreadsheetCommandBarButtonItem23"
        '
        'SpreadsheetCommandBarButtonItem24
        '
        SpreadsheetCommandBarButtonItem24.CommandName = "EditingUnmergeCells"
        SpreadsheetCommandBarButtonItem24.Id = 54
        SpreadsheetCommandBarButtonItem24.Name = "SpreadsheetCommandBarButtonItem24"
        '
        'BarButtonGroup8
        '
        BarButtonGroup8.Id = 8
        BarButtonGroup8.ItemLinks.Add(ChangeNumberFormatItem1)
        BarButtonGroup8.Name = "BarButtonGroup8"
        BarButtonGroup8.Tag = "{0B3A7A43-3079-4ce0-83A8-3789F5F6DC9F}"
        '
        'ChangeNumberFormatItem1
        '
        ChangeNumberFormatItem1.Edit = RepositoryItemPopupGalleryEdit1
        ChangeNumberFormatItem1.Id = 55
        ChangeNumberFormatItem1.Name = "ChangeNumberFormatItem1"
        '
        'RepositoryItemPopupGalleryEdit1
        '
        RepositoryItemPopupGalleryEdit1.AutoHeight = False
        RepositoryItemPopupGalleryEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        '
        '
        RepositoryItemPopupGalleryEdit1.Gallery.AllowFilter = False
        RepositoryItemPopupGalleryEdit1.Gallery.AutoFitColumns = False
        RepositoryItemPopupGalleryEdit1.Gallery.ColumnCount = 1
        RepositoryItemPopupGalleryEdit1.Gallery.FixedImageSize = False
        SpreadsheetCommandGalleryItem1.AlwaysUpdateDescription = True
        SpreadsheetCommandGalleryItem1.CaptionAsValue = True
        SpreadsheetCommandGalleryItem1.Checked = True
        SpreadsheetCommandGalleryItem1.CommandName = "FormatNumberGeneral"
        SpreadsheetCommandGalleryItem1.IsEmptyHint = True
        SpreadsheetCommandGalleryItem2.AlwaysUpdateDescription = True
        SpreadsheetCommandGalleryItem2.CaptionAsValue = True
        SpreadsheetCommandGalleryItem2.CommandName = "FormatNumberDecimal"
        SpreadsheetCommandGalleryItem2.IsEmptyHint = True
        SpreadsheetCommandGalleryItem3.AlwaysUpdateDescription = True
        SpreadsheetCommandGalleryItem3.CaptionAsValue = True
        SpreadsheetCommandGalleryItem3.CommandName = "FormatNumberAccountingCurrency"
        SpreadsheetCommandGalleryItem3.IsEmptyHint = True
        SpreadsheetCommandGalleryItem4.AlwaysUpdateDescription = True
        SpreadsheetCommandGalleryItem4.CaptionAsValue = True
        SpreadsheetCommandGalleryItem4.CommandName = "FormatNumberAccountingRegular"
        SpreadsheetCommandGalleryItem4.IsEmptyHint = True
        SpreadsheetCommandGalleryItem5.AlwaysUpdateDescription = True
        SpreadsheetCommandGalleryItem5.CaptionAsValue = True
        SpreadsheetCommandGalleryItem5.CommandName = "FormatNumberShortDate"
        SpreadsheetCommandGalleryItem5.IsEmptyHint = True
        SpreadsheetCommandGalleryItem6.AlwaysUpdateDescription = True
        SpreadsheetCommandGalleryItem6.CaptionAsValue = True
        SpreadsheetCommandGalleryItem6.CommandName = "FormatNumberLongDate"
        SpreadsheetCommandGalleryItem6.IsEmptyHint = True
        SpreadsheetCommandGalleryItem7.AlwaysUpdateDescription = True
        SpreadsheetCommandGalleryItem7.CaptionAsValue = True
        SpreadsheetCommandGalleryItem7.CommandName = "FormatNumberTime"
        SpreadsheetCommandGalleryItem7.IsEmptyHint = True
        SpreadsheetCommandGalleryItem8.AlwaysUpdateDescription = True
        SpreadsheetCommandGalleryItem8.CaptionAsValue = True
        SpreadsheetCommandGalleryItem8.CommandName = "FormatNumberPercentage"
        SpreadsheetCommandGalleryItem8.IsEmptyHint = True
        SpreadsheetCommandGalleryItem9.AlwaysUpdateDescription = True
        SpreadsheetCommandGalleryItem9.CaptionAsValue = True
        SpreadsheetCommandGalleryItem9.CommandName = "FormatNumberFraction"
        SpreadsheetCommandGalleryItem9.IsEmptyHint = True
        SpreadsheetCommandGalleryItem10.AlwaysUpdateDescription = True
        SpreadsheetCommandGalleryItem10.CaptionAsValue = True
        SpreadsheetCommandGalleryItem10.CommandName = "FormatNumberScientific"
        SpreadsheetCommandGalleryItem10.IsEmptyHint = True
        SpreadsheetCommandGalleryItem11.AlwaysUpdateDescription = True
        SpreadsheetCommandGalleryItem11.CaptionAsValue = True
        SpreadsheetCommandGalleryItem11.CommandName = "FormatNumberText"
        SpreadsheetCommandGalleryItem11.IsEmptyHint = True
        GalleryItemGroup1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem1, SpreadsheetCommandGalleryItem2, SpreadsheetCommandGalleryItem3, SpreadsheetCommandGalleryItem4, SpreadsheetCommandGalleryItem5, SpreadsheetCommandGalleryItem6, SpreadsheetCommandGalleryItem7, SpreadsheetCommandGalleryItem8, SpreadsheetCommandGalleryItem9, SpreadsheetCommandGalleryItem10, SpreadsheetCommandGalleryItem11})
        RepositoryItemPopupGalleryEdit1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1})
        RepositoryItemPopupGalleryEdit1.Gallery.ItemImageLayout = DevExpress.Utils.Drawing.ImageLayoutMode.MiddleLeft
        RepositoryItemPopupGalleryEdit1.Gallery.ItemImageLocation = DevExpress.Utils.Locations.Left
        RepositoryItemPopupGalleryEdit1.Gallery.RowCount = 11
        RepositoryItemPopupGalleryEdit1.Gallery.ShowGroupCaption = False
        RepositoryItemPopupGalleryEdit1.Gallery.ShowItemText = True
        RepositoryItemPopupGalleryEdit1.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Hide
        RepositoryItemPopupGalleryEdit1.Gallery.StretchItems = True
        RepositoryItemPopupGalleryEdit1.Name = "RepositoryItemPopupGalleryEdit1"
        RepositoryItemPopupGalleryEdit1.ShowButtons = False
        RepositoryItemPopupGalleryEdit1.ShowPopupCloseButton = False
        RepositoryItemPopupGalleryEdit1.ShowSizeGrip = False
        '
        'BarButtonGroup9
        '
        BarButtonGroup9.Id = 9
        BarButtonGroup9.ItemLinks.Add(SpreadsheetCommandBarSubItem3)
        BarButtonGroup9.ItemLinks.Add(SpreadsheetCommandBarButtonItem31)
        BarButtonGroup9.ItemLinks.Add(SpreadsheetCommandBarButtonItem32)
        BarButtonGroup9.Name = "BarButtonGroup9"
        BarButtonGroup9.Tag = "{508C2CE6-E1C8-4DD1-BA50-6C210FDB31B0}"
        '
        'SpreadsheetCommandBarSubItem3
        '
        SpreadsheetCommandBarSubItem3.ButtonGroupTag = "{508C2CE6-E1C8-4DD1-BA50-6C210FDB31B0}"
        SpreadsheetCommandBarSubItem3.CommandName = "FormatNumberAccountingCommandGroup"
        SpreadsheetCommandBarSubItem3.Id = 56
        SpreadsheetCommandBarSubItem3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem25), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem26), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem27), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem28), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem29), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem30)})
        SpreadsheetCommandBarSubItem3.Name = "SpreadsheetCommandBarSubItem3"
        SpreadsheetCommandBarSubItem3.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarButtonItem25
        '
        SpreadsheetCommandBarButtonItem25.CommandName = "FormatNumberAccountingDefault"
        SpreadsheetCommandBarButtonItem25.Id = 57
        SpreadsheetCommandBarButtonItem25.Name = "SpreadsheetCommandBarButtonItem25"
        '
        'SpreadsheetCommandBarButtonItem26
        '
        SpreadsheetCommandBarButtonItem26.CommandName = "FormatNumberAccountingUS"
        SpreadsheetCommandBarButtonItem26.Id = 58
        SpreadsheetCommandBarButtonItem26.Name = "SpreadsheetCommandBarButtonItem26"
        '
        'SpreadsheetCommandBarButtonItem27
        '
        SpreadsheetCommandBarButtonItem27.CommandName = "FormatNumberAccountingUK"
        SpreadsheetCommandBarButtonItem27.Id = 59
        SpreadsheetCommandBarButtonItem27.Name = "SpreadsheetCommandBarButtonItem27"
        '
        'SpreadsheetCommandBarButtonItem28
        '
        SpreadsheetCommandBarButtonItem28.CommandName = "FormatNumberAccountingEuro"
        SpreadsheetCommandBarButtonItem28.Id = 60
        SpreadsheetCommandBarButtonItem28.Name = "SpreadsheetCommandBarButtonItem28"
        '
        'SpreadsheetCommandBarButtonItem29
        '
        SpreadsheetCommandBarButtonItem29.CommandName = "FormatNumberAccountingPRC"
        SpreadsheetCommandBarButtonItem29.Id = 61
        SpreadsheetCommandBarButtonItem29.Name = "SpreadsheetCommandBarButtonItem29"
        '
        'SpreadsheetCommandBarButtonItem30
        '
        SpreadsheetCommandBarButtonItem30.CommandName = "FormatNumberAccountingSwiss"
        SpreadsheetCommandBarButtonItem30.Id = 62
        SpreadsheetCommandBarButtonItem30.Name = "SpreadsheetCommandBarButtonItem30"
        '
        'SpreadsheetCommandBarButtonItem31
        '
        SpreadsheetCommandBarButtonItem31.ButtonGroupTag = "{508C2CE6-E1C8-4DD1-BA50-6C210FDB31B0}"
        SpreadsheetCommandBarButtonItem31.CommandName = "FormatNumberPercent"
        SpreadsheetCommandBarButtonItem31.Id = 63
        SpreadsheetCommandBarButtonItem31.Name = "SpreadsheetCommandBarButtonItem31"
        SpreadsheetCommandBarButtonItem31.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarButtonItem32
        '
        SpreadsheetCommandBarButtonItem32.ButtonGroupTag = "{508C2CE6-E1C8-4DD1-BA50-6C210FDB31B0}"
        SpreadsheetCommandBarButtonItem32.CommandName = "FormatNumberAccounting"
        SpreadsheetCommandBarButtonItem32.Id = 64
        SpreadsheetCommandBarButtonItem32.Name = "SpreadsheetCommandBarButtonItem32"
        SpreadsheetCommandBarButtonItem32.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'BarButtonGroup10
        '
        BarButtonGroup10.Id = 10
        BarButtonGroup10.ItemLinks.Add(SpreadsheetCommandBarButtonItem33)
        BarButtonGroup10.ItemLinks.Add(SpreadsheetCommandBarButtonItem34)
        BarButtonGroup10.Name = "BarButtonGroup10"
        BarButtonGroup10.Tag = "{BBAB348B-BDB2-487A-A883-EFB9982DC698}"
        '
        'SpreadsheetCommandBarButtonItem33
        '
        SpreadsheetCommandBarButtonItem33.ButtonGroupTag = "{BBAB348B-BDB2-487A-A883-EFB9982DC698}"
        SpreadsheetCommandBarButtonItem33.CommandName = "FormatNumberIncreaseDecimal"
        SpreadsheetCommandBarButtonItem33.Id = 65
        SpreadsheetCommandBarButtonItem33.Name = "SpreadsheetCommandBarButtonItem33"
        SpreadsheetCommandBarButtonItem33.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarButtonItem34
        '
        SpreadsheetCommandBarButtonItem34.ButtonGroupTag = "{BBAB348B-BDB2-487A-A883-EFB9982DC698}"
        SpreadsheetCommandBarButtonItem34.CommandName = "FormatNumberDecreaseDecimal"
        SpreadsheetCommandBarButtonItem34.Id = 66
        SpreadsheetCommandBarButtonItem34.Name = "SpreadsheetCommandBarButtonItem34"
        SpreadsheetCommandBarButtonItem34.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SpreadsheetCommandBarSubItem7
        '
        SpreadsheetCommandBarSubItem7.CommandName = "ConditionalFormattingCommandGroup"
        SpreadsheetCommandBarSubItem7.Id = 67
        SpreadsheetCommandBarSubItem7.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarSubItem4), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarSubItem5), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonGalleryDropDownItem1), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonGalleryDropDownItem2), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonGalleryDropDownItem3), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem48), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarSubItem6), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem51)})
        SpreadsheetCommandBarSubItem7.Name = "SpreadsheetCommandBarSubItem7"
        '
        'SpreadsheetCommandBarSubItem4
        '
        SpreadsheetCommandBarSubItem4.CommandName = "ConditionalFormattingHighlightCellsRuleCommandGroup"
        SpreadsheetCommandBarSubItem4.Id = 75
        SpreadsheetCommandBarSubItem4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem35), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem36), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem37), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem38), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem39), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem40), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem41)})
        SpreadsheetCommandBarSubItem4.Name = "SpreadsheetCommandBarSubItem4"
        '
        'SpreadsheetCommandBarButtonItem35
        '
        SpreadsheetCommandBarButtonItem35.CommandName = "ConditionalFormattingGreaterThanRuleCommand"
        SpreadsheetCommandBarButtonItem35.Id = 68
        SpreadsheetCommandBarButtonItem35.Name = "SpreadsheetCommandBarButtonItem35"
        SpreadsheetCommandBarButtonItem35.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonItem36
        '
        SpreadsheetCommandBarButtonItem36.CommandName = "ConditionalFormattingLessThanRuleCommand"
        SpreadsheetCommandBarButtonItem36.Id = 69
        SpreadsheetCommandBarButtonItem36.Name = "SpreadsheetCommandBarButtonItem36"
        SpreadsheetCommandBarButtonItem36.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonItem37
        '
        SpreadsheetCommandBarButtonItem37.CommandName = "ConditionalFormattingBetweenRuleCommand"
        SpreadsheetCommandBarButtonItem37.Id = 70
        SpreadsheetCommandBarButtonItem37.Name = "SpreadsheetCommandBarButtonItem37"
        SpreadsheetCommandBarButtonItem37.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonItem38
        '
        SpreadsheetCommandBarButtonItem38.CommandName = "ConditionalFormattingEqualToRuleCommand"
        SpreadsheetCommandBarButtonItem38.Id = 71
        SpreadsheetCommandBarButtonItem38.Name = "SpreadsheetCommandBarButtonItem38"
        SpreadsheetCommandBarButtonItem38.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonItem39
        '
        SpreadsheetCommandBarButtonItem39.CommandName = "ConditionalFormattingTextContainsRuleCommand"
        SpreadsheetCommandBarButtonItem39.Id = 72
        SpreadsheetCommandBarButtonItem39.Name = "SpreadsheetCommandBarButtonItem39"
        SpreadsheetCommandBarButtonItem39.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonItem40
        '
        SpreadsheetCommandBarButtonItem40.CommandName = "ConditionalFormattingDateOccurringRuleCommand"
        SpreadsheetCommandBarButtonItem40.Id = 73
        SpreadsheetCommandBarButtonItem40.Name = "SpreadsheetCommandBarButtonItem40"
        SpreadsheetCommandBarButtonItem40.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonItem41
        '
        SpreadsheetCommandBarButtonItem41.CommandName = "ConditionalFormattingDuplicateValuesRuleCommand"
        SpreadsheetCommandBarButtonItem41.Id = 74
        SpreadsheetCommandBarButtonItem41.Name = "SpreadsheetCommandBarButtonItem41"
        SpreadsheetCommandBarButtonItem41.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarSubItem5
        '
        SpreadsheetCommandBarSubItem5.CommandName = "ConditionalFormattingTopBottomRuleCommandGroup"
        SpreadsheetCommandBarSubItem5.Id = 82
        SpreadsheetCommandBarSubItem5.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem42), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem43), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem44), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem45), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem46), New DevExpress.XtraBars.LinkPersistInfo(SpreadsheetCommandBarButtonItem47)})
        SpreadsheetCommandBarSubItem5.Name = "SpreadsheetCommandBarSubItem5"
        '
        'SpreadsheetCommandBarButtonItem42
        '
        SpreadsheetCommandBarButtonItem42.CommandName = "ConditionalFormattingTop10RuleCommand"
        SpreadsheetCommandBarButtonItem42.Id = 76
        SpreadsheetCommandBarButtonItem42.Name = "SpreadsheetCommandBarButtonItem42"
        SpreadsheetCommandBarButtonItem42.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonItem43
        '
        SpreadsheetCommandBarButtonItem43.CommandName = "ConditionalFormattingTop10PercentRuleCommand"
        SpreadsheetCommandBarButtonItem43.Id = 77
        SpreadsheetCommandBarButtonItem43.Name = "SpreadsheetCommandBarButtonItem43"
        SpreadsheetCommandBarButtonItem43.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonItem44
        '
        SpreadsheetCommandBarButtonItem44.CommandName = "ConditionalFormattingBottom10RuleCommand"
        SpreadsheetCommandBarButtonItem44.Id = 78
        SpreadsheetCommandBarButtonItem44.Name = "SpreadsheetCommandBarButtonItem44"
        SpreadsheetCommandBarButtonItem44.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonItem45
        '
        SpreadsheetCommandBarButtonItem45.CommandName = "ConditionalFormattingBottom10PercentRuleCommand"
        SpreadsheetCommandBarButtonItem45.Id = 79
        SpreadsheetCommandBarButtonItem45.Name = "SpreadsheetCommandBarButtonItem45"
        SpreadsheetCommandBarButtonItem45.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonItem46
        '
        SpreadsheetCommandBarButtonItem46.CommandName = "ConditionalFormattingAboveAverageRuleCommand"
        SpreadsheetCommandBarButtonItem46.Id = 80
        SpreadsheetCommandBarButtonItem46.Name = "SpreadsheetCommandBarButtonItem46"
        SpreadsheetCommandBarButtonItem46.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonItem47
        '
        SpreadsheetCommandBarButtonItem47.CommandName = "ConditionalFormattingBelowAverageRuleCommand"
        SpreadsheetCommandBarButtonItem47.Id = 81
        SpreadsheetCommandBarButtonItem47.Name = "SpreadsheetCommandBarButtonItem47"
        SpreadsheetCommandBarButtonItem47.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SpreadsheetCommandBarButtonGalleryDropDownItem1
        '
        SpreadsheetCommandBarButtonGalleryDropDownItem1.CommandName = "ConditionalFormattingDataBarsCommandGroup"
        SpreadsheetCommandBarButtonGalleryDropDownItem1.DropDownControl = CommandBarGalleryDropDown2
        SpreadsheetCommandBarButtonGalleryDropDownItem1.Id = 83
        SpreadsheetCommandBarButtonGalleryDropDownItem1.Name = "SpreadsheetCommandBarButtonGalleryDropDownItem1"
        SpreadsheetCommandBarButtonGalleryDropDownItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'CommandBarGalleryDropDown2
        '
        '
        '
        '
        CommandBarGalleryDropDown2.Gallery.AllowFilter = False
        SpreadsheetCommandGalleryItemGroup1.CommandName = "ConditionalFormattingDataBarsGradientFillCommandGroup"
        SpreadsheetCommandGalleryItem12.CommandName = "ConditionalFormattingDataBarGradientBlue"
        SpreadsheetCommandGalleryItem13.CommandName = "ConditionalFormattingDataBarGradientGreen"
        SpreadsheetCommandGalleryItem14.CommandName = "ConditionalFormattingDataBarGradientRed"
        SpreadsheetCommandGalleryItem15.CommandName = "ConditionalFormattingDataBarGradientOrange"
        SpreadsheetCommandGalleryItem16.CommandName = "ConditionalFormattingDataBarGradientLightBlue"
        SpreadsheetCommandGalleryItem17.CommandName = "ConditionalFormattingDataBarGradientPurple"
        SpreadsheetCommandGalleryItemGroup1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem12, SpreadsheetCommandGalleryItem13, SpreadsheetCommandGalleryItem14, SpreadsheetCommandGalleryItem15, SpreadsheetCommandGalleryItem16, SpreadsheetCommandGalleryItem17})
        SpreadsheetCommandGalleryItemGroup2.CommandName = "ConditionalFormattingDataBarsSolidFillCommandGroup"
        SpreadsheetCommandGalleryItem18.CommandName = "ConditionalFormattingDataBarSolidBlue"
        SpreadsheetCommandGalleryItem19.CommandName = "ConditionalFormattingDataBarSolidGreen"
        SpreadsheetCommandGalleryItem20.CommandName = "ConditionalFormattingDataBarSolidRed"
        SpreadsheetCommandGalleryItem21.CommandName = "ConditionalFormattingDataBarSolidOrange"
        SpreadsheetCommandGalleryItem22.CommandName = "ConditionalFormattingDataBarSolidLightBlue"
        SpreadsheetCommandGalleryItem23.CommandName = "ConditionalFormattingDataBarSolidPurple"
        SpreadsheetCommandGalleryItemGroup2.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {SpreadsheetCommandGalleryItem18, SpreadsheetCommandGalleryItem19, SpreadsheetCommandGalleryItem20, SpreadsheetCommandGalleryItem21, SpreadsheetCommandGalleryItem22, SpreadsheetCommandGalleryItem23})
        CommandBarGalleryDropDown2.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {SpreadsheetCommandGalleryItemGroup1, SpreadsheetCommandGalleryItemGroup2})
        CommandBarGalleryDropDown2.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        CommandBarGalleryDropDown2.Gallery.ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Show
        CommandBarGalleryDropDown2.Name = "CommandBarGalleryDropDown2"
        CommandBarGalleryDropDown2.Ribbon = RibbonControl
        '
        'SpreadsheetCommandBarButtonGalleryDropDownItem2
        '
        SpreadsheetCommandBarButtonGalleryDropDownItem2.CommandName = "ConditionalFormattingColorScalesCommandGroup"
        SpreadsheetCommandBarButtonGalleryDropDownItem2.DropDownControl = CommandBarGalleryDropDown3
        SpreadsheetCommandBarButtonGalleryDropDownItem2.Id = 84
        SpreadsheetCommandBarButtonGalleryDropDownItem2.Name = "SpreadsheetCommandBarButtonGalleryDropDownItem2"
        SpreadsheetCommandBarButtonGalleryDropDownItem2.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'CommandBarGalleryDropDown3
        '
        '
        '
        '
        CommandBarGalleryDropDown3.Gallery.AllowFilter = False

    End Sub

End Class
