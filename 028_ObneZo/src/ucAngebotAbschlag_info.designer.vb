<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAngebotAbschlag_info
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
        Me.gcAbschlag = New DevExpress.XtraGrid.GridControl()
        Me.gvAbschlag = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lueModeleAbschlag = New DevExpress.XtraEditors.LookUpEdit()
        CType(Me.gcAbschlag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAbschlag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueModeleAbschlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcAbschlag
        '
        Me.gcAbschlag.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcAbschlag.Location = New System.Drawing.Point(0, 0)
        Me.gcAbschlag.MainView = Me.gvAbschlag
        Me.gcAbschlag.Name = "gcAbschlag"
        Me.gcAbschlag.Size = New System.Drawing.Size(345, 170)
        Me.gcAbschlag.TabIndex = 3
        Me.gcAbschlag.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAbschlag})
        '
        'gvAbschlag
        '
        Me.gvAbschlag.GridControl = Me.gcAbschlag
        Me.gvAbschlag.Name = "gvAbschlag"
        Me.gvAbschlag.OptionsBehavior.Editable = False
        Me.gvAbschlag.OptionsCustomization.AllowColumnMoving = False
        Me.gvAbschlag.OptionsCustomization.AllowFilter = False
        Me.gvAbschlag.OptionsCustomization.AllowGroup = False
        Me.gvAbschlag.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvAbschlag.OptionsCustomization.AllowSort = False
        Me.gvAbschlag.OptionsView.ColumnAutoWidth = False
        Me.gvAbschlag.OptionsView.ShowGroupPanel = False
        '
        'lueModeleAbschlag
        '
        Me.lueModeleAbschlag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lueModeleAbschlag.Location = New System.Drawing.Point(0, 168)
        Me.lueModeleAbschlag.Name = "lueModeleAbschlag"
        Me.lueModeleAbschlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueModeleAbschlag.Size = New System.Drawing.Size(345, 20)
        Me.lueModeleAbschlag.TabIndex = 4
        '
        'ucAngebotAbschlag_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lueModeleAbschlag)
        Me.Controls.Add(Me.gcAbschlag)
        Me.Name = "ucAngebotAbschlag_info"
        Me.Size = New System.Drawing.Size(345, 190)
        CType(Me.gcAbschlag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAbschlag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueModeleAbschlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcAbschlag As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAbschlag As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lueModeleAbschlag As DevExpress.XtraEditors.LookUpEdit

End Class
