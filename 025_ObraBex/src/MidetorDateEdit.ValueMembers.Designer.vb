<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MidetorDateEdit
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
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.tpLayout = New DevExpress.Utils.Layout.TablePanel()
        Me.teValue = New DevExpress.XtraEditors.DateEdit()
        Me.lcCaption = New DevExpress.XtraEditors.LabelControl()
        CType(Me.tpLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpLayout.SuspendLayout()
        CType(Me.teValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teValue.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tpLayout
        '
        Me.tpLayout.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 100.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 60.0!)})
        Me.tpLayout.Controls.Add(Me.teValue)
        Me.tpLayout.Controls.Add(Me.lcCaption)
        Me.tpLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tpLayout.Location = New System.Drawing.Point(0, 0)
        Me.tpLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.tpLayout.Name = "tpLayout"
        Me.tpLayout.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!)})
        Me.tpLayout.Size = New System.Drawing.Size(355, 30)
        Me.tpLayout.TabIndex = 0
        '
        'teValue
        '
        Me.tpLayout.SetColumn(Me.teValue, 1)
        Me.teValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.teValue.EditValue = Nothing
        Me.teValue.Location = New System.Drawing.Point(101, 5)
        Me.teValue.Margin = New System.Windows.Forms.Padding(1, 5, 1, 5)
        Me.teValue.Name = "teValue"
        Me.teValue.Properties.AutoHeight = False
        Me.teValue.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.teValue.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.[False]
        Me.teValue.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.teValue.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        Me.teValue.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.teValue.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.teValue.Properties.EditFormat.FormatString = "dd.MM.yyyy"
        Me.teValue.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.teValue.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
        Me.teValue.Properties.Mask.BeepOnError = True
        Me.teValue.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.DateTimeMaskManager))
        Me.teValue.Properties.MaskSettings.Set("useAdvancingCaret", True)
        Me.teValue.Properties.MaskSettings.Set("mask", "dd.MM.yyyy")
        Me.teValue.Properties.MinDate = New Date(1753, 1, 1, 0, 1, 0, 0)
        Me.teValue.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.FrameResize
        Me.teValue.Properties.ShowWeekNumbers = True
        Me.tpLayout.SetRow(Me.teValue, 0)
        Me.teValue.Size = New System.Drawing.Size(243, 20)
        Me.teValue.TabIndex = 1
        '
        'lcCaption
        '
        Me.tpLayout.SetColumn(Me.lcCaption, 0)
        Me.lcCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcCaption.Location = New System.Drawing.Point(2, 0)
        Me.lcCaption.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.lcCaption.Name = "lcCaption"
        Me.tpLayout.SetRow(Me.lcCaption, 0)
        Me.lcCaption.Size = New System.Drawing.Size(98, 30)
        Me.lcCaption.TabIndex = 0
        Me.lcCaption.Text = "Caption"
        '
        'MidetorDateEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tpLayout)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MidetorDateEdit"
        Me.Size = New System.Drawing.Size(355, 30)
        CType(Me.tpLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpLayout.ResumeLayout(False)
        Me.tpLayout.PerformLayout()
        CType(Me.teValue.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
