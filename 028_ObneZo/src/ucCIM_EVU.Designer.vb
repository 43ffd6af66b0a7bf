<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCIM_EVU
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
        Me.gcEVU = New DevExpress.XtraEditors.GroupControl()
        Me.ucnPreis = New ObraBex.ucNumber()
        Me.gcBahn = New DevExpress.XtraGrid.GridControl()
        Me.gvBahn = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.uchVertrag = New ObraBex.ucHelp()
        CType(Me.gcEVU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcEVU.SuspendLayout()
        CType(Me.gcBahn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvBahn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcEVU
        '
        Me.gcEVU.Controls.Add(Me.ucnPreis)
        Me.gcEVU.Controls.Add(Me.gcBahn)
        Me.gcEVU.Controls.Add(Me.uchVertrag)
        Me.gcEVU.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcEVU.Location = New System.Drawing.Point(0, 0)
        Me.gcEVU.Name = "gcEVU"
        Me.gcEVU.ShowCaption = False
        Me.gcEVU.Size = New System.Drawing.Size(709, 273)
        Me.gcEVU.TabIndex = 0
        Me.gcEVU.Text = "GroupControl1"
        '
        'ucnPreis
        '
        Me.ucnPreis.Location = New System.Drawing.Point(345, 5)
        Me.ucnPreis.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnPreis.Name = "ucnPreis"
        Me.ucnPreis.Size = New System.Drawing.Size(340, 20)
        Me.ucnPreis.TabIndex = 1438
        Me.ucnPreis.ValueCaption = "Preis$"
        Me.ucnPreis.ValueDecimal = 2
        Me.ucnPreis.ValueSize = 9
        '
        'gcBahn
        '
        Me.gcBahn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcBahn.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcBahn.Location = New System.Drawing.Point(5, 30)
        Me.gcBahn.MainView = Me.gvBahn
        Me.gcBahn.Name = "gcBahn"
        Me.gcBahn.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit2, Me.RepositoryItemTextEdit2})
        Me.gcBahn.Size = New System.Drawing.Size(699, 235)
        Me.gcBahn.TabIndex = 6
        Me.gcBahn.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvBahn})
        '
        'gvBahn
        '
        Me.gvBahn.GridControl = Me.gcBahn
        Me.gvBahn.Name = "gvBahn"
        Me.gvBahn.OptionsCustomization.AllowColumnMoving = False
        Me.gvBahn.OptionsCustomization.AllowFilter = False
        Me.gvBahn.OptionsCustomization.AllowGroup = False
        Me.gvBahn.OptionsCustomization.AllowSort = False
        Me.gvBahn.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvBahn.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvBahn.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvBahn.OptionsView.ColumnAutoWidth = False
        Me.gvBahn.OptionsView.ShowFooter = True
        Me.gvBahn.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCalcEdit2
        '
        Me.RepositoryItemCalcEdit2.AutoHeight = False
        Me.RepositoryItemCalcEdit2.DisplayFormat.FormatString = "#####0"
        Me.RepositoryItemCalcEdit2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit2.Mask.EditMask = "#####0;"
        Me.RepositoryItemCalcEdit2.Name = "RepositoryItemCalcEdit2"
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.MaxLength = 20
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'uchVertrag
        '
        Me.uchVertrag.Location = New System.Drawing.Point(5, 5)
        Me.uchVertrag.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVertrag.Name = "uchVertrag"
        Me.uchVertrag.Size = New System.Drawing.Size(335, 20)
        Me.uchVertrag.TabIndex = 5
        Me.uchVertrag.ValueCaption = "Vertrag$"
        Me.uchVertrag.ValueLongVisible = False
        Me.uchVertrag.ValueSizeLong = True
        '
        'ucCIM_EVU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcEVU)
        Me.Name = "ucCIM_EVU"
        Me.Size = New System.Drawing.Size(709, 273)
        CType(Me.gcEVU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEVU.ResumeLayout(False)
        CType(Me.gcBahn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvBahn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcEVU As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnPreis As ObraBex.ucNumber
    Friend WithEvents gcBahn As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvBahn As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents uchVertrag As ObraBex.ucHelp
End Class
