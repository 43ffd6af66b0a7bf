<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAngebotKopf_info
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
        Me.lcKopf_Info = New DevExpress.XtraEditors.LabelControl()
        Me.SuspendLayout()
        '
        'lcKopf_Info
        '
        Me.lcKopf_Info.AllowHtmlString = True
        Me.lcKopf_Info.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lcKopf_Info.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcKopf_Info.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcKopf_Info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcKopf_Info.Location = New System.Drawing.Point(0, 0)
        Me.lcKopf_Info.Name = "lcKopf_Info"
        Me.lcKopf_Info.Padding = New System.Windows.Forms.Padding(10, 0, 0, 5)
        Me.lcKopf_Info.Size = New System.Drawing.Size(402, 156)
        Me.lcKopf_Info.TabIndex = 0
        '
        'ucAngebotKopf_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lcKopf_Info)
        Me.Name = "ucAngebotKopf_info"
        Me.Size = New System.Drawing.Size(402, 156)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lcKopf_Info As DevExpress.XtraEditors.LabelControl
End Class
