<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_About
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_About))
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.lcVersion = New DevExpress.XtraEditors.LabelControl()
        Me.lcWFP = New DevExpress.XtraEditors.LabelControl()
        Me.lcLizenziertInfo = New DevExpress.XtraEditors.LabelControl()
        Me.lcLizenziertFur = New DevExpress.XtraEditors.LabelControl()
        Me.lcCopyright = New DevExpress.XtraEditors.LabelControl()
        Me.lcDBHost = New DevExpress.XtraEditors.LabelControl()
        Me.lcDBInstance = New DevExpress.XtraEditors.LabelControl()
        Me.txtDatasource = New DevExpress.XtraEditors.TextEdit()
        Me.txtInstance = New DevExpress.XtraEditors.TextEdit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDatasource.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInstance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = CType(resources.GetObject("PictureEdit1.EditValue"), Object)
        Me.PictureEdit1.Location = New System.Drawing.Point(0, 80)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.ReadOnly = True
        Me.PictureEdit1.Properties.ShowMenu = False
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit1.Size = New System.Drawing.Size(800, 300)
        Me.PictureEdit1.TabIndex = 1
        '
        'lcVersion
        '
        Me.lcVersion.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lcVersion.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.lcVersion.Appearance.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.lcVersion.Appearance.Options.UseBackColor = True
        Me.lcVersion.Appearance.Options.UseFont = True
        Me.lcVersion.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.UseMinimumSize
        Me.lcVersion.Location = New System.Drawing.Point(680, 15)
        Me.lcVersion.Margin = New System.Windows.Forms.Padding(0)
        Me.lcVersion.Name = "lcVersion"
        Me.lcVersion.Size = New System.Drawing.Size(110, 15)
        Me.lcVersion.TabIndex = 2
        Me.lcVersion.Text = "Version: xx.xx.xx"
        '
        'lcWFP
        '
        Me.lcWFP.Appearance.Font = New System.Drawing.Font("Verdana", 16.0!)
        Me.lcWFP.Appearance.Options.UseFont = True
        Me.lcWFP.Location = New System.Drawing.Point(10, 10)
        Me.lcWFP.Name = "lcWFP"
        Me.lcWFP.Size = New System.Drawing.Size(311, 25)
        Me.lcWFP.TabIndex = 38
        Me.lcWFP.Text = "WinforstPro next.generation$"
        '
        'lcLizenziertInfo
        '
        Me.lcLizenziertInfo.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lcLizenziertInfo.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lcLizenziertInfo.Appearance.Options.UseBackColor = True
        Me.lcLizenziertInfo.Appearance.Options.UseFont = True
        Me.lcLizenziertInfo.Appearance.Options.UseTextOptions = True
        Me.lcLizenziertInfo.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcLizenziertInfo.AutoEllipsis = True
        Me.lcLizenziertInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.UseMinimumSize
        Me.lcLizenziertInfo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lcLizenziertInfo.Location = New System.Drawing.Point(10, 60)
        Me.lcLizenziertInfo.Name = "lcLizenziertInfo"
        Me.lcLizenziertInfo.Size = New System.Drawing.Size(790, 13)
        Me.lcLizenziertInfo.TabIndex = 37
        Me.lcLizenziertInfo.Text = "Licence company Info$"
        '
        'lcLizenziertFur
        '
        Me.lcLizenziertFur.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lcLizenziertFur.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lcLizenziertFur.Appearance.Options.UseBackColor = True
        Me.lcLizenziertFur.Appearance.Options.UseFont = True
        Me.lcLizenziertFur.Appearance.Options.UseTextOptions = True
        Me.lcLizenziertFur.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcLizenziertFur.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lcLizenziertFur.Location = New System.Drawing.Point(10, 40)
        Me.lcLizenziertFur.Name = "lcLizenziertFur"
        Me.lcLizenziertFur.Size = New System.Drawing.Size(190, 13)
        Me.lcLizenziertFur.TabIndex = 36
        Me.lcLizenziertFur.Text = "Dieses Produkt ist lizenziert für:$"
        '
        'lcCopyright
        '
        Me.lcCopyright.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lcCopyright.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lcCopyright.Appearance.Options.UseBackColor = True
        Me.lcCopyright.Appearance.Options.UseFont = True
        Me.lcCopyright.Appearance.Options.UseTextOptions = True
        Me.lcCopyright.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcCopyright.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lcCopyright.Location = New System.Drawing.Point(375, 410)
        Me.lcCopyright.Name = "lcCopyright"
        Me.lcCopyright.Size = New System.Drawing.Size(422, 13)
        Me.lcCopyright.TabIndex = 39
        Me.lcCopyright.Text = "© Copyright 2012-2021 Ixrira GesmbH. Alle Rechte vorbehalten.$"
        '
        'lcDBHost
        '
        Me.lcDBHost.Appearance.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.lcDBHost.Appearance.Options.UseFont = True
        Me.lcDBHost.Location = New System.Drawing.Point(10, 390)
        Me.lcDBHost.Name = "lcDBHost"
        Me.lcDBHost.Size = New System.Drawing.Size(90, 16)
        Me.lcDBHost.TabIndex = 40
        Me.lcDBHost.Text = "Data Source$"
        '
        'lcDBInstance
        '
        Me.lcDBInstance.Appearance.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.lcDBInstance.Appearance.Options.UseFont = True
        Me.lcDBInstance.Location = New System.Drawing.Point(10, 415)
        Me.lcDBInstance.Name = "lcDBInstance"
        Me.lcDBInstance.Size = New System.Drawing.Size(99, 16)
        Me.lcDBInstance.TabIndex = 41
        Me.lcDBInstance.Text = "Initial Catalog$"
        '
        'txtDatasource
        '
        Me.txtDatasource.EditValue = ""
        Me.txtDatasource.EnterMoveNextControl = True
        Me.txtDatasource.Location = New System.Drawing.Point(125, 385)
        Me.txtDatasource.Name = "txtDatasource"
        Me.txtDatasource.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtDatasource.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.txtDatasource.Properties.Appearance.Options.UseFont = True
        Me.txtDatasource.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtDatasource.Size = New System.Drawing.Size(205, 24)
        Me.txtDatasource.TabIndex = 42
        Me.txtDatasource.TabStop = False
        '
        'txtInstance
        '
        Me.txtInstance.EditValue = ""
        Me.txtInstance.EnterMoveNextControl = True
        Me.txtInstance.Location = New System.Drawing.Point(125, 410)
        Me.txtInstance.Name = "txtInstance"
        Me.txtInstance.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtInstance.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.txtInstance.Properties.Appearance.Options.UseFont = True
        Me.txtInstance.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtInstance.Size = New System.Drawing.Size(205, 24)
        Me.txtInstance.TabIndex = 43
        Me.txtInstance.TabStop = False
        '
        'F_About
        '
        Me.Appearance.Options.UseFont = True
        Me.ClientSize = New System.Drawing.Size(800, 437)
        Me.Controls.Add(Me.txtInstance)
        Me.Controls.Add(Me.txtDatasource)
        Me.Controls.Add(Me.lcDBInstance)
        Me.Controls.Add(Me.lcDBHost)
        Me.Controls.Add(Me.lcCopyright)
        Me.Controls.Add(Me.lcWFP)
        Me.Controls.Add(Me.lcLizenziertInfo)
        Me.Controls.Add(Me.lcLizenziertFur)
        Me.Controls.Add(Me.lcVersion)
        Me.Controls.Add(Me.PictureEdit1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.IconOptions.Icon = CType(resources.GetObject("F_About.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.Name = "F_About"
        Me.ShowInTaskbar = False
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDatasource.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInstance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lcVersion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcWFP As DevExpress.XtraEditors.LabelControl
    Private WithEvents lcLizenziertInfo As DevExpress.XtraEditors.LabelControl
    Private WithEvents lcLizenziertFur As DevExpress.XtraEditors.LabelControl
    Private WithEvents lcCopyright As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcDBHost As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcDBInstance As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDatasource As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtInstance As DevExpress.XtraEditors.TextEdit
End Class
