<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVertragMengen_info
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
        Me.gcMengen = New DevExpress.XtraGrid.GridControl()
        Me.gvMengen = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcMengen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvMengen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcMengen
        '
        Me.gcMengen.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcMengen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMengen.Location = New System.Drawing.Point(0, 0)
        Me.gcMengen.MainView = Me.gvMengen
        Me.gcMengen.Name = "gcMengen"
        Me.gcMengen.Size = New System.Drawing.Size(513, 299)
        Me.gcMengen.TabIndex = 0
        Me.gcMengen.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMengen})
        '
        'gvMengen
        '
        Me.gvMengen.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvMengen.GridControl = Me.gcMengen
        Me.gvMengen.Name = "gvMengen"
        Me.gvMengen.OptionsBehavior.Editable = False
        Me.gvMengen.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvMengen.OptionsView.ColumnAutoWidth = False
        Me.gvMengen.OptionsView.ShowGroupPanel = False
        '
        'ucVertragMengen_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcMengen)
        Me.Name = "ucVertragMengen_info"
        Me.Size = New System.Drawing.Size(513, 299)
        CType(Me.gcMengen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvMengen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcMengen As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMengen As DevExpress.XtraGrid.Views.Grid.GridView
End Class
