<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Login_Metro
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Login_Metro))
        Me.gcLogin = New DevExpress.XtraEditors.GroupControl()
        Me.sbdemo = New DevExpress.XtraEditors.SimpleButton()
        Me.bPassword = New DevExpress.XtraEditors.SimpleButton()
        Me.bAbrechen = New DevExpress.XtraEditors.SimpleButton()
        Me.lueOrg = New DevExpress.XtraEditors.LookUpEdit()
        Me.bOK = New DevExpress.XtraEditors.SimpleButton()
        Me.lcOrg = New DevExpress.XtraEditors.LabelControl()
        Me.lueVertreter = New DevExpress.XtraEditors.LookUpEdit()
        Me.lcVertreter = New DevExpress.XtraEditors.LabelControl()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.lcPassword = New DevExpress.XtraEditors.LabelControl()
        Me.lcUserName = New DevExpress.XtraEditors.LabelControl()
        Me.lueUserName = New DevExpress.XtraEditors.LookUpEdit()
        Me.lcCopyright = New DevExpress.XtraEditors.LabelControl()
        Me.lcLizenzFur = New DevExpress.XtraEditors.LabelControl()
        Me.lcWFP = New DevExpress.XtraEditors.LabelControl()
        Me.pePicture = New DevExpress.XtraEditors.PictureEdit()
        Me.peLogoAbies = New DevExpress.XtraEditors.PictureEdit()
        Me.peLogo = New DevExpress.XtraEditors.PictureEdit()
        Me.pePictureAbies = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.gcLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcLogin.SuspendLayout()
        CType(Me.lueOrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueVertreter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pePicture.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peLogoAbies.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pePictureAbies.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcLogin
        '
        Me.gcLogin.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.gcLogin.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.gcLogin.AppearanceCaption.Options.UseFont = True
        Me.gcLogin.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcLogin.Controls.Add(Me.sbdemo)
        Me.gcLogin.Controls.Add(Me.bPassword)
        Me.gcLogin.Controls.Add(Me.bAbrechen)
        Me.gcLogin.Controls.Add(Me.lueOrg)
        Me.gcLogin.Controls.Add(Me.bOK)
        Me.gcLogin.Controls.Add(Me.lcOrg)
        Me.gcLogin.Controls.Add(Me.lueVertreter)
        Me.gcLogin.Controls.Add(Me.lcVertreter)
        Me.gcLogin.Controls.Add(Me.txtPassword)
        Me.gcLogin.Controls.Add(Me.lcPassword)
        Me.gcLogin.Controls.Add(Me.lcUserName)
        Me.gcLogin.Controls.Add(Me.lueUserName)
        Me.gcLogin.Location = New System.Drawing.Point(600, 100)
        Me.gcLogin.Name = "gcLogin"
        Me.gcLogin.ShowCaption = False
        Me.gcLogin.Size = New System.Drawing.Size(575, 247)
        Me.gcLogin.TabIndex = 14
        '
        'sbdemo
        '
        Me.sbdemo.Location = New System.Drawing.Point(75, 190)
        Me.sbdemo.Name = "sbdemo"
        Me.sbdemo.Size = New System.Drawing.Size(75, 23)
        Me.sbdemo.TabIndex = 25
        Me.sbdemo.Text = "demo"
        Me.sbdemo.Visible = False
        '
        'bPassword
        '
        Me.bPassword.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bPassword.Appearance.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.bPassword.Appearance.Options.UseFont = True
        Me.bPassword.Enabled = False
        Me.bPassword.Location = New System.Drawing.Point(205, 205)
        Me.bPassword.Name = "bPassword"
        Me.bPassword.Size = New System.Drawing.Size(175, 30)
        Me.bPassword.TabIndex = 6
        Me.bPassword.Text = "Passworte...$"
        '
        'bAbrechen
        '
        Me.bAbrechen.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bAbrechen.Appearance.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.bAbrechen.Appearance.Options.UseFont = True
        Me.bAbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bAbrechen.Location = New System.Drawing.Point(205, 165)
        Me.bAbrechen.Name = "bAbrechen"
        Me.bAbrechen.Size = New System.Drawing.Size(175, 30)
        Me.bAbrechen.TabIndex = 5
        Me.bAbrechen.Text = "Abbrechen$"
        '
        'lueOrg
        '
        Me.lueOrg.EnterMoveNextControl = True
        Me.lueOrg.Location = New System.Drawing.Point(205, 125)
        Me.lueOrg.Name = "lueOrg"
        Me.lueOrg.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.lueOrg.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lueOrg.Properties.Appearance.Options.UseFont = True
        Me.lueOrg.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.lueOrg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.lueOrg.Properties.NullText = ""
        Me.lueOrg.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.lueOrg.Size = New System.Drawing.Size(364, 32)
        Me.lueOrg.TabIndex = 3
        '
        'bOK
        '
        Me.bOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bOK.Appearance.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.bOK.Appearance.Options.UseFont = True
        Me.bOK.Location = New System.Drawing.Point(395, 164)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(175, 30)
        Me.bOK.TabIndex = 4
        Me.bOK.Text = "Anmelden$"
        '
        'lcOrg
        '
        Me.lcOrg.Appearance.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lcOrg.Appearance.Options.UseFont = True
        Me.lcOrg.Location = New System.Drawing.Point(10, 130)
        Me.lcOrg.Name = "lcOrg"
        Me.lcOrg.Size = New System.Drawing.Size(49, 23)
        Me.lcOrg.TabIndex = 24
        Me.lcOrg.Text = "ACL$"
        '
        'lueVertreter
        '
        Me.lueVertreter.EnterMoveNextControl = True
        Me.lueVertreter.Location = New System.Drawing.Point(205, 85)
        Me.lueVertreter.Name = "lueVertreter"
        Me.lueVertreter.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.lueVertreter.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lueVertreter.Properties.Appearance.Options.UseFont = True
        Me.lueVertreter.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.lueVertreter.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.lueVertreter.Properties.NullText = ""
        Me.lueVertreter.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.lueVertreter.Size = New System.Drawing.Size(365, 32)
        Me.lueVertreter.TabIndex = 2
        '
        'lcVertreter
        '
        Me.lcVertreter.Appearance.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lcVertreter.Appearance.Options.UseFont = True
        Me.lcVertreter.Location = New System.Drawing.Point(10, 90)
        Me.lcVertreter.Name = "lcVertreter"
        Me.lcVertreter.Size = New System.Drawing.Size(96, 23)
        Me.lcVertreter.TabIndex = 22
        Me.lcVertreter.Text = "Vertreter$"
        '
        'txtPassword
        '
        Me.txtPassword.EditValue = ""
        Me.txtPassword.EnterMoveNextControl = True
        Me.txtPassword.Location = New System.Drawing.Point(205, 45)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtPassword.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.txtPassword.Properties.Appearance.Options.UseFont = True
        Me.txtPassword.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(365, 32)
        Me.txtPassword.TabIndex = 1
        '
        'lcPassword
        '
        Me.lcPassword.Appearance.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lcPassword.Appearance.Options.UseFont = True
        Me.lcPassword.Location = New System.Drawing.Point(10, 50)
        Me.lcPassword.Name = "lcPassword"
        Me.lcPassword.Size = New System.Drawing.Size(102, 23)
        Me.lcPassword.TabIndex = 20
        Me.lcPassword.Text = "Password$"
        '
        'lcUserName
        '
        Me.lcUserName.Appearance.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lcUserName.Appearance.Options.UseFont = True
        Me.lcUserName.Location = New System.Drawing.Point(10, 10)
        Me.lcUserName.Name = "lcUserName"
        Me.lcUserName.Size = New System.Drawing.Size(109, 23)
        Me.lcUserName.TabIndex = 19
        Me.lcUserName.Text = "UserName$"
        '
        'lueUserName
        '
        Me.lueUserName.EnterMoveNextControl = True
        Me.lueUserName.Location = New System.Drawing.Point(205, 5)
        Me.lueUserName.Name = "lueUserName"
        Me.lueUserName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.lueUserName.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lueUserName.Properties.Appearance.Options.UseFont = True
        Me.lueUserName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.lueUserName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.lueUserName.Properties.NullText = ""
        Me.lueUserName.Size = New System.Drawing.Size(366, 32)
        Me.lueUserName.TabIndex = 0
        '
        'lcCopyright
        '
        Me.lcCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcCopyright.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcCopyright.Appearance.Options.UseFont = True
        Me.lcCopyright.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lcCopyright.Location = New System.Drawing.Point(760, 652)
        Me.lcCopyright.Name = "lcCopyright"
        Me.lcCopyright.Size = New System.Drawing.Size(422, 13)
        Me.lcCopyright.TabIndex = 30
        Me.lcCopyright.Text = "© Copyright 2012-2013 Ixrira GesmbH. Alle Rechte vorbehalten.$"
        '
        'lcLizenzFur
        '
        Me.lcLizenzFur.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lcLizenzFur.Appearance.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.lcLizenzFur.Appearance.Options.UseFont = True
        Me.lcLizenzFur.Location = New System.Drawing.Point(610, 65)
        Me.lcLizenzFur.Name = "lcLizenzFur"
        Me.lcLizenzFur.Size = New System.Drawing.Size(218, 16)
        Me.lcLizenzFur.TabIndex = 32
        Me.lcLizenzFur.Text = "Dieses Produkt ist lizenziert für:$"
        '
        'lcWFP
        '
        Me.lcWFP.Appearance.Font = New System.Drawing.Font("Verdana", 16.0!)
        Me.lcWFP.Appearance.Options.UseFont = True
        Me.lcWFP.Location = New System.Drawing.Point(45, 25)
        Me.lcWFP.Name = "lcWFP"
        Me.lcWFP.Size = New System.Drawing.Size(311, 25)
        Me.lcWFP.TabIndex = 34
        Me.lcWFP.Text = "WinforstPro next.generation$"
        '
        'pePicture
        '
        Me.pePicture.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pePicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.pePicture.EditValue = resources.GetObject("pePicture.EditValue")
        Me.pePicture.Location = New System.Drawing.Point(35, 105)
        Me.pePicture.Name = "pePicture"
        Me.pePicture.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pePicture.Properties.Appearance.Options.UseBackColor = True
        Me.pePicture.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pePicture.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.pePicture.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[False]
        Me.pePicture.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.pePicture.Size = New System.Drawing.Size(500, 270)
        Me.pePicture.TabIndex = 36
        '
        'peLogoAbies
        '
        Me.peLogoAbies.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.peLogoAbies.Cursor = System.Windows.Forms.Cursors.Default
        Me.peLogoAbies.EditValue = resources.GetObject("peLogoAbies.EditValue")
        Me.peLogoAbies.Location = New System.Drawing.Point(0, 447)
        Me.peLogoAbies.Name = "peLogoAbies"
        Me.peLogoAbies.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peLogoAbies.Properties.Appearance.Options.UseBackColor = True
        Me.peLogoAbies.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peLogoAbies.Properties.PictureAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.peLogoAbies.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.peLogoAbies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.peLogoAbies.Size = New System.Drawing.Size(1190, 200)
        Me.peLogoAbies.TabIndex = 37
        Me.peLogoAbies.Visible = False
        '
        'peLogo
        '
        Me.peLogo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.peLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.peLogo.EditValue = resources.GetObject("peLogo.EditValue")
        Me.peLogo.Location = New System.Drawing.Point(0, 447)
        Me.peLogo.Name = "peLogo"
        Me.peLogo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peLogo.Properties.Appearance.Options.UseBackColor = True
        Me.peLogo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peLogo.Properties.PictureAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.peLogo.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.peLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.peLogo.Size = New System.Drawing.Size(1190, 200)
        Me.peLogo.TabIndex = 38
        '
        'pePictureAbies
        '
        Me.pePictureAbies.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pePictureAbies.Cursor = System.Windows.Forms.Cursors.Default
        Me.pePictureAbies.EditValue = resources.GetObject("pePictureAbies.EditValue")
        Me.pePictureAbies.Location = New System.Drawing.Point(35, 105)
        Me.pePictureAbies.Name = "pePictureAbies"
        Me.pePictureAbies.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pePictureAbies.Properties.Appearance.Options.UseBackColor = True
        Me.pePictureAbies.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pePictureAbies.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.pePictureAbies.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[False]
        Me.pePictureAbies.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.pePictureAbies.Size = New System.Drawing.Size(500, 270)
        Me.pePictureAbies.TabIndex = 35
        Me.pePictureAbies.Visible = False
        '
        'F_Login_Metro
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bAbrechen
        Me.ClientSize = New System.Drawing.Size(1190, 674)
        Me.Controls.Add(Me.lcWFP)
        Me.Controls.Add(Me.lcLizenzFur)
        Me.Controls.Add(Me.lcCopyright)
        Me.Controls.Add(Me.gcLogin)
        Me.Controls.Add(Me.pePicture)
        Me.Controls.Add(Me.pePictureAbies)
        Me.Controls.Add(Me.peLogo)
        Me.Controls.Add(Me.peLogoAbies)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.IconOptions.Icon = CType(resources.GetObject("F_Login_Metro.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Login_Metro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Anmelden Metro$"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.gcLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLogin.ResumeLayout(False)
        Me.gcLogin.PerformLayout()
        CType(Me.lueOrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueVertreter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pePicture.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peLogoAbies.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pePictureAbies.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gcLogin As DevExpress.XtraEditors.GroupControl
    Friend WithEvents bAbrechen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bPassword As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcUserName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lcPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lueVertreter As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lcVertreter As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lueOrg As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lcOrg As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lueUserName As DevExpress.XtraEditors.LookUpEdit
    Private WithEvents lcCopyright As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcLizenzFur As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcWFP As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sbdemo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pePicture As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents peLogoAbies As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents peLogo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pePictureAbies As DevExpress.XtraEditors.PictureEdit
End Class
