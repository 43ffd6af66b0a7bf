<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBRIRIVO_GridStatus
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
        Me.gcStatus = New DevExpress.XtraGrid.GridControl()
        Me.gvStatus = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.spc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ucMap = New ZenroRa.ucGMap()
        CType(Me.gcStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spc.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcStatus
        '
        Me.gcStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcStatus.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcStatus.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcStatus.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcStatus.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcStatus.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcStatus.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcStatus.Location = New System.Drawing.Point(0, 0)
        Me.gcStatus.MainView = Me.gvStatus
        Me.gcStatus.Name = "gcStatus"
        Me.gcStatus.Size = New System.Drawing.Size(439, 125)
        Me.gcStatus.TabIndex = 7
        Me.gcStatus.UseEmbeddedNavigator = True
        Me.gcStatus.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStatus})
        '
        'gvStatus
        '
        Me.gvStatus.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvStatus.GridControl = Me.gcStatus
        Me.gvStatus.Name = "gvStatus"
        Me.gvStatus.OptionsBehavior.Editable = False
        Me.gvStatus.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        Me.gvStatus.OptionsDetail.ShowDetailTabs = False
        Me.gvStatus.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvStatus.OptionsView.ShowGroupPanel = False
        '
        'spc
        '
        Me.spc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spc.Horizontal = False
        Me.spc.Location = New System.Drawing.Point(0, 0)
        Me.spc.Name = "spc"
        '
        'spc.Panel1
        '
        Me.spc.Panel1.Controls.Add(Me.gcStatus)
        Me.spc.Panel1.MinSize = 40
        Me.spc.Panel1.Text = "Panel1"
        '
        'spc.Panel2
        '
        Me.spc.Panel2.Controls.Add(Me.ucMap)
        Me.spc.Panel2.MinSize = 40
        Me.spc.Panel2.Text = "Panel2"
        Me.spc.Size = New System.Drawing.Size(439, 222)
        Me.spc.SplitterPosition = 125
        Me.spc.TabIndex = 8
        '
        'ucMap
        '
        Me.ucMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucMap.Location = New System.Drawing.Point(0, 0)
        Me.ucMap.Name = "ucMap"
        Me.ucMap.Size = New System.Drawing.Size(439, 87)
        Me.ucMap.TabIndex = 0
        '
        'ucBRIRIVO_GridStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.spc)
        Me.Name = "ucBRIRIVO_GridStatus"
        Me.Size = New System.Drawing.Size(439, 222)
        CType(Me.gcStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcStatus As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStatus As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents spc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents ucMap As ZenroRa.ucGMap
End Class
