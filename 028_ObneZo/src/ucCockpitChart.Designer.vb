<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCockpitChart
    Inherits ObneZo.CockpitModule

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ccData = New DevExpress.XtraCharts.ChartControl()
        CType(Me.ccData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ccData
        '
        Me.ccData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ccData.Legend.Name = "Default Legend"
        Me.ccData.Location = New System.Drawing.Point(0, 0)
        Me.ccData.Name = "ccData"
        Me.ccData.SeriesSerializable = New DevExpress.XtraCharts.Series(-1) {}
        Me.ccData.Size = New System.Drawing.Size(388, 315)
        Me.ccData.TabIndex = 0
        '
        'ucCockpitChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ccData)
        Me.Name = "ucCockpitChart"
        Me.Size = New System.Drawing.Size(388, 315)
        CType(Me.ccData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ccData As DevExpress.XtraCharts.ChartControl

End Class
