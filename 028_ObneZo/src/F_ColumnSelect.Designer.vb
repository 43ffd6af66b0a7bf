<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ColumnSelect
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ColumnSelect))
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.bRemoveAll = New DevExpress.XtraEditors.SimpleButton()
        Me.bOk = New DevExpress.XtraEditors.SimpleButton()
        Me.bCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.gcFields_Alle = New DevExpress.XtraEditors.GroupControl()
        Me.nbcFields_Alle = New DevExpress.XtraNavBar.NavBarControl()
        Me.nbgGrund = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarItem1 = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarGroup2 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarItem3 = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarItem2 = New DevExpress.XtraNavBar.NavBarItem()
        Me.gcField_Sel = New DevExpress.XtraEditors.GroupControl()
        Me.nbcField_Sel = New DevExpress.XtraNavBar.NavBarControl()
        Me.nbgSelected = New DevExpress.XtraNavBar.NavBarGroup()
        Me.bAppendAll = New DevExpress.XtraEditors.SimpleButton()
        Me.bAppendSelected = New DevExpress.XtraEditors.SimpleButton()
        Me.bRemoveSelected = New DevExpress.XtraEditors.SimpleButton()
        Me.ceStyle = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.gcFields_Alle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFields_Alle.SuspendLayout()
        CType(Me.nbcFields_Alle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcField_Sel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcField_Sel.SuspendLayout()
        CType(Me.nbcField_Sel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceStyle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bRemoveAll
        '
        Me.bRemoveAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bRemoveAll.Image = CType(resources.GetObject("bRemoveAll.Image"), System.Drawing.Image)
        Me.bRemoveAll.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.bRemoveAll.Location = New System.Drawing.Point(170, 205)
        Me.bRemoveAll.Name = "bRemoveAll"
        Me.bRemoveAll.Size = New System.Drawing.Size(85, 23)
        ToolTipTitleItem7.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem7.Appearance.Options.UseImage = True
        ToolTipTitleItem7.Image = CType(resources.GetObject("ToolTipTitleItem1.Image"), System.Drawing.Image)
        ToolTipTitleItem7.Text = "Felder entfernen"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Alle Felder werden entfernt."
        ToolTipTitleItem9.LeftIndent = 6
        ToolTipTitleItem9.Text = "Hinweis: xxx"
        SuperToolTip3.Items.Add(ToolTipTitleItem7)
        SuperToolTip3.Items.Add(ToolTipItem8)
        SuperToolTip3.Items.Add(ToolTipTitleItem9)
        Me.bRemoveAll.SuperTip = SuperToolTip3
        Me.bRemoveAll.TabIndex = 2
        '
        'bOk
        '
        Me.bOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOk.Location = New System.Drawing.Point(264, 380)
        Me.bOk.Name = "bOk"
        Me.bOk.Size = New System.Drawing.Size(75, 23)
        Me.bOk.TabIndex = 3
        Me.bOk.Text = "OK$"
        '
        'bCancel
        '
        Me.bCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(344, 380)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 4
        Me.bCancel.Text = "Abbrechen$"
        '
        'gcFields_Alle
        '
        Me.gcFields_Alle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcFields_Alle.Controls.Add(Me.nbcFields_Alle)
        Me.gcFields_Alle.Location = New System.Drawing.Point(5, 5)
        Me.gcFields_Alle.Name = "gcFields_Alle"
        Me.gcFields_Alle.ShowCaption = False
        Me.gcFields_Alle.Size = New System.Drawing.Size(160, 370)
        Me.gcFields_Alle.TabIndex = 5
        '
        'nbcFields_Alle
        '
        Me.nbcFields_Alle.ActiveGroup = Me.nbgGrund
        Me.nbcFields_Alle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nbcFields_Alle.DragDropFlags = CType(((DevExpress.XtraNavBar.NavBarDragDrop.AllowDrag Or DevExpress.XtraNavBar.NavBarDragDrop.AllowDrop) _
            Or DevExpress.XtraNavBar.NavBarDragDrop.AllowOuterDrop), DevExpress.XtraNavBar.NavBarDragDrop)
        Me.nbcFields_Alle.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.nbgGrund, Me.NavBarGroup2})
        Me.nbcFields_Alle.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.NavBarItem1, Me.NavBarItem2, Me.NavBarItem3})
        Me.nbcFields_Alle.LinkSelectionMode = DevExpress.XtraNavBar.LinkSelectionModeType.OneInGroup
        Me.nbcFields_Alle.Location = New System.Drawing.Point(2, 2)
        Me.nbcFields_Alle.Name = "nbcFields_Alle"
        Me.nbcFields_Alle.OptionsNavPane.ExpandedWidth = 155
        Me.nbcFields_Alle.OptionsNavPane.ShowOverflowButton = False
        Me.nbcFields_Alle.OptionsNavPane.ShowSplitter = False
        Me.nbcFields_Alle.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.ExplorerBar
        Me.nbcFields_Alle.Size = New System.Drawing.Size(156, 366)
        Me.nbcFields_Alle.StoreDefaultPaintStyleName = True
        Me.nbcFields_Alle.TabIndex = 1
        Me.nbcFields_Alle.Text = "Alle Felder "
        '
        'nbgGrund
        '
        Me.nbgGrund.Caption = "Grund Felder$"
        Me.nbgGrund.Expanded = True
        Me.nbgGrund.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem1)})
        Me.nbgGrund.Name = "nbgGrund"
        '
        'NavBarItem1
        '
        Me.NavBarItem1.Caption = "NavBarItem1"
        Me.NavBarItem1.Name = "NavBarItem1"
        '
        'NavBarGroup2
        '
        Me.NavBarGroup2.Caption = "NavBarGroup2$"
        Me.NavBarGroup2.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem3), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem2)})
        Me.NavBarGroup2.Name = "NavBarGroup2"
        Me.NavBarGroup2.SelectedLinkIndex = 0
        '
        'NavBarItem3
        '
        Me.NavBarItem3.Caption = "NavBarItem3"
        Me.NavBarItem3.Name = "NavBarItem3"
        '
        'NavBarItem2
        '
        Me.NavBarItem2.Caption = "NavBarItem2"
        Me.NavBarItem2.Name = "NavBarItem2"
        '
        'gcField_Sel
        '
        Me.gcField_Sel.AllowDrop = True
        Me.gcField_Sel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcField_Sel.Controls.Add(Me.nbcField_Sel)
        Me.gcField_Sel.Location = New System.Drawing.Point(260, 5)
        Me.gcField_Sel.Name = "gcField_Sel"
        Me.gcField_Sel.ShowCaption = False
        Me.gcField_Sel.Size = New System.Drawing.Size(160, 370)
        Me.gcField_Sel.TabIndex = 6
        '
        'nbcField_Sel
        '
        Me.nbcField_Sel.ActiveGroup = Me.nbgSelected
        Me.nbcField_Sel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nbcField_Sel.DragDropFlags = CType(((DevExpress.XtraNavBar.NavBarDragDrop.AllowDrag Or DevExpress.XtraNavBar.NavBarDragDrop.AllowDrop) _
            Or DevExpress.XtraNavBar.NavBarDragDrop.AllowOuterDrop), DevExpress.XtraNavBar.NavBarDragDrop)
        Me.nbcField_Sel.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.nbgSelected})
        Me.nbcField_Sel.HideGroupCaptions = True
        Me.nbcField_Sel.LinkSelectionMode = DevExpress.XtraNavBar.LinkSelectionModeType.OneInGroup
        Me.nbcField_Sel.Location = New System.Drawing.Point(2, 2)
        Me.nbcField_Sel.MinimumSize = New System.Drawing.Size(0, 15)
        Me.nbcField_Sel.Name = "nbcField_Sel"
        Me.nbcField_Sel.NavigationPaneGroupClientHeight = 1000
        Me.nbcField_Sel.OptionsNavPane.ExpandedWidth = 140
        Me.nbcField_Sel.OptionsNavPane.ShowExpandButton = False
        Me.nbcField_Sel.OptionsNavPane.ShowOverflowButton = False
        Me.nbcField_Sel.OptionsNavPane.ShowOverflowPanel = False
        Me.nbcField_Sel.OptionsNavPane.ShowSplitter = False
        Me.nbcField_Sel.Size = New System.Drawing.Size(156, 366)
        Me.nbcField_Sel.StoreDefaultPaintStyleName = True
        Me.nbcField_Sel.TabIndex = 3
        Me.nbcField_Sel.Text = "Ausgewählte Felder"
        '
        'nbgSelected
        '
        Me.nbgSelected.Caption = "Ausgewählte Felder$"
        Me.nbgSelected.Expanded = True
        Me.nbgSelected.Name = "nbgSelected"
        '
        'bAppendAll
        '
        Me.bAppendAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAppendAll.Image = CType(resources.GetObject("bAppendAll.Image"), System.Drawing.Image)
        Me.bAppendAll.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.bAppendAll.Location = New System.Drawing.Point(170, 235)
        Me.bAppendAll.Name = "bAppendAll"
        Me.bAppendAll.Size = New System.Drawing.Size(85, 23)
        ToolTipTitleItem10.Appearance.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem10.Appearance.Options.UseImage = True
        ToolTipTitleItem10.Image = CType(resources.GetObject("ToolTipTitleItem3.Image"), System.Drawing.Image)
        ToolTipTitleItem10.Text = "Felder entfernen"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Alle Felder werden entfernt."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Hinweis: xxx"
        SuperToolTip4.Items.Add(ToolTipTitleItem10)
        SuperToolTip4.Items.Add(ToolTipItem11)
        SuperToolTip4.Items.Add(ToolTipTitleItem12)
        Me.bAppendAll.SuperTip = SuperToolTip4
        Me.bAppendAll.TabIndex = 7
        '
        'bAppendSelected
        '
        Me.bAppendSelected.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAppendSelected.Image = CType(resources.GetObject("bAppendSelected.Image"), System.Drawing.Image)
        Me.bAppendSelected.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.bAppendSelected.Location = New System.Drawing.Point(170, 105)
        Me.bAppendSelected.Name = "bAppendSelected"
        Me.bAppendSelected.Size = New System.Drawing.Size(85, 23)
        ToolTipTitleItem13.Appearance.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        ToolTipTitleItem13.Appearance.Options.UseImage = True
        ToolTipTitleItem13.Image = CType(resources.GetObject("ToolTipTitleItem5.Image"), System.Drawing.Image)
        ToolTipTitleItem13.Text = "Feld hinzufingen"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Ausgewahlt Feld werden hinzufingen."
        ToolTipTitleItem15.LeftIndent = 6
        ToolTipTitleItem15.Text = "Hinweis: xxx"
        SuperToolTip5.Items.Add(ToolTipTitleItem13)
        SuperToolTip5.Items.Add(ToolTipItem14)
        SuperToolTip5.Items.Add(ToolTipTitleItem15)
        Me.bAppendSelected.SuperTip = SuperToolTip5
        Me.bAppendSelected.TabIndex = 8
        '
        'bRemoveSelected
        '
        Me.bRemoveSelected.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bRemoveSelected.Image = CType(resources.GetObject("bRemoveSelected.Image"), System.Drawing.Image)
        Me.bRemoveSelected.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.bRemoveSelected.Location = New System.Drawing.Point(170, 130)
        Me.bRemoveSelected.Name = "bRemoveSelected"
        Me.bRemoveSelected.Size = New System.Drawing.Size(85, 23)
        ToolTipTitleItem16.Appearance.Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        ToolTipTitleItem16.Appearance.Options.UseImage = True
        ToolTipTitleItem16.Image = CType(resources.GetObject("ToolTipTitleItem7.Image"), System.Drawing.Image)
        ToolTipTitleItem16.Text = "Felder entfernen"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Ausgewalted Feld werde entfernt."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Hinweis: xxx"
        SuperToolTip6.Items.Add(ToolTipTitleItem16)
        SuperToolTip6.Items.Add(ToolTipItem17)
        SuperToolTip6.Items.Add(ToolTipTitleItem18)
        Me.bRemoveSelected.SuperTip = SuperToolTip6
        Me.bRemoveSelected.TabIndex = 9
        '
        'ceStyle
        '
        Me.ceStyle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ceStyle.Location = New System.Drawing.Point(5, 380)
        Me.ceStyle.Name = "ceStyle"
        Me.ceStyle.Properties.AutoWidth = True
        Me.ceStyle.Properties.Caption = "Pane style$"
        Me.ceStyle.Size = New System.Drawing.Size(78, 19)
        Me.ceStyle.TabIndex = 10
        '
        'F_ColumnSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 404)
        Me.Controls.Add(Me.ceStyle)
        Me.Controls.Add(Me.bRemoveSelected)
        Me.Controls.Add(Me.bAppendSelected)
        Me.Controls.Add(Me.bAppendAll)
        Me.Controls.Add(Me.gcField_Sel)
        Me.Controls.Add(Me.gcFields_Alle)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOk)
        Me.Controls.Add(Me.bRemoveAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(440, 443)
        Me.Name = "F_ColumnSelect"
        Me.Opacity = 0.85R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Feld Auswahl$"
        Me.TopMost = True
        CType(Me.gcFields_Alle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFields_Alle.ResumeLayout(False)
        CType(Me.nbcFields_Alle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcField_Sel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcField_Sel.ResumeLayout(False)
        CType(Me.nbcField_Sel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceStyle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents bRemoveAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents nbcFields_Alle As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents nbgGrund As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItem1 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarGroup2 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItem3 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem2 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nbcField_Sel As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents nbgSelected As DevExpress.XtraNavBar.NavBarGroup
    Protected WithEvents gcFields_Alle As DevExpress.XtraEditors.GroupControl
    Public WithEvents gcField_Sel As DevExpress.XtraEditors.GroupControl
    Friend WithEvents bAppendAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bAppendSelected As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bRemoveSelected As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ceStyle As DevExpress.XtraEditors.CheckEdit
End Class
