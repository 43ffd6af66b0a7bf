Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Events
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAdrVerticalGrid
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.vgc = New VGridControl
        DirectCast(Me.vgc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'vgc
        '
        Me.vgc.Appearance.RecordValue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vgc.Appearance.RecordValue.Options.UseFont = True
        Me.vgc.Cursor = System.Windows.Forms.Cursors.Default
        Me.vgc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vgc.LayoutStyle = DevExpress.XtraVerticalGrid.LayoutViewStyle.SingleRecordView
        Me.vgc.Location = New System.Drawing.Point(0, 0)
        Me.vgc.Name = "vgc"
        Me.vgc.OptionsBehavior.AllowSort = False
        Me.vgc.OptionsBehavior.DragRowHeaders = True
        Me.vgc.OptionsBehavior.Editable = False
        Me.vgc.OptionsFilter.AllowFilter = False
        Me.vgc.OptionsFind.ShowFindButton = False
        Me.vgc.OptionsSelectionAndFocus.EnableAppearanceFocusedRow = False
        Me.vgc.OptionsView.ShowRootCategories = False
        Me.vgc.OptionsView.ShowRootLevelIndent = False
        Me.vgc.OptionsView.ShowVertLines = False
        Me.vgc.Size = New System.Drawing.Size(385, 385)
        Me.vgc.TabIndex = 0
        '
        'ucAdrVerticalGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.vgc)
        Me.Name = "ucAdrVerticalGrid"
        Me.Size = New System.Drawing.Size(385, 385)
        DirectCast(Me.vgc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents vgc As DevExpress.XtraVerticalGrid.VGridControl
End Class
