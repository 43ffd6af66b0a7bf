<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucDate
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.txtValueLong = New DevExpress.XtraEditors.LabelControl()
        Me.lbHeader = New DevExpress.XtraEditors.LabelControl()
        Me.txtValue = New ObraBex.MyDateEdit()
        CType(Me.txtValue.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtValueLong
        '
        Me.txtValueLong.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.txtValueLong.AutoEllipsis = True
        Me.txtValueLong.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.txtValueLong.Location = New System.Drawing.Point(170, 0)
        Me.txtValueLong.Margin = New System.Windows.Forms.Padding(0)
        Me.txtValueLong.Name = "txtValueLong"
        Me.txtValueLong.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.txtValueLong.Size = New System.Drawing.Size(165, 20)
        Me.txtValueLong.TabIndex = 8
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
        'txtValue
        '
        Me.txtValue.EditValue = Nothing
        Me.txtValue.Location = New System.Drawing.Point(100, 0)
        Me.txtValue.Margin = New System.Windows.Forms.Padding(0)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Properties.AutoHeight = False
        Me.txtValue.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.txtValue.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtValue.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtValue.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.txtValue.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.[Default]
        Me.txtValue.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        Me.txtValue.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.txtValue.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtValue.Properties.EditFormat.FormatString = "dd.MM.yyyy"
        Me.txtValue.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtValue.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Value
        Me.txtValue.Properties.Mask.BeepOnError = True
        Me.txtValue.Properties.Mask.EditMask = "dd.MM.yyyy"
        Me.txtValue.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.txtValue.Properties.MinValue = New Date(1753, 1, 1, 0, 1, 0, 0)
        Me.txtValue.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.FrameResize
        Me.txtValue.Properties.ShowWeekNumbers = True
        Me.txtValue.Size = New System.Drawing.Size(70, 20)
        Me.txtValue.TabIndex = 9
        '
        'ucDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.txtValueLong)
        Me.Controls.Add(Me.lbHeader)
        Me.Name = "ucDate"
        Me.Size = New System.Drawing.Size(336, 20)
        CType(Me.txtValue.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
