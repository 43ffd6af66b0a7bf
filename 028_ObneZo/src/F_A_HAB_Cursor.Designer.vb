<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_A_HAB_Cursor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_A_HAB_Cursor))
        Me.gcFields_Alle = New DevExpress.XtraEditors.GroupControl()
        Me.nbcFields_Alle = New DevExpress.XtraNavBar.NavBarControl()
        Me.nbgGrund = New DevExpress.XtraNavBar.NavBarGroup()
        Me.gcField_Sel = New DevExpress.XtraEditors.GroupControl()
        Me.nbcField_Sel = New DevExpress.XtraNavBar.NavBarControl()
        Me.nbgSelected = New DevExpress.XtraNavBar.NavBarGroup()
        Me.sbAppendSelected = New DevExpress.XtraEditors.SimpleButton()
        Me.sbRemoveSelected = New DevExpress.XtraEditors.SimpleButton()
        Me.sbCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.sbOk = New DevExpress.XtraEditors.SimpleButton()
        Me.gcModel = New DevExpress.XtraEditors.GroupControl()
        Me.cbeModelle = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.sbModelle = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcFields_Alle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFields_Alle.SuspendLayout()
        CType(Me.nbcFields_Alle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcField_Sel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcField_Sel.SuspendLayout()
        CType(Me.nbcField_Sel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcModel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcModel.SuspendLayout()
        CType(Me.cbeModelle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcFields_Alle
        '
        Me.gcFields_Alle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcFields_Alle.Controls.Add(Me.nbcFields_Alle)
        Me.gcFields_Alle.Location = New System.Drawing.Point(0, 35)
        Me.gcFields_Alle.Name = "gcFields_Alle"
        Me.gcFields_Alle.ShowCaption = False
        Me.gcFields_Alle.Size = New System.Drawing.Size(160, 378)
        Me.gcFields_Alle.TabIndex = 5
        '
        'nbcFields_Alle
        '
        Me.nbcFields_Alle.ActiveGroup = Me.nbgGrund
        Me.nbcFields_Alle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nbcFields_Alle.DragDropFlags = CType(((DevExpress.XtraNavBar.NavBarDragDrop.AllowDrag Or DevExpress.XtraNavBar.NavBarDragDrop.AllowDrop) _
            Or DevExpress.XtraNavBar.NavBarDragDrop.AllowOutsideDrop), DevExpress.XtraNavBar.NavBarDragDrop)
        Me.nbcFields_Alle.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.nbgGrund})
        Me.nbcFields_Alle.HideGroupCaptions = True
        Me.nbcFields_Alle.LinkSelectionMode = DevExpress.XtraNavBar.LinkSelectionModeType.OneInGroup
        Me.nbcFields_Alle.Location = New System.Drawing.Point(2, 2)
        Me.nbcFields_Alle.MinimumSize = New System.Drawing.Size(0, 15)
        Me.nbcFields_Alle.Name = "nbcFields_Alle"
        Me.nbcFields_Alle.NavigationPaneGroupClientHeight = 1000
        Me.nbcFields_Alle.OptionsNavPane.ExpandedWidth = 156
        Me.nbcFields_Alle.OptionsNavPane.ShowExpandButton = False
        Me.nbcFields_Alle.OptionsNavPane.ShowOverflowButton = False
        Me.nbcFields_Alle.OptionsNavPane.ShowOverflowPanel = False
        Me.nbcFields_Alle.OptionsNavPane.ShowSplitter = False
        Me.nbcFields_Alle.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.nbcFields_Alle.Size = New System.Drawing.Size(156, 374)
        Me.nbcFields_Alle.TabIndex = 1
        Me.nbcFields_Alle.Text = "Alle Felder"
        '
        'nbgGrund
        '
        Me.nbgGrund.Caption = "Grund Felder$"
        Me.nbgGrund.Expanded = True
        Me.nbgGrund.Name = "nbgGrund"
        Me.nbgGrund.SelectedLinkIndex = 0
        '
        'gcField_Sel
        '
        Me.gcField_Sel.AllowDrop = True
        Me.gcField_Sel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcField_Sel.Controls.Add(Me.nbcField_Sel)
        Me.gcField_Sel.Location = New System.Drawing.Point(275, 35)
        Me.gcField_Sel.Name = "gcField_Sel"
        Me.gcField_Sel.ShowCaption = False
        Me.gcField_Sel.Size = New System.Drawing.Size(160, 378)
        Me.gcField_Sel.TabIndex = 6
        '
        'nbcField_Sel
        '
        Me.nbcField_Sel.ActiveGroup = Me.nbgSelected
        Me.nbcField_Sel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nbcField_Sel.DragDropFlags = CType(((DevExpress.XtraNavBar.NavBarDragDrop.AllowDrag Or DevExpress.XtraNavBar.NavBarDragDrop.AllowDrop) _
            Or DevExpress.XtraNavBar.NavBarDragDrop.AllowOutsideDrop), DevExpress.XtraNavBar.NavBarDragDrop)
        Me.nbcField_Sel.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.nbgSelected})
        Me.nbcField_Sel.HideGroupCaptions = True
        Me.nbcField_Sel.LinkSelectionMode = DevExpress.XtraNavBar.LinkSelectionModeType.OneInGroup
        Me.nbcField_Sel.Location = New System.Drawing.Point(2, 2)
        Me.nbcField_Sel.MinimumSize = New System.Drawing.Size(0, 15)
        Me.nbcField_Sel.Name = "nbcField_Sel"
        Me.nbcField_Sel.NavigationPaneGroupClientHeight = 1000
        Me.nbcField_Sel.OptionsNavPane.ExpandedWidth = 156
        Me.nbcField_Sel.OptionsNavPane.ShowExpandButton = False
        Me.nbcField_Sel.OptionsNavPane.ShowOverflowButton = False
        Me.nbcField_Sel.OptionsNavPane.ShowOverflowPanel = False
        Me.nbcField_Sel.OptionsNavPane.ShowSplitter = False
        Me.nbcField_Sel.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.nbcField_Sel.Size = New System.Drawing.Size(156, 374)
        Me.nbcField_Sel.TabIndex = 3
        Me.nbcField_Sel.Text = "Ausgewählte Felder"
        '
        'nbgSelected
        '
        Me.nbgSelected.Caption = "Ausgewählte Felder$"
        Me.nbgSelected.Expanded = True
        Me.nbgSelected.Name = "nbgSelected"
        '
        'sbAppendSelected
        '
        Me.sbAppendSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbAppendSelected.ImageOptions.Image = CType(resources.GetObject("sbAppendSelected.ImageOptions.Image"), System.Drawing.Image)
        Me.sbAppendSelected.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.sbAppendSelected.Location = New System.Drawing.Point(170, 155)
        Me.sbAppendSelected.Name = "sbAppendSelected"
        Me.sbAppendSelected.Size = New System.Drawing.Size(98, 23)
        Me.sbAppendSelected.TabIndex = 8
        '
        'sbRemoveSelected
        '
        Me.sbRemoveSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbRemoveSelected.ImageOptions.Image = CType(resources.GetObject("sbRemoveSelected.ImageOptions.Image"), System.Drawing.Image)
        Me.sbRemoveSelected.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.sbRemoveSelected.Location = New System.Drawing.Point(170, 180)
        Me.sbRemoveSelected.Name = "sbRemoveSelected"
        Me.sbRemoveSelected.Size = New System.Drawing.Size(98, 23)
        Me.sbRemoveSelected.TabIndex = 9
        '
        'sbCancel
        '
        Me.sbCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbCancel.Location = New System.Drawing.Point(356, 420)
        Me.sbCancel.Name = "sbCancel"
        Me.sbCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbCancel.TabIndex = 4
        Me.sbCancel.Text = "Abbrechen$"
        '
        'sbOk
        '
        Me.sbOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.sbOk.Location = New System.Drawing.Point(276, 420)
        Me.sbOk.Name = "sbOk"
        Me.sbOk.Size = New System.Drawing.Size(75, 23)
        Me.sbOk.TabIndex = 3
        Me.sbOk.Text = "OK$"
        '
        'gcModel
        '
        Me.gcModel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcModel.Controls.Add(Me.cbeModelle)
        Me.gcModel.Controls.Add(Me.sbModelle)
        Me.gcModel.Location = New System.Drawing.Point(0, 0)
        Me.gcModel.Name = "gcModel"
        Me.gcModel.ShowCaption = False
        Me.gcModel.Size = New System.Drawing.Size(435, 30)
        Me.gcModel.TabIndex = 25
        Me.gcModel.Text = "GroupControl1"
        '
        'cbeModelle
        '
        Me.cbeModelle.Location = New System.Drawing.Point(125, 5)
        Me.cbeModelle.Name = "cbeModelle"
        Me.cbeModelle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbeModelle.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbeModelle.Size = New System.Drawing.Size(200, 20)
        Me.cbeModelle.TabIndex = 1
        '
        'sbModelle
        '
        Me.sbModelle.Location = New System.Drawing.Point(5, 5)
        Me.sbModelle.Name = "sbModelle"
        Me.sbModelle.Size = New System.Drawing.Size(115, 20)
        Me.sbModelle.TabIndex = 0
        Me.sbModelle.Text = "Modelle einstellen$"
        '
        'F_A_HAB_Cursor
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbCancel
        Me.ClientSize = New System.Drawing.Size(436, 444)
        Me.Controls.Add(Me.gcModel)
        Me.Controls.Add(Me.sbOk)
        Me.Controls.Add(Me.sbCancel)
        Me.Controls.Add(Me.sbRemoveSelected)
        Me.Controls.Add(Me.sbAppendSelected)
        Me.Controls.Add(Me.gcField_Sel)
        Me.Controls.Add(Me.gcFields_Alle)
        Me.IconOptions.Icon = CType(resources.GetObject("F_A_HAB_Cursor.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(438, 476)
        Me.Name = "F_A_HAB_Cursor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cursor steuerung$"
        CType(Me.gcFields_Alle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFields_Alle.ResumeLayout(False)
        CType(Me.nbcFields_Alle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcField_Sel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcField_Sel.ResumeLayout(False)
        CType(Me.nbcField_Sel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcModel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcModel.ResumeLayout(False)
        CType(Me.cbeModelle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Protected WithEvents gcFields_Alle As DevExpress.XtraEditors.GroupControl
    Friend WithEvents nbcFields_Alle As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents nbgGrund As DevExpress.XtraNavBar.NavBarGroup
    Public WithEvents gcField_Sel As DevExpress.XtraEditors.GroupControl
    Friend WithEvents nbcField_Sel As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents nbgSelected As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents sbAppendSelected As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbRemoveSelected As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcModel As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cbeModelle As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents sbModelle As DevExpress.XtraEditors.SimpleButton
End Class
