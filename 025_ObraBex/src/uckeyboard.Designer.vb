<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucKeyBoard
    Inherits System.Windows.Forms.UserControl

    'Control overrides dispose to clean up the component list.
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pcNumeric = New DevExpress.XtraEditors.PanelControl()
        Me.keyMinus = New DevExpress.XtraEditors.SimpleButton()
        Me.keyDel = New DevExpress.XtraEditors.SimpleButton()
        Me.keyTab = New DevExpress.XtraEditors.SimpleButton()
        Me.keyCtrl = New DevExpress.XtraEditors.SimpleButton()
        Me.key3 = New DevExpress.XtraEditors.SimpleButton()
        Me.key1 = New DevExpress.XtraEditors.SimpleButton()
        Me.keyRIGHT = New DevExpress.XtraEditors.SimpleButton()
        Me.keyBACKSPACE = New DevExpress.XtraEditors.SimpleButton()
        Me.keyDot = New DevExpress.XtraEditors.SimpleButton()
        Me.keyLEFT = New DevExpress.XtraEditors.SimpleButton()
        Me.key2 = New DevExpress.XtraEditors.SimpleButton()
        Me.key0 = New DevExpress.XtraEditors.SimpleButton()
        Me.key7 = New DevExpress.XtraEditors.SimpleButton()
        Me.keyEnter = New DevExpress.XtraEditors.SimpleButton()
        Me.key6 = New DevExpress.XtraEditors.SimpleButton()
        Me.key8 = New DevExpress.XtraEditors.SimpleButton()
        Me.key5 = New DevExpress.XtraEditors.SimpleButton()
        Me.key9 = New DevExpress.XtraEditors.SimpleButton()
        Me.key4 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.pcNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcNumeric.SuspendLayout()
        Me.SuspendLayout()
        '
        'pcNumeric
        '
        Me.pcNumeric.Controls.Add(Me.keyMinus)
        Me.pcNumeric.Controls.Add(Me.keyDel)
        Me.pcNumeric.Controls.Add(Me.keyTab)
        Me.pcNumeric.Controls.Add(Me.keyCtrl)
        Me.pcNumeric.Controls.Add(Me.key3)
        Me.pcNumeric.Controls.Add(Me.key1)
        Me.pcNumeric.Controls.Add(Me.keyRIGHT)
        Me.pcNumeric.Controls.Add(Me.keyBACKSPACE)
        Me.pcNumeric.Controls.Add(Me.keyDot)
        Me.pcNumeric.Controls.Add(Me.keyLEFT)
        Me.pcNumeric.Controls.Add(Me.key2)
        Me.pcNumeric.Controls.Add(Me.key0)
        Me.pcNumeric.Controls.Add(Me.key7)
        Me.pcNumeric.Controls.Add(Me.keyEnter)
        Me.pcNumeric.Controls.Add(Me.key6)
        Me.pcNumeric.Controls.Add(Me.key8)
        Me.pcNumeric.Controls.Add(Me.key5)
        Me.pcNumeric.Controls.Add(Me.key9)
        Me.pcNumeric.Controls.Add(Me.key4)
        Me.pcNumeric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pcNumeric.Location = New System.Drawing.Point(0, 0)
        Me.pcNumeric.Name = "pcNumeric"
        Me.pcNumeric.Size = New System.Drawing.Size(218, 362)
        Me.pcNumeric.TabIndex = 20
        '
        'keyMinus
        '
        Me.keyMinus.Appearance.FontSizeDelta = 10
        Me.keyMinus.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.keyMinus.Appearance.Options.UseFont = True
        Me.keyMinus.Location = New System.Drawing.Point(6, 245)
        Me.keyMinus.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.keyMinus.Name = "keyMinus"
        Me.keyMinus.Size = New System.Drawing.Size(65, 55)
        Me.keyMinus.TabIndex = 18
        Me.keyMinus.TabStop = False
        Me.keyMinus.Text = "-"
        '
        'keyDel
        '
        Me.keyDel.Appearance.FontSizeDelta = 10
        Me.keyDel.Appearance.Options.UseFont = True
        Me.keyDel.Location = New System.Drawing.Point(115, 45)
        Me.keyDel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.keyDel.Name = "keyDel"
        Me.keyDel.Size = New System.Drawing.Size(56, 55)
        Me.keyDel.TabIndex = 11
        Me.keyDel.TabStop = False
        Me.keyDel.Text = "Del"
        Me.keyDel.Visible = False
        '
        'keyTab
        '
        Me.keyTab.Appearance.FontSizeDelta = 7
        Me.keyTab.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.keyTab.Appearance.Options.UseFont = True
        Me.keyTab.Location = New System.Drawing.Point(145, 5)
        Me.keyTab.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.keyTab.Name = "keyTab"
        Me.keyTab.Size = New System.Drawing.Size(65, 55)
        Me.keyTab.TabIndex = 20
        Me.keyTab.TabStop = False
        Me.keyTab.Text = "Tab"
        '
        'keyCtrl
        '
        Me.keyCtrl.Appearance.FontSizeDelta = 10
        Me.keyCtrl.Appearance.Options.UseFont = True
        Me.keyCtrl.Location = New System.Drawing.Point(45, 45)
        Me.keyCtrl.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.keyCtrl.Name = "keyCtrl"
        Me.keyCtrl.Size = New System.Drawing.Size(56, 55)
        Me.keyCtrl.TabIndex = 21
        Me.keyCtrl.TabStop = False
        Me.keyCtrl.Text = "Ctrl"
        Me.keyCtrl.Visible = False
        '
        'key3
        '
        Me.key3.Appearance.FontSizeDelta = 10
        Me.key3.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.key3.Appearance.Options.UseFont = True
        Me.key3.Location = New System.Drawing.Point(145, 185)
        Me.key3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.key3.Name = "key3"
        Me.key3.Size = New System.Drawing.Size(65, 55)
        Me.key3.TabIndex = 6
        Me.key3.TabStop = False
        Me.key3.Text = "3"
        '
        'key1
        '
        Me.key1.Appearance.FontSizeDelta = 10
        Me.key1.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.key1.Appearance.Options.UseFont = True
        Me.key1.Location = New System.Drawing.Point(6, 185)
        Me.key1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.key1.Name = "key1"
        Me.key1.Size = New System.Drawing.Size(65, 55)
        Me.key1.TabIndex = 4
        Me.key1.TabStop = False
        Me.key1.Text = "1"
        '
        'keyRIGHT
        '
        Me.keyRIGHT.Appearance.FontSizeDelta = 10
        Me.keyRIGHT.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.keyRIGHT.Appearance.Options.UseFont = True
        Me.keyRIGHT.Location = New System.Drawing.Point(75, 5)
        Me.keyRIGHT.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.keyRIGHT.Name = "keyRIGHT"
        Me.keyRIGHT.Size = New System.Drawing.Size(65, 55)
        Me.keyRIGHT.TabIndex = 19
        Me.keyRIGHT.TabStop = False
        Me.keyRIGHT.Text = "->"
        '
        'keyBACKSPACE
        '
        Me.keyBACKSPACE.Appearance.FontSizeDelta = 10
        Me.keyBACKSPACE.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.keyBACKSPACE.Appearance.Options.UseFont = True
        Me.keyBACKSPACE.Location = New System.Drawing.Point(6, 305)
        Me.keyBACKSPACE.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.keyBACKSPACE.Name = "keyBACKSPACE"
        Me.keyBACKSPACE.Size = New System.Drawing.Size(65, 55)
        Me.keyBACKSPACE.TabIndex = 13
        Me.keyBACKSPACE.TabStop = False
        Me.keyBACKSPACE.Text = "<="
        '
        'keyDot
        '
        Me.keyDot.Appearance.FontSizeDelta = 10
        Me.keyDot.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.keyDot.Appearance.Options.UseFont = True
        Me.keyDot.Location = New System.Drawing.Point(145, 245)
        Me.keyDot.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.keyDot.Name = "keyDot"
        Me.keyDot.Size = New System.Drawing.Size(65, 55)
        Me.keyDot.TabIndex = 19
        Me.keyDot.TabStop = False
        Me.keyDot.Text = "."
        '
        'keyLEFT
        '
        Me.keyLEFT.Appearance.FontSizeDelta = 10
        Me.keyLEFT.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.keyLEFT.Appearance.Options.UseFont = True
        Me.keyLEFT.Location = New System.Drawing.Point(5, 5)
        Me.keyLEFT.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.keyLEFT.Name = "keyLEFT"
        Me.keyLEFT.Size = New System.Drawing.Size(65, 55)
        Me.keyLEFT.TabIndex = 17
        Me.keyLEFT.TabStop = False
        Me.keyLEFT.Text = "<-"
        '
        'key2
        '
        Me.key2.Appearance.FontSizeDelta = 10
        Me.key2.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.key2.Appearance.Options.UseFont = True
        Me.key2.Location = New System.Drawing.Point(75, 185)
        Me.key2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.key2.Name = "key2"
        Me.key2.Size = New System.Drawing.Size(65, 55)
        Me.key2.TabIndex = 5
        Me.key2.TabStop = False
        Me.key2.Text = "2"
        '
        'key0
        '
        Me.key0.Appearance.FontSizeDelta = 10
        Me.key0.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.key0.Appearance.Options.UseFont = True
        Me.key0.Location = New System.Drawing.Point(75, 245)
        Me.key0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.key0.Name = "key0"
        Me.key0.Size = New System.Drawing.Size(65, 55)
        Me.key0.TabIndex = 17
        Me.key0.TabStop = False
        Me.key0.Text = "0"
        '
        'key7
        '
        Me.key7.Appearance.FontSizeDelta = 10
        Me.key7.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.key7.Appearance.Options.UseFont = True
        Me.key7.Location = New System.Drawing.Point(6, 65)
        Me.key7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.key7.Name = "key7"
        Me.key7.Size = New System.Drawing.Size(65, 55)
        Me.key7.TabIndex = 11
        Me.key7.TabStop = False
        Me.key7.Text = "7"
        '
        'keyEnter
        '
        Me.keyEnter.Appearance.FontSizeDelta = 7
        Me.keyEnter.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.keyEnter.Appearance.Options.UseFont = True
        Me.keyEnter.Location = New System.Drawing.Point(75, 305)
        Me.keyEnter.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.keyEnter.Name = "keyEnter"
        Me.keyEnter.Size = New System.Drawing.Size(135, 55)
        Me.keyEnter.TabIndex = 14
        Me.keyEnter.TabStop = False
        Me.keyEnter.Text = "Return"
        '
        'key6
        '
        Me.key6.Appearance.FontSizeDelta = 10
        Me.key6.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.key6.Appearance.Options.UseFont = True
        Me.key6.Location = New System.Drawing.Point(145, 125)
        Me.key6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.key6.Name = "key6"
        Me.key6.Size = New System.Drawing.Size(65, 55)
        Me.key6.TabIndex = 16
        Me.key6.TabStop = False
        Me.key6.Text = "6"
        '
        'key8
        '
        Me.key8.Appearance.FontSizeDelta = 10
        Me.key8.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.key8.Appearance.Options.UseFont = True
        Me.key8.Location = New System.Drawing.Point(75, 65)
        Me.key8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.key8.Name = "key8"
        Me.key8.Size = New System.Drawing.Size(65, 55)
        Me.key8.TabIndex = 12
        Me.key8.TabStop = False
        Me.key8.Text = "8"
        '
        'key5
        '
        Me.key5.Appearance.FontSizeDelta = 10
        Me.key5.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.key5.Appearance.Options.UseFont = True
        Me.key5.Location = New System.Drawing.Point(75, 125)
        Me.key5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.key5.Name = "key5"
        Me.key5.Size = New System.Drawing.Size(65, 55)
        Me.key5.TabIndex = 15
        Me.key5.TabStop = False
        Me.key5.Text = "5"
        '
        'key9
        '
        Me.key9.Appearance.FontSizeDelta = 10
        Me.key9.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.key9.Appearance.Options.UseFont = True
        Me.key9.Location = New System.Drawing.Point(145, 65)
        Me.key9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.key9.Name = "key9"
        Me.key9.Size = New System.Drawing.Size(65, 55)
        Me.key9.TabIndex = 13
        Me.key9.TabStop = False
        Me.key9.Text = "9"
        '
        'key4
        '
        Me.key4.Appearance.FontSizeDelta = 10
        Me.key4.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.key4.Appearance.Options.UseFont = True
        Me.key4.Location = New System.Drawing.Point(6, 125)
        Me.key4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.key4.Name = "key4"
        Me.key4.Size = New System.Drawing.Size(65, 55)
        Me.key4.TabIndex = 14
        Me.key4.TabStop = False
        Me.key4.Text = "4"
        '
        'ucKeyBoard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pcNumeric)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "ucKeyBoard"
        Me.Size = New System.Drawing.Size(218, 362)
        CType(Me.pcNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcNumeric.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents key3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents key2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents key1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pcNumeric As DevExpress.XtraEditors.PanelControl
    Friend WithEvents keyDot As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents key0 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents key7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents key6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents key8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents key5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents key9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents key4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents keyRIGHT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents keyLEFT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents keyDel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents keyBACKSPACE As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents keyEnter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents keyTab As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents keyCtrl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents keyMinus As DevExpress.XtraEditors.SimpleButton

End Class
