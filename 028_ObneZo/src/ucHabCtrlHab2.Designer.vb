<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHabCtrlHab2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucHabCtrlHab2))
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.uchStkl = New ObraBex.WfpHelpEdit()
        Me.uchGkl = New ObraBex.WfpHelpEdit()
        Me.uchHolzart = New ObraBex.WfpHelpEdit()
        Me.uchHolzsorte = New ObraBex.WfpHelpEdit()
        Me.ucnWasserGehalt = New ObraBex.MidetorNumberEdit()
        Me.ucnTrocken = New ObraBex.MidetorNumberEdit()
        Me.ucnDm = New ObraBex.MidetorTextEdit()
        Me.tsUFakt = New DevExpress.XtraEditors.ToggleSwitch()
        Me.ucnUFakt = New ObraBex.MidetorNumberEdit()
        Me.uchMe = New ObraBex.WfpHelpEdit()
        Me.ucnKubatur = New ObraBex.MidetorNumberEdit()
        Me.ucnMenge = New ObraBex.MidetorNumberEdit()
        Me.ucnStk = New ObraBex.MidetorNumberEdit()
        Me.ucnLaenge = New ObraBex.MidetorNumberEdit()
        Me.lcMengeInfo = New DevExpress.XtraEditors.LabelControl()
        Me.peMengeInfo = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.tsUFakt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peMengeInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.lcMengeInfo)
        Me.gcForm.Controls.Add(Me.peMengeInfo)
        Me.gcForm.Controls.Add(Me.uchStkl)
        Me.gcForm.Controls.Add(Me.uchGkl)
        Me.gcForm.Controls.Add(Me.uchHolzart)
        Me.gcForm.Controls.Add(Me.uchHolzsorte)
        Me.gcForm.Controls.Add(Me.ucnWasserGehalt)
        Me.gcForm.Controls.Add(Me.ucnTrocken)
        Me.gcForm.Controls.Add(Me.ucnDm)
        Me.gcForm.Controls.Add(Me.tsUFakt)
        Me.gcForm.Controls.Add(Me.ucnUFakt)
        Me.gcForm.Controls.Add(Me.uchMe)
        Me.gcForm.Controls.Add(Me.ucnKubatur)
        Me.gcForm.Controls.Add(Me.ucnMenge)
        Me.gcForm.Controls.Add(Me.ucnStk)
        Me.gcForm.Controls.Add(Me.ucnLaenge)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "GroupControl1"
        '
        'uchStkl
        '
        Me.uchStkl.Location = New System.Drawing.Point(10, 100)
        Me.uchStkl.Margin = New System.Windows.Forms.Padding(0)
        Me.uchStkl.Name = "uchStkl"
        Me.uchStkl.TabIndex = 3
        Me.uchStkl.ValueCaption = "Stärkeklasse$"
        Me.uchStkl.ValueDataTableSQL = Nothing
        '
        'uchGkl
        '
        Me.uchGkl.Location = New System.Drawing.Point(10, 70)
        Me.uchGkl.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGkl.Name = "uchGkl"
        Me.uchGkl.TabIndex = 2
        Me.uchGkl.ValueCaption = "Güte$"
        Me.uchGkl.ValueDataTableSQL = Nothing
        '
        'uchHolzart
        '
        Me.uchHolzart.Location = New System.Drawing.Point(10, 40)
        Me.uchHolzart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchHolzart.Name = "uchHolzart"
        Me.uchHolzart.TabIndex = 1
        Me.uchHolzart.ValueCaption = "Holzart$"
        Me.uchHolzart.ValueDataTableSQL = Nothing
        '
        'uchHolzsorte
        '
        Me.uchHolzsorte.Location = New System.Drawing.Point(10, 10)
        Me.uchHolzsorte.Margin = New System.Windows.Forms.Padding(0)
        Me.uchHolzsorte.Name = "uchHolzsorte"
        Me.uchHolzsorte.TabIndex = 0
        Me.uchHolzsorte.ValueCaption = "Sorte$"
        Me.uchHolzsorte.ValueDataTableSQL = Nothing
        '
        'ucnWasserGehalt
        '
        Me.ucnWasserGehalt.Location = New System.Drawing.Point(190, 220)
        Me.ucnWasserGehalt.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnWasserGehalt.Name = "ucnWasserGehalt"
        Me.ucnWasserGehalt.TabIndex = 10
        Me.ucnWasserGehalt.ValueCaption = "WasserGehalt$"
        Me.ucnWasserGehalt.ValueDecimal = 2
        Me.ucnWasserGehalt.ValueEditorSize = ObraBex.MidetorEditorSize.Small
        Me.ucnWasserGehalt.ValueSize = 5
        '
        'ucnTrocken
        '
        Me.ucnTrocken.Location = New System.Drawing.Point(10, 220)
        Me.ucnTrocken.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnTrocken.Name = "ucnTrocken"
        Me.ucnTrocken.TabIndex = 9
        Me.ucnTrocken.ValueCaption = "Trocken/Wassergeh.$"
        Me.ucnTrocken.ValueDecimal = 2
        Me.ucnTrocken.ValueSize = 5
        '
        'ucnDm
        '
        Me.ucnDm.Location = New System.Drawing.Point(190, 130)
        Me.ucnDm.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnDm.Name = "ucnDm"
        Me.ucnDm.TabIndex = 5
        Me.ucnDm.ValueCaption = "DM$"
        Me.ucnDm.ValueEditorSize = ObraBex.MidetorEditorSize.Normal
        Me.ucnDm.ValueMaxLenght = 0
        '
        'tsUFakt
        '
        Me.tsUFakt.Location = New System.Drawing.Point(195, 255)
        Me.tsUFakt.Name = "tsUFakt"
        Me.tsUFakt.Properties.OffText = "manuelle Eingabe - aus"
        Me.tsUFakt.Properties.OnText = "manuelle Eingabe - ein"
        Me.tsUFakt.Size = New System.Drawing.Size(170, 18)
        Me.tsUFakt.TabIndex = 12
        Me.tsUFakt.ToolTip = "manuelle Eingabe"
        '
        'ucnUFakt
        '
        Me.ucnUFakt.Location = New System.Drawing.Point(10, 250)
        Me.ucnUFakt.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnUFakt.Name = "ucnUFakt"
        Me.ucnUFakt.TabIndex = 11
        Me.ucnUFakt.TabStop = False
        Me.ucnUFakt.ValueCaption = "U-Fakt.$"
        Me.ucnUFakt.ValueDecimal = 6
        Me.ucnUFakt.ValueLock = True
        Me.ucnUFakt.ValueRequired = True
        Me.ucnUFakt.ValueSize = 9
        '
        'uchMe
        '
        Me.uchMe.Location = New System.Drawing.Point(10, 190)
        Me.uchMe.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMe.Name = "uchMe"
        Me.uchMe.TabIndex = 8
        Me.uchMe.ValueCaption = "Mengeneinheit$"
        Me.uchMe.ValueDataTableSQL = Nothing
        Me.uchMe.ValueRequired = True
        '
        'ucnKubatur
        '
        Me.ucnKubatur.Location = New System.Drawing.Point(10, 280)
        Me.ucnKubatur.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKubatur.Name = "ucnKubatur"
        Me.ucnKubatur.TabIndex = 13
        Me.ucnKubatur.TabStop = False
        Me.ucnKubatur.ValueCaption = "Kubatur (FMoR)$"
        Me.ucnKubatur.ValueDecimal = 3
        Me.ucnKubatur.ValueLock = True
        Me.ucnKubatur.ValueMinus = True
        Me.ucnKubatur.ValueRequired = True
        Me.ucnKubatur.ValueSize = 8
        '
        'ucnMenge
        '
        Me.ucnMenge.Location = New System.Drawing.Point(190, 160)
        Me.ucnMenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnMenge.Name = "ucnMenge"
        Me.ucnMenge.TabIndex = 7
        Me.ucnMenge.ValueCaption = "Menge$"
        Me.ucnMenge.ValueDecimal = 3
        Me.ucnMenge.ValueMinus = True
        Me.ucnMenge.ValueRequired = True
        '
        'ucnStk
        '
        Me.ucnStk.Location = New System.Drawing.Point(10, 160)
        Me.ucnStk.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnStk.Name = "ucnStk"
        Me.ucnStk.TabIndex = 6
        Me.ucnStk.ValueCaption = "Stück$"
        Me.ucnStk.ValueSize = 5
        '
        'ucnLaenge
        '
        Me.ucnLaenge.Location = New System.Drawing.Point(10, 130)
        Me.ucnLaenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLaenge.Name = "ucnLaenge"
        Me.ucnLaenge.TabIndex = 4
        Me.ucnLaenge.ValueCaption = "Länge$"
        Me.ucnLaenge.ValueDecimal = 1
        Me.ucnLaenge.ValueSize = 6
        '
        'lcMengeInfo
        '
        Me.lcMengeInfo.Appearance.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Warning
        Me.lcMengeInfo.Appearance.Options.UseForeColor = True
        Me.lcMengeInfo.Appearance.Options.UseTextOptions = True
        Me.lcMengeInfo.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcMengeInfo.Location = New System.Drawing.Point(235, 280)
        Me.lcMengeInfo.Name = "lcMengeInfo"
        Me.lcMengeInfo.Size = New System.Drawing.Size(122, 26)
        Me.lcMengeInfo.TabIndex = 34
        Me.lcMengeInfo.Text = "manuelle Änderung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bei zusätzlichen Mengen$"
        Me.lcMengeInfo.Visible = False
        '
        'peMengeInfo
        '
        Me.peMengeInfo.EditValue = CType(resources.GetObject("peMengeInfo.EditValue"), Object)
        Me.peMengeInfo.Location = New System.Drawing.Point(195, 280)
        Me.peMengeInfo.Name = "peMengeInfo"
        Me.peMengeInfo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peMengeInfo.Properties.Appearance.Options.UseBackColor = True
        Me.peMengeInfo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peMengeInfo.Properties.ShowMenu = False
        Me.peMengeInfo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peMengeInfo.Size = New System.Drawing.Size(30, 25)
        Me.peMengeInfo.TabIndex = 33
        Me.peMengeInfo.Visible = False
        '
        'ucHabCtrlHab2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlHab2"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.gcForm.PerformLayout()
        CType(Me.tsUFakt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peMengeInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnWasserGehalt As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnTrocken As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnDm As ObraBex.MidetorTextEdit
    Friend WithEvents tsUFakt As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents ucnUFakt As ObraBex.MidetorNumberEdit
    Friend WithEvents uchMe As ObraBex.WfpHelpEdit
    Friend WithEvents ucnKubatur As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnMenge As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnStk As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnLaenge As ObraBex.MidetorNumberEdit
    Friend WithEvents uchStkl As ObraBex.WfpHelpEdit
    Friend WithEvents uchGkl As ObraBex.WfpHelpEdit
    Friend WithEvents uchHolzart As ObraBex.WfpHelpEdit
    Friend WithEvents uchHolzsorte As ObraBex.WfpHelpEdit
    Friend WithEvents lcMengeInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents peMengeInfo As DevExpress.XtraEditors.PictureEdit

End Class
