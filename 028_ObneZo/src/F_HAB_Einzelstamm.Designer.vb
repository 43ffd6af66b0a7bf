<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_HAB_Einzelstamm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_HAB_Einzelstamm))
        Me.gcStamm = New DevExpress.XtraGrid.GridControl()
        Me.gvStamm = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcButtons = New DevExpress.XtraEditors.GroupControl()
        Me.sbSchliessen = New DevExpress.XtraEditors.SimpleButton()
        Me.sbOk = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcStamm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStamm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcStamm
        '
        Me.gcStamm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'gcStamm.EmbeddedNavigator
        '
        Me.gcStamm.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcStamm.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcStamm.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcStamm.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcStamm.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcStamm.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcStamm.Location = New System.Drawing.Point(5, 5)
        Me.gcStamm.MainView = Me.gvStamm
        Me.gcStamm.Name = "gcStamm"
        Me.gcStamm.Size = New System.Drawing.Size(776, 367)
        Me.gcStamm.TabIndex = 44
        Me.gcStamm.UseEmbeddedNavigator = True
        Me.gcStamm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStamm})
        '
        'gvStamm
        '
        Me.gvStamm.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvStamm.GridControl = Me.gcStamm
        Me.gvStamm.Name = "gvStamm"
        Me.gvStamm.OptionsBehavior.Editable = False
        Me.gvStamm.OptionsView.AllowCellMerge = True
        '
        'gcButtons
        '
        Me.gcButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcButtons.Controls.Add(Me.sbSchliessen)
        Me.gcButtons.Controls.Add(Me.sbOk)
        Me.gcButtons.Location = New System.Drawing.Point(5, 377)
        Me.gcButtons.Name = "gcButtons"
        Me.gcButtons.ShowCaption = False
        Me.gcButtons.Size = New System.Drawing.Size(776, 30)
        Me.gcButtons.TabIndex = 45
        Me.gcButtons.Text = "gcButtons"
        '
        'sbSchliessen
        '
        Me.sbSchliessen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbSchliessen.Location = New System.Drawing.Point(695, 5)
        Me.sbSchliessen.Name = "sbSchliessen"
        Me.sbSchliessen.Size = New System.Drawing.Size(75, 23)
        Me.sbSchliessen.TabIndex = 6
        Me.sbSchliessen.Text = "Schließen$"
        '
        'sbOk
        '
        Me.sbOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbOk.Location = New System.Drawing.Point(5, 5)
        Me.sbOk.Name = "sbOk"
        Me.sbOk.Size = New System.Drawing.Size(75, 23)
        Me.sbOk.TabIndex = 5
        Me.sbOk.Text = "Ok$"
        '
        'F_HAB_Einzelstamm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbSchliessen
        Me.ClientSize = New System.Drawing.Size(784, 411)
        Me.Controls.Add(Me.gcButtons)
        Me.Controls.Add(Me.gcStamm)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 450)
        Me.Name = "F_HAB_Einzelstamm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Einzelstammverfolgung$"
        CType(Me.gcStamm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStamm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcStamm As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStamm As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcButtons As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sbSchliessen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbOk As DevExpress.XtraEditors.SimpleButton
End Class
