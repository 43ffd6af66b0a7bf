<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGridFilteringContext
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.gridFiltering = New DevExpress.Utils.Filtering.FilteringUIContext(Me.components)
        Me.acFilter = New DevExpress.XtraBars.Navigation.AccordionControl()
        CType(Me.gridFiltering, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.acFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridFiltering
        '
        Me.gridFiltering.Control = Me.acFilter
        '
        'acFilter
        '
        Me.acFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.acFilter.ExpandElementMode = DevExpress.XtraBars.Navigation.ExpandElementMode.[Single]
        Me.acFilter.Location = New System.Drawing.Point(0, 0)
        Me.acFilter.MinimumSize = New System.Drawing.Size(280, 0)
        Me.acFilter.Name = "acFilter"
        Me.acFilter.ScrollBarMode = DevExpress.XtraBars.Navigation.ScrollBarMode.[Default]
        Me.acFilter.Size = New System.Drawing.Size(360, 500)
        Me.acFilter.TabIndex = 0
        '
        'ucGridFilteringContext
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.acFilter)
        Me.MinimumSize = New System.Drawing.Size(360, 500)
        Me.Name = "ucGridFilteringContext"
        Me.Size = New System.Drawing.Size(360, 500)
        CType(Me.gridFiltering, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.acFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridFiltering As DevExpress.Utils.Filtering.FilteringUIContext
    Friend WithEvents acFilter As DevExpress.XtraBars.Navigation.AccordionControl
End Class
