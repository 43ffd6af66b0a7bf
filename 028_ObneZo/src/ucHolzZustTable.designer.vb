<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHolzZustTable
    Inherits BaseWizzardPage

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
                Me.gcHolz = New DevExpress.XtraGrid.GridControl()
                Me.gvHolz = New DevExpress.XtraGrid.Views.Grid.GridView()
                CType(Me.gcHolz, System.ComponentModel.ISupportInitialize).BeginInit()
                CType(Me.gvHolz, System.ComponentModel.ISupportInitialize).BeginInit()
                Me.SuspendLayout()
                '
                'gcHolz
                '
                Me.gcHolz.Dock = System.Windows.Forms.DockStyle.Fill
                Me.gcHolz.Location = New System.Drawing.Point(0, 0)
                Me.gcHolz.MainView = Me.gvHolz
                Me.gcHolz.Name = "gcHolz"
                Me.gcHolz.Size = New System.Drawing.Size(868, 404)
                Me.gcHolz.TabIndex = 3
                Me.gcHolz.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHolz})
                '
                'gvHolz
                '
                Me.gvHolz.GridControl = Me.gcHolz
                Me.gvHolz.Name = "gvHolz"
                Me.gvHolz.OptionsBehavior.Editable = False
                Me.gvHolz.OptionsSelection.EnableAppearanceFocusedCell = False
                Me.gvHolz.OptionsView.ColumnAutoWidth = False
                Me.gvHolz.OptionsView.ShowGroupPanel = False
                '
                'ucHolzZustTable
                '
                Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
                Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
                Me.Controls.Add(Me.gcHolz)
                Me.Name = "ucHolzZustTable"
                Me.Size = New System.Drawing.Size(868, 404)
                CType(Me.gcHolz, System.ComponentModel.ISupportInitialize).EndInit()
                CType(Me.gvHolz, System.ComponentModel.ISupportInitialize).EndInit()
                Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcHolz As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHolz As DevExpress.XtraGrid.Views.Grid.GridView
End Class
