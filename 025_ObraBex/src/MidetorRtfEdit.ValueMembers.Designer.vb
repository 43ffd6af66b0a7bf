<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MidetorRtfEdit
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tpLayout = New DevExpress.Utils.Layout.TablePanel()
        Me.lcCaption = New DevExpress.XtraEditors.LabelControl()
        Me.meValue = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.tpLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpLayout.SuspendLayout()
        CType(Me.meValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tpLayout
        '
        Me.tpLayout.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50.0!)})
        Me.tpLayout.Controls.Add(Me.meValue)
        Me.tpLayout.Controls.Add(Me.lcCaption)
        Me.tpLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tpLayout.Location = New System.Drawing.Point(0, 0)
        Me.tpLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.tpLayout.Name = "tpLayout"
        Me.tpLayout.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 30.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 26.0!)})
        Me.tpLayout.Size = New System.Drawing.Size(355, 80)
        Me.tpLayout.TabIndex = 1
        '
        'lcCaption
        '
        Me.tpLayout.SetColumn(Me.lcCaption, 0)
        Me.lcCaption.Location = New System.Drawing.Point(2, 2)
        Me.lcCaption.Margin = New System.Windows.Forms.Padding(2, 2, 3, 3)
        Me.lcCaption.Name = "lcCaption"
        Me.tpLayout.SetRow(Me.lcCaption, 0)
        Me.lcCaption.Size = New System.Drawing.Size(37, 13)
        Me.lcCaption.TabIndex = 0
        Me.lcCaption.Text = "Caption"
        '
        'meValue
        '
        Me.tpLayout.SetColumn(Me.meValue, 0)
        Me.meValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meValue.Location = New System.Drawing.Point(3, 21)
        Me.meValue.Name = "meValue"
        Me.tpLayout.SetRow(Me.meValue, 1)
        Me.meValue.Size = New System.Drawing.Size(349, 56)
        Me.meValue.TabIndex = 1
        '
        'MidetorRtfEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tpLayout)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MidetorRtfEdit"
        Me.Size = New System.Drawing.Size(355, 80)
        CType(Me.tpLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpLayout.ResumeLayout(False)
        Me.tpLayout.PerformLayout()
        CType(Me.meValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
