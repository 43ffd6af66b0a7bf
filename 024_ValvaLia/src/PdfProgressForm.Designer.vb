Partial Class PdfProgressForm
	Inherits DevExpress.XtraWaitForm.WaitForm

	'Form overrides dispose to clean up the component list.
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Private tableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
	Private waitLabel As DevExpress.XtraEditors.LabelControl
	Private progressBar As DevExpress.XtraEditors.ProgressBarControl

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Private Sub InitializeComponent()
		Me.tableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
		Me.progressBar = New DevExpress.XtraEditors.ProgressBarControl()
		Me.waitLabel = New DevExpress.XtraEditors.LabelControl()
		Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
		Me.tableLayoutPanel1.SuspendLayout()
		CType(Me.progressBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'tableLayoutPanel1
		'
		Me.tableLayoutPanel1.AutoSize = True
		Me.tableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.tableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
		Me.tableLayoutPanel1.ColumnCount = 1
		Me.tableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.tableLayoutPanel1.Controls.Add(Me.progressBar, 0, 1)
		Me.tableLayoutPanel1.Controls.Add(Me.waitLabel, 0, 0)
		Me.tableLayoutPanel1.Controls.Add(Me.btnCancel, 0, 2)
		Me.tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
		Me.tableLayoutPanel1.Name = "tableLayoutPanel1"
		Me.tableLayoutPanel1.Padding = New System.Windows.Forms.Padding(20, 20, 20, 20)
		Me.tableLayoutPanel1.RowCount = 3
		Me.tableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.tableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.tableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
		Me.tableLayoutPanel1.Size = New System.Drawing.Size(246, 127)
		Me.tableLayoutPanel1.TabIndex = 1
		'
		'progressBar
		'
		Me.progressBar.Dock = System.Windows.Forms.DockStyle.Fill
		Me.progressBar.Location = New System.Drawing.Point(23, 51)
		Me.progressBar.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
		Me.progressBar.Name = "progressBar"
		Me.progressBar.Size = New System.Drawing.Size(200, 15)
		Me.progressBar.TabIndex = 1
		'
		'waitLabel
		'
		Me.waitLabel.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		Me.waitLabel.Appearance.Options.UseFont = True
		Me.waitLabel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.waitLabel.Location = New System.Drawing.Point(23, 23)
		Me.waitLabel.Name = "waitLabel"
		Me.waitLabel.Size = New System.Drawing.Size(200, 22)
		Me.waitLabel.TabIndex = 2
		'
		'btnCancel
		'
		Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.btnCancel.Location = New System.Drawing.Point(23, 79)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(200, 24)
		Me.btnCancel.TabIndex = 3
		Me.btnCancel.Text = "Cancel"
		'
		'PdfProgressForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ClientSize = New System.Drawing.Size(246, 127)
		Me.Controls.Add(Me.tableLayoutPanel1)
		Me.DoubleBuffered = True
		Me.Name = "PdfProgressForm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Saving"
		Me.tableLayoutPanel1.ResumeLayout(False)
		Me.tableLayoutPanel1.PerformLayout()
		CType(Me.progressBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Private WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
