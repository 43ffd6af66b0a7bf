<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucOBRINO_Flache
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.sccSpliter = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcFlache = New DevExpress.XtraGrid.GridControl()
        Me.gvFlache = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtcEinsatzflache = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpFlacheQuasator = New DevExpress.XtraTab.XtraTabPage()
        Me.gcQuasator = New DevExpress.XtraGrid.GridControl()
        Me.gvQuasator = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtpFlacheGemarkung = New DevExpress.XtraTab.XtraTabPage()
        Me.gcGemarkung = New DevExpress.XtraGrid.GridControl()
        Me.gvGemarkung = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ucMap = New ZenroRa.ucGMap()
        Me.xsc = New DevExpress.XtraEditors.XtraScrollableControl()
        CType(Me.sccSpliter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccSpliter.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccSpliter.Panel1.SuspendLayout()
        CType(Me.sccSpliter.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccSpliter.Panel2.SuspendLayout()
        Me.sccSpliter.SuspendLayout()
        CType(Me.gcFlache, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvFlache, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xtcEinsatzflache, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcEinsatzflache.SuspendLayout()
        Me.xtpFlacheQuasator.SuspendLayout()
        CType(Me.gcQuasator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvQuasator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpFlacheGemarkung.SuspendLayout()
        CType(Me.gcGemarkung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvGemarkung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xsc.SuspendLayout()
        Me.SuspendLayout()
        '
        'sccSpliter
        '
        Me.sccSpliter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccSpliter.Location = New System.Drawing.Point(0, 0)
        Me.sccSpliter.Name = "sccSpliter"
        '
        'sccSpliter.Panel1
        '
        Me.sccSpliter.Panel1.Controls.Add(Me.gcFlache)
        Me.sccSpliter.Panel1.Controls.Add(Me.xtcEinsatzflache)
        Me.sccSpliter.Panel1.MinSize = 500
        Me.sccSpliter.Panel1.Text = "Panel1"
        '
        'sccSpliter.Panel2
        '
        Me.sccSpliter.Panel2.Controls.Add(Me.ucMap)
        Me.sccSpliter.Panel2.Text = "Panel2"
        Me.sccSpliter.Size = New System.Drawing.Size(754, 460)
        Me.sccSpliter.SplitterPosition = 500
        Me.sccSpliter.TabIndex = 6
        '
        'gcFlache
        '
        Me.gcFlache.AccessibleDescription = ""
        Me.gcFlache.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcFlache.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcFlache.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcFlache.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcFlache.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcFlache.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcFlache.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcFlache.Location = New System.Drawing.Point(5, 5)
        Me.gcFlache.MainView = Me.gvFlache
        Me.gcFlache.Name = "gcFlache"
        Me.gcFlache.Size = New System.Drawing.Size(482, 132)
        Me.gcFlache.TabIndex = 49
        Me.gcFlache.UseEmbeddedNavigator = True
        Me.gcFlache.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFlache})
        '
        'gvFlache
        '
        Me.gvFlache.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvFlache.FooterPanelHeight = 20
        Me.gvFlache.GridControl = Me.gcFlache
        Me.gvFlache.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvFlache.Name = "gvFlache"
        Me.gvFlache.OptionsBehavior.Editable = False
        Me.gvFlache.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvFlache.OptionsView.ShowGroupPanel = False
        '
        'xtcEinsatzflache
        '
        Me.xtcEinsatzflache.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xtcEinsatzflache.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.xtcEinsatzflache.Location = New System.Drawing.Point(5, 140)
        Me.xtcEinsatzflache.Name = "xtcEinsatzflache"
        Me.xtcEinsatzflache.SelectedTabPage = Me.xtpFlacheQuasator
        Me.xtcEinsatzflache.Size = New System.Drawing.Size(485, 313)
        Me.xtcEinsatzflache.TabIndex = 0
        Me.xtcEinsatzflache.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpFlacheQuasator, Me.xtpFlacheGemarkung})
        '
        'xtpFlacheQuasator
        '
        Me.xtpFlacheQuasator.Controls.Add(Me.gcQuasator)
        Me.xtpFlacheQuasator.Name = "xtpFlacheQuasator"
        Me.xtpFlacheQuasator.Size = New System.Drawing.Size(483, 284)
        Me.xtpFlacheQuasator.Text = "Quasator$"
        '
        'gcQuasator
        '
        Me.gcQuasator.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcQuasator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcQuasator.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcQuasator.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcQuasator.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcQuasator.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcQuasator.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcQuasator.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcQuasator.Location = New System.Drawing.Point(0, 0)
        Me.gcQuasator.MainView = Me.gvQuasator
        Me.gcQuasator.Name = "gcQuasator"
        Me.gcQuasator.Size = New System.Drawing.Size(483, 284)
        Me.gcQuasator.TabIndex = 2
        Me.gcQuasator.UseEmbeddedNavigator = True
        Me.gcQuasator.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvQuasator})
        '
        'gvQuasator
        '
        Me.gvQuasator.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvQuasator.GridControl = Me.gcQuasator
        Me.gvQuasator.Name = "gvQuasator"
        Me.gvQuasator.OptionsBehavior.Editable = False
        Me.gvQuasator.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvQuasator.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvQuasator.OptionsView.ShowFooter = True
        Me.gvQuasator.OptionsView.ShowGroupPanel = False
        '
        'xtpFlacheGemarkung
        '
        Me.xtpFlacheGemarkung.Controls.Add(Me.gcGemarkung)
        Me.xtpFlacheGemarkung.Name = "xtpFlacheGemarkung"
        Me.xtpFlacheGemarkung.Size = New System.Drawing.Size(483, 284)
        Me.xtpFlacheGemarkung.Text = "Gemarkung$"
        '
        'gcGemarkung
        '
        Me.gcGemarkung.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcGemarkung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcGemarkung.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcGemarkung.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcGemarkung.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcGemarkung.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcGemarkung.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcGemarkung.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcGemarkung.Location = New System.Drawing.Point(0, 0)
        Me.gcGemarkung.MainView = Me.gvGemarkung
        Me.gcGemarkung.Name = "gcGemarkung"
        Me.gcGemarkung.Size = New System.Drawing.Size(483, 284)
        Me.gcGemarkung.TabIndex = 2
        Me.gcGemarkung.UseEmbeddedNavigator = True
        Me.gcGemarkung.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvGemarkung})
        '
        'gvGemarkung
        '
        Me.gvGemarkung.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvGemarkung.GridControl = Me.gcGemarkung
        Me.gvGemarkung.Name = "gvGemarkung"
        Me.gvGemarkung.OptionsBehavior.Editable = False
        Me.gvGemarkung.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvGemarkung.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvGemarkung.OptionsView.ShowFooter = True
        Me.gvGemarkung.OptionsView.ShowGroupPanel = False
        '
        'ucMap
        '
        Me.ucMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucMap.Location = New System.Drawing.Point(0, 0)
        Me.ucMap.Name = "ucMap"
        Me.ucMap.Padding = New System.Windows.Forms.Padding(5)
        Me.ucMap.Size = New System.Drawing.Size(244, 460)
        Me.ucMap.TabIndex = 1
        '
        'xsc
        '
        Me.xsc.Controls.Add(Me.sccSpliter)
        Me.xsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xsc.Location = New System.Drawing.Point(0, 0)
        Me.xsc.Name = "xsc"
        Me.xsc.Size = New System.Drawing.Size(754, 460)
        Me.xsc.TabIndex = 7
        '
        'ucOBRINO_Flache
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xsc)
        Me.Name = "ucOBRINO_Flache"
        Me.Size = New System.Drawing.Size(754, 460)
        CType(Me.sccSpliter.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccSpliter.Panel1.ResumeLayout(False)
        CType(Me.sccSpliter.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccSpliter.Panel2.ResumeLayout(False)
        CType(Me.sccSpliter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccSpliter.ResumeLayout(False)
        CType(Me.gcFlache, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvFlache, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcEinsatzflache, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcEinsatzflache.ResumeLayout(False)
        Me.xtpFlacheQuasator.ResumeLayout(False)
        CType(Me.gcQuasator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvQuasator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpFlacheGemarkung.ResumeLayout(False)
        CType(Me.gcGemarkung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvGemarkung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xsc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents sccSpliter As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcFlache As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFlache As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtcEinsatzflache As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpFlacheQuasator As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcQuasator As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvQuasator As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtpFlacheGemarkung As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcGemarkung As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvGemarkung As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents xsc As DevExpress.XtraEditors.XtraScrollableControl
End Class
