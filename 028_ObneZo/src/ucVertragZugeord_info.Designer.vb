<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVertragZugeord_info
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.gcZugeord = New DevExpress.XtraGrid.GridControl()
        Me.gvZugeord = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcZugeord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvZugeord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.AllowHtmlString = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl1.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 5)
        Me.LabelControl1.Size = New System.Drawing.Size(538, 275)
        Me.LabelControl1.TabIndex = 3
        '
        'gcZugeord
        '
        Me.gcZugeord.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcZugeord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcZugeord.Location = New System.Drawing.Point(0, 0)
        Me.gcZugeord.MainView = Me.gvZugeord
        Me.gcZugeord.Name = "gcZugeord"
        Me.gcZugeord.Size = New System.Drawing.Size(538, 275)
        Me.gcZugeord.TabIndex = 4
        Me.gcZugeord.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvZugeord})
        '
        'gvZugeord
        '
        Me.gvZugeord.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvZugeord.GridControl = Me.gcZugeord
        Me.gvZugeord.GroupFormat = "{1} {2}"
        Me.gvZugeord.Name = "gvZugeord"
        Me.gvZugeord.OptionsBehavior.Editable = False
        Me.gvZugeord.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvZugeord.OptionsView.ColumnAutoWidth = False
        Me.gvZugeord.OptionsView.ShowGroupPanel = False
        '
        'ucVertragZugeord_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcZugeord)
        Me.Controls.Add(Me.LabelControl1)
        Me.Name = "ucVertragZugeord_info"
        Me.Size = New System.Drawing.Size(538, 275)
        CType(Me.gcZugeord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvZugeord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcZugeord As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvZugeord As DevExpress.XtraGrid.Views.Grid.GridView
End Class
