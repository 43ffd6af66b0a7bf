<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucPDF_Signature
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.labelImage = New DevExpress.XtraEditors.LabelControl()
        Me.imagePictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.panelNewCertificate = New System.Windows.Forms.Panel()
        Me.buttonNewCertificate = New DevExpress.XtraEditors.SimpleButton()
        Me.teReason = New DevExpress.XtraEditors.TextEdit()
        Me.lbCerts = New DevExpress.XtraEditors.ListBoxControl()
        Me.labelContactInfo = New DevExpress.XtraEditors.LabelControl()
        Me.labelLocation = New DevExpress.XtraEditors.LabelControl()
        Me.labelReason = New DevExpress.XtraEditors.LabelControl()
        Me.labelCertificate = New DevExpress.XtraEditors.LabelControl()
        Me.teContactInfo = New DevExpress.XtraEditors.TextEdit()
        Me.teLocation = New DevExpress.XtraEditors.TextEdit()
        CType(Me.imagePictureEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelNewCertificate.SuspendLayout()
        CType(Me.teReason.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbCerts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teContactInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labelImage
        '
        Me.labelImage.Location = New System.Drawing.Point(9, 202)
        Me.labelImage.Name = "labelImage"
        Me.labelImage.Size = New System.Drawing.Size(81, 13)
        Me.labelImage.TabIndex = 49
        Me.labelImage.Text = "Signature image:"
        '
        'imagePictureEdit
        '
        Me.imagePictureEdit.Location = New System.Drawing.Point(100, 202)
        Me.imagePictureEdit.Name = "imagePictureEdit"
        Me.imagePictureEdit.Properties.PictureInterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        Me.imagePictureEdit.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.imagePictureEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.imagePictureEdit.Size = New System.Drawing.Size(152, 96)
        Me.imagePictureEdit.TabIndex = 48
        '
        'panelNewCertificate
        '
        Me.panelNewCertificate.Controls.Add(Me.buttonNewCertificate)
        Me.panelNewCertificate.Location = New System.Drawing.Point(100, 98)
        Me.panelNewCertificate.Name = "panelNewCertificate"
        Me.panelNewCertificate.Size = New System.Drawing.Size(152, 23)
        Me.panelNewCertificate.TabIndex = 39
        '
        'buttonNewCertificate
        '
        Me.buttonNewCertificate.Location = New System.Drawing.Point(0, 0)
        Me.buttonNewCertificate.Margin = New System.Windows.Forms.Padding(30)
        Me.buttonNewCertificate.Name = "buttonNewCertificate"
        Me.buttonNewCertificate.Size = New System.Drawing.Size(152, 23)
        Me.buttonNewCertificate.TabIndex = 1
        Me.buttonNewCertificate.Text = "Load Certificate..."
        '
        'teReason
        '
        Me.teReason.Location = New System.Drawing.Point(100, 129)
        Me.teReason.Margin = New System.Windows.Forms.Padding(2)
        Me.teReason.Name = "teReason"
        Me.teReason.Size = New System.Drawing.Size(152, 20)
        Me.teReason.TabIndex = 40
        '
        'lbCerts
        '
        Me.lbCerts.DisplayMember = "Name"
        Me.lbCerts.ItemAutoHeight = True
        Me.lbCerts.Location = New System.Drawing.Point(100, 10)
        Me.lbCerts.Name = "lbCerts"
        Me.lbCerts.Size = New System.Drawing.Size(152, 83)
        Me.lbCerts.TabIndex = 38
        '
        'labelContactInfo
        '
        Me.labelContactInfo.Location = New System.Drawing.Point(9, 180)
        Me.labelContactInfo.Name = "labelContactInfo"
        Me.labelContactInfo.Size = New System.Drawing.Size(63, 13)
        Me.labelContactInfo.TabIndex = 47
        Me.labelContactInfo.Text = "Contact info:"
        '
        'labelLocation
        '
        Me.labelLocation.Location = New System.Drawing.Point(10, 156)
        Me.labelLocation.Name = "labelLocation"
        Me.labelLocation.Size = New System.Drawing.Size(44, 13)
        Me.labelLocation.TabIndex = 46
        Me.labelLocation.Text = "Location:"
        '
        'labelReason
        '
        Me.labelReason.Location = New System.Drawing.Point(10, 132)
        Me.labelReason.Name = "labelReason"
        Me.labelReason.Size = New System.Drawing.Size(40, 13)
        Me.labelReason.TabIndex = 45
        Me.labelReason.Text = "Reason:"
        '
        'labelCertificate
        '
        Me.labelCertificate.Location = New System.Drawing.Point(9, 13)
        Me.labelCertificate.Name = "labelCertificate"
        Me.labelCertificate.Size = New System.Drawing.Size(54, 13)
        Me.labelCertificate.TabIndex = 44
        Me.labelCertificate.Text = "Certificate:"
        '
        'teContactInfo
        '
        Me.teContactInfo.Location = New System.Drawing.Point(100, 177)
        Me.teContactInfo.Margin = New System.Windows.Forms.Padding(2)
        Me.teContactInfo.Name = "teContactInfo"
        Me.teContactInfo.Size = New System.Drawing.Size(152, 20)
        Me.teContactInfo.TabIndex = 42
        '
        'teLocation
        '
        Me.teLocation.Location = New System.Drawing.Point(100, 153)
        Me.teLocation.Margin = New System.Windows.Forms.Padding(2)
        Me.teLocation.Name = "teLocation"
        Me.teLocation.Size = New System.Drawing.Size(152, 20)
        Me.teLocation.TabIndex = 41
        '
        'ucPDF_Signature
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.labelImage)
        Me.Controls.Add(Me.imagePictureEdit)
        Me.Controls.Add(Me.panelNewCertificate)
        Me.Controls.Add(Me.teReason)
        Me.Controls.Add(Me.lbCerts)
        Me.Controls.Add(Me.labelContactInfo)
        Me.Controls.Add(Me.labelLocation)
        Me.Controls.Add(Me.labelReason)
        Me.Controls.Add(Me.labelCertificate)
        Me.Controls.Add(Me.teContactInfo)
        Me.Controls.Add(Me.teLocation)
        Me.Name = "ucPDF_Signature"
        Me.Size = New System.Drawing.Size(265, 312)
        CType(Me.imagePictureEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelNewCertificate.ResumeLayout(False)
        CType(Me.teReason.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbCerts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teContactInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents labelImage As DevExpress.XtraEditors.LabelControl
    Private WithEvents imagePictureEdit As DevExpress.XtraEditors.PictureEdit
    Private WithEvents panelNewCertificate As System.Windows.Forms.Panel
    Private WithEvents buttonNewCertificate As DevExpress.XtraEditors.SimpleButton
    Private WithEvents teReason As DevExpress.XtraEditors.TextEdit
    Private WithEvents lbCerts As DevExpress.XtraEditors.ListBoxControl
    Private WithEvents labelContactInfo As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelLocation As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelReason As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelCertificate As DevExpress.XtraEditors.LabelControl
    Private WithEvents teContactInfo As DevExpress.XtraEditors.TextEdit
    Private WithEvents teLocation As DevExpress.XtraEditors.TextEdit
End Class
