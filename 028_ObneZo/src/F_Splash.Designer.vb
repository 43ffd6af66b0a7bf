<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Splash
    Inherits DevExpress.XtraSplashScreen.SplashScreen

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Splash))
        Me.lcCopyright = New DevExpress.XtraEditors.LabelControl()
        Me.lcVersion = New DevExpress.XtraEditors.LabelControl()
        Me.ppLoading = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.lcLizenziertFur = New DevExpress.XtraEditors.LabelControl()
        Me.lcLizenziertInfo = New DevExpress.XtraEditors.LabelControl()
        Me.lcWFP = New DevExpress.XtraEditors.LabelControl()
        Me.peSplashAbies = New DevExpress.XtraEditors.PictureEdit()
        Me.peSplash = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.peSplashAbies.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peSplash.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.lcCopyright.Location = New System.Drawing.Point(360, 410)
        Me.lcCopyright.Name = "lcCopyright"
        Me.lcCopyright.Size = New System.Drawing.Size(422, 13)
        Me.lcCopyright.TabIndex = 11
        Me.lcCopyright.Text = "© Copyright 2012-2020 Ixrira GesmbH. Alle Rechte vorbehalten.$"
        '
        'lcVersion
        '
        Me.lcVersion.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lcVersion.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.lcVersion.Appearance.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.lcVersion.Appearance.Options.UseBackColor = True
        Me.lcVersion.Appearance.Options.UseFont = True
        Me.lcVersion.Location = New System.Drawing.Point(680, 15)
        Me.lcVersion.Margin = New System.Windows.Forms.Padding(0)
        Me.lcVersion.Name = "lcVersion"
        Me.lcVersion.Size = New System.Drawing.Size(111, 16)
        Me.lcVersion.TabIndex = 19
        Me.lcVersion.Text = "Version: xx.xx.xx"
        '
        'ppLoading
        '
        Me.ppLoading.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ppLoading.Appearance.Options.UseBackColor = True
        Me.ppLoading.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.ppLoading.AppearanceCaption.Options.UseFont = True
        Me.ppLoading.AppearanceDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ppLoading.AppearanceDescription.Options.UseFont = True
        Me.ppLoading.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ppLoading.Caption = ""
        Me.ppLoading.Description = ""
        Me.ppLoading.Location = New System.Drawing.Point(10, 385)
        Me.ppLoading.Name = "ppLoading"
        Me.ppLoading.Size = New System.Drawing.Size(785, 20)
        Me.ppLoading.TabIndex = 21
        Me.ppLoading.Text = "ProgressPanel1"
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
        Me.lcLizenziertFur.TabIndex = 22
        Me.lcLizenziertFur.Text = "Dieses Produkt ist lizenziert für:$"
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
        Me.lcLizenziertInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lcLizenziertInfo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lcLizenziertInfo.Location = New System.Drawing.Point(10, 60)
        Me.lcLizenziertInfo.Name = "lcLizenziertInfo"
        Me.lcLizenziertInfo.Size = New System.Drawing.Size(790, 13)
        Me.lcLizenziertInfo.TabIndex = 26
        Me.lcLizenziertInfo.Text = "Licence company Info$"
        '
        'lcWFP
        '
        Me.lcWFP.Appearance.Font = New System.Drawing.Font("Verdana", 16.0!)
        Me.lcWFP.Appearance.Options.UseFont = True
        Me.lcWFP.Location = New System.Drawing.Point(10, 10)
        Me.lcWFP.Name = "lcWFP"
        Me.lcWFP.Size = New System.Drawing.Size(311, 25)
        Me.lcWFP.TabIndex = 35
        Me.lcWFP.Text = "WinforstPro next.generation$"
        '
        'peSplashAbies
        '
        Me.peSplashAbies.Anchor = CType(0, System.Windows.Forms.AnchorStyles)
        Me.peSplashAbies.Cursor = System.Windows.Forms.Cursors.Default
        Me.peSplashAbies.EditValue = resources.GetObject("peSplashAbies.EditValue")
        Me.peSplashAbies.Location = New System.Drawing.Point(0, 80)
        Me.peSplashAbies.Name = "peSplashAbies"
        Me.peSplashAbies.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.peSplashAbies.Properties.Appearance.Options.UseBackColor = True
        Me.peSplashAbies.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peSplashAbies.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.peSplashAbies.Size = New System.Drawing.Size(800, 300)
        Me.peSplashAbies.TabIndex = 36
        Me.peSplashAbies.Visible = False
        '
        'peSplash
        '
        Me.peSplash.Anchor = CType(0, System.Windows.Forms.AnchorStyles)
        Me.peSplash.Cursor = System.Windows.Forms.Cursors.Default
        Me.peSplash.EditValue = resources.GetObject("peSplash.EditValue")
        Me.peSplash.Location = New System.Drawing.Point(0, 80)
        Me.peSplash.Name = "peSplash"
        Me.peSplash.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.peSplash.Properties.Appearance.Options.UseBackColor = True
        Me.peSplash.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peSplash.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.peSplash.Size = New System.Drawing.Size(800, 300)
        Me.peSplash.TabIndex = 37
        '
        'F_Splash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 437)
        Me.Controls.Add(Me.lcWFP)
        Me.Controls.Add(Me.lcLizenziertInfo)
        Me.Controls.Add(Me.lcLizenziertFur)
        Me.Controls.Add(Me.lcCopyright)
        Me.Controls.Add(Me.ppLoading)
        Me.Controls.Add(Me.lcVersion)
        Me.Controls.Add(Me.peSplash)
        Me.Controls.Add(Me.peSplashAbies)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_Splash"
        Me.Text = "F_Splash$"
        Me.TopMost = True
        CType(Me.peSplashAbies.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peSplash.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents lcCopyright As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcVersion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ppLoading As DevExpress.XtraWaitForm.ProgressPanel
    Private WithEvents lcLizenziertFur As DevExpress.XtraEditors.LabelControl
    Private WithEvents lcLizenziertInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcWFP As DevExpress.XtraEditors.LabelControl
    Friend WithEvents peSplashAbies As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents peSplash As DevExpress.XtraEditors.PictureEdit

End Class
