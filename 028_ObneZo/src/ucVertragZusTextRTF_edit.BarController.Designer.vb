Partial Class ucVertragZusTextRTF_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        ClipboardRibbonPageGroup1.ItemLinks.Add(CutItem1, "X")
        ClipboardRibbonPageGroup1.ItemLinks.Add(CopyItem1, "C")
        ClipboardRibbonPageGroup1.ItemLinks.Add(PasteSpecialItem1)
        ClipboardRibbonPageGroup1.Name = "ClipboardRibbonPageGroup1"
        FontRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.True
        FontRibbonPageGroup1.ItemLinks.Add(BarButtonGroup1)
        FontRibbonPageGroup1.ItemLinks.Add(BarButtonGroup2)
        FontRibbonPageGroup1.ItemLinks.Add(BarButtonGroup3)
        FontRibbonPageGroup1.ItemLinks.Add(ChangeTextCaseItem1)
        FontRibbonPageGroup1.ItemLinks.Add(ClearFormattingItem1, "E")
        FontRibbonPageGroup1.Name = "FontRibbonPageGroup1"
        ParagraphRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.True
        ParagraphRibbonPageGroup1.ItemLinks.Add(BarButtonGroup4)
        ParagraphRibbonPageGroup1.ItemLinks.Add(BarButtonGroup5)
        ParagraphRibbonPageGroup1.ItemLinks.Add(BarButtonGroup6)
        ParagraphRibbonPageGroup1.ItemLinks.Add(BarButtonGroup7)
        ParagraphRibbonPageGroup1.Name = "ParagraphRibbonPageGroup1"
        EditingRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        EditingRibbonPageGroup1.ItemLinks.Add(FindItem1, "FD")
        EditingRibbonPageGroup1.ItemLinks.Add(ReplaceItem1, "R")
        EditingRibbonPageGroup1.Name = "EditingRibbonPageGroup1"
        InsertRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {PagesRibbonPageGroup1, TablesRibbonPageGroup1, IllustrationsRibbonPageGroup1, LinksRibbonPageGroup1, HeaderFooterRibbonPageGroup1, TextRibbonPageGroup1, SymbolsRibbonPageGroup1})
        InsertRibbonPage1.Name = "InsertRibbonPage1"
        PagesRibbonPageGroup1.AllowTextClipping = False
        PagesRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        PagesRibbonPageGroup1.ItemLinks.Add(InsertPageBreakItem21, "B")
        PagesRibbonPageGroup1.Name = "PagesRibbonPageGroup1"
        TablesRibbonPageGroup1.AllowTextClipping = False
        TablesRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        TablesRibbonPageGroup1.ItemLinks.Add(InsertTableItem1, "T")
        TablesRibbonPageGroup1.Name = "TablesRibbonPageGroup1"
        IllustrationsRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        IllustrationsRibbonPageGroup1.ItemLinks.Add(InsertPictureItem1, "P")
        IllustrationsRibbonPageGroup1.ItemLinks.Add(InsertFloatingPictureItem1)
        IllustrationsRibbonPageGroup1.Name = "IllustrationsRibbonPageGroup1"
        LinksRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        LinksRibbonPageGroup1.ItemLinks.Add(InsertBookmarkItem1, "K")
        LinksRibbonPageGroup1.ItemLinks.Add(InsertHyperlinkItem1, "I")
        LinksRibbonPageGroup1.Name = "LinksRibbonPageGroup1"
        HeaderFooterRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        HeaderFooterRibbonPageGroup1.ItemLinks.Add(EditPageHeaderItem1, "H")
        HeaderFooterRibbonPageGroup1.ItemLinks.Add(EditPageFooterItem1, "O")
        HeaderFooterRibbonPageGroup1.ItemLinks.Add(InsertPageNumberItem1, "NU")
        HeaderFooterRibbonPageGroup1.ItemLinks.Add(InsertPageCountItem1)
        HeaderFooterRibbonPageGroup1.Name = "HeaderFooterRibbonPageGroup1"
        TextRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        TextRibbonPageGroup1.ItemLinks.Add(InsertTextBoxItem1, "X")
        TextRibbonPageGroup1.Name = "TextRibbonPageGroup1"
        SymbolsRibbonPageGroup1.AllowTextClipping = False
        SymbolsRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        SymbolsRibbonPageGroup1.ItemLinks.Add(InsertSymbolItem1, "U")
        SymbolsRibbonPageGroup1.Name = "SymbolsRibbonPageGroup1"
        PageLayoutRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {PageSetupRibbonPageGroup1, PageBackgroundRibbonPageGroup1})
        PageLayoutRibbonPage1.Name = "PageLayoutRibbonPage1"
        PageSetupRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.True
        PageSetupRibbonPageGroup1.ItemLinks.Add(ChangeSectionPageMarginsItem1, "M")
        PageSetupRibbonPageGroup1.ItemLinks.Add(ChangeSectionPageOrientationItem1, "O")
        PageSetupRibbonPageGroup1.ItemLinks.Add(ChangeSectionPaperKindItem1, "SZ")
        PageSetupRibbonPageGroup1.ItemLinks.Add(ChangeSectionColumnsItem1, "J")
        PageSetupRibbonPageGroup1.ItemLinks.Add(InsertBreakItem1, "B")
        PageSetupRibbonPageGroup1.ItemLinks.Add(ChangeSectionLineNumberingItem1, "LN")
        PageSetupRibbonPageGroup1.Name = "PageSetupRibbonPageGroup1"
        PageBackgroundRibbonPageGroup1.AllowTextClipping = False
        PageBackgroundRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        PageBackgroundRibbonPageGroup1.ItemLinks.Add(ChangePageColorItem1, "PC")
        PageBackgroundRibbonPageGroup1.Name = "PageBackgroundRibbonPageGroup1"
        MailingsRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {MailMergeRibbonPageGroup1})
        MailingsRibbonPage1.Name = "MailingsRibbonPage1"
        MailMergeRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        MailMergeRibbonPageGroup1.ItemLinks.Add(InsertMergeFieldItem1)
        MailMergeRibbonPageGroup1.ItemLinks.Add(ShowAllFieldCodesItem1)
        MailMergeRibbonPageGroup1.ItemLinks.Add(ShowAllFieldResultsItem1)
        MailMergeRibbonPageGroup1.ItemLinks.Add(ToggleViewMergedDataItem1, "P")
        MailMergeRibbonPageGroup1.Name = "MailMergeRibbonPageGroup1"
        ViewRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {DocumentViewsRibbonPageGroup1, ShowRibbonPageGroup1, ZoomRibbonPageGroup1})
        ViewRibbonPage1.Name = "ViewRibbonPage1"
        DocumentViewsRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        DocumentViewsRibbonPageGroup1.ItemLinks.Add(SwitchToSimpleViewItem1, "L")
        DocumentViewsRibbonPageGroup1.ItemLinks.Add(SwitchToDraftViewItem1, "E")
        DocumentViewsRibbonPageGroup1.ItemLinks.Add(SwitchToPrintLayoutViewItem1, "P")
        DocumentViewsRibbonPageGroup1.Name = "DocumentViewsRibbonPageGroup1"
        ShowRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        ShowRibbonPageGroup1.ItemLinks.Add(ToggleShowHorizontalRulerItem1)
        ShowRibbonPageGroup1.ItemLinks.Add(ToggleShowVerticalRulerItem1)
        ShowRibbonPageGroup1.Name = "ShowRibbonPageGroup1"
        ZoomRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        ZoomRibbonPageGroup1.ItemLinks.Add(ZoomOutItem1)
        ZoomRibbonPageGroup1.ItemLinks.Add(ZoomInItem1)
        ZoomRibbonPageGroup1.Name = "ZoomRibbonPageGroup1"
        ReviewRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {DocumentProofingRibbonPageGroup1, DocumentProtectionRibbonPageGroup1, DocumentCommentRibbonPageGroup1})
        ReviewRibbonPage1.Name = "ReviewRibbonPage1"
        DocumentProofingRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        DocumentProofingRibbonPageGroup1.ItemLinks.Add(CheckSpellingItem1, "S")
        DocumentProofingRibbonPageGroup1.ItemLinks.Add(ChangeLanguageItem1)
        DocumentProofingRibbonPageGroup1.Name = "DocumentProofingRibbonPageGroup1"
        DocumentProtectionRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        DocumentProtectionRibbonPageGroup1.ItemLinks.Add(ProtectDocumentItem1)
        DocumentProtectionRibbonPageGroup1.ItemLinks.Add(ChangeRangeEditingPermissionsItem1)
        DocumentProtectionRibbonPageGroup1.ItemLinks.Add(UnprotectDocumentItem1)
        DocumentProtectionRibbonPageGroup1.Name = "DocumentProtectionRibbonPageGroup1"
        DocumentCommentRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        DocumentCommentRibbonPageGroup1.ItemLinks.Add(ChangeCommentItem1)
        DocumentCommentRibbonPageGroup1.ItemLinks.Add(ReviewersItem1)
        DocumentCommentRibbonPageGroup1.ItemLinks.Add(ReviewingPaneItem1)
        DocumentCommentRibbonPageGroup1.Name = "DocumentCommentRibbonPageGroup1"
        RichEditBarController1.BarItems.Add(PasteItem1)
        RichEditBarController1.BarItems.Add(CutItem1)
        RichEditBarController1.BarItems.Add(CopyItem1)
        RichEditBarController1.BarItems.Add(PasteSpecialItem1)
        RichEditBarController1.BarItems.Add(ChangeFontNameItem1)
        RichEditBarController1.BarItems.Add(ChangeFontSizeItem1)
        RichEditBarController1.BarItems.Add(FontSizeIncreaseItem1)
        RichEditBarController1.BarItems.Add(FontSizeDecreaseItem1)
        RichEditBarController1.BarItems.Add(ToggleFontBoldItem1)
        RichEditBarController1.BarItems.Add(ToggleFontItalicItem1)
        RichEditBarController1.BarItems.Add(ToggleFontUnderlineItem1)
        RichEditBarController1.BarItems.Add(ToggleFontDoubleUnderlineItem1)
        RichEditBarController1.BarItems.Add(ToggleFontStrikeoutItem1)
        RichEditBarController1.BarItems.Add(ToggleFontDoubleStrikeoutItem1)
        RichEditBarController1.BarItems.Add(ToggleFontSuperscriptItem1)
        RichEditBarController1.BarItems.Add(ToggleFontSubscriptItem1)
        RichEditBarController1.BarItems.Add(ChangeFontColorItem1)
        RichEditBarController1.BarItems.Add(ChangeFontBackColorItem1)
        RichEditBarController1.BarItems.Add(ChangeTextCaseItem1)
        RichEditBarController1.BarItems.Add(MakeTextUpperCaseItem1)
        RichEditBarController1.BarItems.Add(MakeTextLowerCaseItem1)
        RichEditBarController1.BarItems.Add(CapitalizeEachWordCaseItem1)
        RichEditBarController1.BarItems.Add(ToggleTextCaseItem1)
        RichEditBarController1.BarItems.Add(ClearFormattingItem1)
        RichEditBarController1.BarItems.Add(ToggleBulletedListItem1)
        RichEditBarController1.BarItems.Add(ToggleNumberingListItem1)
        RichEditBarController1.BarItems.Add(ToggleMultiLevelListItem1)
        RichEditBarController1.BarItems.Add(DecreaseIndentItem1)
        RichEditBarController1.BarItems.Add(IncreaseIndentItem1)
        RichEditBarController1.BarItems.Add(ToggleParagraphAlignmentLeftItem1)
        RichEditBarController1.BarItems.Add(ToggleParagraphAlignmentCenterItem1)
        RichEditBarController1.BarItems.Add(ToggleParagraphAlignmentRightItem1)
        RichEditBarController1.BarItems.Add(ToggleParagraphAlignmentJustifyItem1)
        RichEditBarController1.BarItems.Add(ToggleShowWhitespaceItem1)
        RichEditBarController1.BarItems.Add(ChangeParagraphLineSpacingItem1)
        RichEditBarController1.BarItems.Add(SetSingleParagraphSpacingItem1)
        RichEditBarController1.BarItems.Add(SetSesquialteralParagraphSpacingItem1)
        RichEditBarController1.BarItems.Add(SetDoubleParagraphSpacingItem1)
        RichEditBarController1.BarItems.Add(ShowLineSpacingFormItem1)
        RichEditBarController1.BarItems.Add(AddSpacingBeforeParagraphItem1)
        RichEditBarController1.BarItems.Add(RemoveSpacingBeforeParagraphItem1)
        RichEditBarController1.BarItems.Add(AddSpacingAfterParagraphItem1)
        RichEditBarController1.BarItems.Add(RemoveSpacingAfterParagraphItem1)
        RichEditBarController1.BarItems.Add(ChangeParagraphBackColorItem1)
        RichEditBarController1.BarItems.Add(GalleryChangeStyleItem1)
        RichEditBarController1.BarItems.Add(FindItem1)
        RichEditBarController1.BarItems.Add(ReplaceItem1)
        RichEditBarController1.BarItems.Add(InsertPageBreakItem21)
        RichEditBarController1.BarItems.Add(InsertTableItem1)
        RichEditBarController1.BarItems.Add(InsertPictureItem1)
        RichEditBarController1.BarItems.Add(InsertFloatingPictureItem1)
        RichEditBarController1.BarItems.Add(InsertBookmarkItem1)
        RichEditBarController1.BarItems.Add(InsertHyperlinkItem1)
        RichEditBarController1.BarItems.Add(EditPageHeaderItem1)
        RichEditBarController1.BarItems.Add(EditPageFooterItem1)
        RichEditBarController1.BarItems.Add(InsertPageNumberItem1)
        RichEditBarController1.BarItems.Add(InsertPageCountItem1)
        RichEditBarController1.BarItems.Add(InsertTextBoxItem1)
        RichEditBarController1.BarItems.Add(InsertSymbolItem1)
        RichEditBarController1.BarItems.Add(ChangeSectionPageMarginsItem1)
        RichEditBarController1.BarItems.Add(SetNormalSectionPageMarginsItem1)
        RichEditBarController1.BarItems.Add(SetNarrowSectionPageMarginsItem1)
        RichEditBarController1.BarItems.Add(SetModerateSectionPageMarginsItem1)
        RichEditBarController1.BarItems.Add(SetWideSectionPageMarginsItem1)
        RichEditBarController1.BarItems.Add(ShowPageMarginsSetupFormItem1)
        RichEditBarController1.BarItems.Add(ChangeSectionPageOrientationItem1)
        RichEditBarController1.BarItems.Add(SetPortraitPageOrientationItem1)
        RichEditBarController1.BarItems.Add(SetLandscapePageOrientationItem1)
        RichEditBarController1.BarItems.Add(ChangeSectionPaperKindItem1)
        RichEditBarController1.BarItems.Add(ChangeSectionColumnsItem1)
        RichEditBarController1.BarItems.Add(SetSectionOneColumnItem1)
        RichEditBarController1.BarItems.Add(SetSectionTwoColumnsItem1)
        RichEditBarController1.BarItems.Add(SetSectionThreeColumnsItem1)
        RichEditBarController1.BarItems.Add(ShowColumnsSetupFormItem1)
        RichEditBarController1.BarItems.Add(InsertBreakItem1)
        RichEditBarController1.BarItems.Add(InsertPageBreakItem1)
        RichEditBarController1.BarItems.Add(InsertColumnBreakItem1)
        RichEditBarController1.BarItems.Add(InsertSectionBreakNextPageItem1)
        RichEditBarController1.BarItems.Add(InsertSectionBreakEvenPageItem1)
        RichEditBarController1.BarItems.Add(InsertSectionBreakOddPageItem1)
        RichEditBarController1.BarItems.Add(ChangeSectionLineNumberingItem1)
        RichEditBarController1.BarItems.Add(SetSectionLineNumberingNoneItem1)
        RichEditBarController1.BarItems.Add(SetSectionLineNumberingContinuousItem1)
        RichEditBarController1.BarItems.Add(SetSectionLineNumberingRestartNewPageItem1)
        RichEditBarController1.BarItems.Add(SetSectionLineNumberingRestartNewSectionItem1)
        RichEditBarController1.BarItems.Add(ToggleParagraphSuppressLineNumbersItem1)
        RichEditBarController1.BarItems.Add(ShowLineNumberingFormItem1)
        RichEditBarController1.BarItems.Add(ChangePageColorItem1)
        RichEditBarController1.BarItems.Add(InsertMergeFieldItem1)
        RichEditBarController1.BarItems.Add(ShowAllFieldCodesItem1)
        RichEditBarController1.BarItems.Add(ShowAllFieldResultsItem1)
        RichEditBarController1.BarItems.Add(ToggleViewMergedDataItem1)
        RichEditBarController1.BarItems.Add(SwitchToSimpleViewItem1)
        RichEditBarController1.BarItems.Add(SwitchToDraftViewItem1)
        RichEditBarController1.BarItems.Add(SwitchToPrintLayoutViewItem1)
        RichEditBarController1.BarItems.Add(ToggleShowHorizontalRulerItem1)
        RichEditBarController1.BarItems.Add(ToggleShowVerticalRulerItem1)
        RichEditBarController1.BarItems.Add(ZoomOutItem1)
        RichEditBarController1.BarItems.Add(ZoomInItem1)
        RichEditBarController1.BarItems.Add(GoToPageHeaderItem1)
        RichEditBarController1.BarItems.Add(GoToPageFooterItem1)
        RichEditBarController1.BarItems.Add(GoToNextHeaderFooterItem1)
        RichEditBarController1.BarItems.Add(GoToPreviousHeaderFooterItem1)
        RichEditBarController1.BarItems.Add(ToggleLinkToPreviousItem1)
        RichEditBarController1.BarItems.Add(ToggleDifferentFirstPageItem1)
        RichEditBarController1.BarItems.Add(ToggleDifferentOddAndEvenPagesItem1)
        RichEditBarController1.BarItems.Add(ClosePageHeaderFooterItem1)
        RichEditBarController1.BarItems.Add(ToggleFirstRowItem1)
        RichEditBarController1.BarItems.Add(ToggleLastRowItem1)
        RichEditBarController1.BarItems.Add(ToggleBandedRowsItem1)
        RichEditBarController1.BarItems.Add(ToggleFirstColumnItem1)
        RichEditBarController1.BarItems.Add(ToggleLastColumnItem1)
        RichEditBarController1.BarItems.Add(ToggleBandedColumnsItem1)
        RichEditBarController1.BarItems.Add(GalleryChangeTableStyleItem1)
        RichEditBarController1.BarItems.Add(ChangeTableBorderLineStyleItem1)
        RichEditBarController1.BarItems.Add(ChangeTableBorderLineWeightItem1)
        RichEditBarController1.BarItems.Add(ChangeTableBorderColorItem1)
        RichEditBarController1.BarItems.Add(ChangeTableBordersItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsBottomBorderItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsTopBorderItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsLeftBorderItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsRightBorderItem1)
        RichEditBarController1.BarItems.Add(ResetTableCellsAllBordersItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsAllBordersItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsOutsideBorderItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsInsideBorderItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsInsideHorizontalBorderItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsInsideVerticalBorderItem1)
        RichEditBarController1.BarItems.Add(ToggleShowTableGridLinesItem1)
        RichEditBarController1.BarItems.Add(ChangeTableCellsShadingItem1)
        RichEditBarController1.BarItems.Add(SelectTableElementsItem1)
        RichEditBarController1.BarItems.Add(SelectTableCellItem1)
        RichEditBarController1.BarItems.Add(SelectTableColumnItem1)
        RichEditBarController1.BarItems.Add(SelectTableRowItem1)
        RichEditBarController1.BarItems.Add(SelectTableItem1)
        RichEditBarController1.BarItems.Add(ShowTablePropertiesFormItem1)
        RichEditBarController1.BarItems.Add(DeleteTableElementsItem1)
        RichEditBarController1.BarItems.Add(ShowDeleteTableCellsFormItem1)
        RichEditBarController1.BarItems.Add(DeleteTableColumnsItem1)
        RichEditBarController1.BarItems.Add(DeleteTableRowsItem1)
        RichEditBarController1.BarItems.Add(DeleteTableItem1)
        RichEditBarController1.BarItems.Add(InsertTableRowAboveItem1)
        RichEditBarController1.BarItems.Add(InsertTableRowBelowItem1)
        RichEditBarController1.BarItems.Add(InsertTableColumnToLeftItem1)
        RichEditBarController1.BarItems.Add(InsertTableColumnToRightItem1)
        RichEditBarController1.BarItems.Add(MergeTableCellsItem1)
        RichEditBarController1.BarItems.Add(sstcfVertragZusTextRTF)
        RichEditBarController1.BarItems.Add(SplitTableItem1)
        RichEditBarController1.BarItems.Add(ToggleTableAutoFitItem1)
        RichEditBarController1.BarItems.Add(ToggleTableAutoFitContentsItem1)
        RichEditBarController1.BarItems.Add(ToggleTableAutoFitWindowItem1)
        RichEditBarController1.BarItems.Add(ToggleTableFixedColumnWidthItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsTopLeftAlignmentItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsMiddleLeftAlignmentItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsBottomLeftAlignmentItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsTopCenterAlignmentItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsMiddleCenterAlignmentItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsBottomCenterAlignmentItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsTopRightAlignmentItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsMiddleRightAlignmentItem1)
        RichEditBarController1.BarItems.Add(ToggleTableCellsBottomRightAlignmentItem1)
        RichEditBarController1.BarItems.Add(ShowTableOptionsFormItem1)
        RichEditBarController1.BarItems.Add(CheckSpellingItem1)
        RichEditBarController1.BarItems.Add(ChangeLanguageItem1)
        RichEditBarController1.BarItems.Add(ProtectDocumentItem1)
        RichEditBarController1.BarItems.Add(ChangeRangeEditingPermissionsItem1)
        RichEditBarController1.BarItems.Add(UnprotectDocumentItem1)
        RichEditBarController1.BarItems.Add(ChangeCommentItem1)
        RichEditBarController1.BarItems.Add(ReviewersItem1)
        RichEditBarController1.BarItems.Add(ReviewingPaneItem1)
        RichEditBarController1.Control = recRich
        gcForm.Controls.Add(gcBaumstein)
        gcForm.Controls.Add(recRich)
        gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        gcForm.Location = New System.Drawing.Point(0, 158)
        gcForm.Name = "gcForm"
        gcForm.ShowCaption = False
        gcForm.Size = New System.Drawing.Size(720, 262)
        gcForm.TabIndex = 20
        gcForm.Text = "GroupControl1"
        gcBaumstein.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        gcBaumstein.Controls.Add(lbcTextbausteine)
        gcBaumstein.Location = New System.Drawing.Point(5, 5)
        gcBaumstein.Name = "gcBaumstein"
        gcBaumstein.Size = New System.Drawing.Size(140, 250)
        gcBaumstein.TabIndex = 20
        gcBaumstein.Text = "Textbausteine$"
        lbcTextbausteine.AllowDrop = True
        lbcTextbausteine.Dock = System.Windows.Forms.DockStyle.Fill
        lbcTextbausteine.Location = New System.Drawing.Point(2, 27)
        lbcTextbausteine.Name = "lbcTextbausteine"
        lbcTextbausteine.Size = New System.Drawing.Size(136, 221)
        lbcTextbausteine.TabIndex = 31
        svgImageSmall.Add("3flags", "MidetorSVGImageGallery.Icons.3flags.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("3trafficlightsrimmed", "MidetorSVGImageGallery.Icons.3trafficlightsrimmed.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("5quarters", "MidetorSVGImageGallery.Icons.5quarters.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("about", "MidetorSVGImageGallery.Icons.about.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("accounting", "MidetorSVGImageGallery.Icons.accounting.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_add", "MidetorSVGImageGallery.Icons.actions_add.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_calendar", "MidetorSVGImageGallery.Icons.actions_calendar.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("Actions_Check", "MidetorSVGImageGallery.Icons.Actions_Check.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("Actions_Clear", "MidetorSVGImageGallery.Icons.Actions_Clear.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_comment", "MidetorSVGImageGallery.Icons.actions_comment.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_deletecircled", "MidetorSVGImageGallery.Icons.actions_deletecircled.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_edit", "MidetorSVGImageGallery.Icons.actions_edit.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_flag", "MidetorSVGImageGallery.Icons.actions_flag.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_forbid", "MidetorSVGImageGallery.Icons.actions_forbid.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_fullscreen", "MidetorSVGImageGallery.Icons.actions_fullscreen.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_list", "MidetorSVGImageGallery.Icons.actions_list.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_refresh", "MidetorSVGImageGallery.Icons.actions_refresh.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_remove", "MidetorSVGImageGallery.Icons.actions_remove.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_send", "MidetorSVGImageGallery.Icons.actions_send.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_table", "MidetorSVGImageGallery.Icons.actions_table.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_trash", "MidetorSVGImageGallery.Icons.actions_trash.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_user", "MidetorSVGImageGallery.Icons.actions_user.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_zoom", "MidetorSVGImageGallery.Icons.actions_zoom.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("addfile", "MidetorSVGImageGallery.Icons.addfile.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("alignhorizontalbottom", "MidetorSVGImageGallery.Icons.alignhorizontalbottom.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("alignhorizontalcenter", "MidetorSVGImageGallery.Icons.alignhorizontalcenter.svg", "MidetorSVGImageGallery")
    End Sub

End Class
