<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucKeyBoard
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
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
        Me.pcNumeric.Location = New System.Drawing.Point(0, 0)
        Me.pcNumeric.Name = "pcNumeric"
        Me.pcNumeric.Size = New System.Drawing.Size(202, 403)
        Me.pcNumeric.TabIndex = 20
        '
        'keyMinus
        '
        Me.keyMinus.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.keyMinus.Appearance.Options.UseFont = True
        Me.keyMinus.Location = New System.Drawing.Point(1, 269)
        Me.keyMinus.Name = "keyMinus"
        Me.keyMinus.Size = New System.Drawing.Size(66, 66)
        Me.keyMinus.TabIndex = 18
        Me.keyMinus.TabStop = False
        Me.keyMinus.Text = "-"
        '
        'keyDel
        '
        Me.keyDel.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.keyDel.Appearance.Options.UseFont = True
        Me.keyDel.Location = New System.Drawing.Point(105, 120)
        Me.keyDel.Name = "keyDel"
        Me.keyDel.Size = New System.Drawing.Size(66, 66)
        Me.keyDel.TabIndex = 11
        Me.keyDel.TabStop = False
        Me.keyDel.Text = "Del"
        Me.keyDel.Visible = False
        '
        'keyTab
        '
        Me.keyTab.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.keyTab.Appearance.Options.UseFont = True
        Me.keyTab.Location = New System.Drawing.Point(135, 1)
        Me.keyTab.Name = "keyTab"
        Me.keyTab.Size = New System.Drawing.Size(66, 66)
        Me.keyTab.TabIndex = 20
        Me.keyTab.TabStop = False
        Me.keyTab.Text = "Tab"
        '
        'keyCtrl
        '
        Me.keyCtrl.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.keyCtrl.Appearance.Options.UseFont = True
        Me.keyCtrl.Location = New System.Drawing.Point(35, 120)
        Me.keyCtrl.Name = "keyCtrl"
        Me.keyCtrl.Size = New System.Drawing.Size(66, 66)
        Me.keyCtrl.TabIndex = 21
        Me.keyCtrl.TabStop = False
        Me.keyCtrl.Text = "Ctrl"
        Me.keyCtrl.Visible = False
        '
        'key3
        '
        Me.key3.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.key3.Appearance.Options.UseFont = True
        Me.key3.Location = New System.Drawing.Point(135, 202)
        Me.key3.Name = "key3"
        Me.key3.Size = New System.Drawing.Size(66, 66)
        Me.key3.TabIndex = 6
        Me.key3.TabStop = False
        Me.key3.Text = "3"
        '
        'key1
        '
        Me.key1.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.key1.Appearance.Options.UseFont = True
        Me.key1.Location = New System.Drawing.Point(1, 202)
        Me.key1.Name = "key1"
        Me.key1.Size = New System.Drawing.Size(66, 66)
        Me.key1.TabIndex = 4
        Me.key1.TabStop = False
        Me.key1.Text = "1"
        '
        'keyRIGHT
        '
        Me.keyRIGHT.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.keyRIGHT.Appearance.Options.UseFont = True
        Me.keyRIGHT.Location = New System.Drawing.Point(68, 1)
        Me.keyRIGHT.Name = "keyRIGHT"
        Me.keyRIGHT.Size = New System.Drawing.Size(66, 66)
        Me.keyRIGHT.TabIndex = 19
        Me.keyRIGHT.TabStop = False
        Me.keyRIGHT.Text = "->"
        '
        'keyBACKSPACE
        '
        Me.keyBACKSPACE.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.keyBACKSPACE.Appearance.Options.UseFont = True
        Me.keyBACKSPACE.Location = New System.Drawing.Point(1, 336)
        Me.keyBACKSPACE.Name = "keyBACKSPACE"
        Me.keyBACKSPACE.Size = New System.Drawing.Size(66, 66)
        Me.keyBACKSPACE.TabIndex = 13
        Me.keyBACKSPACE.TabStop = False
        Me.keyBACKSPACE.Text = "<="
        '
        'keyDot
        '
        Me.keyDot.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.keyDot.Appearance.Options.UseFont = True
        Me.keyDot.Location = New System.Drawing.Point(135, 269)
        Me.keyDot.Name = "keyDot"
        Me.keyDot.Size = New System.Drawing.Size(66, 66)
        Me.keyDot.TabIndex = 19
        Me.keyDot.TabStop = False
        Me.keyDot.Text = "."
        '
        'keyLEFT
        '
        Me.keyLEFT.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.keyLEFT.Appearance.Options.UseFont = True
        Me.keyLEFT.Location = New System.Drawing.Point(1, 1)
        Me.keyLEFT.Name = "keyLEFT"
        Me.keyLEFT.Size = New System.Drawing.Size(66, 66)
        Me.keyLEFT.TabIndex = 17
        Me.keyLEFT.TabStop = False
        Me.keyLEFT.Text = "<-"
        '
        'key2
        '
        Me.key2.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.key2.Appearance.Options.UseFont = True
        Me.key2.Location = New System.Drawing.Point(68, 202)
        Me.key2.Name = "key2"
        Me.key2.Size = New System.Drawing.Size(66, 66)
        Me.key2.TabIndex = 5
        Me.key2.TabStop = False
        Me.key2.Text = "2"
        '
        'key0
        '
        Me.key0.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.key0.Appearance.Options.UseFont = True
        Me.key0.Location = New System.Drawing.Point(68, 269)
        Me.key0.Name = "key0"
        Me.key0.Size = New System.Drawing.Size(66, 66)
        Me.key0.TabIndex = 17
        Me.key0.TabStop = False
        Me.key0.Text = "0"
        '
        'key7
        '
        Me.key7.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.key7.Appearance.Options.UseFont = True
        Me.key7.Location = New System.Drawing.Point(1, 68)
        Me.key7.Name = "key7"
        Me.key7.Size = New System.Drawing.Size(66, 66)
        Me.key7.TabIndex = 11
        Me.key7.TabStop = False
        Me.key7.Text = "7"
        '
        'keyEnter
        '
        Me.keyEnter.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.keyEnter.Appearance.Options.UseFont = True
        Me.keyEnter.Location = New System.Drawing.Point(68, 336)
        Me.keyEnter.Name = "keyEnter"
        Me.keyEnter.Size = New System.Drawing.Size(133, 66)
        Me.keyEnter.TabIndex = 14
        Me.keyEnter.TabStop = False
        Me.keyEnter.Text = "Return"
        '
        'key6
        '
        Me.key6.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.key6.Appearance.Options.UseFont = True
        Me.key6.Location = New System.Drawing.Point(135, 135)
        Me.key6.Name = "key6"
        Me.key6.Size = New System.Drawing.Size(66, 66)
        Me.key6.TabIndex = 16
        Me.key6.TabStop = False
        Me.key6.Text = "6"
        '
        'key8
        '
        Me.key8.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.key8.Appearance.Options.UseFont = True
        Me.key8.Location = New System.Drawing.Point(68, 68)
        Me.key8.Name = "key8"
        Me.key8.Size = New System.Drawing.Size(66, 66)
        Me.key8.TabIndex = 12
        Me.key8.TabStop = False
        Me.key8.Text = "8"
        '
        'key5
        '
        Me.key5.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.key5.Appearance.Options.UseFont = True
        Me.key5.Location = New System.Drawing.Point(68, 135)
        Me.key5.Name = "key5"
        Me.key5.Size = New System.Drawing.Size(66, 66)
        Me.key5.TabIndex = 15
        Me.key5.TabStop = False
        Me.key5.Text = "5"
        '
        'key9
        '
        Me.key9.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.key9.Appearance.Options.UseFont = True
        Me.key9.Location = New System.Drawing.Point(135, 68)
        Me.key9.Name = "key9"
        Me.key9.Size = New System.Drawing.Size(66, 66)
        Me.key9.TabIndex = 13
        Me.key9.TabStop = False
        Me.key9.Text = "9"
        '
        'key4
        '
        Me.key4.Appearance.Font = New System.Drawing.Font("Tahoma", 29.0!)
        Me.key4.Appearance.Options.UseFont = True
        Me.key4.Location = New System.Drawing.Point(1, 135)
        Me.key4.Name = "key4"
        Me.key4.Size = New System.Drawing.Size(66, 66)
        Me.key4.TabIndex = 14
        Me.key4.TabStop = False
        Me.key4.Text = "4"
        '
        'ucKeyBoard
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.pcNumeric)
        Me.Name = "ucKeyBoard"
        Me.Size = New System.Drawing.Size(202, 403)
        CType(Me.pcNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcNumeric.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
