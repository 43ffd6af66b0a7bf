<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucVertragBahnGrid
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.gcBahn = New DevExpress.XtraGrid.GridControl()
        Me.gvBahn = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.sbAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.sbDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.gcCaption = New DevExpress.XtraEditors.GroupControl()
        CType(Me.gcBahn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvBahn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcCaption.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcBahn
        '
        Me.gcBahn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcBahn.Location = New System.Drawing.Point(5, 60)
        Me.gcBahn.MainView = Me.gvBahn
        Me.gcBahn.Name = "gcBahn"
        Me.gcBahn.Size = New System.Drawing.Size(290, 282)
        Me.gcBahn.TabIndex = 0
        Me.gcBahn.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvBahn})
        '
        'gvBahn
        '
        Me.gvBahn.GridControl = Me.gcBahn
        Me.gvBahn.Name = "gvBahn"
        Me.gvBahn.OptionsBehavior.Editable = False
        Me.gvBahn.OptionsCustomization.AllowGroup = False
        Me.gvBahn.OptionsFind.AlwaysVisible = True
        Me.gvBahn.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvBahn.OptionsMenu.ShowGroupSortSummaryItems = False
        Me.gvBahn.OptionsView.ColumnAutoWidth = False
        Me.gvBahn.OptionsView.ShowGroupedColumns = True
        Me.gvBahn.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.gvBahn.OptionsView.ShowGroupPanel = False
        '
        'sbAdd
        '
        Me.sbAdd.Location = New System.Drawing.Point(5, 30)
        Me.sbAdd.Name = "sbAdd"
        Me.sbAdd.Size = New System.Drawing.Size(75, 23)
        Me.sbAdd.TabIndex = 1
        Me.sbAdd.Text = "Hinzufugen$"
        '
        'sbDelete
        '
        Me.sbDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbDelete.Location = New System.Drawing.Point(220, 30)
        Me.sbDelete.Name = "sbDelete"
        Me.sbDelete.Size = New System.Drawing.Size(75, 23)
        Me.sbDelete.TabIndex = 2
        Me.sbDelete.Text = "Loschen$"
        '
        'gcCaption
        '
        Me.gcCaption.Controls.Add(Me.sbAdd)
        Me.gcCaption.Controls.Add(Me.gcBahn)
        Me.gcCaption.Controls.Add(Me.sbDelete)
        Me.gcCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcCaption.Location = New System.Drawing.Point(0, 0)
        Me.gcCaption.Name = "gcCaption"
        Me.gcCaption.Size = New System.Drawing.Size(300, 350)
        Me.gcCaption.TabIndex = 3
        Me.gcCaption.Text = "Bahn typ$"
        '
        'ucVertragBahnGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcCaption)
        Me.Name = "ucVertragBahnGrid"
        Me.Size = New System.Drawing.Size(300, 350)
        CType(Me.gcBahn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvBahn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcCaption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcCaption.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcBahn As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvBahn As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents sbAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcCaption As DevExpress.XtraEditors.GroupControl

End Class
