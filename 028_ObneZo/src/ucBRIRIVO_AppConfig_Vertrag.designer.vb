<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBRIRIVO_AppConfig_Vertrag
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
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        Me.gcJALVEVIA = New DevExpress.XtraGrid.GridControl()
        Me.gvJALVEVIA = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ucrSQL = New ObraBex.ucRTF()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcJALVEVIA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvJALVEVIA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcJALVEVIA
        '
        Me.gcJALVEVIA.AccessibleDescription = ""
        Me.gcJALVEVIA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcJALVEVIA.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcJALVEVIA.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcJALVEVIA.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcJALVEVIA.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcJALVEVIA.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcJALVEVIA.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcJALVEVIA.Location = New System.Drawing.Point(0, 0)
        Me.gcJALVEVIA.MainView = Me.gvJALVEVIA
        Me.gcJALVEVIA.Name = "gcJALVEVIA"
        Me.gcJALVEVIA.Size = New System.Drawing.Size(612, 225)
        Me.gcJALVEVIA.TabIndex = 47
        Me.gcJALVEVIA.UseEmbeddedNavigator = True
        Me.gcJALVEVIA.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvJALVEVIA})
        '
        'gvJALVEVIA
        '
        Me.gvJALVEVIA.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvJALVEVIA.FooterPanelHeight = 20
        Me.gvJALVEVIA.GridControl = Me.gcJALVEVIA
        Me.gvJALVEVIA.Name = "gvJALVEVIA"
        Me.gvJALVEVIA.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvJALVEVIA.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvJALVEVIA.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvJALVEVIA.OptionsBehavior.Editable = False
        Me.gvJALVEVIA.OptionsCustomization.AllowColumnMoving = False
        Me.gvJALVEVIA.OptionsCustomization.AllowGroup = False
        Me.gvJALVEVIA.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvJALVEVIA.OptionsCustomization.AllowSort = False
        Me.gvJALVEVIA.OptionsFind.AlwaysVisible = True
        Me.gvJALVEVIA.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvJALVEVIA.OptionsLayout.StoreAllOptions = True
        Me.gvJALVEVIA.OptionsLayout.StoreAppearance = True
        Me.gvJALVEVIA.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvJALVEVIA.OptionsMenu.ShowConditionalFormattingItem = True
        Me.gvJALVEVIA.OptionsMenu.ShowFooterItem = True
        Me.gvJALVEVIA.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvJALVEVIA.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvJALVEVIA.OptionsPrint.AutoWidth = False
        Me.gvJALVEVIA.OptionsPrint.PrintDetails = True
        Me.gvJALVEVIA.OptionsPrint.PrintFilterInfo = True
        Me.gvJALVEVIA.OptionsPrint.PrintPreview = True
        Me.gvJALVEVIA.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvJALVEVIA.OptionsView.ColumnAutoWidth = False
        Me.gvJALVEVIA.OptionsView.ShowAutoFilterRow = True
        Me.gvJALVEVIA.OptionsView.ShowGroupPanel = False
        '
        'ucrSQL
        '
        Me.ucrSQL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrSQL.Location = New System.Drawing.Point(0, 230)
        Me.ucrSQL.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrSQL.Name = "ucrSQL"
        Me.ucrSQL.Size = New System.Drawing.Size(615, 137)
        Me.ucrSQL.TabIndex = 48
        Me.ucrSQL.ValueCaption = "SQL$"
        Me.ucrSQL.ValueMaxLenght = 4000
        '
        'ucBRIRIVO_AppConfig_Vertrag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ucrSQL)
        Me.Controls.Add(Me.gcJALVEVIA)
        Me.Name = "ucBRIRIVO_AppConfig_Vertrag"
        Me.Size = New System.Drawing.Size(612, 367)
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcJALVEVIA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvJALVEVIA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BehaviorManager1 As DevExpress.Utils.Behaviors.BehaviorManager
    Friend WithEvents gcJALVEVIA As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvJALVEVIA As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucrSQL As ObraBex.ucRTF

End Class
