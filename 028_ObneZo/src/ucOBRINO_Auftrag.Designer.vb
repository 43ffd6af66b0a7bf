<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_Auftrag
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
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.gcAuftrag = New DevExpress.XtraGrid.GridControl()
        Me.gvAuftrag = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.gcAuftrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAuftrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.gcAuftrag)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(665, 327)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "GroupControl1"
        '
        'gcAuftrag
        '
        Me.gcAuftrag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcAuftrag.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcAuftrag.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcAuftrag.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcAuftrag.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcAuftrag.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcAuftrag.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcAuftrag.Location = New System.Drawing.Point(5, 5)
        Me.gcAuftrag.MainView = Me.gvAuftrag
        Me.gcAuftrag.MinimumSize = New System.Drawing.Size(0, 140)
        Me.gcAuftrag.Name = "gcAuftrag"
        Me.gcAuftrag.Size = New System.Drawing.Size(655, 315)
        Me.gcAuftrag.TabIndex = 5
        Me.gcAuftrag.UseEmbeddedNavigator = True
        Me.gcAuftrag.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAuftrag})
        '
        'gvAuftrag
        '
        Me.gvAuftrag.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvAuftrag.GridControl = Me.gcAuftrag
        Me.gvAuftrag.Name = "gvAuftrag"
        Me.gvAuftrag.OptionsBehavior.Editable = False
        Me.gvAuftrag.OptionsCustomization.AllowFilter = False
        Me.gvAuftrag.OptionsCustomization.AllowGroup = False
        Me.gvAuftrag.OptionsCustomization.AllowSort = False
        Me.gvAuftrag.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvAuftrag.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAuftrag.OptionsView.ColumnAutoWidth = False
        Me.gvAuftrag.OptionsView.ShowFooter = True
        Me.gvAuftrag.OptionsView.ShowGroupPanel = False
        '
        'ucOBRINO_Auftrag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.Name = "ucOBRINO_Auftrag"
        Me.Size = New System.Drawing.Size(665, 327)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.gcAuftrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAuftrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcAuftrag As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAuftrag As DevExpress.XtraGrid.Views.Grid.GridView
End Class
