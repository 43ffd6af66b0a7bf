<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DB_Auswahl
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'WICHTIG: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DB_Auswahl))
        Me.gcHelp = New DevExpress.XtraGrid.GridControl()
        Me.gvHelp = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.bCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.bOK = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcHelp
        '
        Me.gcHelp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHelp.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcHelp.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcHelp.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcHelp.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcHelp.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcHelp.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcHelp.Location = New System.Drawing.Point(5, 5)
        Me.gcHelp.MainView = Me.gvHelp
        Me.gcHelp.Name = "gcHelp"
        Me.gcHelp.Size = New System.Drawing.Size(618, 223)
        Me.gcHelp.TabIndex = 21
        Me.gcHelp.UseEmbeddedNavigator = True
        Me.gcHelp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHelp})
        '
        'gvHelp
        '
        Me.gvHelp.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvHelp.FooterPanelHeight = 20
        Me.gvHelp.GridControl = Me.gcHelp
        Me.gvHelp.Name = "gvHelp"
        Me.gvHelp.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvHelp.OptionsBehavior.Editable = False
        Me.gvHelp.OptionsCustomization.AllowColumnMoving = False
        Me.gvHelp.OptionsCustomization.AllowGroup = False
        Me.gvHelp.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvHelp.OptionsFind.AlwaysVisible = True
        Me.gvHelp.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.FindClick
        Me.gvHelp.OptionsMenu.EnableColumnMenu = False
        Me.gvHelp.OptionsMenu.EnableFooterMenu = False
        Me.gvHelp.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvHelp.OptionsPrint.PrintDetails = True
        Me.gvHelp.OptionsPrint.PrintFilterInfo = True
        Me.gvHelp.OptionsPrint.PrintPreview = True
        Me.gvHelp.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvHelp.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        Me.gvHelp.OptionsView.ShowAutoFilterRow = True
        Me.gvHelp.OptionsView.ShowGroupPanel = False
        '
        'bCancel
        '
        Me.bCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(548, 233)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 24
        Me.bCancel.Text = "Abbrechen"
        '
        'bOK
        '
        Me.bOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(463, 233)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 23
        Me.bOK.Text = "OK"
        '
        'F_DB_Auswahl
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(625, 261)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.gcHelp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(550, 300)
        Me.Name = "F_DB_Auswahl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auswahl Datenbank"
        CType(Me.gcHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcHelp As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHelp As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bOK As DevExpress.XtraEditors.SimpleButton
End Class
