<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVertragPreis_info
    Inherits DevExpress.XtraEditors.XtraUserControl

    'XtraUserControl overrides dispose to clean up the component list.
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
        Me.gcPreise = New DevExpress.XtraGrid.GridControl()
        Me.gvPreise = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcPreise
        '
        Me.gcPreise.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcPreise.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPreise.Location = New System.Drawing.Point(0, 0)
        Me.gcPreise.MainView = Me.gvPreise
        Me.gcPreise.Name = "gcPreise"
        Me.gcPreise.Size = New System.Drawing.Size(419, 231)
        Me.gcPreise.TabIndex = 1
        Me.gcPreise.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPreise})
        '
        'gvPreise
        '
        Me.gvPreise.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvPreise.GridControl = Me.gcPreise
        Me.gvPreise.Name = "gvPreise"
        Me.gvPreise.OptionsBehavior.Editable = False
        Me.gvPreise.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvPreise.OptionsView.ColumnAutoWidth = False
        Me.gvPreise.OptionsView.ShowGroupPanel = False
        '
        'ucVertragPreis_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcPreise)
        Me.Name = "ucVertragPreis_info"
        Me.Size = New System.Drawing.Size(419, 231)
        CType(Me.gcPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvPreise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcPreise As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPreise As DevExpress.XtraGrid.Views.Grid.GridView
End Class
