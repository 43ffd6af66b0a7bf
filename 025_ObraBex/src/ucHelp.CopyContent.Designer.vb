<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucHelp
    Inherits DevExpress.XtraEditors.XtraUserControl

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lbHeader = New DevExpress.XtraEditors.LabelControl()
        Me.txtValue = New DevExpress.XtraEditors.TextEdit()
        Me.txtValueLong = New DevExpress.XtraEditors.LabelControl()
        Me.DxErrorProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider()
        CType(Me.txtValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbHeader
        '
        Me.lbHeader.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lbHeader.Location = New System.Drawing.Point(0, 5)
        Me.lbHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.lbHeader.Name = "lbHeader"
        Me.lbHeader.Size = New System.Drawing.Size(100, 15)
        Me.lbHeader.TabIndex = 0
        Me.lbHeader.Text = "Caption"
        '
        'txtValue
        '
        Me.DxErrorProvider1.SetIconAlignment(Me.txtValue, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.txtValue.Location = New System.Drawing.Point(100, 0)
        Me.txtValue.Margin = New System.Windows.Forms.Padding(0)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Properties.AutoHeight = False
        Me.txtValue.Size = New System.Drawing.Size(70, 20)
        Me.txtValue.TabIndex = 1
        '
        'txtValueLong
        '
        Me.txtValueLong.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.txtValueLong.AutoEllipsis = True
        Me.txtValueLong.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.txtValueLong.Location = New System.Drawing.Point(170, 0)
        Me.txtValueLong.Margin = New System.Windows.Forms.Padding(0)
        Me.txtValueLong.Name = "txtValueLong"
        Me.txtValueLong.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.txtValueLong.Size = New System.Drawing.Size(165, 20)
        Me.txtValueLong.TabIndex = 2
        Me.txtValueLong.Text = "..."
        '
        'DxErrorProvider1
        '
        Me.DxErrorProvider1.ContainerControl = Me
        '
        'ucHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtValueLong)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.lbHeader)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucHelp"
        Me.Size = New System.Drawing.Size(336, 20)
        CType(Me.txtValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
