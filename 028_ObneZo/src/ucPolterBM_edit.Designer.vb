<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPolterBM_edit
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
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcPolter = New DevExpress.XtraGrid.GridControl()
        Me.gvPolter = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.peMapImages = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.gcPolter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPolter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peMapImages.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.gcPolter)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.peMapImages)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(464, 302)
        Me.SplitContainerControl1.SplitterPosition = 183
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'gcPolter
        '
        Me.gcPolter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPolter.Location = New System.Drawing.Point(0, 0)
        Me.gcPolter.MainView = Me.gvPolter
        Me.gcPolter.Name = "gcPolter"
        Me.gcPolter.Size = New System.Drawing.Size(183, 302)
        Me.gcPolter.TabIndex = 4
        Me.gcPolter.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPolter})
        '
        'gvPolter
        '
        Me.gvPolter.GridControl = Me.gcPolter
        Me.gvPolter.Name = "gvPolter"
        Me.gvPolter.OptionsBehavior.Editable = False
        Me.gvPolter.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvPolter.OptionsView.ColumnAutoWidth = False
        Me.gvPolter.OptionsView.ShowGroupPanel = False
        '
        'peMapImages
        '
        Me.peMapImages.Cursor = System.Windows.Forms.Cursors.Default
        Me.peMapImages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.peMapImages.Location = New System.Drawing.Point(0, 0)
        Me.peMapImages.Name = "peMapImages"
        Me.peMapImages.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.peMapImages.Properties.ShowMenu = False
        Me.peMapImages.Properties.ShowScrollBars = True
        Me.peMapImages.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
        Me.peMapImages.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peMapImages.Size = New System.Drawing.Size(276, 302)
        Me.peMapImages.TabIndex = 31
        '
        'ucPolterBM_edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "ucPolterBM_edit"
        Me.Size = New System.Drawing.Size(464, 302)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.gcPolter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvPolter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peMapImages.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcPolter As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPolter As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents peMapImages As DevExpress.XtraEditors.PictureEdit

End Class
