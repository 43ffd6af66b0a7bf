<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPDF_Password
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
        Me.panelAlgorithm = New System.Windows.Forms.Panel()
        Me.cbAlgorithm = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.labelAlgorithm = New DevExpress.XtraEditors.LabelControl()
        Me.panelPermissions = New System.Windows.Forms.Panel()
        Me.cbDataExtraction = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cbModifying = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.labelInteractivity = New DevExpress.XtraEditors.LabelControl()
        Me.cbInteractivity = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.labelModifying = New DevExpress.XtraEditors.LabelControl()
        Me.cbPrinting = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.labelDataExtraction = New DevExpress.XtraEditors.LabelControl()
        Me.labelPrinting = New DevExpress.XtraEditors.LabelControl()
        Me.teOwnerPassword = New DevExpress.XtraEditors.TextEdit()
        Me.labelUserPassword = New DevExpress.XtraEditors.LabelControl()
        Me.labelOwnerPassword = New DevExpress.XtraEditors.LabelControl()
        Me.teUserPassword = New DevExpress.XtraEditors.TextEdit()
        Me.panelAlgorithm.SuspendLayout()
        CType(Me.cbAlgorithm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPermissions.SuspendLayout()
        CType(Me.cbDataExtraction.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbModifying.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbInteractivity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPrinting.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teOwnerPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teUserPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelAlgorithm
        '
        Me.panelAlgorithm.Controls.Add(Me.cbAlgorithm)
        Me.panelAlgorithm.Controls.Add(Me.labelAlgorithm)
        Me.panelAlgorithm.Location = New System.Drawing.Point(10, 68)
        Me.panelAlgorithm.Name = "panelAlgorithm"
        Me.panelAlgorithm.Size = New System.Drawing.Size(245, 20)
        Me.panelAlgorithm.TabIndex = 11
        '
        'cbAlgorithm
        '
        Me.cbAlgorithm.Location = New System.Drawing.Point(110, 0)
        Me.cbAlgorithm.Name = "cbAlgorithm"
        Me.cbAlgorithm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbAlgorithm.Size = New System.Drawing.Size(135, 20)
        Me.cbAlgorithm.TabIndex = 1
        '
        'labelAlgorithm
        '
        Me.labelAlgorithm.Location = New System.Drawing.Point(3, 3)
        Me.labelAlgorithm.Name = "labelAlgorithm"
        Me.labelAlgorithm.Size = New System.Drawing.Size(102, 13)
        Me.labelAlgorithm.TabIndex = 0
        Me.labelAlgorithm.Text = "Encryption algorithm:"
        '
        'panelPermissions
        '
        Me.panelPermissions.Controls.Add(Me.cbDataExtraction)
        Me.panelPermissions.Controls.Add(Me.cbModifying)
        Me.panelPermissions.Controls.Add(Me.labelInteractivity)
        Me.panelPermissions.Controls.Add(Me.cbInteractivity)
        Me.panelPermissions.Controls.Add(Me.labelModifying)
        Me.panelPermissions.Controls.Add(Me.cbPrinting)
        Me.panelPermissions.Controls.Add(Me.labelDataExtraction)
        Me.panelPermissions.Controls.Add(Me.labelPrinting)
        Me.panelPermissions.Location = New System.Drawing.Point(10, 101)
        Me.panelPermissions.Name = "panelPermissions"
        Me.panelPermissions.Size = New System.Drawing.Size(245, 95)
        Me.panelPermissions.TabIndex = 12
        '
        'cbDataExtraction
        '
        Me.cbDataExtraction.Location = New System.Drawing.Point(110, 25)
        Me.cbDataExtraction.Name = "cbDataExtraction"
        Me.cbDataExtraction.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbDataExtraction.Size = New System.Drawing.Size(135, 20)
        Me.cbDataExtraction.TabIndex = 3
        '
        'cbModifying
        '
        Me.cbModifying.Location = New System.Drawing.Point(110, 50)
        Me.cbModifying.Name = "cbModifying"
        Me.cbModifying.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbModifying.Size = New System.Drawing.Size(135, 20)
        Me.cbModifying.TabIndex = 5
        '
        'labelInteractivity
        '
        Me.labelInteractivity.Location = New System.Drawing.Point(3, 78)
        Me.labelInteractivity.Name = "labelInteractivity"
        Me.labelInteractivity.Size = New System.Drawing.Size(63, 13)
        Me.labelInteractivity.TabIndex = 6
        Me.labelInteractivity.Text = "Interactivity:"
        '
        'cbInteractivity
        '
        Me.cbInteractivity.Location = New System.Drawing.Point(110, 75)
        Me.cbInteractivity.Name = "cbInteractivity"
        Me.cbInteractivity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbInteractivity.Size = New System.Drawing.Size(135, 20)
        Me.cbInteractivity.TabIndex = 7
        '
        'labelModifying
        '
        Me.labelModifying.Location = New System.Drawing.Point(3, 53)
        Me.labelModifying.Name = "labelModifying"
        Me.labelModifying.Size = New System.Drawing.Size(50, 13)
        Me.labelModifying.TabIndex = 4
        Me.labelModifying.Text = "Modifying:"
        '
        'cbPrinting
        '
        Me.cbPrinting.Location = New System.Drawing.Point(110, 0)
        Me.cbPrinting.Name = "cbPrinting"
        Me.cbPrinting.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbPrinting.Size = New System.Drawing.Size(135, 20)
        Me.cbPrinting.TabIndex = 1
        '
        'labelDataExtraction
        '
        Me.labelDataExtraction.Location = New System.Drawing.Point(3, 28)
        Me.labelDataExtraction.Name = "labelDataExtraction"
        Me.labelDataExtraction.Size = New System.Drawing.Size(79, 13)
        Me.labelDataExtraction.TabIndex = 2
        Me.labelDataExtraction.Text = "Data extraction:"
        '
        'labelPrinting
        '
        Me.labelPrinting.Location = New System.Drawing.Point(3, 3)
        Me.labelPrinting.Name = "labelPrinting"
        Me.labelPrinting.Size = New System.Drawing.Size(40, 13)
        Me.labelPrinting.TabIndex = 0
        Me.labelPrinting.Text = "Printing:"
        '
        'teOwnerPassword
        '
        Me.teOwnerPassword.Location = New System.Drawing.Point(120, 10)
        Me.teOwnerPassword.Margin = New System.Windows.Forms.Padding(2)
        Me.teOwnerPassword.Name = "teOwnerPassword"
        Me.teOwnerPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.teOwnerPassword.Size = New System.Drawing.Size(135, 20)
        Me.teOwnerPassword.TabIndex = 8
        '
        'labelUserPassword
        '
        Me.labelUserPassword.Location = New System.Drawing.Point(13, 38)
        Me.labelUserPassword.Name = "labelUserPassword"
        Me.labelUserPassword.Size = New System.Drawing.Size(75, 13)
        Me.labelUserPassword.TabIndex = 9
        Me.labelUserPassword.Text = "User password:"
        '
        'labelOwnerPassword
        '
        Me.labelOwnerPassword.Location = New System.Drawing.Point(13, 13)
        Me.labelOwnerPassword.Name = "labelOwnerPassword"
        Me.labelOwnerPassword.Size = New System.Drawing.Size(85, 13)
        Me.labelOwnerPassword.TabIndex = 7
        Me.labelOwnerPassword.Text = "Owner password:"
        '
        'teUserPassword
        '
        Me.teUserPassword.Location = New System.Drawing.Point(120, 35)
        Me.teUserPassword.Margin = New System.Windows.Forms.Padding(2)
        Me.teUserPassword.Name = "teUserPassword"
        Me.teUserPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.teUserPassword.Size = New System.Drawing.Size(135, 20)
        Me.teUserPassword.TabIndex = 10
        '
        'ucPDF_Password
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panelAlgorithm)
        Me.Controls.Add(Me.panelPermissions)
        Me.Controls.Add(Me.teOwnerPassword)
        Me.Controls.Add(Me.labelUserPassword)
        Me.Controls.Add(Me.labelOwnerPassword)
        Me.Controls.Add(Me.teUserPassword)
        Me.Name = "ucPDF_Password"
        Me.Size = New System.Drawing.Size(265, 208)
        Me.panelAlgorithm.ResumeLayout(False)
        Me.panelAlgorithm.PerformLayout()
        CType(Me.cbAlgorithm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPermissions.ResumeLayout(False)
        Me.panelPermissions.PerformLayout()
        CType(Me.cbDataExtraction.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbModifying.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbInteractivity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPrinting.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teOwnerPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teUserPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents panelAlgorithm As Windows.Forms.Panel
    Private WithEvents cbAlgorithm As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents labelAlgorithm As DevExpress.XtraEditors.LabelControl
    Private WithEvents panelPermissions As Windows.Forms.Panel
    Private WithEvents cbDataExtraction As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents cbModifying As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents labelInteractivity As DevExpress.XtraEditors.LabelControl
    Private WithEvents cbInteractivity As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents labelModifying As DevExpress.XtraEditors.LabelControl
    Private WithEvents cbPrinting As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents labelDataExtraction As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelPrinting As DevExpress.XtraEditors.LabelControl
    Private WithEvents teOwnerPassword As DevExpress.XtraEditors.TextEdit
    Private WithEvents labelUserPassword As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelOwnerPassword As DevExpress.XtraEditors.LabelControl
    Private WithEvents teUserPassword As DevExpress.XtraEditors.TextEdit

End Class
