<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MidetorNumberEdit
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
        tpLayout = New DevExpress.Utils.Layout.TablePanel()
        teValue = New DevExpress.XtraEditors.TextEdit()
        lcCaption = New DevExpress.XtraEditors.LabelControl()
        CType(tpLayout, ComponentModel.ISupportInitialize).BeginInit()
        tpLayout.SuspendLayout()
        CType(teValue.Properties, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' tpLayout
        ' 
        tpLayout.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 100F), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 60F)})
        tpLayout.Controls.Add(teValue)
        tpLayout.Controls.Add(lcCaption)
        tpLayout.Dock = DockStyle.Fill
        tpLayout.Location = New Point(0, 0)
        tpLayout.Margin = New Padding(0)
        tpLayout.Name = "tpLayout"
        tpLayout.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30F)})
        tpLayout.Size = New Size(355, 30)
        tpLayout.TabIndex = 0
        ' 
        ' teValue
        ' 
        tpLayout.SetColumn(teValue, 1)
        teValue.Dock = DockStyle.Fill
        teValue.Location = New Point(101, 5)
        teValue.Margin = New Padding(1, 5, 1, 5)
        teValue.Name = "teValue"
        teValue.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        teValue.Properties.Appearance.Options.UseTextOptions = True
        teValue.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        teValue.Properties.AutoHeight = False
        teValue.Properties.DisplayFormat.FormatString = "0"
        teValue.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        teValue.Properties.Mask.BeepOnError = True
        teValue.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        teValue.Properties.MaskSettings.Set("mask", "#########0")
        teValue.Properties.MaskSettings.Set("isAutoComplete", True)
        teValue.Properties.MaskSettings.Set("isOptimistic", True)
        teValue.Properties.MaskSettings.Set("showPlaceholders", False)
        tpLayout.SetRow(teValue, 0)
        teValue.Size = New Size(243, 20)
        teValue.TabIndex = 1
        ' 
        ' lcCaption
        ' 
        tpLayout.SetColumn(lcCaption, 0)
        lcCaption.Dock = DockStyle.Fill
        lcCaption.Location = New Point(2, 0)
        lcCaption.Margin = New Padding(2, 0, 0, 0)
        lcCaption.Name = "lcCaption"
        tpLayout.SetRow(lcCaption, 0)
        lcCaption.Size = New Size(98, 30)
        lcCaption.TabIndex = 0
        lcCaption.Text = "Caption"
        ' 
        ' MidetorNumberEdit
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(tpLayout)
        Margin = New Padding(0)
        Name = "MidetorNumberEdit"
        Size = New Size(355, 30)
        CType(tpLayout, ComponentModel.ISupportInitialize).EndInit()
        tpLayout.ResumeLayout(False)
        tpLayout.PerformLayout()
        CType(teValue.Properties, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
End Class
