<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Selection_Fields
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Selection_Fields))
        Me.tlFields = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.bCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.bOk = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.tlFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlFields
        '
        Me.tlFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tlFields.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn1})
        Me.tlFields.Location = New System.Drawing.Point(5, 5)
        Me.tlFields.Name = "tlFields"
        Me.tlFields.OptionsBehavior.Editable = False
        Me.tlFields.OptionsDragAndDrop.DragNodesMode = DevExpress.XtraTreeList.DragNodesMode.Single
        Me.tlFields.OptionsFind.AlwaysVisible = True
        Me.tlFields.OptionsMenu.EnableColumnMenu = False
        Me.tlFields.OptionsMenu.EnableFooterMenu = False
        Me.tlFields.OptionsMenu.ShowAutoFilterRowItem = False
        Me.tlFields.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tlFields.OptionsSelection.MultiSelect = True
        Me.tlFields.OptionsView.ShowColumns = False
        Me.tlFields.OptionsView.ShowHorzLines = False
        Me.tlFields.OptionsView.ShowIndicator = False
        Me.tlFields.OptionsView.ShowVertLines = False
        Me.tlFields.Size = New System.Drawing.Size(260, 470)
        Me.tlFields.TabIndex = 21
        '
        'TreeListColumn1
        '
        Me.TreeListColumn1.Caption = "TreeListColumn1"
        Me.TreeListColumn1.FieldName = "TreeListColumn1"
        Me.TreeListColumn1.MinWidth = 52
        Me.TreeListColumn1.Name = "TreeListColumn1"
        Me.TreeListColumn1.Visible = True
        Me.TreeListColumn1.VisibleIndex = 0
        Me.TreeListColumn1.Width = 196
        '
        'bCancel
        '
        Me.bCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(190, 480)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 23
        Me.bCancel.Text = "Abbrechen$"
        '
        'bOk
        '
        Me.bOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOk.Location = New System.Drawing.Point(5, 480)
        Me.bOk.Name = "bOk"
        Me.bOk.Size = New System.Drawing.Size(75, 23)
        Me.bOk.TabIndex = 22
        Me.bOk.Text = "OK$"
        '
        'F_Selection_Fields
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(267, 508)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOk)
        Me.Controls.Add(Me.tlFields)
        Me.IconOptions.Icon = CType(resources.GetObject("F_Selection_Fields.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(269, 540)
        Me.Name = "F_Selection_Fields"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Selektion$"
        CType(Me.tlFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlFields As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents bCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bOk As DevExpress.XtraEditors.SimpleButton
End Class
