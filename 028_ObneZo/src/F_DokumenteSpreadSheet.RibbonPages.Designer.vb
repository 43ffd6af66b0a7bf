Partial Class F_DokumenteSpreadSheet
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resizeOperation1 As New DevExpress.XtraBars.Ribbon.ReduceOperation()
        ' 
        ' SpreadsheetCommandBarSubItem26
        ' 
        Me.SpreadsheetCommandBarSubItem26.CommandName = "OutlineGroupCommandGroup"
        Me.SpreadsheetCommandBarSubItem26.Id = 225
        Me.SpreadsheetCommandBarSubItem26.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem129), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem130)})
        Me.SpreadsheetCommandBarSubItem26.Name = "SpreadsheetCommandBarSubItem26"
        Me.SpreadsheetCommandBarSubItem26.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' SpreadsheetCommandBarButtonItem129
        ' 
        Me.SpreadsheetCommandBarButtonItem129.CommandName = "GroupOutline"
        Me.SpreadsheetCommandBarButtonItem129.Id = 226
        Me.SpreadsheetCommandBarButtonItem129.Name = "SpreadsheetCommandBarButtonItem129"
        ' 
        ' SpreadsheetCommandBarButtonItem130
        ' 
        Me.SpreadsheetCommandBarButtonItem130.CommandName = "AutoOutline"
        Me.SpreadsheetCommandBarButtonItem130.Id = 227
        Me.SpreadsheetCommandBarButtonItem130.Name = "SpreadsheetCommandBarButtonItem130"
        ' 
        ' SpreadsheetCommandBarSubItem27
        ' 
        Me.SpreadsheetCommandBarSubItem27.CommandName = "OutlineUngroupCommandGroup"
        Me.SpreadsheetCommandBarSubItem27.Id = 228
        Me.SpreadsheetCommandBarSubItem27.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem131), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem132)})
        Me.SpreadsheetCommandBarSubItem27.Name = "SpreadsheetCommandBarSubItem27"
        Me.SpreadsheetCommandBarSubItem27.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' SpreadsheetCommandBarButtonItem131
        ' 
        Me.SpreadsheetCommandBarButtonItem131.CommandName = "UngroupOutline"
        Me.SpreadsheetCommandBarButtonItem131.Id = 229
        Me.SpreadsheetCommandBarButtonItem131.Name = "SpreadsheetCommandBarButtonItem131"
        ' 
        ' SpreadsheetCommandBarButtonItem132
        ' 
        Me.SpreadsheetCommandBarButtonItem132.CommandName = "ClearOutline"
        Me.SpreadsheetCommandBarButtonItem132.Id = 230
        Me.SpreadsheetCommandBarButtonItem132.Name = "SpreadsheetCommandBarButtonItem132"
        ' 
        ' SpreadsheetCommandBarButtonItem133
        ' 
        Me.SpreadsheetCommandBarButtonItem133.CommandName = "Subtotal"
        Me.SpreadsheetCommandBarButtonItem133.Id = 231
        Me.SpreadsheetCommandBarButtonItem133.Name = "SpreadsheetCommandBarButtonItem133"
        Me.SpreadsheetCommandBarButtonItem133.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' SpreadsheetCommandBarButtonItem134
        ' 
        Me.SpreadsheetCommandBarButtonItem134.CommandName = "ShowDetail"
        Me.SpreadsheetCommandBarButtonItem134.Id = 232
        Me.SpreadsheetCommandBarButtonItem134.Name = "SpreadsheetCommandBarButtonItem134"
        Me.SpreadsheetCommandBarButtonItem134.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        ' 
        ' SpreadsheetCommandBarButtonItem135
        ' 
        Me.SpreadsheetCommandBarButtonItem135.CommandName = "HideDetail"
        Me.SpreadsheetCommandBarButtonItem135.Id = 233
        Me.SpreadsheetCommandBarButtonItem135.Name = "SpreadsheetCommandBarButtonItem135"
        Me.SpreadsheetCommandBarButtonItem135.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        ' 
        ' SpreadsheetCommandBarButtonItem136
        ' 
        Me.SpreadsheetCommandBarButtonItem136.CommandName = "ViewZoom"
        Me.SpreadsheetCommandBarButtonItem136.Id = 234
        Me.SpreadsheetCommandBarButtonItem136.Name = "SpreadsheetCommandBarButtonItem136"
        ' 
        ' SpreadsheetCommandBarButtonItem137
        ' 
        Me.SpreadsheetCommandBarButtonItem137.CommandName = "ViewZoomOut"
        Me.SpreadsheetCommandBarButtonItem137.Id = 235
        Me.SpreadsheetCommandBarButtonItem137.Name = "SpreadsheetCommandBarButtonItem137"
        ' 
        ' SpreadsheetCommandBarButtonItem138
        ' 
        Me.SpreadsheetCommandBarButtonItem138.CommandName = "ViewZoomIn"
        Me.SpreadsheetCommandBarButtonItem138.Id = 236
        Me.SpreadsheetCommandBarButtonItem138.Name = "SpreadsheetCommandBarButtonItem138"
        ' 
        ' SpreadsheetCommandBarButtonItem139
        ' 
        Me.SpreadsheetCommandBarButtonItem139.CommandName = "ViewZoom100Percent"
        Me.SpreadsheetCommandBarButtonItem139.Id = 237
        Me.SpreadsheetCommandBarButtonItem139.Name = "SpreadsheetCommandBarButtonItem139"
        ' 
        ' SpreadsheetCommandBarSubItem28
        ' 
        Me.SpreadsheetCommandBarSubItem28.CommandName = "ViewFreezePanesCommandGroup"
        Me.SpreadsheetCommandBarSubItem28.Id = 238
        Me.SpreadsheetCommandBarSubItem28.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem140), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem141), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem142), New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem143)})
        Me.SpreadsheetCommandBarSubItem28.Name = "SpreadsheetCommandBarSubItem28"
        ' 
        ' SpreadsheetCommandBarButtonItem140
        ' 
        Me.SpreadsheetCommandBarButtonItem140.CommandName = "ViewFreezePanes"
        Me.SpreadsheetCommandBarButtonItem140.Id = 239
        Me.SpreadsheetCommandBarButtonItem140.Name = "SpreadsheetCommandBarButtonItem140"
        ' 
        ' SpreadsheetCommandBarButtonItem141
        ' 
        Me.SpreadsheetCommandBarButtonItem141.CommandName = "ViewUnfreezePanes"
        Me.SpreadsheetCommandBarButtonItem141.Id = 240
        Me.SpreadsheetCommandBarButtonItem141.Name = "SpreadsheetCommandBarButtonItem141"
        ' 
        ' SpreadsheetCommandBarButtonItem142
        ' 
        Me.SpreadsheetCommandBarButtonItem142.CommandName = "ViewFreezeTopRow"
        Me.SpreadsheetCommandBarButtonItem142.Id = 241
        Me.SpreadsheetCommandBarButtonItem142.Name = "SpreadsheetCommandBarButtonItem142"
        ' 
        ' SpreadsheetCommandBarButtonItem143
        ' 
        Me.SpreadsheetCommandBarButtonItem143.CommandName = "ViewFreezeFirstColumn"
        Me.SpreadsheetCommandBarButtonItem143.Id = 242
        Me.SpreadsheetCommandBarButtonItem143.Name = "SpreadsheetCommandBarButtonItem143"
        ' 
        ' SpreadsheetCommandBarButtonItem145
        ' 
        Me.SpreadsheetCommandBarButtonItem145.CommandName = "FileOpen"
        Me.SpreadsheetCommandBarButtonItem145.Id = 244
        Me.SpreadsheetCommandBarButtonItem145.Name = "SpreadsheetCommandBarButtonItem145"
        ' 
        ' SpreadsheetCommandBarButtonItem146
        ' 
        Me.SpreadsheetCommandBarButtonItem146.CommandName = "FileSave"
        Me.SpreadsheetCommandBarButtonItem146.Id = 245
        Me.SpreadsheetCommandBarButtonItem146.Name = "SpreadsheetCommandBarButtonItem146"
        ' 
        ' SpreadsheetCommandBarButtonItem147
        ' 
        Me.SpreadsheetCommandBarButtonItem147.CommandName = "FileSaveAs"
        Me.SpreadsheetCommandBarButtonItem147.Id = 246
        Me.SpreadsheetCommandBarButtonItem147.Name = "SpreadsheetCommandBarButtonItem147"
        ' 
        ' SpreadsheetCommandBarButtonItem148
        ' 
        Me.SpreadsheetCommandBarButtonItem148.CommandName = "FileQuickPrint"
        Me.SpreadsheetCommandBarButtonItem148.Id = 247
        Me.SpreadsheetCommandBarButtonItem148.Name = "SpreadsheetCommandBarButtonItem148"
        ' 
        ' SpreadsheetCommandBarButtonItem149
        ' 
        Me.SpreadsheetCommandBarButtonItem149.CommandName = "FilePrint"
        Me.SpreadsheetCommandBarButtonItem149.Id = 248
        Me.SpreadsheetCommandBarButtonItem149.Name = "SpreadsheetCommandBarButtonItem149"
        ' 
        ' SpreadsheetCommandBarButtonItem150
        ' 
        Me.SpreadsheetCommandBarButtonItem150.CommandName = "FilePrintPreview"
        Me.SpreadsheetCommandBarButtonItem150.Id = 249
        Me.SpreadsheetCommandBarButtonItem150.Name = "SpreadsheetCommandBarButtonItem150"
        ' 
        ' SpreadsheetCommandBarButtonItem151
        ' 
        Me.SpreadsheetCommandBarButtonItem151.CommandName = "FileUndo"
        Me.SpreadsheetCommandBarButtonItem151.Id = 250
        Me.SpreadsheetCommandBarButtonItem151.Name = "SpreadsheetCommandBarButtonItem151"
        ' 
        ' SpreadsheetCommandBarButtonItem152
        ' 
        Me.SpreadsheetCommandBarButtonItem152.CommandName = "FileRedo"
        Me.SpreadsheetCommandBarButtonItem152.Id = 251
        Me.SpreadsheetCommandBarButtonItem152.Name = "SpreadsheetCommandBarButtonItem152"
        ' 
        ' SpreadsheetCommandBarButtonItem153
        ' 
        Me.SpreadsheetCommandBarButtonItem153.CommandName = "FileEncrypt"
        Me.SpreadsheetCommandBarButtonItem153.Id = 252
        Me.SpreadsheetCommandBarButtonItem153.Name = "SpreadsheetCommandBarButtonItem153"
        ' 
        ' SpreadsheetCommandBarButtonItem154
        ' 
        Me.SpreadsheetCommandBarButtonItem154.CommandName = "FileShowDocumentProperties"
        Me.SpreadsheetCommandBarButtonItem154.Id = 253
        Me.SpreadsheetCommandBarButtonItem154.Name = "SpreadsheetCommandBarButtonItem154"
        ' 
        ' bbiClose
        ' 
        Me.bbiClose.Caption = "Schliessen$"
        Me.bbiClose.Id = 254
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        ' 
        ' File
        ' 
        Me.FileRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonRibbonPageGroup1, Me.InfoRibbonPageGroup1, Me.rpgClose})
        Me.FileRibbonPage1.Name = "FileRibbonPage1"
        ' 
        ' CommonRibbonPageGroup1
        ' 
        Me.CommonRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem146)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem148)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem149)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem150)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem151)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem152)
        Me.CommonRibbonPageGroup1.Name = "CommonRibbonPageGroup1"
        ' 
        ' InfoRibbonPageGroup1
        ' 
        Me.InfoRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.InfoRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem153)
        Me.InfoRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem154)
        Me.InfoRibbonPageGroup1.Name = "InfoRibbonPageGroup1"
        ' 
        ' rpgClose
        ' 
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgClose.Text = "Beenden$"
        ' 
        ' Home
        ' 
        Me.HomeRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ClipboardRibbonPageGroup1, Me.FontRibbonPageGroup1, Me.AlignmentRibbonPageGroup1, Me.NumberRibbonPageGroup1, Me.StylesRibbonPageGroup1, Me.CellsRibbonPageGroup1, Me.EditingRibbonPageGroup1})
        Me.HomeRibbonPage1.Name = "HomeRibbonPage1"
        resizeOperation1.Behavior = DevExpress.XtraBars.Ribbon.ReduceOperationBehavior.UntilAvailable
        resizeOperation1.GroupName = "StylesRibbonPageGroup1"
        resizeOperation1.ItemLinkIndex = 2
        resizeOperation1.ItemLinksCount = 0
        resizeOperation1.Operation = DevExpress.XtraBars.Ribbon.ReduceOperationType.Gallery
        Me.HomeRibbonPage1.ReduceOperations.Add(resizeOperation1)
        ' 
        ' ClipboardRibbonPageGroup1
        ' 
        Me.ClipboardRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.ClipboardRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem1)
        Me.ClipboardRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem2)
        Me.ClipboardRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem3)
        Me.ClipboardRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem4)
        Me.ClipboardRibbonPageGroup1.Name = "ClipboardRibbonPageGroup1"
        ' 
        ' FontRibbonPageGroup1
        ' 
        Me.FontRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.True
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup1)
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup2)
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup3)
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup4)
        Me.FontRibbonPageGroup1.Name = "FontRibbonPageGroup1"
        ' 
        ' AlignmentRibbonPageGroup1
        ' 
        Me.AlignmentRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.True
        Me.AlignmentRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup5)
        Me.AlignmentRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup6)
        Me.AlignmentRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup7)
        Me.AlignmentRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarCheckItem11)
        Me.AlignmentRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem2)
        Me.AlignmentRibbonPageGroup1.Name = "AlignmentRibbonPageGroup1"
        ' 
        ' NumberRibbonPageGroup1
        ' 
        Me.NumberRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.True
        Me.NumberRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup8)
        Me.NumberRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup9)
        Me.NumberRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup10)
        Me.NumberRibbonPageGroup1.Name = "NumberRibbonPageGroup1"
        ' 
        ' StylesRibbonPageGroup1
        ' 
        Me.StylesRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.StylesRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem7)
        Me.StylesRibbonPageGroup1.ItemLinks.Add(Me.GalleryFormatAsTableItem1)
        Me.StylesRibbonPageGroup1.ItemLinks.Add(Me.GalleryChangeStyleItem1)
        Me.StylesRibbonPageGroup1.Name = "StylesRibbonPageGroup1"
        ' 
        ' CellsRibbonPageGroup1
        ' 
        Me.CellsRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.CellsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem8)
        Me.CellsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem9)
        Me.CellsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem11)
        Me.CellsRibbonPageGroup1.Name = "CellsRibbonPageGroup1"
        ' 
        ' EditingRibbonPageGroup1
        ' 
        Me.EditingRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.EditingRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem12)
        Me.EditingRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem13)
        Me.EditingRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem14)
        Me.EditingRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem15)
        Me.EditingRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem16)
        Me.EditingRibbonPageGroup1.Name = "EditingRibbonPageGroup1"
        ' 
        ' Insert
        ' 
        Me.InsertRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.TablesRibbonPageGroup1, Me.IllustrationsRibbonPageGroup1, Me.ChartsRibbonPageGroup1, Me.LinksRibbonPageGroup1, Me.SymbolsRibbonPageGroup1})
        Me.InsertRibbonPage1.Name = "InsertRibbonPage1"
        ' 
        ' TablesRibbonPageGroup1
        ' 
        Me.TablesRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.TablesRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem107)
        Me.TablesRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem108)
        Me.TablesRibbonPageGroup1.Name = "TablesRibbonPageGroup1"
        ' 
        ' IllustrationsRibbonPageGroup1
        ' 
        Me.IllustrationsRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.IllustrationsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem109)
        Me.IllustrationsRibbonPageGroup1.Name = "IllustrationsRibbonPageGroup1"
        ' 
        ' ChartsRibbonPageGroup1
        ' 
        Me.ChartsRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.ChartsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonGalleryDropDownItem4)
        Me.ChartsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonGalleryDropDownItem5)
        Me.ChartsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonGalleryDropDownItem6)
        Me.ChartsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonGalleryDropDownItem7)
        Me.ChartsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonGalleryDropDownItem8)
        Me.ChartsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonGalleryDropDownItem9)
        Me.ChartsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonGalleryDropDownItem10)
        Me.ChartsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonGalleryDropDownItem11)
        Me.ChartsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonGalleryDropDownItem12)
        Me.ChartsRibbonPageGroup1.Name = "ChartsRibbonPageGroup1"
        ' 
        ' LinksRibbonPageGroup1
        ' 
        Me.LinksRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.LinksRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem110)
        Me.LinksRibbonPageGroup1.Name = "LinksRibbonPageGroup1"
        ' 
        ' SymbolsRibbonPageGroup1
        ' 
        Me.SymbolsRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.SymbolsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem111)
        Me.SymbolsRibbonPageGroup1.Name = "SymbolsRibbonPageGroup1"
        ' 
        ' PageLayout
        ' 
        Me.PageLayoutRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PageSetupRibbonPageGroup1, Me.PageSetupShowRibbonPageGroup1, Me.PageSetupPrintRibbonPageGroup1, Me.ArrangeRibbonPageGroup1})
        Me.PageLayoutRibbonPage1.Name = "PageLayoutRibbonPage1"
        ' 
        ' PageSetupRibbonPageGroup1
        ' 
        Me.PageSetupRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.True
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem17)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem18)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.PageSetupPaperKindItem1)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem19)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem116)
        Me.PageSetupRibbonPageGroup1.Name = "PageSetupRibbonPageGroup1"
        ' 
        ' PageSetupShowRibbonPageGroup1
        ' 
        Me.PageSetupShowRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.PageSetupShowRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarCheckItem20)
        Me.PageSetupShowRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarCheckItem21)
        Me.PageSetupShowRibbonPageGroup1.Name = "PageSetupShowRibbonPageGroup1"
        ' 
        ' PageSetupPrintRibbonPageGroup1
        ' 
        Me.PageSetupPrintRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.True
        Me.PageSetupPrintRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarCheckItem22)
        Me.PageSetupPrintRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarCheckItem23)
        Me.PageSetupPrintRibbonPageGroup1.Name = "PageSetupPrintRibbonPageGroup1"
        ' 
        ' ArrangeRibbonPageGroup1
        ' 
        Me.ArrangeRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.ArrangeRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem20)
        Me.ArrangeRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem21)
        Me.ArrangeRibbonPageGroup1.Name = "ArrangeRibbonPageGroup1"
        ' 
        ' Formulas
        ' 
        Me.FormulasRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FunctionLibraryRibbonPageGroup1, Me.FormulaDefinedNamesRibbonPageGroup1, Me.FormulaAuditingRibbonPageGroup1, Me.FormulaCalculationRibbonPageGroup1})
        Me.FormulasRibbonPage1.Name = "FormulasRibbonPage1"
        ' 
        ' FunctionLibraryRibbonPageGroup1
        ' 
        Me.FunctionLibraryRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.FunctionLibraryRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem22)
        Me.FunctionLibraryRibbonPageGroup1.ItemLinks.Add(Me.FunctionsFinancialItem1)
        Me.FunctionLibraryRibbonPageGroup1.ItemLinks.Add(Me.FunctionsLogicalItem1)
        Me.FunctionLibraryRibbonPageGroup1.ItemLinks.Add(Me.FunctionsTextItem1)
        Me.FunctionLibraryRibbonPageGroup1.ItemLinks.Add(Me.FunctionsDateAndTimeItem1)
        Me.FunctionLibraryRibbonPageGroup1.ItemLinks.Add(Me.FunctionsLookupAndReferenceItem1)
        Me.FunctionLibraryRibbonPageGroup1.ItemLinks.Add(Me.FunctionsMathAndTrigonometryItem1)
        Me.FunctionLibraryRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem23)
        Me.FunctionLibraryRibbonPageGroup1.Name = "FunctionLibraryRibbonPageGroup1"
        ' 
        ' FormulaDefinedNamesRibbonPageGroup1
        ' 
        Me.FormulaDefinedNamesRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.FormulaDefinedNamesRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem121)
        Me.FormulaDefinedNamesRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem122)
        Me.FormulaDefinedNamesRibbonPageGroup1.ItemLinks.Add(Me.DefinedNameListItem1)
        Me.FormulaDefinedNamesRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem123)
        Me.FormulaDefinedNamesRibbonPageGroup1.Name = "FormulaDefinedNamesRibbonPageGroup1"
        ' 
        ' FormulaAuditingRibbonPageGroup1
        ' 
        Me.FormulaAuditingRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.FormulaAuditingRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarCheckItem24)
        Me.FormulaAuditingRibbonPageGroup1.Name = "FormulaAuditingRibbonPageGroup1"
        ' 
        ' FormulaCalculationRibbonPageGroup1
        ' 
        Me.FormulaCalculationRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.FormulaCalculationRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem24)
        Me.FormulaCalculationRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem124)
        Me.FormulaCalculationRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem125)
        Me.FormulaCalculationRibbonPageGroup1.Name = "FormulaCalculationRibbonPageGroup1"
        ' 
        ' Data
        ' 
        Me.DataRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.SortAndFilterRibbonPageGroup1, Me.DataToolsRibbonPageGroup1, Me.OutlineRibbonPageGroup1})
        Me.DataRibbonPage1.Name = "DataRibbonPage1"
        ' 
        ' SortAndFilterRibbonPageGroup1
        ' 
        Me.SortAndFilterRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.SortAndFilterRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem96)
        Me.SortAndFilterRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem97)
        Me.SortAndFilterRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarCheckItem14)
        Me.SortAndFilterRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem98)
        Me.SortAndFilterRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem99)
        Me.SortAndFilterRibbonPageGroup1.Name = "SortAndFilterRibbonPageGroup1"
        ' 
        ' DataToolsRibbonPageGroup1
        ' 
        Me.DataToolsRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.DataToolsRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem25)
        Me.DataToolsRibbonPageGroup1.Name = "DataToolsRibbonPageGroup1"
        ' 
        ' OutlineRibbonPageGroup1
        ' 
        Me.OutlineRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.True
        Me.OutlineRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem26)
        Me.OutlineRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem27)
        Me.OutlineRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem133)
        Me.OutlineRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem134)
        Me.OutlineRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem135)
        Me.OutlineRibbonPageGroup1.Name = "OutlineRibbonPageGroup1"
        ' 
        ' View
        ' 
        Me.ViewRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ShowRibbonPageGroup1, Me.ZoomRibbonPageGroup1, Me.WindowRibbonPageGroup1})
        Me.ViewRibbonPage1.Name = "ViewRibbonPage1"
        ' 
        ' ShowRibbonPageGroup1
        ' 
        Me.ShowRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.ShowRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarCheckItem20)
        Me.ShowRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarCheckItem21)
        Me.ShowRibbonPageGroup1.Name = "ShowRibbonPageGroup1"
        ' 
        ' ZoomRibbonPageGroup1
        ' 
        Me.ZoomRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.ZoomRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem136)
        Me.ZoomRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem137)
        Me.ZoomRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem138)
        Me.ZoomRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarButtonItem139)
        Me.ZoomRibbonPageGroup1.Name = "ZoomRibbonPageGroup1"
        ' 
        ' WindowRibbonPageGroup1
        ' 
        Me.WindowRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        Me.WindowRibbonPageGroup1.ItemLinks.Add(Me.SpreadsheetCommandBarSubItem28)
        Me.WindowRibbonPageGroup1.Name = "WindowRibbonPageGroup1"
        ' 
        ' RibbonStatusBar
        ' 
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 474)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(700, 26)
        ' 
        ' gcForm
        ' 
        Me.gcForm.Controls.Add(Me.scData)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 162)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(700, 312)
        Me.gcForm.TabIndex = 2
        Me.gcForm.Text = "GroupControl1"
        ' 
        ' SpreadsheetBarController1
        ' 
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem1)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem2)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem3)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem4)
        Me.SpreadsheetBarController1.BarItems.Add(Me.ChangeFontNameItem1)
        Me.SpreadsheetBarController1.BarItems.Add(Me.ChangeFontSizeItem1)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem5)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem6)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarCheckItem1)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarCheckItem2)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarCheckItem3)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarCheckItem4)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem7)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem8)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem9)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem10)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem11)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem12)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem13)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem14)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem15)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem16)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem17)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem18)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem19)
        Me.SpreadsheetBarController1.BarItems.Add(Me.ChangeBorderLineColorItem1)
        Me.SpreadsheetBarController1.BarItems.Add(Me.ChangeBorderLineStyleItem1)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarSubItem1)
        Me.SpreadsheetBarController1.BarItems.Add(Me.ChangeCellFillColorItem1)
        Me.SpreadsheetBarController1.BarItems.Add(Me.ChangeFontColorItem1)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarCheckItem5)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarCheckItem6)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarCheckItem7)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarCheckItem8)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarCheckItem9)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarCheckItem10)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem20)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem21)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarCheckItem11)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarCheckItem12)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem22)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem23)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem24)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarSubItem2)
        Me.SpreadsheetBarController1.BarItems.Add(Me.ChangeNumberFormatItem1)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem25)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem26)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem27)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem28)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem29)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem30)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarSubItem3)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem31)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem32)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem33)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem34)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem35)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem36)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem37)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem38)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem39)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem40)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem41)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarSubItem4)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem42)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem43)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem44)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem45)
    End Sub

End Class
