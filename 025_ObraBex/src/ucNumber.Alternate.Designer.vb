<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucNumber
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Erforderlich für den Windows Form-Designer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtValueLong = New DevExpress.XtraEditors.LabelControl
        Me.txtValue = New DevExpress.XtraEditors.TextEdit
        Me.lbHeader = New DevExpress.XtraEditors.LabelControl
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
        Me.txtValueLong.TabIndex = 5
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(100, 0)
        Me.txtValue.Margin = New System.Windows.Forms.Padding(0)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtValue.Properties.Appearance.Options.UseTextOptions = True
        Me.txtValue.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtValue.Properties.AutoHeight = False
        Me.txtValue.Properties.DisplayFormat.FormatString = "0"
        Me.txtValue.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtValue.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Optimistic
        Me.txtValue.Properties.Mask.BeepOnError = True
        Me.txtValue.Properties.Mask.EditMask = "#########0"
        Me.txtValue.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtValue.Properties.Mask.ShowPlaceHolders = False
        Me.txtValue.Size = New System.Drawing.Size(70, 20)
        Me.txtValue.TabIndex = 4
        '
        'lbHeader
        '
        Me.lbHeader.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbHeader.Location = New System.Drawing.Point(0, 5)
        Me.lbHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.lbHeader.Name = "lbHeader"
        Me.lbHeader.Size = New System.Drawing.Size(100, 15)
        Me.lbHeader.TabIndex = 3
        Me.lbHeader.Text = "Caption"
        '
        'ucNumber
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtValueLong)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.lbHeader)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucNumber"
        Me.Size = New System.Drawing.Size(336, 20)
        CType(Me.txtValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
