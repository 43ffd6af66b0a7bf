Partial Class F_NewsEdit
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(F_NewsEdit))
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleParagraphAlignmentJustifyItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleShowWhitespaceItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeParagraphLineSpacingItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetSingleParagraphSpacingItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetSesquialteralParagraphSpacingItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetDoubleParagraphSpacingItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ShowLineSpacingFormItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.AddSpacingBeforeParagraphItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.RemoveSpacingBeforeParagraphItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.AddSpacingAfterParagraphItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.RemoveSpacingAfterParagraphItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeParagraphBackColorItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.GalleryChangeStyleItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.FindItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ReplaceItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertPageBreakItem21)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertTableItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertPictureItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertFloatingPictureItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertBookmarkItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertHyperlinkItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.EditPageHeaderItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.EditPageFooterItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertPageNumberItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertPageCountItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertTextBoxItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertSymbolItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeSectionPageMarginsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetNormalSectionPageMarginsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetNarrowSectionPageMarginsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetModerateSectionPageMarginsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetWideSectionPageMarginsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ShowPageMarginsSetupFormItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeSectionPageOrientationItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetPortraitPageOrientationItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetLandscapePageOrientationItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeSectionPaperKindItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeSectionColumnsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetSectionOneColumnItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetSectionTwoColumnsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetSectionThreeColumnsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ShowColumnsSetupFormItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertBreakItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertPageBreakItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertColumnBreakItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertSectionBreakNextPageItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertSectionBreakEvenPageItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertSectionBreakOddPageItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeSectionLineNumberingItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetSectionLineNumberingNoneItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetSectionLineNumberingContinuousItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetSectionLineNumberingRestartNewPageItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetSectionLineNumberingRestartNewSectionItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleParagraphSuppressLineNumbersItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ShowLineNumberingFormItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangePageColorItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertMergeFieldItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ShowAllFieldCodesItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ShowAllFieldResultsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleViewMergedDataItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SwitchToSimpleViewItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SwitchToDraftViewItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SwitchToPrintLayoutViewItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleShowHorizontalRulerItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleShowVerticalRulerItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ZoomOutItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ZoomInItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.GoToPageHeaderItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.GoToPageFooterItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.GoToNextHeaderFooterItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.GoToPreviousHeaderFooterItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleLinkToPreviousItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleDifferentFirstPageItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleDifferentOddAndEvenPagesItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ClosePageHeaderFooterItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleFirstRowItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleLastRowItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleBandedRowsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleFirstColumnItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleLastColumnItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleBandedColumnsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.GalleryChangeTableStyleItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeTableBorderLineStyleItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeTableBorderLineWeightItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeTableBorderColorItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeTableBordersItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsBottomBorderItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsTopBorderItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsLeftBorderItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsRightBorderItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ResetTableCellsAllBordersItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsAllBordersItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsOutsideBorderItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsInsideBorderItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsInsideHorizontalBorderItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsInsideVerticalBorderItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleShowTableGridLinesItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeTableCellsShadingItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SelectTableElementsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SelectTableCellItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SelectTableColumnItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SelectTableRowItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SelectTableItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ShowTablePropertiesFormItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.DeleteTableElementsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ShowDeleteTableCellsFormItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.DeleteTableColumnsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.DeleteTableRowsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.DeleteTableItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertTableRowAboveItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertTableRowBelowItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertTableColumnToLeftItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.InsertTableColumnToRightItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.MergeTableCellsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ShowSplitTableCellsForm1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SplitTableItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableAutoFitItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableAutoFitContentsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableAutoFitWindowItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableFixedColumnWidthItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsTopLeftAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsMiddleLeftAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsBottomLeftAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsTopCenterAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsMiddleCenterAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsBottomCenterAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsTopRightAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsMiddleRightAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ToggleTableCellsBottomRightAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ShowTableOptionsFormItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.CheckSpellingItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeLanguageItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ProtectDocumentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeRangeEditingPermissionsItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.UnprotectDocumentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeCommentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ReviewersItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ReviewingPaneItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeFloatingObjectFillColorItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeFloatingObjectOutlineColorItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeFloatingObjectOutlineWeightItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeFloatingObjectTextWrapTypeItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectSquareTextWrapTypeItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectTightTextWrapTypeItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectThroughTextWrapTypeItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectBehindTextWrapTypeItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectInFrontOfTextWrapTypeItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.ChangeFloatingObjectAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectTopLeftAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectTopCenterAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectTopRightAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectMiddleLeftAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectMiddleCenterAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectMiddleRightAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectBottomLeftAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectBottomCenterAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.SetFloatingObjectBottomRightAlignmentItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.FloatingObjectBringForwardSubItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.FloatingObjectBringForwardItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.FloatingObjectBringToFrontItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.FloatingObjectBringInFrontOfTextItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.FloatingObjectSendBackwardSubItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.FloatingObjectSendBackwardItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.FloatingObjectSendToBackItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.CommandBarController).BarItems.Add(Me.FloatingObjectSendBehindTextItem1)
        CType(Me.rebcRich, DevExpress.XtraBars.Commands.ControlCommandBarControllerBase(Of DevExpress.XtraRichEdit.RichEditControl, DevExpress.XtraRichEdit.Commands.RichEditCommandId)).Control = Me.recNews
        Me.gcForm.Controls.Add(Me.ucrText)
        Me.gcForm.Controls.Add(Me.recNews)
        Me.gcForm.Controls.Add(Me.gcNews)
        Me.gcForm.Controls.Add(Me.gcControls)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 158)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(800, 618)
        Me.gcForm.TabIndex = 52
        Me.gcForm.Text = "GroupControl1"
        '
        'ucrText
        '
        Me.ucrText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrText.Location = New System.Drawing.Point(365, 355)
        Me.ucrText.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrText.Name = "ucrText"
        Me.ucrText.Size = New System.Drawing.Size(430, 90)
        Me.ucrText.TabIndex = 5
        Me.ucrText.ValueCaption = "Nachricht$"
        Me.ucrText.ValueMaxLenght = 500
        '
        'gcNews
        '
        Me.gcNews.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcNews.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcNews.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcNews.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcNews.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcNews.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcNews.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcNews.Location = New System.Drawing.Point(5, 5)
        Me.gcNews.MainView = Me.gvNews
        Me.gcNews.Name = "gcNews"
        Me.gcNews.Size = New System.Drawing.Size(790, 345)
        Me.gcNews.TabIndex = 4
        Me.gcNews.UseEmbeddedNavigator = True
        Me.gcNews.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvNews})
        '
        'gvNews
        '
        Me.gvNews.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvNews.GridControl = Me.gcNews
        Me.gvNews.Name = "gvNews"
        Me.gvNews.OptionsBehavior.Editable = False
        Me.gvNews.OptionsCustomization.AllowFilter = False
        Me.gvNews.OptionsCustomization.AllowGroup = False
        Me.gvNews.OptionsCustomization.AllowSort = False
        Me.gvNews.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvNews.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvNews.OptionsView.ShowGroupPanel = False
        '
        'gcControls
        '
        Me.gcControls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcControls.Controls.Add(Me.gcTarget)
        Me.gcControls.Controls.Add(Me.uccUnzulassig)
        Me.gcControls.Controls.Add(Me.ucdDatumBis)
        Me.gcControls.Controls.Add(Me.ucdDatumVon)
        Me.gcControls.Controls.Add(Me.uchLanguage)
        Me.gcControls.Controls.Add(Me.uchKategorie)
        Me.gcControls.Controls.Add(Me.uctTitel)
        Me.gcControls.Location = New System.Drawing.Point(5, 355)
        Me.gcControls.Name = "gcControls"
        Me.gcControls.ShowCaption = False
        Me.gcControls.Size = New System.Drawing.Size(355, 256)
        Me.gcControls.TabIndex = 3
        Me.gcControls.Text = "Body$"
        '
        'gcTarget
        '
        Me.gcTarget.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcTarget.Controls.Add(Me.clbTarget)
        Me.gcTarget.Location = New System.Drawing.Point(5, 150)
        Me.gcTarget.Name = "gcTarget"
        Me.gcTarget.Size = New System.Drawing.Size(340, 101)
        Me.gcTarget.TabIndex = 7
        Me.gcTarget.Text = "Ziele$"
        '
        'clbTarget
        '
        Me.clbTarget.CheckOnClick = True
        Me.clbTarget.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbTarget.Location = New System.Drawing.Point(2, 23)
        Me.clbTarget.Name = "clbTarget"
        Me.clbTarget.Size = New System.Drawing.Size(336, 76)
        Me.clbTarget.TabIndex = 6
        '
        'uccUnzulassig
        '
        Me.uccUnzulassig.Location = New System.Drawing.Point(5, 125)
        Me.uccUnzulassig.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnzulassig.Name = "uccUnzulassig"
        Me.uccUnzulassig.Size = New System.Drawing.Size(340, 20)
        Me.uccUnzulassig.TabIndex = 5
        Me.uccUnzulassig.ValueCaption = "Unzulassig$"
        '
        'ucdDatumBis
        '
        Me.ucdDatumBis.Location = New System.Drawing.Point(5, 105)
        Me.ucdDatumBis.Name = "ucdDatumBis"
        Me.ucdDatumBis.Size = New System.Drawing.Size(340, 20)
        Me.ucdDatumBis.TabIndex = 4
        Me.ucdDatumBis.Value = ""
        Me.ucdDatumBis.ValueCaption = "Datum bis$"
        '
        'ucdDatumVon
        '
        Me.ucdDatumVon.Location = New System.Drawing.Point(5, 85)
        Me.ucdDatumVon.Name = "ucdDatumVon"
        Me.ucdDatumVon.Size = New System.Drawing.Size(340, 20)
        Me.ucdDatumVon.TabIndex = 3
        Me.ucdDatumVon.Value = ""
        Me.ucdDatumVon.ValueCaption = "Datum von$"
        '
        'uchLanguage
        '
        Me.uchLanguage.Location = New System.Drawing.Point(5, 65)
        Me.uchLanguage.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLanguage.Name = "uchLanguage"
        Me.uchLanguage.Size = New System.Drawing.Size(340, 20)
        Me.uchLanguage.TabIndex = 2
        Me.uchLanguage.ValueCaption = "Sprache$"
        Me.uchLanguage.valueDataTableSQL = Nothing
        Me.uchLanguage.ValueModel = Nothing
        Me.uchLanguage.ValueRequired = True
        '
        'uchKategorie
        '
        Me.uchKategorie.Location = New System.Drawing.Point(5, 45)
        Me.uchKategorie.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKategorie.Name = "uchKategorie"
        Me.uchKategorie.Size = New System.Drawing.Size(340, 20)
        Me.uchKategorie.TabIndex = 1
        Me.uchKategorie.ValueCaption = "Kategorie$"
        Me.uchKategorie.valueDataTableSQL = Nothing
        Me.uchKategorie.ValueModel = Nothing
        Me.uchKategorie.ValueRequired = True
        '
        'uctTitel
        '
        Me.uctTitel.Location = New System.Drawing.Point(5, 5)
        Me.uctTitel.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTitel.Name = "uctTitel"
        Me.uctTitel.Size = New System.Drawing.Size(340, 40)
        Me.uctTitel.TabIndex = 0
        Me.uctTitel.ValueCaption = "Titel$"
        Me.uctTitel.ValueCaptionOnTop = True
        Me.uctTitel.ValueLongVisible = False
        Me.uctTitel.ValueMaxLenght = 250
        Me.uctTitel.ValueRequired = True
        Me.uctTitel.ValueWidth = 340
        '
        'F_NewsEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 800)
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.rsbBeitragstyp)
        Me.Controls.Add(Me.rcTabelle)
        Me.IconOptions.Icon = CType(resources.GetObject("F_NewsEdit.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 800)
        Me.Name = "F_NewsEdit"
        Me.Ribbon = Me.rcTabelle
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.rsbBeitragstyp
        Me.Text = "News Konfiguration$"
        CType(Me.rcTabelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcAdrDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemRichEditFontSizeEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemBorderLineStyle1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemBorderLineWeight1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemFloatingObjectOutlineWeight1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rebcRich, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.gcNews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvNews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControls.ResumeLayout(False)
        CType(Me.gcTarget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcTarget.ResumeLayout(False)
        CType(Me.clbTarget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
