<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucColumnSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucColumnSelect))
        Me.tlChoosenFields = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.tlFields = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.bRemoveSelected = New DevExpress.XtraEditors.SimpleButton()
        Me.bAppendSelected = New DevExpress.XtraEditors.SimpleButton()
        Me.bAppendAll = New DevExpress.XtraEditors.SimpleButton()
        Me.bRemoveAll = New DevExpress.XtraEditors.SimpleButton()
        Me.sbAndern = New DevExpress.XtraEditors.SimpleButton()
        Me.teLong = New DevExpress.XtraEditors.TextEdit()
        Me.gcInfo = New DevExpress.XtraEditors.GroupControl()
        Me.lcInfo = New DevExpress.XtraEditors.LabelControl()
        Me.gcFields = New DevExpress.XtraEditors.GroupControl()
        Me.pcEdit = New DevExpress.XtraEditors.PopupContainerControl()
        Me.gcLongEdit = New DevExpress.XtraEditors.GroupControl()
        Me.meLongText = New DevExpress.XtraEditors.MemoEdit()
        Me.gcFeldInfo = New DevExpress.XtraEditors.GroupControl()
        Me.lcCustLong = New DevExpress.XtraEditors.LabelControl()
        Me.meValue = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.tlChoosenFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tlFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLong.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcInfo.SuspendLayout()
        CType(Me.gcFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFields.SuspendLayout()
        CType(Me.pcEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcEdit.SuspendLayout()
        CType(Me.gcLongEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcLongEdit.SuspendLayout()
        CType(Me.meLongText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcFeldInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFeldInfo.SuspendLayout()
        CType(Me.meValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlChoosenFields
        '
        Me.tlChoosenFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlChoosenFields.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn2})
        Me.tlChoosenFields.Location = New System.Drawing.Point(362, 0)
        Me.tlChoosenFields.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tlChoosenFields.MinWidth = 23
        Me.tlChoosenFields.Name = "tlChoosenFields"
        Me.tlChoosenFields.OptionsBehavior.Editable = False
        Me.tlChoosenFields.OptionsDragAndDrop.DragNodesMode = DevExpress.XtraTreeList.DragNodesMode.Single
        Me.tlChoosenFields.OptionsDragAndDrop.DropNodesMode = DevExpress.XtraTreeList.DropNodesMode.Standard
        Me.tlChoosenFields.OptionsFilter.FilterMode = DevExpress.XtraTreeList.FilterMode.SmartExtended
        Me.tlChoosenFields.OptionsFind.AlwaysVisible = True
        Me.tlChoosenFields.OptionsFind.ExpandNodesOnIncrementalSearch = True
        Me.tlChoosenFields.OptionsFind.ShowClearButton = False
        Me.tlChoosenFields.OptionsMenu.EnableColumnMenu = False
        Me.tlChoosenFields.OptionsMenu.EnableFooterMenu = False
        Me.tlChoosenFields.OptionsMenu.ShowAutoFilterRowItem = False
        Me.tlChoosenFields.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tlChoosenFields.OptionsSelection.MultiSelect = True
        Me.tlChoosenFields.OptionsView.ShowColumns = False
        Me.tlChoosenFields.OptionsView.ShowHorzLines = False
        Me.tlChoosenFields.OptionsView.ShowIndicator = False
        Me.tlChoosenFields.OptionsView.ShowVertLines = False
        Me.tlChoosenFields.Size = New System.Drawing.Size(233, 363)
        Me.tlChoosenFields.TabIndex = 6
        Me.tlChoosenFields.TreeLevelWidth = 21
        '
        'TreeListColumn2
        '
        Me.TreeListColumn2.Caption = "Kurztext"
        Me.TreeListColumn2.FieldName = "TreeListColumn1"
        Me.TreeListColumn2.MinWidth = 61
        Me.TreeListColumn2.Name = "TreeListColumn2"
        Me.TreeListColumn2.OptionsColumn.AllowMove = False
        Me.TreeListColumn2.OptionsColumn.AllowSort = False
        Me.TreeListColumn2.OptionsFilter.AllowFilter = False
        Me.TreeListColumn2.Visible = True
        Me.TreeListColumn2.VisibleIndex = 0
        Me.TreeListColumn2.Width = 229
        '
        'tlFields
        '
        Me.tlFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tlFields.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn1})
        Me.tlFields.Location = New System.Drawing.Point(6, 0)
        Me.tlFields.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tlFields.MinWidth = 23
        Me.tlFields.Name = "tlFields"
        Me.tlFields.OptionsBehavior.Editable = False
        Me.tlFields.OptionsDragAndDrop.DragNodesMode = DevExpress.XtraTreeList.DragNodesMode.Single
        Me.tlFields.OptionsDragAndDrop.DropNodesMode = DevExpress.XtraTreeList.DropNodesMode.Standard
        Me.tlFields.OptionsFilter.FilterMode = DevExpress.XtraTreeList.FilterMode.SmartExtended
        Me.tlFields.OptionsFind.AlwaysVisible = True
        Me.tlFields.OptionsFind.ExpandNodesOnIncrementalSearch = True
        Me.tlFields.OptionsFind.ShowClearButton = False
        Me.tlFields.OptionsMenu.EnableColumnMenu = False
        Me.tlFields.OptionsMenu.EnableFooterMenu = False
        Me.tlFields.OptionsMenu.ShowAutoFilterRowItem = False
        Me.tlFields.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tlFields.OptionsSelection.MultiSelect = True
        Me.tlFields.OptionsView.ShowColumns = False
        Me.tlFields.OptionsView.ShowHorzLines = False
        Me.tlFields.OptionsView.ShowIndicator = False
        Me.tlFields.OptionsView.ShowVertLines = False
        Me.tlFields.Size = New System.Drawing.Size(233, 363)
        Me.tlFields.TabIndex = 0
        Me.tlFields.TreeLevelWidth = 21
        '
        'TreeListColumn1
        '
        Me.TreeListColumn1.Caption = "Kurztext"
        Me.TreeListColumn1.FieldName = "TreeListColumn1"
        Me.TreeListColumn1.MinWidth = 61
        Me.TreeListColumn1.Name = "TreeListColumn1"
        Me.TreeListColumn1.OptionsColumn.AllowMove = False
        Me.TreeListColumn1.OptionsColumn.AllowSort = False
        Me.TreeListColumn1.OptionsFilter.AllowFilter = False
        Me.TreeListColumn1.Visible = True
        Me.TreeListColumn1.VisibleIndex = 0
        Me.TreeListColumn1.Width = 229
        '
        'bRemoveSelected
        '
        Me.bRemoveSelected.ImageOptions.Image = CType(resources.GetObject("bRemoveSelected.ImageOptions.Image"), System.Drawing.Image)
        Me.bRemoveSelected.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.bRemoveSelected.Location = New System.Drawing.Point(245, 150)
        Me.bRemoveSelected.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.bRemoveSelected.Name = "bRemoveSelected"
        Me.bRemoveSelected.Size = New System.Drawing.Size(110, 27)
        Me.bRemoveSelected.TabIndex = 2
        '
        'bAppendSelected
        '
        Me.bAppendSelected.ImageOptions.Image = CType(resources.GetObject("bAppendSelected.ImageOptions.Image"), System.Drawing.Image)
        Me.bAppendSelected.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.bAppendSelected.Location = New System.Drawing.Point(245, 115)
        Me.bAppendSelected.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.bAppendSelected.Name = "bAppendSelected"
        Me.bAppendSelected.Size = New System.Drawing.Size(110, 27)
        Me.bAppendSelected.TabIndex = 1
        '
        'bAppendAll
        '
        Me.bAppendAll.ImageOptions.Image = CType(resources.GetObject("bAppendAll.ImageOptions.Image"), System.Drawing.Image)
        Me.bAppendAll.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.bAppendAll.Location = New System.Drawing.Point(245, 254)
        Me.bAppendAll.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.bAppendAll.Name = "bAppendAll"
        Me.bAppendAll.Size = New System.Drawing.Size(110, 27)
        Me.bAppendAll.TabIndex = 4
        '
        'bRemoveAll
        '
        Me.bRemoveAll.ImageOptions.Image = CType(resources.GetObject("bRemoveAll.ImageOptions.Image"), System.Drawing.Image)
        Me.bRemoveAll.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.bRemoveAll.Location = New System.Drawing.Point(245, 219)
        Me.bRemoveAll.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.bRemoveAll.Name = "bRemoveAll"
        Me.bRemoveAll.Size = New System.Drawing.Size(110, 27)
        Me.bRemoveAll.TabIndex = 3
        '
        'sbAndern
        '
        Me.sbAndern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbAndern.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.sbAndern.Location = New System.Drawing.Point(280, 306)
        Me.sbAndern.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.sbAndern.Name = "sbAndern"
        Me.sbAndern.Size = New System.Drawing.Size(70, 23)
        Me.sbAndern.TabIndex = 5
        Me.sbAndern.Text = "Ändern"
        Me.sbAndern.Visible = False
        '
        'teLong
        '
        Me.teLong.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLong.Location = New System.Drawing.Point(280, 335)
        Me.teLong.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.teLong.Name = "teLong"
        Me.teLong.Properties.ReadOnly = True
        Me.teLong.Size = New System.Drawing.Size(70, 20)
        Me.teLong.TabIndex = 8
        Me.teLong.Visible = False
        '
        'gcInfo
        '
        Me.gcInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcInfo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcInfo.Controls.Add(Me.lcInfo)
        Me.gcInfo.Location = New System.Drawing.Point(0, 0)
        Me.gcInfo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gcInfo.Name = "gcInfo"
        Me.gcInfo.Size = New System.Drawing.Size(601, 58)
        Me.gcInfo.TabIndex = 9
        Me.gcInfo.Text = "GroupControl1"
        '
        'lcInfo
        '
        Me.lcInfo.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lcInfo.Appearance.Options.UseImageAlign = True
        Me.lcInfo.Appearance.Options.UseTextOptions = True
        Me.lcInfo.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lcInfo.AutoEllipsis = True
        Me.lcInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcInfo.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lcInfo.IndentBetweenImageAndText = 3
        Me.lcInfo.Location = New System.Drawing.Point(0, 0)
        Me.lcInfo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lcInfo.MaximumSize = New System.Drawing.Size(0, 46)
        Me.lcInfo.Name = "lcInfo"
        Me.lcInfo.Size = New System.Drawing.Size(601, 46)
        Me.lcInfo.TabIndex = 0
        Me.lcInfo.Text = "Some" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "additional" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "inforamtion" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and"
        '
        'gcFields
        '
        Me.gcFields.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcFields.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcFields.Controls.Add(Me.pcEdit)
        Me.gcFields.Controls.Add(Me.gcFeldInfo)
        Me.gcFields.Controls.Add(Me.bAppendSelected)
        Me.gcFields.Controls.Add(Me.bRemoveSelected)
        Me.gcFields.Controls.Add(Me.teLong)
        Me.gcFields.Controls.Add(Me.sbAndern)
        Me.gcFields.Controls.Add(Me.bRemoveAll)
        Me.gcFields.Controls.Add(Me.bAppendAll)
        Me.gcFields.Controls.Add(Me.tlChoosenFields)
        Me.gcFields.Controls.Add(Me.tlFields)
        Me.gcFields.Location = New System.Drawing.Point(0, 58)
        Me.gcFields.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gcFields.Name = "gcFields"
        Me.gcFields.ShowCaption = False
        Me.gcFields.Size = New System.Drawing.Size(601, 450)
        Me.gcFields.TabIndex = 10
        Me.gcFields.Text = "GroupControl1"
        '
        'pcEdit
        '
        Me.pcEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcEdit.Controls.Add(Me.gcLongEdit)
        Me.pcEdit.Location = New System.Drawing.Point(245, 0)
        Me.pcEdit.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pcEdit.Name = "pcEdit"
        Me.pcEdit.Size = New System.Drawing.Size(111, 87)
        Me.pcEdit.TabIndex = 10
        '
        'gcLongEdit
        '
        Me.gcLongEdit.Controls.Add(Me.meLongText)
        Me.gcLongEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLongEdit.Location = New System.Drawing.Point(0, 0)
        Me.gcLongEdit.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gcLongEdit.Name = "gcLongEdit"
        Me.gcLongEdit.Size = New System.Drawing.Size(111, 87)
        Me.gcLongEdit.TabIndex = 0
        Me.gcLongEdit.Text = "Pfeld$"
        '
        'meLongText
        '
        Me.meLongText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meLongText.Location = New System.Drawing.Point(2, 23)
        Me.meLongText.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.meLongText.Name = "meLongText"
        Me.meLongText.Properties.LinesCount = 3
        Me.meLongText.Properties.MaxLength = 200
        Me.meLongText.Size = New System.Drawing.Size(107, 62)
        Me.meLongText.TabIndex = 11
        '
        'gcFeldInfo
        '
        Me.gcFeldInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcFeldInfo.Controls.Add(Me.lcCustLong)
        Me.gcFeldInfo.Location = New System.Drawing.Point(6, 369)
        Me.gcFeldInfo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gcFeldInfo.Name = "gcFeldInfo"
        Me.gcFeldInfo.Size = New System.Drawing.Size(589, 75)
        Me.gcFeldInfo.TabIndex = 9
        Me.gcFeldInfo.Text = "Langbeschreibung$"
        '
        'lcCustLong
        '
        Me.lcCustLong.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lcCustLong.Appearance.Options.UseImageAlign = True
        Me.lcCustLong.Appearance.Options.UseTextOptions = True
        Me.lcCustLong.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lcCustLong.AutoEllipsis = True
        Me.lcCustLong.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcCustLong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcCustLong.Enabled = False
        Me.lcCustLong.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lcCustLong.IndentBetweenImageAndText = 3
        Me.lcCustLong.Location = New System.Drawing.Point(2, 23)
        Me.lcCustLong.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lcCustLong.MaximumSize = New System.Drawing.Size(0, 46)
        Me.lcCustLong.Name = "lcCustLong"
        Me.lcCustLong.Size = New System.Drawing.Size(585, 46)
        Me.lcCustLong.TabIndex = 1
        Me.lcCustLong.Text = "additional" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "information" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for field"
        '
        'meValue
        '
        Me.meValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meValue.Location = New System.Drawing.Point(0, 0)
        Me.meValue.Name = "meValue"
        Me.meValue.Size = New System.Drawing.Size(100, 50)
        Me.meValue.TabIndex = 2
        '
        'ucColumnSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcFields)
        Me.Controls.Add(Me.gcInfo)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "ucColumnSelect"
        Me.Size = New System.Drawing.Size(607, 509)
        CType(Me.tlChoosenFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tlFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLong.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcInfo.ResumeLayout(False)
        CType(Me.gcFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFields.ResumeLayout(False)
        CType(Me.pcEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcEdit.ResumeLayout(False)
        CType(Me.gcLongEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLongEdit.ResumeLayout(False)
        CType(Me.meLongText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcFeldInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFeldInfo.ResumeLayout(False)
        CType(Me.meValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
