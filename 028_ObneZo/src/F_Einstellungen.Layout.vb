Imports DevExpress.XtraBars.Ribbon

Partial Public Class F_Einstellungen
    Inherits RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Einstellungen))
        Dim GridLevelNode11 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode13 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode6 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.gcFormatAnlieferbestatigung.TabIndex = 23
        Me.gcFormatAnlieferbestatigung.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFormatAnlieferbestatigung})
        Me.gvFormatAnlieferbestatigung.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvFormatAnlieferbestatigung.GridControl = Me.gcFormatAnlieferbestatigung
        Me.gvFormatAnlieferbestatigung.Name = "gvFormatAnlieferbestatigung"
        Me.gvFormatAnlieferbestatigung.OptionsCustomization.AllowColumnMoving = False
        Me.gvFormatAnlieferbestatigung.OptionsCustomization.AllowFilter = False
        Me.gvFormatAnlieferbestatigung.OptionsCustomization.AllowSort = False
        Me.gvFormatAnlieferbestatigung.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvFormatAnlieferbestatigung.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.gvFormatAnlieferbestatigung.OptionsView.ColumnAutoWidth = False
        Me.gvFormatAnlieferbestatigung.OptionsView.ShowGroupPanel = False
        '
        'tlpAnlieferbestatigung
        '
        Me.tlpAnlieferbestatigung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpAnlieferbestatigung.ColumnCount = 1
        Me.tlpAnlieferbestatigung.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAnlieferbestatigung.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAnlieferbestatigung.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAnlieferbestatigung.Location = New System.Drawing.Point(5, 531)
        Me.tlpAnlieferbestatigung.Name = "tlpAnlieferbestatigung"
        Me.tlpAnlieferbestatigung.RowCount = 1
        Me.tlpAnlieferbestatigung.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpAnlieferbestatigung.Size = New System.Drawing.Size(576, 285)
        Me.tlpAnlieferbestatigung.TabIndex = 24
        '
        'xtpLieferschein
        '
        Me.xtpLieferschein.Controls.Add(Me.gcLieferschein)
        Me.xtpLieferschein.Name = "xtpLieferschein"
        Me.xtpLieferschein.Size = New System.Drawing.Size(588, 820)
        Me.xtpLieferschein.Text = "JALVEVIA-Lieferschein"
        '
        'gcLieferschein
        '
        Me.gcLieferschein.Controls.Add(Me.tlpLieferschein)
        Me.gcLieferschein.Controls.Add(Me.gcFormatLieferschein)
        Me.gcLieferschein.Controls.Add(Me.lcLieferscheinVermCopyNull)
        Me.gcLieferschein.Controls.Add(Me.uccLieferscheinVermCopyNull)
        Me.gcLieferschein.Controls.Add(Me.uchBririvoLIDefTemplate)
        Me.gcLieferschein.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLieferschein.Location = New System.Drawing.Point(0, 0)
        Me.gcLieferschein.Name = "gcLieferschein"
        Me.gcLieferschein.ShowCaption = False
        Me.gcLieferschein.Size = New System.Drawing.Size(588, 820)
        Me.gcLieferschein.TabIndex = 0
        Me.gcLieferschein.Text = "GroupControl1"
        '
        'tlpLieferschein
        '
        Me.tlpLieferschein.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpLieferschein.ColumnCount = 1
        Me.tlpLieferschein.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpLieferschein.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLieferschein.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLieferschein.Location = New System.Drawing.Point(5, 530)
        Me.tlpLieferschein.Name = "tlpLieferschein"
        Me.tlpLieferschein.RowCount = 1
        Me.tlpLieferschein.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpLieferschein.Size = New System.Drawing.Size(576, 282)
        Me.tlpLieferschein.TabIndex = 30
        '
        'gcFormatLieferschein
        '
        Me.gcFormatLieferschein.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode11.RelationName = "Level1"
        Me.gcFormatLieferschein.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode11})
        Me.gcFormatLieferschein.Location = New System.Drawing.Point(5, 55)
        Me.gcFormatLieferschein.MainView = Me.gvFormatLieferschein
        Me.gcFormatLieferschein.Name = "gcFormatLieferschein"
        Me.gcFormatLieferschein.Size = New System.Drawing.Size(576, 470)
        Me.gcFormatLieferschein.TabIndex = 29
        Me.gcFormatLieferschein.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFormatLieferschein})
        '
        'gvFormatLieferschein
        '
        Me.gvFormatLieferschein.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvFormatLieferschein.GridControl = Me.gcFormatLieferschein
        Me.gvFormatLieferschein.Name = "gvFormatLieferschein"
        Me.gvFormatLieferschein.OptionsCustomization.AllowColumnMoving = False
        Me.gvFormatLieferschein.OptionsCustomization.AllowFilter = False
        Me.gvFormatLieferschein.OptionsCustomization.AllowSort = False
        Me.gvFormatLieferschein.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvFormatLieferschein.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.gvFormatLieferschein.OptionsView.ColumnAutoWidth = False
        Me.gvFormatLieferschein.OptionsView.ShowGroupPanel = False
        '
        'lcLieferscheinVermCopyNull
        '
        Me.lcLieferscheinVermCopyNull.Location = New System.Drawing.Point(30, 35)
        Me.lcLieferscheinVermCopyNull.Name = "lcLieferscheinVermCopyNull"
        Me.lcLieferscheinVermCopyNull.Size = New System.Drawing.Size(442, 13)
        Me.lcLieferscheinVermCopyNull.TabIndex = 28
        Me.lcLieferscheinVermCopyNull.Text = "Vermarktungsdaten die im Lieferschein leer sind, auch in der Liste Vermarktung le" &
    "er setzen.$"
        '
        'uccLieferscheinVermCopyNull
        '
        Me.uccLieferscheinVermCopyNull.Location = New System.Drawing.Point(10, 30)
        Me.uccLieferscheinVermCopyNull.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLieferscheinVermCopyNull.Name = "uccLieferscheinVermCopyNull"
        Me.uccLieferscheinVermCopyNull.Size = New System.Drawing.Size(20, 20)
        Me.uccLieferscheinVermCopyNull.TabIndex = 27
        Me.uccLieferscheinVermCopyNull.ValueAlignRight = True
        Me.uccLieferscheinVermCopyNull.ValueNoCaption = True
        '
        'uchBririvoLIDefTemplate
        '
        Me.uchBririvoLIDefTemplate.Location = New System.Drawing.Point(10, 10)
        Me.uchBririvoLIDefTemplate.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBririvoLIDefTemplate.Name = "uchBririvoLIDefTemplate"
        Me.uchBririvoLIDefTemplate.Size = New System.Drawing.Size(340, 20)
        Me.uchBririvoLIDefTemplate.TabIndex = 26
        Me.uchBririvoLIDefTemplate.ValueCaption = "Standard-Vorlage$"
        Me.uchBririvoLIDefTemplate.valueDataTableSQL = Nothing
        Me.uchBririvoLIDefTemplate.ValueModel = Nothing
        Me.uchBririvoLIDefTemplate.ValueSizeLong = True
        '
        'xtpAnnahmeschein
        '
        Me.xtpAnnahmeschein.Controls.Add(Me.gcAnnahmeschein)
        Me.xtpAnnahmeschein.Name = "xtpAnnahmeschein"
        Me.xtpAnnahmeschein.Size = New System.Drawing.Size(588, 820)
        Me.xtpAnnahmeschein.Text = "JALVEVIA-Annahmeschein$"
        '
        'gcAnnahmeschein
        '
        Me.gcAnnahmeschein.Controls.Add(Me.uchBririvoANHDefTemplate)
        Me.gcAnnahmeschein.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAnnahmeschein.Location = New System.Drawing.Point(0, 0)
        Me.gcAnnahmeschein.Name = "gcAnnahmeschein"
        Me.gcAnnahmeschein.ShowCaption = False
        Me.gcAnnahmeschein.Size = New System.Drawing.Size(588, 820)
        Me.gcAnnahmeschein.TabIndex = 1
        Me.gcAnnahmeschein.Text = "GroupControl1"
        '
        'uchBririvoANHDefTemplate
        '
        Me.uchBririvoANHDefTemplate.Location = New System.Drawing.Point(10, 10)
        Me.uchBririvoANHDefTemplate.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBririvoANHDefTemplate.Name = "uchBririvoANHDefTemplate"
        Me.uchBririvoANHDefTemplate.Size = New System.Drawing.Size(340, 20)
        Me.uchBririvoANHDefTemplate.TabIndex = 26
        Me.uchBririvoANHDefTemplate.ValueCaption = "Standard-Vorlage$"
        Me.uchBririvoANHDefTemplate.valueDataTableSQL = Nothing
        Me.uchBririvoANHDefTemplate.ValueModel = Nothing
        Me.uchBririvoANHDefTemplate.ValueSizeLong = True
        '
        'xtpAuftrag
        '
        Me.xtpAuftrag.Controls.Add(Me.gcAuftrag)
        Me.xtpAuftrag.Name = "xtpAuftrag"
        Me.xtpAuftrag.Size = New System.Drawing.Size(590, 845)
        Me.xtpAuftrag.Text = "Auftrag$"
        '
        'gcAuftrag
        '
        Me.gcAuftrag.Controls.Add(Me.lcAuftragNrProOrgEinh)
        Me.gcAuftrag.Controls.Add(Me.uccAuftragNrProOrgEinh)
        Me.gcAuftrag.Controls.Add(Me.uccAuftragsstammfilter)
        Me.gcAuftrag.Controls.Add(Me.lcAuftragVermCopyNull)
        Me.gcAuftrag.Controls.Add(Me.uccAuftragVermCopyNull)
        Me.gcAuftrag.Controls.Add(Me.tlpAuftrag)
        Me.gcAuftrag.Controls.Add(Me.gcFormatAuftrag)
        Me.gcAuftrag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAuftrag.Location = New System.Drawing.Point(0, 0)
        Me.gcAuftrag.Name = "gcAuftrag"
        Me.gcAuftrag.ShowCaption = False
        Me.gcAuftrag.Size = New System.Drawing.Size(590, 845)
        Me.gcAuftrag.TabIndex = 1
        '
        'lcAuftragNrProOrgEinh
        '
        Me.lcAuftragNrProOrgEinh.Location = New System.Drawing.Point(30, 50)
        Me.lcAuftragNrProOrgEinh.Name = "lcAuftragNrProOrgEinh"
        Me.lcAuftragNrProOrgEinh.Size = New System.Drawing.Size(279, 13)
        Me.lcAuftragNrProOrgEinh.TabIndex = 26
        Me.lcAuftragNrProOrgEinh.Text = "Auftragsnummer pro Org. Einheit als eindeutig definieren$"
        '
        'uccAuftragNrProOrgEinh
        '
        Me.uccAuftragNrProOrgEinh.Location = New System.Drawing.Point(10, 45)
        Me.uccAuftragNrProOrgEinh.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragNrProOrgEinh.Name = "uccAuftragNrProOrgEinh"
        Me.uccAuftragNrProOrgEinh.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragNrProOrgEinh.TabIndex = 2
        Me.uccAuftragNrProOrgEinh.ValueAlignRight = True
        Me.uccAuftragNrProOrgEinh.ValueNoCaption = True
        '
        'uccAuftragsstammfilter
        '
        Me.uccAuftragsstammfilter.Location = New System.Drawing.Point(10, 25)
        Me.uccAuftragsstammfilter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsstammfilter.Name = "uccAuftragsstammfilter"
        Me.uccAuftragsstammfilter.Size = New System.Drawing.Size(340, 20)
        Me.uccAuftragsstammfilter.TabIndex = 1
        Me.uccAuftragsstammfilter.ValueAlignRight = True
        Me.uccAuftragsstammfilter.ValueCaption = "Auftragsstammdatenfilter sichtbar$"
        '
        'lcAuftragVermCopyNull
        '
        Me.lcAuftragVermCopyNull.Location = New System.Drawing.Point(30, 10)
        Me.lcAuftragVermCopyNull.Name = "lcAuftragVermCopyNull"
        Me.lcAuftragVermCopyNull.Size = New System.Drawing.Size(369, 13)
        Me.lcAuftragVermCopyNull.TabIndex = 23
        Me.lcAuftragVermCopyNull.Text = "Adressen die im Auftrag leer sind, auch in der Liste Vermarktung leer setzen$"
        '
        'uccAuftragVermCopyNull
        '
        Me.uccAuftragVermCopyNull.Location = New System.Drawing.Point(10, 5)
        Me.uccAuftragVermCopyNull.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragVermCopyNull.Name = "uccAuftragVermCopyNull"
        Me.uccAuftragVermCopyNull.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragVermCopyNull.TabIndex = 0
        Me.uccAuftragVermCopyNull.ValueAlignRight = True
        Me.uccAuftragVermCopyNull.ValueNoCaption = True
        '
        'tlpAuftrag
        '
        Me.tlpAuftrag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpAuftrag.ColumnCount = 1
        Me.tlpAuftrag.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAuftrag.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAuftrag.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAuftrag.Location = New System.Drawing.Point(5, 576)
        Me.tlpAuftrag.Name = "tlpAuftrag"
        Me.tlpAuftrag.RowCount = 1
        Me.tlpAuftrag.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpAuftrag.Size = New System.Drawing.Size(578, 264)
        Me.tlpAuftrag.TabIndex = 21
        '
        'gcFormatAuftrag
        '
        Me.gcFormatAuftrag.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode13.RelationName = "Level1"
        Me.gcFormatAuftrag.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode13})
        Me.gcFormatAuftrag.Location = New System.Drawing.Point(5, 75)
        Me.gcFormatAuftrag.MainView = Me.gvFormatAuftrag
        Me.gcFormatAuftrag.Name = "gcFormatAuftrag"
        Me.gcFormatAuftrag.Size = New System.Drawing.Size(578, 496)
        Me.gcFormatAuftrag.TabIndex = 3
        Me.gcFormatAuftrag.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFormatAuftrag})
        '
        'gvFormatAuftrag
        '
        Me.gvFormatAuftrag.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvFormatAuftrag.GridControl = Me.gcFormatAuftrag
        Me.gvFormatAuftrag.Name = "gvFormatAuftrag"
        Me.gvFormatAuftrag.OptionsCustomization.AllowColumnMoving = False
        Me.gvFormatAuftrag.OptionsCustomization.AllowFilter = False
        Me.gvFormatAuftrag.OptionsCustomization.AllowSort = False
        Me.gvFormatAuftrag.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvFormatAuftrag.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.gvFormatAuftrag.OptionsView.ColumnAutoWidth = False
        Me.gvFormatAuftrag.OptionsView.ShowGroupPanel = False
        '
        'xtpBeleg
        '
        Me.xtpBeleg.Controls.Add(Me.gcBeleg)
        Me.xtpBeleg.Name = "xtpBeleg"
        Me.xtpBeleg.Size = New System.Drawing.Size(590, 845)
        Me.xtpBeleg.Text = "Beleg$"
        '
        'gcBeleg
        '
        Me.gcBeleg.Controls.Add(Me.tlpBeleg)
        Me.gcBeleg.Controls.Add(Me.gcFormatBeleg)
        Me.gcBeleg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcBeleg.Location = New System.Drawing.Point(0, 0)
        Me.gcBeleg.Name = "gcBeleg"
        Me.gcBeleg.ShowCaption = False
        Me.gcBeleg.Size = New System.Drawing.Size(590, 845)
        Me.gcBeleg.TabIndex = 1
        '
        'tlpBeleg
        '
        Me.tlpBeleg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpBeleg.ColumnCount = 1
        Me.tlpBeleg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpBeleg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBeleg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBeleg.Location = New System.Drawing.Point(5, 576)
        Me.tlpBeleg.Name = "tlpBeleg"
        Me.tlpBeleg.RowCount = 1
        Me.tlpBeleg.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpBeleg.Size = New System.Drawing.Size(578, 260)
        Me.tlpBeleg.TabIndex = 21
        '
        'gcFormatBeleg
        '
        Me.gcFormatBeleg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode6.RelationName = "Level1"
        Me.gcFormatBeleg.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode6})
        Me.gcFormatBeleg.Location = New System.Drawing.Point(5, 5)
        Me.gcFormatBeleg.MainView = Me.gvFormatBeleg
        Me.gcFormatBeleg.Name = "gcFormatBeleg"
        Me.gcFormatBeleg.Size = New System.Drawing.Size(578, 564)
        Me.gcFormatBeleg.TabIndex = 8
        Me.gcFormatBeleg.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFormatBeleg})
        '
        'gvFormatBeleg
        '
        Me.gvFormatBeleg.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvFormatBeleg.GridControl = Me.gcFormatBeleg
        Me.gvFormatBeleg.Name = "gvFormatBeleg"
        Me.gvFormatBeleg.OptionsCustomization.AllowColumnMoving = False
        Me.gvFormatBeleg.OptionsCustomization.AllowFilter = False
        Me.gvFormatBeleg.OptionsCustomization.AllowSort = False
        Me.gvFormatBeleg.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvFormatBeleg.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.gvFormatBeleg.OptionsView.ColumnAutoWidth = False
        Me.gvFormatBeleg.OptionsView.ShowGroupPanel = False
        '
        'xtpStehend
        '
        Me.xtpStehend.Controls.Add(Me.gcStehUnqName)
        Me.xtpStehend.Controls.Add(Me.gcSteh)
        Me.xtpStehend.Name = "xtpStehend"
        Me.xtpStehend.Size = New System.Drawing.Size(590, 845)
        Me.xtpStehend.Text = "Stehend$"
        '
        'gcStehUnqName
        '
        Me.gcStehUnqName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcStehUnqName.Controls.Add(Me.rgStehUnqName)
        Me.gcStehUnqName.Location = New System.Drawing.Point(5, 65)
        Me.gcStehUnqName.Name = "gcStehUnqName"
        Me.gcStehUnqName.Size = New System.Drawing.Size(578, 60)
        Me.gcStehUnqName.TabIndex = 12
        Me.gcStehUnqName.Text = "Steh Nr muss eindeutig sein$"
        '
        'rgStehUnqName
        '
        Me.rgStehUnqName.Location = New System.Drawing.Point(5, 30)
        Me.rgStehUnqName.Name = "rgStehUnqName"
        Me.rgStehUnqName.Properties.Columns = 2
        Me.rgStehUnqName.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Pro DB$", True, "DB"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Pro ACL$", True, "ACL")})
        Me.rgStehUnqName.Size = New System.Drawing.Size(435, 25)
        Me.rgStehUnqName.TabIndex = 0
        '
        'gcSteh
        '
        Me.gcSteh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcSteh.Controls.Add(Me.lcStehImpKubCalc)
        Me.gcSteh.Controls.Add(Me.uccStehImpKubCalc)
        Me.gcSteh.Location = New System.Drawing.Point(5, 5)
        Me.gcSteh.Name = "gcSteh"
        Me.gcSteh.Size = New System.Drawing.Size(579, 55)
        Me.gcSteh.TabIndex = 5
        Me.gcSteh.Text = "Steh$"
        '
        'lcStehImpKubCalc
        '
        Me.lcStehImpKubCalc.Location = New System.Drawing.Point(25, 35)
        Me.lcStehImpKubCalc.Name = "lcStehImpKubCalc"
        Me.lcStehImpKubCalc.Size = New System.Drawing.Size(197, 13)
        Me.lcStehImpKubCalc.TabIndex = 2
        Me.lcStehImpKubCalc.Text = "Bei Datenimport Kubatur neu kalkulieren$"
        '
        'uccStehImpKubCalc
        '
        Me.uccStehImpKubCalc.Location = New System.Drawing.Point(5, 30)
        Me.uccStehImpKubCalc.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStehImpKubCalc.Name = "uccStehImpKubCalc"
        Me.uccStehImpKubCalc.Size = New System.Drawing.Size(20, 20)
        Me.uccStehImpKubCalc.TabIndex = 0
        Me.uccStehImpKubCalc.ValueAlignRight = True
        Me.uccStehImpKubCalc.ValueCaption = ""
        Me.uccStehImpKubCalc.ValueLongVisible = False
        Me.uccStehImpKubCalc.ValueNoCaption = True
        '
        'xtpAngepassteAbfragen
        '
        Me.xtpAngepassteAbfragen.Controls.Add(Me.gcAngepassteAbfragen)
        Me.xtpAngepassteAbfragen.Name = "xtpAngepassteAbfragen"
        Me.xtpAngepassteAbfragen.Size = New System.Drawing.Size(590, 845)
        Me.xtpAngepassteAbfragen.Text = "Angepasste Abfragen$"
        '
        'gcAngepassteAbfragen
        '
        Me.gcAngepassteAbfragen.Controls.Add(Me.gcCustomSP)
        Me.gcAngepassteAbfragen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAngepassteAbfragen.Location = New System.Drawing.Point(0, 0)
        Me.gcAngepassteAbfragen.Name = "gcAngepassteAbfragen"
        Me.gcAngepassteAbfragen.ShowCaption = False
        Me.gcAngepassteAbfragen.Size = New System.Drawing.Size(590, 845)
        Me.gcAngepassteAbfragen.TabIndex = 0
        Me.gcAngepassteAbfragen.Text = "GroupControl1"
        '
        'gcCustomSP
        '
        Me.gcCustomSP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcCustomSP.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcCustomSP.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcCustomSP.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcCustomSP.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcCustomSP.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcCustomSP.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcCustomSP.Location = New System.Drawing.Point(5, 5)
        Me.gcCustomSP.MainView = Me.gvCustomSP
        Me.gcCustomSP.Name = "gcCustomSP"
        Me.gcCustomSP.Size = New System.Drawing.Size(583, 835)
        Me.gcCustomSP.TabIndex = 3
        Me.gcCustomSP.UseEmbeddedNavigator = True
        Me.gcCustomSP.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvCustomSP, Me.GridView16})
        '
        'gvCustomSP
        '
        Me.gvCustomSP.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvCustomSP.GridControl = Me.gcCustomSP
        Me.gvCustomSP.Name = "gvCustomSP"
        Me.gvCustomSP.OptionsBehavior.Editable = False
        Me.gvCustomSP.OptionsCustomization.AllowColumnMoving = False
        Me.gvCustomSP.OptionsCustomization.AllowFilter = False
        Me.gvCustomSP.OptionsCustomization.AllowGroup = False
        Me.gvCustomSP.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvCustomSP.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvCustomSP.OptionsFilter.AllowFilterEditor = False
        Me.gvCustomSP.OptionsFind.AllowFindPanel = False
        Me.gvCustomSP.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvCustomSP.OptionsView.ColumnAutoWidth = False
        Me.gvCustomSP.OptionsView.ShowGroupPanel = False
        Me.gvCustomSP.ViewCaption = "HabZert EK$"
        '
        'GridView16
        '
        Me.GridView16.GridControl = Me.gcCustomSP
        Me.GridView16.Name = "GridView16"
        '
        'xtpDBSicherung
        '
        Me.xtpDBSicherung.Controls.Add(Me.gcSicherung)
        Me.xtpDBSicherung.Name = "xtpDBSicherung"
        Me.xtpDBSicherung.Size = New System.Drawing.Size(590, 845)
        Me.xtpDBSicherung.Text = "DB Sicherung$"
        '
        'gcSicherung
        '
        Me.gcSicherung.Controls.Add(Me.gcBackUp)
        Me.gcSicherung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSicherung.Location = New System.Drawing.Point(0, 0)
        Me.gcSicherung.Name = "gcSicherung"
        Me.gcSicherung.ShowCaption = False
        Me.gcSicherung.Size = New System.Drawing.Size(590, 845)
        Me.gcSicherung.TabIndex = 24
        '
        'gcBackUp
        '
        Me.gcBackUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcBackUp.Controls.Add(Me.lcDBBeendenSpeichernFragen)
        Me.gcBackUp.Controls.Add(Me.tsDBBeendenSpeichernFragen)
        Me.gcBackUp.Controls.Add(Me.lcSicherungsPfad)
        Me.gcBackUp.Controls.Add(Me.lcDBBeendenSpeichern)
        Me.gcBackUp.Controls.Add(Me.tsDBBeendenSpeichern)
        Me.gcBackUp.Controls.Add(Me.ucnAnzahl)
        Me.gcBackUp.Controls.Add(Me.lcAnzahl)
        Me.gcBackUp.Controls.Add(Me.ucPathSicherungsPfad)
        Me.gcBackUp.Location = New System.Drawing.Point(5, 5)
        Me.gcBackUp.Name = "gcBackUp"
        Me.gcBackUp.Size = New System.Drawing.Size(578, 115)
        Me.gcBackUp.TabIndex = 17
        Me.gcBackUp.Text = "Backup DB$"
        '
        'lcDBBeendenSpeichernFragen
        '
        Me.lcDBBeendenSpeichernFragen.Location = New System.Drawing.Point(5, 95)
        Me.lcDBBeendenSpeichernFragen.Name = "lcDBBeendenSpeichernFragen"
        Me.lcDBBeendenSpeichernFragen.Size = New System.Drawing.Size(118, 13)
        Me.lcDBBeendenSpeichernFragen.TabIndex = 31
        Me.lcDBBeendenSpeichernFragen.Text = "Vor dem Sichern fragen$"
        '
        'tsDBBeendenSpeichernFragen
        '
        Me.tsDBBeendenSpeichernFragen.Location = New System.Drawing.Point(190, 90)
        Me.tsDBBeendenSpeichernFragen.Name = "tsDBBeendenSpeichernFragen"
        Me.tsDBBeendenSpeichernFragen.Properties.AutoHeight = False
        Me.tsDBBeendenSpeichernFragen.Properties.OffText = "nein"
        Me.tsDBBeendenSpeichernFragen.Properties.OnText = "ja"
        Me.tsDBBeendenSpeichernFragen.Size = New System.Drawing.Size(145, 20)
        Me.tsDBBeendenSpeichernFragen.TabIndex = 30
        '
        'lcSicherungsPfad
        '
        Me.lcSicherungsPfad.Location = New System.Drawing.Point(5, 55)
        Me.lcSicherungsPfad.Name = "lcSicherungsPfad"
        Me.lcSicherungsPfad.Size = New System.Drawing.Size(83, 13)
        Me.lcSicherungsPfad.TabIndex = 29
        Me.lcSicherungsPfad.Text = "Sicherungspfad$ "
        '
        'lcDBBeendenSpeichern
        '
        Me.lcDBBeendenSpeichern.Location = New System.Drawing.Point(5, 75)
        Me.lcDBBeendenSpeichern.Name = "lcDBBeendenSpeichern"
        Me.lcDBBeendenSpeichern.Size = New System.Drawing.Size(180, 13)
        Me.lcDBBeendenSpeichern.TabIndex = 28
        Me.lcDBBeendenSpeichern.Text = "Datenbank beim beenden speichern$ "
        '
        'tsDBBeendenSpeichern
        '
        Me.tsDBBeendenSpeichern.Location = New System.Drawing.Point(190, 70)
        Me.tsDBBeendenSpeichern.Name = "tsDBBeendenSpeichern"
        Me.tsDBBeendenSpeichern.Properties.AutoHeight = False
        Me.tsDBBeendenSpeichern.Properties.OffText = "nein"
        Me.tsDBBeendenSpeichern.Properties.OnText = "ja"
        Me.tsDBBeendenSpeichern.Size = New System.Drawing.Size(145, 20)
        Me.tsDBBeendenSpeichern.TabIndex = 2
        '
        'ucnAnzahl
        '
        Me.ucnAnzahl.Location = New System.Drawing.Point(190, 30)
        Me.ucnAnzahl.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnAnzahl.Name = "ucnAnzahl"
        Me.ucnAnzahl.Size = New System.Drawing.Size(70, 20)
        Me.ucnAnzahl.TabIndex = 0
        Me.ucnAnzahl.ValueCaption = "Anzahl der Sicherungsdateien$ "
        Me.ucnAnzahl.ValueCaptionVisible = False
        Me.ucnAnzahl.ValueLongVisible = False
        Me.ucnAnzahl.ValueSize = 2
        Me.ucnAnzahl.ValueWidth = 70
        '
        'lcAnzahl
        '
        Me.lcAnzahl.Location = New System.Drawing.Point(5, 35)
        Me.lcAnzahl.Name = "lcAnzahl"
        Me.lcAnzahl.Size = New System.Drawing.Size(151, 13)
        Me.lcAnzahl.TabIndex = 18
        Me.lcAnzahl.Text = "Anzahl der Sicherungsdateien$ "
        '
        'ucPathSicherungsPfad
        '
        Me.ucPathSicherungsPfad.Location = New System.Drawing.Point(190, 50)
        Me.ucPathSicherungsPfad.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathSicherungsPfad.Name = "ucPathSicherungsPfad"
        Me.ucPathSicherungsPfad.Size = New System.Drawing.Size(220, 20)
        Me.ucPathSicherungsPfad.TabIndex = 1
        Me.ucPathSicherungsPfad.ValueCaption = "Sicherungspfad$"
        Me.ucPathSicherungsPfad.ValueCaptionVisible = False
        Me.ucPathSicherungsPfad.ValueFileDialogFilter = ""
        Me.ucPathSicherungsPfad.ValueWidth = 220
        '
        'xtpUpdate
        '
        Me.xtpUpdate.Controls.Add(Me.gcUpdate)
        Me.xtpUpdate.Name = "xtpUpdate"
        Me.xtpUpdate.Size = New System.Drawing.Size(590, 845)
        Me.xtpUpdate.Text = "Update$"
        '
        'gcUpdate
        '
        Me.gcUpdate.Controls.Add(Me.uccUpgrade)
        Me.gcUpdate.Controls.Add(Me.uchUpgradeAdminUser)
        Me.gcUpdate.Controls.Add(Me.uctUpgradeFTP)
        Me.gcUpdate.Controls.Add(Me.uccUpgradeFTP)
        Me.gcUpdate.Controls.Add(Me.ucpcUpgradePath)
        Me.gcUpdate.Controls.Add(Me.sbUpgradeFTP)
        Me.gcUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcUpdate.Location = New System.Drawing.Point(0, 0)
        Me.gcUpdate.Name = "gcUpdate"
        Me.gcUpdate.ShowCaption = False
        Me.gcUpdate.Size = New System.Drawing.Size(590, 845)
        Me.gcUpdate.TabIndex = 0
        Me.gcUpdate.Text = "GroupControl1"
        '
        'uccUpgrade
        '
        Me.uccUpgrade.Location = New System.Drawing.Point(10, 10)
        Me.uccUpgrade.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUpgrade.Name = "uccUpgrade"
        Me.uccUpgrade.Size = New System.Drawing.Size(340, 20)
        Me.uccUpgrade.TabIndex = 0
        Me.uccUpgrade.ValueCaption = "Autoupdate$"
        '
        'uchUpgradeAdminUser
        '
        Me.uchUpgradeAdminUser.Location = New System.Drawing.Point(10, 30)
        Me.uchUpgradeAdminUser.Margin = New System.Windows.Forms.Padding(0)
        Me.uchUpgradeAdminUser.Name = "uchUpgradeAdminUser"
        Me.uchUpgradeAdminUser.Size = New System.Drawing.Size(340, 20)
        Me.uchUpgradeAdminUser.TabIndex = 1
        Me.uchUpgradeAdminUser.ValueCaption = "AdminUser$"
        Me.uchUpgradeAdminUser.valueDataTableSQL = Nothing
        Me.uchUpgradeAdminUser.ValueModel = Nothing
        '
        'uctUpgradeFTP
        '
        Me.uctUpgradeFTP.Location = New System.Drawing.Point(140, 70)
        Me.uctUpgradeFTP.Margin = New System.Windows.Forms.Padding(0)
        Me.uctUpgradeFTP.Name = "uctUpgradeFTP"
        Me.uctUpgradeFTP.Size = New System.Drawing.Size(230, 20)
        Me.uctUpgradeFTP.TabIndex = 98
        Me.uctUpgradeFTP.TabStop = False
        Me.uctUpgradeFTP.ValueCaptionVisible = False
        Me.uctUpgradeFTP.ValueLock = True
        Me.uctUpgradeFTP.ValueLongVisible = False
        Me.uctUpgradeFTP.ValueMaxLenght = 0
        Me.uctUpgradeFTP.ValueWidth = 230
        '
        'uccUpgradeFTP
        '
        Me.uccUpgradeFTP.Location = New System.Drawing.Point(10, 70)
        Me.uccUpgradeFTP.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUpgradeFTP.Name = "uccUpgradeFTP"
        Me.uccUpgradeFTP.Size = New System.Drawing.Size(170, 20)
        Me.uccUpgradeFTP.TabIndex = 97
        Me.uccUpgradeFTP.TabStop = False
        Me.uccUpgradeFTP.ValueAlignRight = True
        Me.uccUpgradeFTP.ValueCaption = "Aus FTP import$"
        Me.uccUpgradeFTP.ValueLock = True
        Me.uccUpgradeFTP.ValueLongVisible = False
        '
        'ucpcUpgradePath
        '
        Me.ucpcUpgradePath.Location = New System.Drawing.Point(10, 50)
        Me.ucpcUpgradePath.Margin = New System.Windows.Forms.Padding(0)
        Me.ucpcUpgradePath.MaximumSize = New System.Drawing.Size(360, 20)
        Me.ucpcUpgradePath.MinimumSize = New System.Drawing.Size(360, 20)
        Me.ucpcUpgradePath.Name = "ucpcUpgradePath"
        Me.ucpcUpgradePath.Size = New System.Drawing.Size(360, 20)
        Me.ucpcUpgradePath.TabIndex = 2
        Me.ucpcUpgradePath.ValueCaption = "Stehend Verzeichnis$"
        Me.ucpcUpgradePath.ValueFileDialogFilter = ""
        '
        'sbUpgradeFTP
        '
        Me.sbUpgradeFTP.Location = New System.Drawing.Point(375, 70)
        Me.sbUpgradeFTP.Name = "sbUpgradeFTP"
        Me.sbUpgradeFTP.Size = New System.Drawing.Size(75, 20)
        Me.sbUpgradeFTP.TabIndex = 3
        Me.sbUpgradeFTP.Text = "FTP$"
        '
        'xtpAppearance
        '
        Me.xtpAppearance.Controls.Add(Me.ucAppAussehen)
        Me.xtpAppearance.Name = "xtpAppearance"
        Me.xtpAppearance.Size = New System.Drawing.Size(590, 845)
        Me.xtpAppearance.Text = "Appearance$"
        '
        'ucAppAussehen
        '
        Me.ucAppAussehen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucAppAussehen.Location = New System.Drawing.Point(0, 0)
        Me.ucAppAussehen.MinimumSize = New System.Drawing.Size(575, 380)
        Me.ucAppAussehen.Name = "ucAppAussehen"
        Me.ucAppAussehen.Size = New System.Drawing.Size(590, 845)
        Me.ucAppAussehen.TabIndex = 0
        '
        'ofdGgis
        '
        Me.ofdGgis.FileName = "OpenFileDialog1"
        '
        'gcAppearance
        '
        Me.gcAppearance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAppearance.Location = New System.Drawing.Point(1, 1)
        Me.gcAppearance.Name = "gcAppearance"
        Me.gcAppearance.ShowCaption = False
        Me.gcAppearance.Size = New System.Drawing.Size(473, 845)
        Me.gcAppearance.TabIndex = 20
        Me.gcAppearance.Text = "GroupControl1"
        '
        'gcStehend
        '
        Me.gcStehend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcStehend.Location = New System.Drawing.Point(1, 1)
        Me.gcStehend.Name = "gcStehend"
        Me.gcStehend.ShowCaption = False
        Me.gcStehend.Size = New System.Drawing.Size(590, 845)
        Me.gcStehend.TabIndex = 21
        Me.gcStehend.Text = "GroupControl1"
        '
        'lcVermittlungPreise
        '
        Me.lcVermittlungPreise.Location = New System.Drawing.Point(130, 255)
        Me.lcVermittlungPreise.Name = "lcVermittlungPreise"
        Me.lcVermittlungPreise.Size = New System.Drawing.Size(329, 13)
        Me.lcVermittlungPreise.TabIndex = 37
        Me.lcVermittlungPreise.Text = "Bei Vermittlungsgeschäft VK Preise immer auf WB Preis übernehmen$"
        '
        'uccVermittlungPreise
        '
        Me.uccVermittlungPreise.Location = New System.Drawing.Point(109, 250)
        Me.uccVermittlungPreise.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVermittlungPreise.Name = "uccVermittlungPreise"
        Me.uccVermittlungPreise.Size = New System.Drawing.Size(20, 20)
        Me.uccVermittlungPreise.TabIndex = 14
        Me.uccVermittlungPreise.ValueAlignRight = True
        Me.uccVermittlungPreise.ValueCaption = "$"
        Me.uccVermittlungPreise.ValueLongVisible = False
        Me.uccVermittlungPreise.ValueNoCaption = True
        '
        'F_Einstellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 1029)
        Me.Controls.Add(Me.xtcSetting)
        Me.Controls.Add(Me.rcEinstell)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.IconOptions.Icon = CType(resources.GetObject("F_Einstellungen.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(725, 1030)
        Me.Name = "F_Einstellungen"
        Me.Ribbon = Me.rcEinstell
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Einstellungen$"
        CType(Me.rcEinstell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcMainDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcSetting.ResumeLayout(False)
        Me.xtpAllgemein.ResumeLayout(False)
        CType(Me.gcAllgemein, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAllgemein.ResumeLayout(False)
        CType(Me.gcPassword, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPassword.ResumeLayout(False)
        CType(Me.gcMaschinennummer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMaschinennummer.ResumeLayout(False)
        CType(Me.gcArtikelnummer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcArtikelnummer.ResumeLayout(False)
        CType(Me.gcLoschenBMREGS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLoschenBMREGS.ResumeLayout(False)
        CType(Me.gcTask, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcTask.ResumeLayout(False)
        CType(Me.gcMessanger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMessanger.ResumeLayout(False)
        CType(Me.gcNgSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcNgSettings.ResumeLayout(False)
        Me.gcNgSettings.PerformLayout()
        CType(Me.gcKLR_IZ_Refresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcKLR_IZ_Refresh.ResumeLayout(False)
        Me.gcKLR_IZ_Refresh.PerformLayout()
        CType(Me.gcPdfQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPdfQuality.ResumeLayout(False)
        CType(Me.gcADR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcADR.ResumeLayout(False)
        Me.gcADR.PerformLayout()
        Me.xtpIMP_EXP.ResumeLayout(False)
        CType(Me.gcImpExp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcImpExp.ResumeLayout(False)
        CType(Me.grDruckExport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grDruckExport.ResumeLayout(False)
        Me.grDruckExport.PerformLayout()
        CType(Me.gcProtokoll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcProtokoll.ResumeLayout(False)
        CType(Me.rgDeleteLog.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAdrWPV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAdrWPV.ResumeLayout(False)
        Me.xtpSyncPathAdr.ResumeLayout(False)
        CType(Me.gcSync, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSync.ResumeLayout(False)
        CType(Me.gcSyncPathAdr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvSyncPathAdr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpSyncPathWPV.ResumeLayout(False)
        CType(Me.gcSyncWPV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSyncWPV.ResumeLayout(False)
        CType(Me.gcSyncPathWPV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvSyncPathWPV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpPath.ResumeLayout(False)
        CType(Me.gcPath, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPath.ResumeLayout(False)
        CType(Me.gcPolterfotos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPolterfotos.ResumeLayout(False)
        CType(Me.gcDokBereitstellung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDokBereitstellung.ResumeLayout(False)
        CType(Me.gcDokRechnung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDokRechnung.ResumeLayout(False)
        Me.xtpMap.ResumeLayout(False)
        CType(Me.xtcMapsTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMapsTab.ResumeLayout(False)
        Me.xtpKarteGlobal.ResumeLayout(False)
        CType(Me.gcMapAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMapAll.ResumeLayout(False)
        CType(Me.gcGeoPoiActive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcGeoPoiActive.ResumeLayout(False)
        CType(Me.gcGeoPoi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcGeoPoi.ResumeLayout(False)
        CType(Me.gcGeoPolygonActive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcGeoPolygonActive.ResumeLayout(False)
        Me.gcGeoPolygonActive.PerformLayout()
        CType(Me.ceGeoPolygonActBorder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceGeoPolygonActBackground.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcGeoPolygon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcGeoPolygon.ResumeLayout(False)

    End Sub

End Class
