<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucHabCtrlHab3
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
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.ucRTFBemerkungHab = New ObraBex.MidetorRtfEdit()
        Me.ucnSchale_Netto = New ObraBex.MidetorNumberEdit()
        Me.ucnSchale_Brutto = New ObraBex.MidetorNumberEdit()
        Me.ucnLKW_Tara = New ObraBex.MidetorNumberEdit()
        Me.ucnLKW_Brutto = New ObraBex.MidetorNumberEdit()
        Me.ucnZopfdurchmesser = New ObraBex.MidetorNumberEdit()
        Me.uctAbfOrtNameHAB = New ObraBex.MidetorTextEdit()
        Me.uchGemarkung = New ObraBex.WfpHelpEdit()
        Me.uchQuasator = New ObraBex.WfpHelpEdit()
        Me.uchKalamitat = New ObraBex.WfpHelpEdit()
        Me.uchNA = New ObraBex.WfpHelpEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.ucRTFBemerkungHab)
        Me.gcForm.Controls.Add(Me.ucnSchale_Netto)
        Me.gcForm.Controls.Add(Me.ucnSchale_Brutto)
        Me.gcForm.Controls.Add(Me.ucnLKW_Tara)
        Me.gcForm.Controls.Add(Me.ucnLKW_Brutto)
        Me.gcForm.Controls.Add(Me.ucnZopfdurchmesser)
        Me.gcForm.Controls.Add(Me.uctAbfOrtNameHAB)
        Me.gcForm.Controls.Add(Me.uchGemarkung)
        Me.gcForm.Controls.Add(Me.uchQuasator)
        Me.gcForm.Controls.Add(Me.uchKalamitat)
        Me.gcForm.Controls.Add(Me.uchNA)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "GroupControl1"
        '
        'ucRTFBemerkungHab
        '
        Me.ucRTFBemerkungHab.Location = New System.Drawing.Point(10, 250)
        Me.ucRTFBemerkungHab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucRTFBemerkungHab.Name = "ucRTFBemerkungHab"
        Me.ucRTFBemerkungHab.Size = New System.Drawing.Size(355, 60)
        Me.ucRTFBemerkungHab.TabIndex = 10
        Me.ucRTFBemerkungHab.ValueMaxLenght = 2000
        '
        'ucnSchale_Netto
        '
        Me.ucnSchale_Netto.Location = New System.Drawing.Point(188, 220)
        Me.ucnSchale_Netto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSchale_Netto.Name = "ucnSchale_Netto"
        Me.ucnSchale_Netto.TabIndex = 9
        Me.ucnSchale_Netto.ValueCaption = "Schale Netto (g)$"
        Me.ucnSchale_Netto.ValueSize = 5
        '
        'ucnSchale_Brutto
        '
        Me.ucnSchale_Brutto.Location = New System.Drawing.Point(188, 190)
        Me.ucnSchale_Brutto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSchale_Brutto.Name = "ucnSchale_Brutto"
        Me.ucnSchale_Brutto.TabIndex = 7
        Me.ucnSchale_Brutto.ValueCaption = "Schale Brutto (g)$"
        Me.ucnSchale_Brutto.ValueSize = 5
        '
        'ucnLKW_Tara
        '
        Me.ucnLKW_Tara.Location = New System.Drawing.Point(8, 220)
        Me.ucnLKW_Tara.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLKW_Tara.Name = "ucnLKW_Tara"
        Me.ucnLKW_Tara.TabIndex = 8
        Me.ucnLKW_Tara.ValueCaption = "LKW Tara (to)$"
        Me.ucnLKW_Tara.ValueDecimal = 3
        Me.ucnLKW_Tara.ValueSize = 5
        '
        'ucnLKW_Brutto
        '
        Me.ucnLKW_Brutto.Location = New System.Drawing.Point(8, 190)
        Me.ucnLKW_Brutto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLKW_Brutto.Name = "ucnLKW_Brutto"
        Me.ucnLKW_Brutto.TabIndex = 6
        Me.ucnLKW_Brutto.ValueCaption = "LKW Brutto (to)$"
        Me.ucnLKW_Brutto.ValueDecimal = 3
        Me.ucnLKW_Brutto.ValueSize = 5
        '
        'ucnZopfdurchmesser
        '
        Me.ucnZopfdurchmesser.Location = New System.Drawing.Point(10, 10)
        Me.ucnZopfdurchmesser.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnZopfdurchmesser.Name = "ucnZopfdurchmesser"
        Me.ucnZopfdurchmesser.TabIndex = 0
        Me.ucnZopfdurchmesser.ValueCaption = "Zopfdurchmesser$"
        Me.ucnZopfdurchmesser.ValueSize = 3
        '
        'uctAbfOrtNameHAB
        '
        Me.uctAbfOrtNameHAB.Location = New System.Drawing.Point(10, 160)
        Me.uctAbfOrtNameHAB.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAbfOrtNameHAB.Name = "uctAbfOrtNameHAB"
        Me.uctAbfOrtNameHAB.TabIndex = 5
        Me.uctAbfOrtNameHAB.ValueCaption = "Abfr. Ort Name$"
        Me.uctAbfOrtNameHAB.ValueMaxLenght = 50
        '
        'uchGemarkung
        '
        Me.uchGemarkung.Location = New System.Drawing.Point(10, 130)
        Me.uchGemarkung.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGemarkung.Name = "uchGemarkung"
        Me.uchGemarkung.TabIndex = 4
        Me.uchGemarkung.ValueCaption = "Gemarkung$"
        '
        'uchQuasator
        '
        Me.uchQuasator.Location = New System.Drawing.Point(10, 100)
        Me.uchQuasator.Margin = New System.Windows.Forms.Padding(0)
        Me.uchQuasator.Name = "uchQuasator"
        Me.uchQuasator.TabIndex = 3
        Me.uchQuasator.ValueCaption = "Quasator$"
        '
        'uchKalamitat
        '
        Me.uchKalamitat.Location = New System.Drawing.Point(10, 70)
        Me.uchKalamitat.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKalamitat.Name = "uchKalamitat"
        Me.uchKalamitat.TabIndex = 2
        Me.uchKalamitat.ValueCaption = "Kalamität$"
        '
        'uchNA
        '
        Me.uchNA.Location = New System.Drawing.Point(10, 40)
        Me.uchNA.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNA.Name = "uchNA"
        Me.uchNA.TabIndex = 1
        Me.uchNA.ValueCaption = "Nutzungsart$"
        '
        'ucHabCtrlHab3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlHab3"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctAbfOrtNameHAB As ObraBex.MidetorTextEdit
    Friend WithEvents uchGemarkung As ObraBex.WfpHelpEdit
    Friend WithEvents uchQuasator As ObraBex.WfpHelpEdit
    Friend WithEvents uchKalamitat As ObraBex.WfpHelpEdit
    Friend WithEvents uchNA As ObraBex.WfpHelpEdit
    Friend WithEvents ucnZopfdurchmesser As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnSchale_Netto As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnSchale_Brutto As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnLKW_Tara As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnLKW_Brutto As ObraBex.MidetorNumberEdit
    Friend WithEvents ucRTFBemerkungHab As ObraBex.MidetorRtfEdit
End Class
