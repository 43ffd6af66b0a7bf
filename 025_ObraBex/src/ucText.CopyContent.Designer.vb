<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucText
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtValueLong = New DevExpress.XtraEditors.LabelControl()
        Me.txtValue = New DevExpress.XtraEditors.TextEdit()
        Me.lbHeader = New DevExpress.XtraEditors.LabelControl()
        CType(Me.txtValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtValueLong
        '
        Me.txtValueLong.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.txtValueLong.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.txtValueLong.AutoEllipsis = True
        Me.txtValueLong.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.txtValueLong.Location = New System.Drawing.Point(170, 0)
        Me.txtValueLong.Margin = New System.Windows.Forms.Padding(0)
        Me.txtValueLong.Name = "txtValueLong"
        Me.txtValueLong.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.txtValueLong.Size = New System.Drawing.Size(165, 20)
        Me.txtValueLong.TabIndex = 8
        '
        'txtValue
        '
        Me.txtValue.EditValue = ""
        Me.txtValue.Location = New System.Drawing.Point(100, 0)
        Me.txtValue.Margin = New System.Windows.Forms.Padding(0)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Properties.AutoHeight = False
        Me.txtValue.Size = New System.Drawing.Size(70, 20)
        Me.txtValue.TabIndex = 7
        '
        'lbHeader
        '
        Me.lbHeader.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbHeader.Location = New System.Drawing.Point(0, 5)
        Me.lbHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.lbHeader.Name = "lbHeader"
        Me.lbHeader.Size = New System.Drawing.Size(100, 15)
        Me.lbHeader.TabIndex = 6
        Me.lbHeader.Text = "Caption"
        '
        'ucText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.lbHeader)
        Me.Controls.Add(Me.txtValueLong)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucText"
        Me.Size = New System.Drawing.Size(336, 20)
        CType(Me.txtValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
