<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVertragUnterschrift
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
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.gcConfirm = New DevExpress.XtraEditors.GroupControl()
        Me.lcBenutzerConfirm = New DevExpress.XtraEditors.LabelControl()
        Me.uccBenutzerConfirm = New ObraBex.ucCheckbox()
        Me.gcBezeichnung = New DevExpress.XtraEditors.GroupControl()
        Me.uctBezeichnung = New ObraBex.ucText()
        Me.gcUser = New DevExpress.XtraEditors.GroupControl()
        Me.uccFreigabe = New ObraBex.ucCheckbox()
        Me.uchBenutzer = New ObraBex.ucHelp()
        Me.xtcMain = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpModeEdit = New DevExpress.XtraTab.XtraTabPage()
        Me.ucUnterschrift = New ValvaLia.ucSignature()
        Me.xtpModeRead = New DevExpress.XtraTab.XtraTabPage()
        Me.peUnterschrift = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.gcConfirm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcConfirm.SuspendLayout()
        CType(Me.gcBezeichnung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBezeichnung.SuspendLayout()
        CType(Me.gcUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcUser.SuspendLayout()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcMain.SuspendLayout()
        Me.xtpModeEdit.SuspendLayout()
        Me.xtpModeRead.SuspendLayout()
        CType(Me.peUnterschrift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.gcConfirm)
        Me.gcForm.Controls.Add(Me.gcBezeichnung)
        Me.gcForm.Controls.Add(Me.gcUser)
        Me.gcForm.Controls.Add(Me.xtcMain)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.Size = New System.Drawing.Size(460, 355)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "GroupControl1"
        '
        'gcConfirm
        '
        Me.gcConfirm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcConfirm.Controls.Add(Me.lcBenutzerConfirm)
        Me.gcConfirm.Controls.Add(Me.uccBenutzerConfirm)
        Me.gcConfirm.Location = New System.Drawing.Point(5, 65)
        Me.gcConfirm.Name = "gcConfirm"
        Me.gcConfirm.ShowCaption = False
        Me.gcConfirm.Size = New System.Drawing.Size(450, 35)
        Me.gcConfirm.TabIndex = 3
        Me.gcConfirm.Text = "GroupControl1"
        '
        'lcBenutzerConfirm
        '
        Me.lcBenutzerConfirm.Location = New System.Drawing.Point(30, 15)
        Me.lcBenutzerConfirm.Name = "lcBenutzerConfirm"
        Me.lcBenutzerConfirm.Size = New System.Drawing.Size(259, 13)
        Me.lcBenutzerConfirm.TabIndex = 3
        Me.lcBenutzerConfirm.Text = "Hiermit unterzeichne ich mit meiner Benutzerkennung$"
        '
        'uccBenutzerConfirm
        '
        Me.uccBenutzerConfirm.Location = New System.Drawing.Point(5, 10)
        Me.uccBenutzerConfirm.Margin = New System.Windows.Forms.Padding(0)
        Me.uccBenutzerConfirm.Name = "uccBenutzerConfirm"
        Me.uccBenutzerConfirm.Size = New System.Drawing.Size(20, 20)
        Me.uccBenutzerConfirm.TabIndex = 2
        Me.uccBenutzerConfirm.ValueAlignRight = True
        Me.uccBenutzerConfirm.ValueCaption = "Hiermit unterzeichne ich mit meiner Benutzerkennung$"
        Me.uccBenutzerConfirm.ValueNoCaption = True
        '
        'gcBezeichnung
        '
        Me.gcBezeichnung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcBezeichnung.Controls.Add(Me.uctBezeichnung)
        Me.gcBezeichnung.Location = New System.Drawing.Point(5, 300)
        Me.gcBezeichnung.Name = "gcBezeichnung"
        Me.gcBezeichnung.ShowCaption = False
        Me.gcBezeichnung.Size = New System.Drawing.Size(450, 50)
        Me.gcBezeichnung.TabIndex = 2
        Me.gcBezeichnung.Text = "GroupControl1"
        '
        'uctBezeichnung
        '
        Me.uctBezeichnung.Location = New System.Drawing.Point(5, 5)
        Me.uctBezeichnung.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBezeichnung.Name = "uctBezeichnung"
        Me.uctBezeichnung.Size = New System.Drawing.Size(435, 40)
        Me.uctBezeichnung.TabIndex = 0
        Me.uctBezeichnung.ValueCaption = "Unterschrift Bezeichnung$"
        Me.uctBezeichnung.ValueCaptionOnTop = True
        Me.uctBezeichnung.ValueLongVisible = False
        Me.uctBezeichnung.ValueMaxLenght = 50
        Me.uctBezeichnung.ValueRequired = True
        Me.uctBezeichnung.ValueWidth = 435
        '
        'gcUser
        '
        Me.gcUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcUser.Controls.Add(Me.uccFreigabe)
        Me.gcUser.Controls.Add(Me.uchBenutzer)
        Me.gcUser.Location = New System.Drawing.Point(5, 5)
        Me.gcUser.Name = "gcUser"
        Me.gcUser.ShowCaption = False
        Me.gcUser.Size = New System.Drawing.Size(450, 55)
        Me.gcUser.TabIndex = 1
        Me.gcUser.Text = "GroupControl1"
        '
        'uccFreigabe
        '
        Me.uccFreigabe.Location = New System.Drawing.Point(105, 30)
        Me.uccFreigabe.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreigabe.Name = "uccFreigabe"
        Me.uccFreigabe.Size = New System.Drawing.Size(340, 20)
        Me.uccFreigabe.TabIndex = 1
        Me.uccFreigabe.ValueAlignRight = True
        Me.uccFreigabe.ValueCaption = "Für Freigabe erforderlich$"
        '
        'uchBenutzer
        '
        Me.uchBenutzer.Location = New System.Drawing.Point(5, 5)
        Me.uchBenutzer.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBenutzer.Name = "uchBenutzer"
        Me.uchBenutzer.Size = New System.Drawing.Size(340, 20)
        Me.uchBenutzer.TabIndex = 0
        Me.uchBenutzer.ValueCaption = "Benutzer$"
        '
        'xtcMain
        '
        Me.xtcMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xtcMain.Location = New System.Drawing.Point(5, 105)
        Me.xtcMain.Name = "xtcMain"
        Me.xtcMain.SelectedTabPage = Me.xtpModeEdit
        Me.xtcMain.Size = New System.Drawing.Size(450, 190)
        Me.xtcMain.TabIndex = 0
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpModeEdit, Me.xtpModeRead})
        '
        'xtpModeEdit
        '
        Me.xtpModeEdit.Controls.Add(Me.ucUnterschrift)
        Me.xtpModeEdit.Name = "xtpModeEdit"
        Me.xtpModeEdit.Size = New System.Drawing.Size(448, 165)
        Me.xtpModeEdit.Text = "Edit$"
        '
        'ucUnterschrift
        '
        Me.ucUnterschrift.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucUnterschrift.Location = New System.Drawing.Point(0, 0)
        Me.ucUnterschrift.Name = "ucUnterschrift"
        Me.ucUnterschrift.Size = New System.Drawing.Size(448, 165)
        Me.ucUnterschrift.TabIndex = 1
        '
        'xtpModeRead
        '
        Me.xtpModeRead.Controls.Add(Me.peUnterschrift)
        Me.xtpModeRead.Name = "xtpModeRead"
        Me.xtpModeRead.Size = New System.Drawing.Size(448, 165)
        Me.xtpModeRead.Text = "Data$"
        '
        'peUnterschrift
        '
        Me.peUnterschrift.Dock = System.Windows.Forms.DockStyle.Fill
        Me.peUnterschrift.Enabled = False
        Me.peUnterschrift.Location = New System.Drawing.Point(0, 0)
        Me.peUnterschrift.Name = "peUnterschrift"
        Me.peUnterschrift.Properties.ShowEditMenuItem = DevExpress.Utils.DefaultBoolean.False
        Me.peUnterschrift.Properties.ShowMenu = False
        Me.peUnterschrift.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.peUnterschrift.Size = New System.Drawing.Size(448, 165)
        Me.peUnterschrift.TabIndex = 2
        '
        'ucVertragUnterschrift
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.Name = "ucVertragUnterschrift"
        Me.Size = New System.Drawing.Size(460, 355)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.gcConfirm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcConfirm.ResumeLayout(False)
        Me.gcConfirm.PerformLayout()
        CType(Me.gcBezeichnung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBezeichnung.ResumeLayout(False)
        CType(Me.gcUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcUser.ResumeLayout(False)
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMain.ResumeLayout(False)
        Me.xtpModeEdit.ResumeLayout(False)
        Me.xtpModeRead.ResumeLayout(False)
        CType(Me.peUnterschrift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtcMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpModeEdit As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpModeRead As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcUser As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccFreigabe As ObraBex.ucCheckbox
    Friend WithEvents uchBenutzer As ObraBex.ucHelp
    Friend WithEvents gcConfirm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccBenutzerConfirm As ObraBex.ucCheckbox
    Friend WithEvents gcBezeichnung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctBezeichnung As ObraBex.ucText
    Friend WithEvents lcBenutzerConfirm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucUnterschrift As ValvaLia.ucSignature
    Friend WithEvents peUnterschrift As DevExpress.XtraEditors.PictureEdit

End Class
