<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEmail
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucEmail))
        Me.recEmail = New DevExpress.XtraRichEdit.RichEditControl()
        Me.bmMail = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ChangeFontNameItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontNameItem()
        Me.RepositoryItemFontEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemFontEdit()
        Me.ChangeFontSizeItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontSizeItem()
        Me.RepositoryItemRichEditFontSizeEdit1 = New DevExpress.XtraRichEdit.Design.RepositoryItemRichEditFontSizeEdit()
        Me.FontSizeIncreaseItem1 = New DevExpress.XtraRichEdit.UI.FontSizeIncreaseItem()
        Me.FontSizeDecreaseItem1 = New DevExpress.XtraRichEdit.UI.FontSizeDecreaseItem()
        Me.ToggleFontBoldItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontBoldItem()
        Me.ToggleFontItalicItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontItalicItem()
        Me.ToggleFontUnderlineItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontUnderlineItem()
        Me.ToggleFontDoubleUnderlineItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontDoubleUnderlineItem()
        Me.ToggleFontStrikeoutItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontStrikeoutItem()
        Me.ToggleFontDoubleStrikeoutItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontDoubleStrikeoutItem()
        Me.ToggleFontSuperscriptItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontSuperscriptItem()
        Me.ToggleFontSubscriptItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontSubscriptItem()
        Me.ChangeFontColorItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontColorItem()
        Me.ChangeFontBackColorItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontBackColorItem()
        Me.MakeTextUpperCaseItem1 = New DevExpress.XtraRichEdit.UI.MakeTextUpperCaseItem()
        Me.MakeTextLowerCaseItem1 = New DevExpress.XtraRichEdit.UI.MakeTextLowerCaseItem()
        Me.CapitalizeEachWordCaseItem1 = New DevExpress.XtraRichEdit.UI.CapitalizeEachWordCaseItem()
        Me.ToggleTextCaseItem1 = New DevExpress.XtraRichEdit.UI.ToggleTextCaseItem()
        Me.ToggleBulletedListItem1 = New DevExpress.XtraRichEdit.UI.ToggleBulletedListItem()
        Me.ToggleNumberingListItem1 = New DevExpress.XtraRichEdit.UI.ToggleNumberingListItem()
        Me.ToggleMultiLevelListItem1 = New DevExpress.XtraRichEdit.UI.ToggleMultiLevelListItem()
        Me.DecreaseIndentItem1 = New DevExpress.XtraRichEdit.UI.DecreaseIndentItem()
        Me.IncreaseIndentItem1 = New DevExpress.XtraRichEdit.UI.IncreaseIndentItem()
        Me.ToggleShowWhitespaceItem1 = New DevExpress.XtraRichEdit.UI.ToggleShowWhitespaceItem()
        Me.ToggleParagraphAlignmentLeftItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentLeftItem()
        Me.ToggleParagraphAlignmentCenterItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentCenterItem()
        Me.ToggleParagraphAlignmentRightItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentRightItem()
        Me.ToggleParagraphAlignmentJustifyItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentJustifyItem()
        Me.ChangeParagraphLineSpacingItem1 = New DevExpress.XtraRichEdit.UI.ChangeParagraphLineSpacingItem()
        Me.SetSingleParagraphSpacingItem1 = New DevExpress.XtraRichEdit.UI.SetSingleParagraphSpacingItem()
        Me.SetSesquialteralParagraphSpacingItem1 = New DevExpress.XtraRichEdit.UI.SetSesquialteralParagraphSpacingItem()
        Me.SetDoubleParagraphSpacingItem1 = New DevExpress.XtraRichEdit.UI.SetDoubleParagraphSpacingItem()
        Me.ShowLineSpacingFormItem1 = New DevExpress.XtraRichEdit.UI.ShowLineSpacingFormItem()
        Me.AddSpacingBeforeParagraphItem1 = New DevExpress.XtraRichEdit.UI.AddSpacingBeforeParagraphItem()
        Me.RemoveSpacingBeforeParagraphItem1 = New DevExpress.XtraRichEdit.UI.RemoveSpacingBeforeParagraphItem()
        Me.AddSpacingAfterParagraphItem1 = New DevExpress.XtraRichEdit.UI.AddSpacingAfterParagraphItem()
        Me.RemoveSpacingAfterParagraphItem1 = New DevExpress.XtraRichEdit.UI.RemoveSpacingAfterParagraphItem()
        Me.ChangeParagraphBackColorItem1 = New DevExpress.XtraRichEdit.UI.ChangeParagraphBackColorItem()
        Me.SetNormalSectionPageMarginsItem1 = New DevExpress.XtraRichEdit.UI.SetNormalSectionPageMarginsItem()
        Me.SetNarrowSectionPageMarginsItem1 = New DevExpress.XtraRichEdit.UI.SetNarrowSectionPageMarginsItem()
        Me.SetModerateSectionPageMarginsItem1 = New DevExpress.XtraRichEdit.UI.SetModerateSectionPageMarginsItem()
        Me.SetWideSectionPageMarginsItem1 = New DevExpress.XtraRichEdit.UI.SetWideSectionPageMarginsItem()
        Me.ShowPageMarginsSetupFormItem1 = New DevExpress.XtraRichEdit.UI.ShowPageMarginsSetupFormItem()
        Me.SetPortraitPageOrientationItem1 = New DevExpress.XtraRichEdit.UI.SetPortraitPageOrientationItem()
        Me.SetLandscapePageOrientationItem1 = New DevExpress.XtraRichEdit.UI.SetLandscapePageOrientationItem()
        Me.SetSectionOneColumnItem1 = New DevExpress.XtraRichEdit.UI.SetSectionOneColumnItem()
        Me.SetSectionTwoColumnsItem1 = New DevExpress.XtraRichEdit.UI.SetSectionTwoColumnsItem()
        Me.SetSectionThreeColumnsItem1 = New DevExpress.XtraRichEdit.UI.SetSectionThreeColumnsItem()
        Me.ShowColumnsSetupFormItem1 = New DevExpress.XtraRichEdit.UI.ShowColumnsSetupFormItem()
        Me.InsertPageBreakItem1 = New DevExpress.XtraRichEdit.UI.InsertPageBreakItem()
        Me.InsertColumnBreakItem1 = New DevExpress.XtraRichEdit.UI.InsertColumnBreakItem()
        Me.InsertSectionBreakNextPageItem1 = New DevExpress.XtraRichEdit.UI.InsertSectionBreakNextPageItem()
        Me.InsertSectionBreakEvenPageItem1 = New DevExpress.XtraRichEdit.UI.InsertSectionBreakEvenPageItem()
        Me.InsertSectionBreakOddPageItem1 = New DevExpress.XtraRichEdit.UI.InsertSectionBreakOddPageItem()
        Me.SetSectionLineNumberingNoneItem1 = New DevExpress.XtraRichEdit.UI.SetSectionLineNumberingNoneItem()
        Me.SetSectionLineNumberingContinuousItem1 = New DevExpress.XtraRichEdit.UI.SetSectionLineNumberingContinuousItem()
        Me.SetSectionLineNumberingRestartNewPageItem1 = New DevExpress.XtraRichEdit.UI.SetSectionLineNumberingRestartNewPageItem()
        Me.SetSectionLineNumberingRestartNewSectionItem1 = New DevExpress.XtraRichEdit.UI.SetSectionLineNumberingRestartNewSectionItem()
        Me.ToggleParagraphSuppressLineNumbersItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphSuppressLineNumbersItem()
        Me.ShowLineNumberingFormItem1 = New DevExpress.XtraRichEdit.UI.ShowLineNumberingFormItem()
        Me.teSubject = New DevExpress.XtraEditors.TextEdit()
        Me.teFrom = New DevExpress.XtraEditors.TextEdit()
        Me.rebcEmail = New DevExpress.XtraRichEdit.UI.RichEditBarController(Me.components)
        Me.sbSend = New DevExpress.XtraEditors.SimpleButton()
        Me.gcEmail = New DevExpress.XtraEditors.GroupControl()
        Me.teBcc = New RalraRix.TEPopUp.TextEditPopUp()
        Me.teCC = New RalraRix.TEPopUp.TextEditPopUp()
        Me.teTo = New RalraRix.TEPopUp.TextEditPopUp()
        Me.lcBcc = New DevExpress.XtraEditors.LabelControl()
        Me.gcAttachment = New DevExpress.XtraGrid.GridControl()
        Me.gvAttachment = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colFile = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPath = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lcSubject = New DevExpress.XtraEditors.LabelControl()
        Me.lcCc = New DevExpress.XtraEditors.LabelControl()
        Me.lcTo = New DevExpress.XtraEditors.LabelControl()
        Me.lcFrom = New DevExpress.XtraEditors.LabelControl()
        Me.ofdAttachment = New System.Windows.Forms.OpenFileDialog()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.pccMail = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.checkMailList = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.sbMailAuswahlOK = New DevExpress.XtraEditors.SimpleButton()
        Me.sbMailAuswahlCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.bmMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRichEditFontSizeEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teSubject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rebcEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcEmail.SuspendLayout()
        CType(Me.teBcc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teCC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAttachment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAttachment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pccMail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pccMail.SuspendLayout()
        CType(Me.checkMailList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'recEmail
        '
        Me.recEmail.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.recEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.recEmail.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.recEmail.Location = New System.Drawing.Point(0, 115)
        Me.recEmail.MenuManager = Me.bmMail
        Me.recEmail.Name = "recEmail"
        Me.recEmail.Options.Bookmarks.ConflictNameResolution = DevExpress.XtraRichEdit.ConflictNameAction.Skip
        Me.recEmail.Options.DocumentSaveOptions.DefaultFormat = DevExpress.XtraRichEdit.DocumentFormat.Html
        Me.recEmail.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.recEmail.Size = New System.Drawing.Size(1025, 370)
        Me.recEmail.TabIndex = 5
        '
        'bmMail
        '
        Me.bmMail.DockControls.Add(Me.barDockControlTop)
        Me.bmMail.DockControls.Add(Me.barDockControlBottom)
        Me.bmMail.DockControls.Add(Me.barDockControlLeft)
        Me.bmMail.DockControls.Add(Me.barDockControlRight)
        Me.bmMail.Form = Me
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.bmMail
        Me.barDockControlTop.Size = New System.Drawing.Size(1027, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 489)
        Me.barDockControlBottom.Manager = Me.bmMail
        Me.barDockControlBottom.Size = New System.Drawing.Size(1027, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.bmMail
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 489)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1027, 0)
        Me.barDockControlRight.Manager = Me.bmMail
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 489)
        '
        'ChangeFontNameItem1
        '
        Me.ChangeFontNameItem1.Edit = Me.RepositoryItemFontEdit1
        Me.ChangeFontNameItem1.Id = 104
        Me.ChangeFontNameItem1.Name = "ChangeFontNameItem1"
        '
        'RepositoryItemFontEdit1
        '
        Me.RepositoryItemFontEdit1.AutoHeight = False
        Me.RepositoryItemFontEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemFontEdit1.Name = "RepositoryItemFontEdit1"
        '
        'ChangeFontSizeItem1
        '
        Me.ChangeFontSizeItem1.Edit = Me.RepositoryItemRichEditFontSizeEdit1
        Me.ChangeFontSizeItem1.Id = 105
        Me.ChangeFontSizeItem1.Name = "ChangeFontSizeItem1"
        '
        'RepositoryItemRichEditFontSizeEdit1
        '
        Me.RepositoryItemRichEditFontSizeEdit1.AutoHeight = False
        Me.RepositoryItemRichEditFontSizeEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemRichEditFontSizeEdit1.Control = Me.recEmail
        Me.RepositoryItemRichEditFontSizeEdit1.Name = "RepositoryItemRichEditFontSizeEdit1"
        '
        'FontSizeIncreaseItem1
        '
        Me.FontSizeIncreaseItem1.Id = 106
        Me.FontSizeIncreaseItem1.Name = "FontSizeIncreaseItem1"
        '
        'FontSizeDecreaseItem1
        '
        Me.FontSizeDecreaseItem1.Id = 107
        Me.FontSizeDecreaseItem1.Name = "FontSizeDecreaseItem1"
        '
        'ToggleFontBoldItem1
        '
        Me.ToggleFontBoldItem1.Id = 108
        Me.ToggleFontBoldItem1.Name = "ToggleFontBoldItem1"
        '
        'ToggleFontItalicItem1
        '
        Me.ToggleFontItalicItem1.Id = 109
        Me.ToggleFontItalicItem1.Name = "ToggleFontItalicItem1"
        '
        'ToggleFontUnderlineItem1
        '
        Me.ToggleFontUnderlineItem1.Id = 110
        Me.ToggleFontUnderlineItem1.Name = "ToggleFontUnderlineItem1"
        '
        'ToggleFontDoubleUnderlineItem1
        '
        Me.ToggleFontDoubleUnderlineItem1.Id = 111
        Me.ToggleFontDoubleUnderlineItem1.Name = "ToggleFontDoubleUnderlineItem1"
        '
        'ToggleFontStrikeoutItem1
        '
        Me.ToggleFontStrikeoutItem1.Id = 112
        Me.ToggleFontStrikeoutItem1.Name = "ToggleFontStrikeoutItem1"
        '
        'ToggleFontDoubleStrikeoutItem1
        '
        Me.ToggleFontDoubleStrikeoutItem1.Id = 113
        Me.ToggleFontDoubleStrikeoutItem1.Name = "ToggleFontDoubleStrikeoutItem1"
        '
        'ToggleFontSuperscriptItem1
        '
        Me.ToggleFontSuperscriptItem1.Id = 114
        Me.ToggleFontSuperscriptItem1.Name = "ToggleFontSuperscriptItem1"
        '
        'ToggleFontSubscriptItem1
        '
        Me.ToggleFontSubscriptItem1.Id = 115
        Me.ToggleFontSubscriptItem1.Name = "ToggleFontSubscriptItem1"
        '
        'ChangeFontColorItem1
        '
        Me.ChangeFontColorItem1.Id = 116
        Me.ChangeFontColorItem1.Name = "ChangeFontColorItem1"
        '
        'ChangeFontBackColorItem1
        '
        Me.ChangeFontBackColorItem1.Id = 117
        Me.ChangeFontBackColorItem1.Name = "ChangeFontBackColorItem1"
        '
        'MakeTextUpperCaseItem1
        '
        Me.MakeTextUpperCaseItem1.Id = 119
        Me.MakeTextUpperCaseItem1.Name = "MakeTextUpperCaseItem1"
        '
        'MakeTextLowerCaseItem1
        '
        Me.MakeTextLowerCaseItem1.Id = 120
        Me.MakeTextLowerCaseItem1.Name = "MakeTextLowerCaseItem1"
        '
        'CapitalizeEachWordCaseItem1
        '
        Me.CapitalizeEachWordCaseItem1.Id = 121
        Me.CapitalizeEachWordCaseItem1.Name = "CapitalizeEachWordCaseItem1"
        '
        'ToggleTextCaseItem1
        '
        Me.ToggleTextCaseItem1.Id = 122
        Me.ToggleTextCaseItem1.Name = "ToggleTextCaseItem1"
        '
        'ToggleBulletedListItem1
        '
        Me.ToggleBulletedListItem1.Id = 124
        Me.ToggleBulletedListItem1.Name = "ToggleBulletedListItem1"
        '
        'ToggleNumberingListItem1
        '
        Me.ToggleNumberingListItem1.Id = 125
        Me.ToggleNumberingListItem1.Name = "ToggleNumberingListItem1"
        '
        'ToggleMultiLevelListItem1
        '
        Me.ToggleMultiLevelListItem1.Id = 126
        Me.ToggleMultiLevelListItem1.Name = "ToggleMultiLevelListItem1"
        '
        'DecreaseIndentItem1
        '
        Me.DecreaseIndentItem1.Id = 127
        Me.DecreaseIndentItem1.Name = "DecreaseIndentItem1"
        '
        'IncreaseIndentItem1
        '
        Me.IncreaseIndentItem1.Id = 128
        Me.IncreaseIndentItem1.Name = "IncreaseIndentItem1"
        '
        'ToggleShowWhitespaceItem1
        '
        Me.ToggleShowWhitespaceItem1.Id = 133
        Me.ToggleShowWhitespaceItem1.Name = "ToggleShowWhitespaceItem1"
        '
        'ToggleParagraphAlignmentLeftItem1
        '
        Me.ToggleParagraphAlignmentLeftItem1.Id = 129
        Me.ToggleParagraphAlignmentLeftItem1.Name = "ToggleParagraphAlignmentLeftItem1"
        '
        'ToggleParagraphAlignmentCenterItem1
        '
        Me.ToggleParagraphAlignmentCenterItem1.Id = 130
        Me.ToggleParagraphAlignmentCenterItem1.Name = "ToggleParagraphAlignmentCenterItem1"
        '
        'ToggleParagraphAlignmentRightItem1
        '
        Me.ToggleParagraphAlignmentRightItem1.Id = 131
        Me.ToggleParagraphAlignmentRightItem1.Name = "ToggleParagraphAlignmentRightItem1"
        '
        'ToggleParagraphAlignmentJustifyItem1
        '
        Me.ToggleParagraphAlignmentJustifyItem1.Id = 132
        Me.ToggleParagraphAlignmentJustifyItem1.Name = "ToggleParagraphAlignmentJustifyItem1"
        '
        'ChangeParagraphLineSpacingItem1
        '
        Me.ChangeParagraphLineSpacingItem1.Id = 134
        Me.ChangeParagraphLineSpacingItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSingleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSesquialteralParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetDoubleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowLineSpacingFormItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingAfterParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingAfterParagraphItem1)})
        Me.ChangeParagraphLineSpacingItem1.Name = "ChangeParagraphLineSpacingItem1"
        '
        'SetSingleParagraphSpacingItem1
        '
        Me.SetSingleParagraphSpacingItem1.Id = 135
        Me.SetSingleParagraphSpacingItem1.Name = "SetSingleParagraphSpacingItem1"
        '
        'SetSesquialteralParagraphSpacingItem1
        '
        Me.SetSesquialteralParagraphSpacingItem1.Id = 136
        Me.SetSesquialteralParagraphSpacingItem1.Name = "SetSesquialteralParagraphSpacingItem1"
        '
        'SetDoubleParagraphSpacingItem1
        '
        Me.SetDoubleParagraphSpacingItem1.Id = 137
        Me.SetDoubleParagraphSpacingItem1.Name = "SetDoubleParagraphSpacingItem1"
        '
        'ShowLineSpacingFormItem1
        '
        Me.ShowLineSpacingFormItem1.Id = 138
        Me.ShowLineSpacingFormItem1.Name = "ShowLineSpacingFormItem1"
        '
        'AddSpacingBeforeParagraphItem1
        '
        Me.AddSpacingBeforeParagraphItem1.Id = 139
        Me.AddSpacingBeforeParagraphItem1.Name = "AddSpacingBeforeParagraphItem1"
        '
        'RemoveSpacingBeforeParagraphItem1
        '
        Me.RemoveSpacingBeforeParagraphItem1.Id = 140
        Me.RemoveSpacingBeforeParagraphItem1.Name = "RemoveSpacingBeforeParagraphItem1"
        '
        'AddSpacingAfterParagraphItem1
        '
        Me.AddSpacingAfterParagraphItem1.Id = 141
        Me.AddSpacingAfterParagraphItem1.Name = "AddSpacingAfterParagraphItem1"
        '
        'RemoveSpacingAfterParagraphItem1
        '
        Me.RemoveSpacingAfterParagraphItem1.Id = 142
        Me.RemoveSpacingAfterParagraphItem1.Name = "RemoveSpacingAfterParagraphItem1"
        '
        'ChangeParagraphBackColorItem1
        '
        Me.ChangeParagraphBackColorItem1.Id = 143
        Me.ChangeParagraphBackColorItem1.Name = "ChangeParagraphBackColorItem1"
        '
        'SetNormalSectionPageMarginsItem1
        '
        Me.SetNormalSectionPageMarginsItem1.Id = 148
        Me.SetNormalSectionPageMarginsItem1.Name = "SetNormalSectionPageMarginsItem1"
        '
        'SetNarrowSectionPageMarginsItem1
        '
        Me.SetNarrowSectionPageMarginsItem1.Id = 149
        Me.SetNarrowSectionPageMarginsItem1.Name = "SetNarrowSectionPageMarginsItem1"
        '
        'SetModerateSectionPageMarginsItem1
        '
        Me.SetModerateSectionPageMarginsItem1.Id = 150
        Me.SetModerateSectionPageMarginsItem1.Name = "SetModerateSectionPageMarginsItem1"
        '
        'SetWideSectionPageMarginsItem1
        '
        Me.SetWideSectionPageMarginsItem1.Id = 151
        Me.SetWideSectionPageMarginsItem1.Name = "SetWideSectionPageMarginsItem1"
        '
        'ShowPageMarginsSetupFormItem1
        '
        Me.ShowPageMarginsSetupFormItem1.Id = 152
        Me.ShowPageMarginsSetupFormItem1.Name = "ShowPageMarginsSetupFormItem1"
        '
        'SetPortraitPageOrientationItem1
        '
        Me.SetPortraitPageOrientationItem1.Id = 154
        Me.SetPortraitPageOrientationItem1.Name = "SetPortraitPageOrientationItem1"
        '
        'SetLandscapePageOrientationItem1
        '
        Me.SetLandscapePageOrientationItem1.Id = 155
        Me.SetLandscapePageOrientationItem1.Name = "SetLandscapePageOrientationItem1"
        '
        'SetSectionOneColumnItem1
        '
        Me.SetSectionOneColumnItem1.Id = 158
        Me.SetSectionOneColumnItem1.Name = "SetSectionOneColumnItem1"
        '
        'SetSectionTwoColumnsItem1
        '
        Me.SetSectionTwoColumnsItem1.Id = 159
        Me.SetSectionTwoColumnsItem1.Name = "SetSectionTwoColumnsItem1"
        '
        'SetSectionThreeColumnsItem1
        '
        Me.SetSectionThreeColumnsItem1.Id = 160
        Me.SetSectionThreeColumnsItem1.Name = "SetSectionThreeColumnsItem1"
        '
        'ShowColumnsSetupFormItem1
        '
        Me.ShowColumnsSetupFormItem1.Id = 161
        Me.ShowColumnsSetupFormItem1.Name = "ShowColumnsSetupFormItem1"
        '
        'InsertPageBreakItem1
        '
        Me.InsertPageBreakItem1.Id = 163
        Me.InsertPageBreakItem1.Name = "InsertPageBreakItem1"
        '
        'InsertColumnBreakItem1
        '
        Me.InsertColumnBreakItem1.Id = 164
        Me.InsertColumnBreakItem1.Name = "InsertColumnBreakItem1"
        '
        'InsertSectionBreakNextPageItem1
        '
        Me.InsertSectionBreakNextPageItem1.Id = 165
        Me.InsertSectionBreakNextPageItem1.Name = "InsertSectionBreakNextPageItem1"
        '
        'InsertSectionBreakEvenPageItem1
        '
        Me.InsertSectionBreakEvenPageItem1.Id = 166
        Me.InsertSectionBreakEvenPageItem1.Name = "InsertSectionBreakEvenPageItem1"
        '
        'InsertSectionBreakOddPageItem1
        '
        Me.InsertSectionBreakOddPageItem1.Id = 167
        Me.InsertSectionBreakOddPageItem1.Name = "InsertSectionBreakOddPageItem1"
        '
        'SetSectionLineNumberingNoneItem1
        '
        Me.SetSectionLineNumberingNoneItem1.Id = 169
        Me.SetSectionLineNumberingNoneItem1.Name = "SetSectionLineNumberingNoneItem1"
        '
        'SetSectionLineNumberingContinuousItem1
        '
        Me.SetSectionLineNumberingContinuousItem1.Id = 170
        Me.SetSectionLineNumberingContinuousItem1.Name = "SetSectionLineNumberingContinuousItem1"
        '
        'SetSectionLineNumberingRestartNewPageItem1
        '
        Me.SetSectionLineNumberingRestartNewPageItem1.Id = 171
        Me.SetSectionLineNumberingRestartNewPageItem1.Name = "SetSectionLineNumberingRestartNewPageItem1"
        '
        'SetSectionLineNumberingRestartNewSectionItem1
        '
        Me.SetSectionLineNumberingRestartNewSectionItem1.Id = 172
        Me.SetSectionLineNumberingRestartNewSectionItem1.Name = "SetSectionLineNumberingRestartNewSectionItem1"
        '
        'ToggleParagraphSuppressLineNumbersItem1
        '
        Me.ToggleParagraphSuppressLineNumbersItem1.Id = 173
        Me.ToggleParagraphSuppressLineNumbersItem1.Name = "ToggleParagraphSuppressLineNumbersItem1"
        '
        'ShowLineNumberingFormItem1
        '
        Me.ShowLineNumberingFormItem1.Id = 174
        Me.ShowLineNumberingFormItem1.Name = "ShowLineNumberingFormItem1"
        '
        'teSubject
        '
        Me.teSubject.Location = New System.Drawing.Point(190, 85)
        Me.teSubject.Name = "teSubject"
        Me.teSubject.Size = New System.Drawing.Size(235, 20)
        Me.teSubject.TabIndex = 4
        '
        'teFrom
        '
        Me.teFrom.Location = New System.Drawing.Point(190, 5)
        Me.teFrom.Name = "teFrom"
        Me.teFrom.Properties.ReadOnly = True
        Me.teFrom.Size = New System.Drawing.Size(235, 20)
        Me.teFrom.TabIndex = 0
        Me.teFrom.TabStop = False
        '
        'rebcEmail
        '
        Me.rebcEmail.BarItems.Add(Me.ChangeFontNameItem1)
        Me.rebcEmail.BarItems.Add(Me.ChangeFontSizeItem1)
        Me.rebcEmail.BarItems.Add(Me.FontSizeIncreaseItem1)
        Me.rebcEmail.BarItems.Add(Me.FontSizeDecreaseItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleFontBoldItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleFontItalicItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleFontUnderlineItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleFontDoubleUnderlineItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleFontStrikeoutItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleFontDoubleStrikeoutItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleFontSuperscriptItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleFontSubscriptItem1)
        Me.rebcEmail.BarItems.Add(Me.ChangeFontColorItem1)
        Me.rebcEmail.BarItems.Add(Me.ChangeFontBackColorItem1)
        Me.rebcEmail.BarItems.Add(Me.MakeTextUpperCaseItem1)
        Me.rebcEmail.BarItems.Add(Me.MakeTextLowerCaseItem1)
        Me.rebcEmail.BarItems.Add(Me.CapitalizeEachWordCaseItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleTextCaseItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleBulletedListItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleNumberingListItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleMultiLevelListItem1)
        Me.rebcEmail.BarItems.Add(Me.DecreaseIndentItem1)
        Me.rebcEmail.BarItems.Add(Me.IncreaseIndentItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleParagraphAlignmentLeftItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleParagraphAlignmentCenterItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleParagraphAlignmentRightItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleParagraphAlignmentJustifyItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleShowWhitespaceItem1)
        Me.rebcEmail.BarItems.Add(Me.ChangeParagraphLineSpacingItem1)
        Me.rebcEmail.BarItems.Add(Me.SetSingleParagraphSpacingItem1)
        Me.rebcEmail.BarItems.Add(Me.SetSesquialteralParagraphSpacingItem1)
        Me.rebcEmail.BarItems.Add(Me.SetDoubleParagraphSpacingItem1)
        Me.rebcEmail.BarItems.Add(Me.ShowLineSpacingFormItem1)
        Me.rebcEmail.BarItems.Add(Me.AddSpacingBeforeParagraphItem1)
        Me.rebcEmail.BarItems.Add(Me.RemoveSpacingBeforeParagraphItem1)
        Me.rebcEmail.BarItems.Add(Me.AddSpacingAfterParagraphItem1)
        Me.rebcEmail.BarItems.Add(Me.RemoveSpacingAfterParagraphItem1)
        Me.rebcEmail.BarItems.Add(Me.ChangeParagraphBackColorItem1)
        Me.rebcEmail.BarItems.Add(Me.SetNormalSectionPageMarginsItem1)
        Me.rebcEmail.BarItems.Add(Me.SetNarrowSectionPageMarginsItem1)
        Me.rebcEmail.BarItems.Add(Me.SetModerateSectionPageMarginsItem1)
        Me.rebcEmail.BarItems.Add(Me.SetWideSectionPageMarginsItem1)
        Me.rebcEmail.BarItems.Add(Me.ShowPageMarginsSetupFormItem1)
        Me.rebcEmail.BarItems.Add(Me.SetPortraitPageOrientationItem1)
        Me.rebcEmail.BarItems.Add(Me.SetLandscapePageOrientationItem1)
        Me.rebcEmail.BarItems.Add(Me.SetSectionOneColumnItem1)
        Me.rebcEmail.BarItems.Add(Me.SetSectionTwoColumnsItem1)
        Me.rebcEmail.BarItems.Add(Me.SetSectionThreeColumnsItem1)
        Me.rebcEmail.BarItems.Add(Me.ShowColumnsSetupFormItem1)
        Me.rebcEmail.BarItems.Add(Me.InsertPageBreakItem1)
        Me.rebcEmail.BarItems.Add(Me.InsertColumnBreakItem1)
        Me.rebcEmail.BarItems.Add(Me.InsertSectionBreakNextPageItem1)
        Me.rebcEmail.BarItems.Add(Me.InsertSectionBreakEvenPageItem1)
        Me.rebcEmail.BarItems.Add(Me.InsertSectionBreakOddPageItem1)
        Me.rebcEmail.BarItems.Add(Me.SetSectionLineNumberingNoneItem1)
        Me.rebcEmail.BarItems.Add(Me.SetSectionLineNumberingContinuousItem1)
        Me.rebcEmail.BarItems.Add(Me.SetSectionLineNumberingRestartNewPageItem1)
        Me.rebcEmail.BarItems.Add(Me.SetSectionLineNumberingRestartNewSectionItem1)
        Me.rebcEmail.BarItems.Add(Me.ToggleParagraphSuppressLineNumbersItem1)
        Me.rebcEmail.BarItems.Add(Me.ShowLineNumberingFormItem1)
        Me.rebcEmail.Control = Me.recEmail
        '
        'sbSend
        '
        Me.sbSend.ImageOptions.Image = CType(resources.GetObject("sbSend.ImageOptions.Image"), System.Drawing.Image)
        Me.sbSend.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.sbSend.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.sbSend.Location = New System.Drawing.Point(5, 5)
        Me.sbSend.Name = "sbSend"
        Me.sbSend.Size = New System.Drawing.Size(80, 100)
        Me.sbSend.TabIndex = 7
        Me.sbSend.Text = "Send$"
        '
        'gcEmail
        '
        Me.gcEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcEmail.Controls.Add(Me.teBcc)
        Me.gcEmail.Controls.Add(Me.teCC)
        Me.gcEmail.Controls.Add(Me.teTo)
        Me.gcEmail.Controls.Add(Me.teSubject)
        Me.gcEmail.Controls.Add(Me.lcBcc)
        Me.gcEmail.Controls.Add(Me.gcAttachment)
        Me.gcEmail.Controls.Add(Me.lcSubject)
        Me.gcEmail.Controls.Add(Me.lcCc)
        Me.gcEmail.Controls.Add(Me.sbSend)
        Me.gcEmail.Controls.Add(Me.lcTo)
        Me.gcEmail.Controls.Add(Me.lcFrom)
        Me.gcEmail.Controls.Add(Me.teFrom)
        Me.gcEmail.Location = New System.Drawing.Point(0, 5)
        Me.gcEmail.Name = "gcEmail"
        Me.gcEmail.ShowCaption = False
        Me.gcEmail.Size = New System.Drawing.Size(1026, 108)
        Me.gcEmail.TabIndex = 8
        Me.gcEmail.Text = "GroupControl1"
        '
        'teBcc
        '
        Me.teBcc.DataSource = Nothing
        Me.teBcc.DisplayMember = Nothing
        Me.teBcc.Location = New System.Drawing.Point(190, 65)
        Me.teBcc.Name = "teBcc"
        Me.teBcc.Properties.DataSource = Nothing
        Me.teBcc.Properties.DisplayMember = Nothing
        Me.teBcc.Size = New System.Drawing.Size(235, 20)
        Me.teBcc.TabIndex = 3
        '
        'teCC
        '
        Me.teCC.DataSource = Nothing
        Me.teCC.DisplayMember = Nothing
        Me.teCC.Location = New System.Drawing.Point(190, 45)
        Me.teCC.Name = "teCC"
        Me.teCC.Properties.DataSource = Nothing
        Me.teCC.Properties.DisplayMember = Nothing
        Me.teCC.Size = New System.Drawing.Size(235, 20)
        Me.teCC.TabIndex = 2
        '
        'teTo
        '
        Me.teTo.DataSource = Nothing
        Me.teTo.DisplayMember = Nothing
        Me.teTo.Location = New System.Drawing.Point(190, 25)
        Me.teTo.Name = "teTo"
        Me.teTo.Properties.DataSource = Nothing
        Me.teTo.Properties.DisplayMember = Nothing
        Me.teTo.Size = New System.Drawing.Size(235, 20)
        Me.teTo.TabIndex = 1
        '
        'lcBcc
        '
        Me.lcBcc.Location = New System.Drawing.Point(90, 70)
        Me.lcBcc.Name = "lcBcc"
        Me.lcBcc.Size = New System.Drawing.Size(26, 13)
        Me.lcBcc.TabIndex = 18
        Me.lcBcc.Text = "Bcc:$"
        '
        'gcAttachment
        '
        Me.gcAttachment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcAttachment.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcAttachment.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcAttachment.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcAttachment.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcAttachment.Location = New System.Drawing.Point(435, 5)
        Me.gcAttachment.MainView = Me.gvAttachment
        Me.gcAttachment.Name = "gcAttachment"
        Me.gcAttachment.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riDelete})
        Me.gcAttachment.Size = New System.Drawing.Size(585, 100)
        Me.gcAttachment.TabIndex = 36
        Me.gcAttachment.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAttachment})
        '
        'gvAttachment
        '
        Me.gvAttachment.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.colFile, Me.colPath})
        Me.gvAttachment.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvAttachment.GridControl = Me.gcAttachment
        Me.gvAttachment.Name = "gvAttachment"
        Me.gvAttachment.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        Me.gvAttachment.OptionsBehavior.Editable = False
        Me.gvAttachment.OptionsCustomization.AllowColumnMoving = False
        Me.gvAttachment.OptionsCustomization.AllowFilter = False
        Me.gvAttachment.OptionsCustomization.AllowGroup = False
        Me.gvAttachment.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvAttachment.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAttachment.OptionsView.ShowGroupPanel = False
        Me.gvAttachment.OptionsView.ShowViewCaption = True
        Me.gvAttachment.ViewCaption = "Attachment"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = " "
        Me.GridColumn1.ColumnEdit = Me.riDelete
        Me.GridColumn1.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.ShowCaption = False
        Me.GridColumn1.OptionsColumn.TabStop = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'riDelete
        '
        Me.riDelete.AutoHeight = False
        Me.riDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.riDelete.Name = "riDelete"
        Me.riDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colFile
        '
        Me.colFile.Caption = "Datei"
        Me.colFile.FieldName = "FILE"
        Me.colFile.Name = "colFile"
        Me.colFile.Visible = True
        Me.colFile.VisibleIndex = 1
        Me.colFile.Width = 450
        '
        'colPath
        '
        Me.colPath.Caption = "Path$"
        Me.colPath.FieldName = "PATH"
        Me.colPath.Name = "colPath"
        '
        'lcSubject
        '
        Me.lcSubject.Location = New System.Drawing.Point(90, 90)
        Me.lcSubject.Name = "lcSubject"
        Me.lcSubject.Size = New System.Drawing.Size(46, 13)
        Me.lcSubject.TabIndex = 10
        Me.lcSubject.Text = "Subject:$"
        '
        'lcCc
        '
        Me.lcCc.Location = New System.Drawing.Point(90, 50)
        Me.lcCc.Name = "lcCc"
        Me.lcCc.Size = New System.Drawing.Size(22, 13)
        Me.lcCc.TabIndex = 16
        Me.lcCc.Text = "Cc:$"
        '
        'lcTo
        '
        Me.lcTo.Location = New System.Drawing.Point(90, 30)
        Me.lcTo.Name = "lcTo"
        Me.lcTo.Size = New System.Drawing.Size(22, 13)
        Me.lcTo.TabIndex = 14
        Me.lcTo.Text = "To:$"
        '
        'lcFrom
        '
        Me.lcFrom.Location = New System.Drawing.Point(90, 10)
        Me.lcFrom.Name = "lcFrom"
        Me.lcFrom.Size = New System.Drawing.Size(34, 13)
        Me.lcFrom.TabIndex = 12
        Me.lcFrom.Text = "From:$"
        '
        'ofdAttachment
        '
        Me.ofdAttachment.FileName = "OpenFileDialog1"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.SimpleButton1.Location = New System.Drawing.Point(595, 235)
        Me.SimpleButton1.Margin = New System.Windows.Forms.Padding(0)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(16, 16)
        Me.SimpleButton1.TabIndex = 10
        Me.SimpleButton1.Text = "SimpleButton1"
        Me.SimpleButton1.Visible = False
        '
        'pccMail
        '
        Me.pccMail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pccMail.Controls.Add(Me.checkMailList)
        Me.pccMail.Controls.Add(Me.sbMailAuswahlOK)
        Me.pccMail.Controls.Add(Me.sbMailAuswahlCancel)
        Me.pccMail.Location = New System.Drawing.Point(130, 185)
        Me.pccMail.Manager = Me.bmMail
        Me.pccMail.Name = "pccMail"
        Me.pccMail.Size = New System.Drawing.Size(305, 200)
        Me.pccMail.TabIndex = 11
        Me.pccMail.Visible = False
        '
        'checkMailList
        '
        Me.checkMailList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.checkMailList.Location = New System.Drawing.Point(10, 10)
        Me.checkMailList.Name = "checkMailList"
        Me.checkMailList.Size = New System.Drawing.Size(290, 155)
        Me.checkMailList.TabIndex = 2
        '
        'sbMailAuswahlOK
        '
        Me.sbMailAuswahlOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbMailAuswahlOK.Location = New System.Drawing.Point(10, 170)
        Me.sbMailAuswahlOK.Name = "sbMailAuswahlOK"
        Me.sbMailAuswahlOK.Size = New System.Drawing.Size(75, 23)
        Me.sbMailAuswahlOK.TabIndex = 1
        Me.sbMailAuswahlOK.Text = "OK"
        '
        'sbMailAuswahlCancel
        '
        Me.sbMailAuswahlCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbMailAuswahlCancel.Location = New System.Drawing.Point(225, 170)
        Me.sbMailAuswahlCancel.Name = "sbMailAuswahlCancel"
        Me.sbMailAuswahlCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbMailAuswahlCancel.TabIndex = 0
        Me.sbMailAuswahlCancel.Text = "Abbrechen"
        '
        'ucEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pccMail)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.gcEmail)
        Me.Controls.Add(Me.recEmail)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ucEmail"
        Me.Size = New System.Drawing.Size(1027, 489)
        CType(Me.bmMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemRichEditFontSizeEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teSubject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rebcEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEmail.ResumeLayout(False)
        Me.gcEmail.PerformLayout()
        CType(Me.teBcc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teCC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pccMail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pccMail.ResumeLayout(False)
        CType(Me.checkMailList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChangeFontNameItem1 As DevExpress.XtraRichEdit.UI.ChangeFontNameItem
    Friend WithEvents RepositoryItemFontEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
    Friend WithEvents ChangeFontSizeItem1 As DevExpress.XtraRichEdit.UI.ChangeFontSizeItem
    Friend WithEvents RepositoryItemRichEditFontSizeEdit1 As DevExpress.XtraRichEdit.Design.RepositoryItemRichEditFontSizeEdit
    Friend WithEvents FontSizeIncreaseItem1 As DevExpress.XtraRichEdit.UI.FontSizeIncreaseItem
    Friend WithEvents FontSizeDecreaseItem1 As DevExpress.XtraRichEdit.UI.FontSizeDecreaseItem
    Friend WithEvents ToggleFontBoldItem1 As DevExpress.XtraRichEdit.UI.ToggleFontBoldItem
    Friend WithEvents ToggleFontItalicItem1 As DevExpress.XtraRichEdit.UI.ToggleFontItalicItem
    Friend WithEvents ToggleFontUnderlineItem1 As DevExpress.XtraRichEdit.UI.ToggleFontUnderlineItem
    Friend WithEvents ToggleFontDoubleUnderlineItem1 As DevExpress.XtraRichEdit.UI.ToggleFontDoubleUnderlineItem
    Friend WithEvents ToggleFontStrikeoutItem1 As DevExpress.XtraRichEdit.UI.ToggleFontStrikeoutItem
    Friend WithEvents ToggleFontDoubleStrikeoutItem1 As DevExpress.XtraRichEdit.UI.ToggleFontDoubleStrikeoutItem
    Friend WithEvents ToggleFontSuperscriptItem1 As DevExpress.XtraRichEdit.UI.ToggleFontSuperscriptItem
    Friend WithEvents ToggleFontSubscriptItem1 As DevExpress.XtraRichEdit.UI.ToggleFontSubscriptItem
    Friend WithEvents ChangeFontColorItem1 As DevExpress.XtraRichEdit.UI.ChangeFontColorItem
    Friend WithEvents ChangeFontBackColorItem1 As DevExpress.XtraRichEdit.UI.ChangeFontBackColorItem
    Friend WithEvents MakeTextUpperCaseItem1 As DevExpress.XtraRichEdit.UI.MakeTextUpperCaseItem
    Friend WithEvents MakeTextLowerCaseItem1 As DevExpress.XtraRichEdit.UI.MakeTextLowerCaseItem
    Friend WithEvents CapitalizeEachWordCaseItem1 As DevExpress.XtraRichEdit.UI.CapitalizeEachWordCaseItem
    Friend WithEvents ToggleTextCaseItem1 As DevExpress.XtraRichEdit.UI.ToggleTextCaseItem
    Friend WithEvents ToggleBulletedListItem1 As DevExpress.XtraRichEdit.UI.ToggleBulletedListItem
    Friend WithEvents ToggleNumberingListItem1 As DevExpress.XtraRichEdit.UI.ToggleNumberingListItem
    Friend WithEvents ToggleMultiLevelListItem1 As DevExpress.XtraRichEdit.UI.ToggleMultiLevelListItem
    Friend WithEvents DecreaseIndentItem1 As DevExpress.XtraRichEdit.UI.DecreaseIndentItem
    Friend WithEvents IncreaseIndentItem1 As DevExpress.XtraRichEdit.UI.IncreaseIndentItem
    Friend WithEvents ToggleShowWhitespaceItem1 As DevExpress.XtraRichEdit.UI.ToggleShowWhitespaceItem
    Friend WithEvents ToggleParagraphAlignmentLeftItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentLeftItem
    Friend WithEvents ToggleParagraphAlignmentCenterItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentCenterItem
    Friend WithEvents ToggleParagraphAlignmentRightItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentRightItem
    Friend WithEvents ToggleParagraphAlignmentJustifyItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentJustifyItem
    Friend WithEvents ChangeParagraphLineSpacingItem1 As DevExpress.XtraRichEdit.UI.ChangeParagraphLineSpacingItem
    Friend WithEvents SetSingleParagraphSpacingItem1 As DevExpress.XtraRichEdit.UI.SetSingleParagraphSpacingItem
    Friend WithEvents SetSesquialteralParagraphSpacingItem1 As DevExpress.XtraRichEdit.UI.SetSesquialteralParagraphSpacingItem
    Friend WithEvents SetDoubleParagraphSpacingItem1 As DevExpress.XtraRichEdit.UI.SetDoubleParagraphSpacingItem
    Friend WithEvents ShowLineSpacingFormItem1 As DevExpress.XtraRichEdit.UI.ShowLineSpacingFormItem
    Friend WithEvents AddSpacingBeforeParagraphItem1 As DevExpress.XtraRichEdit.UI.AddSpacingBeforeParagraphItem
    Friend WithEvents RemoveSpacingBeforeParagraphItem1 As DevExpress.XtraRichEdit.UI.RemoveSpacingBeforeParagraphItem
    Friend WithEvents AddSpacingAfterParagraphItem1 As DevExpress.XtraRichEdit.UI.AddSpacingAfterParagraphItem
    Friend WithEvents RemoveSpacingAfterParagraphItem1 As DevExpress.XtraRichEdit.UI.RemoveSpacingAfterParagraphItem
    Friend WithEvents ChangeParagraphBackColorItem1 As DevExpress.XtraRichEdit.UI.ChangeParagraphBackColorItem
    Friend WithEvents SetNormalSectionPageMarginsItem1 As DevExpress.XtraRichEdit.UI.SetNormalSectionPageMarginsItem
    Friend WithEvents SetNarrowSectionPageMarginsItem1 As DevExpress.XtraRichEdit.UI.SetNarrowSectionPageMarginsItem
    Friend WithEvents SetModerateSectionPageMarginsItem1 As DevExpress.XtraRichEdit.UI.SetModerateSectionPageMarginsItem
    Friend WithEvents SetWideSectionPageMarginsItem1 As DevExpress.XtraRichEdit.UI.SetWideSectionPageMarginsItem
    Friend WithEvents ShowPageMarginsSetupFormItem1 As DevExpress.XtraRichEdit.UI.ShowPageMarginsSetupFormItem
    Friend WithEvents SetPortraitPageOrientationItem1 As DevExpress.XtraRichEdit.UI.SetPortraitPageOrientationItem
    Friend WithEvents SetLandscapePageOrientationItem1 As DevExpress.XtraRichEdit.UI.SetLandscapePageOrientationItem
    Friend WithEvents SetSectionOneColumnItem1 As DevExpress.XtraRichEdit.UI.SetSectionOneColumnItem
    Friend WithEvents SetSectionTwoColumnsItem1 As DevExpress.XtraRichEdit.UI.SetSectionTwoColumnsItem
    Friend WithEvents SetSectionThreeColumnsItem1 As DevExpress.XtraRichEdit.UI.SetSectionThreeColumnsItem
    Friend WithEvents ShowColumnsSetupFormItem1 As DevExpress.XtraRichEdit.UI.ShowColumnsSetupFormItem
    Friend WithEvents InsertPageBreakItem1 As DevExpress.XtraRichEdit.UI.InsertPageBreakItem
    Friend WithEvents InsertColumnBreakItem1 As DevExpress.XtraRichEdit.UI.InsertColumnBreakItem
    Friend WithEvents InsertSectionBreakNextPageItem1 As DevExpress.XtraRichEdit.UI.InsertSectionBreakNextPageItem
    Friend WithEvents InsertSectionBreakEvenPageItem1 As DevExpress.XtraRichEdit.UI.InsertSectionBreakEvenPageItem
    Friend WithEvents InsertSectionBreakOddPageItem1 As DevExpress.XtraRichEdit.UI.InsertSectionBreakOddPageItem
    Friend WithEvents SetSectionLineNumberingNoneItem1 As DevExpress.XtraRichEdit.UI.SetSectionLineNumberingNoneItem
    Friend WithEvents SetSectionLineNumberingContinuousItem1 As DevExpress.XtraRichEdit.UI.SetSectionLineNumberingContinuousItem
    Friend WithEvents SetSectionLineNumberingRestartNewPageItem1 As DevExpress.XtraRichEdit.UI.SetSectionLineNumberingRestartNewPageItem
    Friend WithEvents SetSectionLineNumberingRestartNewSectionItem1 As DevExpress.XtraRichEdit.UI.SetSectionLineNumberingRestartNewSectionItem
    Friend WithEvents ToggleParagraphSuppressLineNumbersItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphSuppressLineNumbersItem
    Friend WithEvents ShowLineNumberingFormItem1 As DevExpress.XtraRichEdit.UI.ShowLineNumberingFormItem
    Friend WithEvents rebcEmail As DevExpress.XtraRichEdit.UI.RichEditBarController
    Friend WithEvents gcEmail As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents riDelete As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colFile As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents sbSend As DevExpress.XtraEditors.SimpleButton
    Public WithEvents recEmail As DevExpress.XtraRichEdit.RichEditControl
    Public WithEvents gcAttachment As DevExpress.XtraGrid.GridControl
    Public WithEvents gvAttachment As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents teSubject As DevExpress.XtraEditors.TextEdit
    Public WithEvents teFrom As DevExpress.XtraEditors.TextEdit
    Public WithEvents lcBcc As DevExpress.XtraEditors.LabelControl
    Public WithEvents lcSubject As DevExpress.XtraEditors.LabelControl
    Public WithEvents lcCc As DevExpress.XtraEditors.LabelControl
    Public WithEvents lcTo As DevExpress.XtraEditors.LabelControl
    Public WithEvents lcFrom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ofdAttachment As System.Windows.Forms.OpenFileDialog
    Friend WithEvents colPath As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents teTo As TEPopUp.TextEditPopUp
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents teBcc As TEPopUp.TextEditPopUp
    Friend WithEvents teCC As TEPopUp.TextEditPopUp
    Friend WithEvents bmMail As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents pccMail As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents sbMailAuswahlOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbMailAuswahlCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents checkMailList As DevExpress.XtraEditors.CheckedListBoxControl

End Class
