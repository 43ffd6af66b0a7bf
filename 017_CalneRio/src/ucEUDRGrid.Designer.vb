<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEUDRGrid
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
        Me.gcEUDR = New DevExpress.XtraGrid.GridControl()
        Me.gvEUDR = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcFormUC = New DevExpress.XtraEditors.GroupControl()
        CType(Me.gcEUDR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvEUDR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcFormUC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFormUC.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcEUDR
        '
        Me.gcEUDR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcEUDR.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcEUDR.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcEUDR.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcEUDR.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcEUDR.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcEUDR.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcEUDR.Location = New System.Drawing.Point(5, 5)
        Me.gcEUDR.MainView = Me.gvEUDR
        Me.gcEUDR.Name = "gcEUDR"
        Me.gcEUDR.Size = New System.Drawing.Size(490, 150)
        Me.gcEUDR.TabIndex = 46
        Me.gcEUDR.UseEmbeddedNavigator = True
        Me.gcEUDR.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvEUDR})
        '
        'gvEUDR
        '
        Me.gvEUDR.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvEUDR.GridControl = Me.gcEUDR
        Me.gvEUDR.Name = "gvEUDR"
        Me.gvEUDR.OptionsBehavior.Editable = False
        Me.gvEUDR.OptionsCustomization.AllowGroup = False
        Me.gvEUDR.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvEUDR.OptionsMenu.ShowFooterItem = True
        Me.gvEUDR.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvEUDR.OptionsView.ColumnAutoWidth = False
        Me.gvEUDR.OptionsView.ShowGroupPanel = False
        '
        'gcFormUC
        '
        Me.gcFormUC.Controls.Add(Me.gcEUDR)
        Me.gcFormUC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFormUC.Location = New System.Drawing.Point(0, 0)
        Me.gcFormUC.Name = "gcFormUC"
        Me.gcFormUC.ShowCaption = False
        Me.gcFormUC.Size = New System.Drawing.Size(500, 160)
        Me.gcFormUC.TabIndex = 47
        Me.gcFormUC.Text = "GroupControl1"
        '
        'ucEUDRGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcFormUC)
        Me.Name = "ucEUDRGrid"
        Me.Size = New System.Drawing.Size(500, 160)
        CType(Me.gcEUDR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvEUDR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcFormUC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFormUC.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcEUDR As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvEUDR As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcFormUC As DevExpress.XtraEditors.GroupControl

End Class
