<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGridPolter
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
        Me.gcPolterdaten = New DevExpress.XtraGrid.GridControl
        Me.gvPolterdaten = New DevExpress.XtraGrid.Views.Grid.GridView
        CType(Me.gcPolterdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPolterdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcPolterdaten
        '
        Me.gcPolterdaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPolterdaten.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcPolterdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcPolterdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcPolterdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcPolterdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcPolterdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcPolterdaten.Location = New System.Drawing.Point(0, 0)
        Me.gcPolterdaten.MainView = Me.gvPolterdaten
        Me.gcPolterdaten.Name = "gcPolterdaten"
        Me.gcPolterdaten.Size = New System.Drawing.Size(500, 300)
        Me.gcPolterdaten.TabIndex = 1
        Me.gcPolterdaten.UseEmbeddedNavigator = True
        Me.gcPolterdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPolterdaten})
        '
        'gvPolterdaten
        '
        Me.gvPolterdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.gvPolterdaten.GridControl = Me.gcPolterdaten
        Me.gvPolterdaten.Name = "gvPolterdaten"
        Me.gvPolterdaten.OptionsBehavior.Editable = False
        Me.gvPolterdaten.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvPolterdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvPolterdaten.OptionsView.ShowGroupPanel = False
        Me.gvPolterdaten.OptionsView.ColumnAutoWidth = False
        '
        'ucGridPolter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcPolterdaten)
        Me.Name = "ucGridPolter"
        Me.Size = New System.Drawing.Size(500, 300)
        CType(Me.gcPolterdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvPolterdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcPolterdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPolterdaten As DevExpress.XtraGrid.Views.Grid.GridView

End Class
