<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WfpCheckEdit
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
    Me.tpLayout = New DevExpress.Utils.Layout.TablePanel()
    Me.cbValue = New DevExpress.XtraEditors.CheckEdit()
    Me.lcCaption = New DevExpress.XtraEditors.LabelControl()
    CType(Me.tpLayout, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tpLayout.SuspendLayout()
    CType(Me.cbValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'tpLayout
    '
    Me.tpLayout.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 100.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 60.0!)})
    Me.tpLayout.Controls.Add(Me.cbValue)
    Me.tpLayout.Controls.Add(Me.lcCaption)
    Me.tpLayout.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tpLayout.Location = New System.Drawing.Point(0, 0)
    Me.tpLayout.Margin = New System.Windows.Forms.Padding(0)
    Me.tpLayout.Name = "tpLayout"
    Me.tpLayout.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!)})
    Me.tpLayout.Size = New System.Drawing.Size(355, 30)
    Me.tpLayout.TabIndex = 0
    '
    'cbValue
    '
    Me.tpLayout.SetColumn(Me.cbValue, 1)
    Me.cbValue.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cbValue.Location = New System.Drawing.Point(101, 5)
    Me.cbValue.Margin = New System.Windows.Forms.Padding(1, 5, 1, 5)
    Me.cbValue.Name = "cbValue"
    Me.cbValue.Properties.Caption = ""
    Me.cbValue.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle1
    Me.tpLayout.SetRow(Me.cbValue, 0)
    Me.cbValue.Size = New System.Drawing.Size(243, 20)
    Me.cbValue.TabIndex = 1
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
    'WfpCheckEdit
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.tpLayout)
    Me.Margin = New System.Windows.Forms.Padding(0)
    Me.Name = "WfpCheckEdit"
    Me.Size = New System.Drawing.Size(355, 30)
    CType(Me.tpLayout, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tpLayout.ResumeLayout(False)
    Me.tpLayout.PerformLayout()
    CType(Me.cbValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents tpLayout As DevExpress.Utils.Layout.TablePanel
  Friend WithEvents cbValue As DevExpress.XtraEditors.CheckEdit
  Friend WithEvents lcCaption As DevExpress.XtraEditors.LabelControl

End Class
