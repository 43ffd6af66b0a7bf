<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPDF_Password
    Inherits DevExpress.XtraEditors.XtraUserControl

    'XtraUserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        panelAlgorithm = New Panel()
        cbAlgorithm = New DevExpress.XtraEditors.ImageComboBoxEdit()
        labelAlgorithm = New DevExpress.XtraEditors.LabelControl()
        panelPermissions = New Panel()
        cbDataExtraction = New DevExpress.XtraEditors.ImageComboBoxEdit()
        cbModifying = New DevExpress.XtraEditors.ImageComboBoxEdit()
        labelInteractivity = New DevExpress.XtraEditors.LabelControl()
        cbInteractivity = New DevExpress.XtraEditors.ImageComboBoxEdit()
        labelModifying = New DevExpress.XtraEditors.LabelControl()
        cbPrinting = New DevExpress.XtraEditors.ImageComboBoxEdit()
        labelDataExtraction = New DevExpress.XtraEditors.LabelControl()
        labelPrinting = New DevExpress.XtraEditors.LabelControl()
        teOwnerPassword = New DevExpress.XtraEditors.TextEdit()
        labelUserPassword = New DevExpress.XtraEditors.LabelControl()
        labelOwnerPassword = New DevExpress.XtraEditors.LabelControl()
        teUserPassword = New DevExpress.XtraEditors.TextEdit()
        panelAlgorithm.SuspendLayout()
        CType(cbAlgorithm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        panelPermissions.SuspendLayout()
        CType(cbDataExtraction.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(cbModifying.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(cbInteractivity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(cbPrinting.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(teOwnerPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(teUserPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' panelAlgorithm
        ' 
        panelAlgorithm.Controls.Add(cbAlgorithm)
        panelAlgorithm.Controls.Add(labelAlgorithm)
        panelAlgorithm.Location = New Point(10, 68)
        panelAlgorithm.Name = "panelAlgorithm"
        panelAlgorithm.Size = New Size(245, 20)
        panelAlgorithm.TabIndex = 11
        ' 
        ' cbAlgorithm
        ' 
        cbAlgorithm.Location = New Point(110, 0)
        cbAlgorithm.Name = "cbAlgorithm"
        cbAlgorithm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cbAlgorithm.Size = New Size(135, 20)
        cbAlgorithm.TabIndex = 1
        ' 
        ' labelAlgorithm
        ' 
        labelAlgorithm.Location = New Point(3, 3)
        labelAlgorithm.Name = "labelAlgorithm"
        labelAlgorithm.Size = New Size(102, 13)
        labelAlgorithm.TabIndex = 0
        labelAlgorithm.Text = "Encryption algorithm:"
        ' 
        ' panelPermissions
        ' 
        panelPermissions.Controls.Add(cbDataExtraction)
        panelPermissions.Controls.Add(cbModifying)
        panelPermissions.Controls.Add(labelInteractivity)
        panelPermissions.Controls.Add(cbInteractivity)
        panelPermissions.Controls.Add(labelModifying)
        panelPermissions.Controls.Add(cbPrinting)
        panelPermissions.Controls.Add(labelDataExtraction)
        panelPermissions.Controls.Add(labelPrinting)
        panelPermissions.Location = New Point(10, 101)
        panelPermissions.Name = "panelPermissions"
        panelPermissions.Size = New Size(245, 95)
        panelPermissions.TabIndex = 12
        ' 
        ' cbDataExtraction
        ' 
        cbDataExtraction.Location = New Point(110, 25)
        cbDataExtraction.Name = "cbDataExtraction"
        cbDataExtraction.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cbDataExtraction.Size = New Size(135, 20)
        cbDataExtraction.TabIndex = 3
        ' 
        ' cbModifying
        ' 
        cbModifying.Location = New Point(110, 50)
        cbModifying.Name = "cbModifying"
        cbModifying.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cbModifying.Size = New Size(135, 20)
        cbModifying.TabIndex = 5
        ' 
        ' labelInteractivity
        ' 
        labelInteractivity.Location = New Point(3, 78)
        labelInteractivity.Name = "labelInteractivity"
        labelInteractivity.Size = New Size(63, 13)
        labelInteractivity.TabIndex = 6
        labelInteractivity.Text = "Interactivity:"
        ' 
        ' cbInteractivity
        ' 
        cbInteractivity.Location = New Point(110, 75)
        cbInteractivity.Name = "cbInteractivity"
        cbInteractivity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cbInteractivity.Size = New Size(135, 20)
        cbInteractivity.TabIndex = 7
        ' 
        ' labelModifying
        ' 
        labelModifying.Location = New Point(3, 53)
        labelModifying.Name = "labelModifying"
        labelModifying.Size = New Size(50, 13)
        labelModifying.TabIndex = 4
        labelModifying.Text = "Modifying:"
        ' 
        ' cbPrinting
        ' 
        cbPrinting.Location = New Point(110, 0)
        cbPrinting.Name = "cbPrinting"
        cbPrinting.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cbPrinting.Size = New Size(135, 20)
        cbPrinting.TabIndex = 1
        ' 
        ' labelDataExtraction
        ' 
        labelDataExtraction.Location = New Point(3, 28)
        labelDataExtraction.Name = "labelDataExtraction"
        labelDataExtraction.Size = New Size(79, 13)
        labelDataExtraction.TabIndex = 2
        labelDataExtraction.Text = "Data extraction:"
        ' 
        ' labelPrinting
        ' 
        labelPrinting.Location = New Point(3, 3)
        labelPrinting.Name = "labelPrinting"
        labelPrinting.Size = New Size(40, 13)
        labelPrinting.TabIndex = 0
        labelPrinting.Text = "Printing:"
        ' 
        ' teOwnerPassword
        ' 
        teOwnerPassword.Location = New Point(120, 10)
        teOwnerPassword.Margin = New Padding(2)
        teOwnerPassword.Name = "teOwnerPassword"
        teOwnerPassword.Properties.PasswordChar = "*"c
        teOwnerPassword.Size = New Size(135, 20)
        teOwnerPassword.TabIndex = 8
        ' 
        ' labelUserPassword
        ' 
        labelUserPassword.Location = New Point(13, 38)
        labelUserPassword.Name = "labelUserPassword"
        labelUserPassword.Size = New Size(75, 13)
        labelUserPassword.TabIndex = 9
        labelUserPassword.Text = "User password:"
        ' 
        ' labelOwnerPassword
        ' 
        labelOwnerPassword.Location = New Point(13, 13)
        labelOwnerPassword.Name = "labelOwnerPassword"
        labelOwnerPassword.Size = New Size(85, 13)
        labelOwnerPassword.TabIndex = 7
        labelOwnerPassword.Text = "Owner password:"
        ' 
        ' teUserPassword
        ' 
        teUserPassword.Location = New Point(120, 35)
        teUserPassword.Margin = New Padding(2)
        teUserPassword.Name = "teUserPassword"
        teUserPassword.Properties.PasswordChar = "*"c
        teUserPassword.Size = New Size(135, 20)
        teUserPassword.TabIndex = 10
        ' 
        ' ucPDF_Password
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Controls.Add(panelAlgorithm)
        Controls.Add(panelPermissions)
        Controls.Add(teOwnerPassword)
        Controls.Add(labelUserPassword)
        Controls.Add(labelOwnerPassword)
        Controls.Add(teUserPassword)
        Name = "ucPDF_Password"
        Size = New Size(265, 208)
        panelAlgorithm.ResumeLayout(False)
        panelAlgorithm.PerformLayout()
        CType(cbAlgorithm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        panelPermissions.ResumeLayout(False)
        panelPermissions.PerformLayout()
        CType(cbDataExtraction.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cbModifying.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cbInteractivity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cbPrinting.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(teOwnerPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(teUserPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Private WithEvents panelAlgorithm As Panel
    Private WithEvents cbAlgorithm As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents labelAlgorithm As DevExpress.XtraEditors.LabelControl
    Private WithEvents panelPermissions As Panel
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
