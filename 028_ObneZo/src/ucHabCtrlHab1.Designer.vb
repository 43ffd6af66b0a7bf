<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucHabCtrlHab1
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
        gcForm = New DevExpress.XtraEditors.GroupControl()
        uchHabart = New ObraBex.WfpHelpEdit()
        tsRindeProzent = New DevExpress.XtraEditors.ToggleSwitch()
        uchErfassungsart = New ObraBex.WfpHelpEdit()
        tsStammNr = New DevExpress.XtraEditors.ToggleSwitch()
        ucnRindeWert = New ObraBex.MidetorNumberEdit()
        uchRindenkennz = New ObraBex.WfpHelpEdit()
        uctErfassungsgruppe = New ObraBex.MidetorTextEdit()
        uchKlst = New ObraBex.WfpHelpEdit()
        uchFarbe = New ObraBex.WfpHelpEdit()
        sbPolterEdit = New DevExpress.XtraEditors.SimpleButton()
        uctLosKopf = New ObraBex.MidetorTextEdit()
        sbLosEdit = New DevExpress.XtraEditors.SimpleButton()
        uctPolter = New ObraBex.MidetorTextEdit()
        ucnStammNr = New ObraBex.MidetorNumberEdit()
        CType(gcForm, ComponentModel.ISupportInitialize).BeginInit()
        gcForm.SuspendLayout()
        CType(tsRindeProzent.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(tsStammNr.Properties, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' gcForm
        ' 
        gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        gcForm.Controls.Add(uchHabart)
        gcForm.Controls.Add(tsRindeProzent)
        gcForm.Controls.Add(uchErfassungsart)
        gcForm.Controls.Add(tsStammNr)
        gcForm.Controls.Add(ucnRindeWert)
        gcForm.Controls.Add(uchRindenkennz)
        gcForm.Controls.Add(uctErfassungsgruppe)
        gcForm.Controls.Add(uchKlst)
        gcForm.Controls.Add(uchFarbe)
        gcForm.Controls.Add(sbPolterEdit)
        gcForm.Controls.Add(uctLosKopf)
        gcForm.Controls.Add(sbLosEdit)
        gcForm.Controls.Add(uctPolter)
        gcForm.Controls.Add(ucnStammNr)
        gcForm.Dock = DockStyle.Fill
        gcForm.Location = New Point(0, 0)
        gcForm.Name = "gcForm"
        gcForm.ShowCaption = False
        gcForm.Size = New Size(370, 315)
        gcForm.TabIndex = 0
        gcForm.Text = "GroupControl1"
        ' 
        ' uchHabart
        ' 
        uchHabart.Location = New Point(10, 10)
        uchHabart.Margin = New Padding(0)
        uchHabart.Name = "uchHabart"
        uchHabart.TabIndex = 0
        uchHabart.ValueCaption = "HAB-Art$"
        uchHabart.ValueDataTableSQL = Nothing
        uchHabart.ValueRequired = True
        ' 
        ' tsRindeProzent
        ' 
        tsRindeProzent.Location = New Point(210, 280)
        tsRindeProzent.Name = "tsRindeProzent"
        tsRindeProzent.Properties.OffText = "cm"
        tsRindeProzent.Properties.OnText = "%"
        tsRindeProzent.Size = New Size(145, 18)
        tsRindeProzent.TabIndex = 10
        ' 
        ' uchErfassungsart
        ' 
        uchErfassungsart.Location = New Point(10, 40)
        uchErfassungsart.Margin = New Padding(0)
        uchErfassungsart.Name = "uchErfassungsart"
        uchErfassungsart.TabIndex = 1
        uchErfassungsart.ValueCaption = "Erfassungsart$"
        uchErfassungsart.ValueDataTableSQL = Nothing
        uchErfassungsart.ValueRequired = True
        ' 
        ' tsStammNr
        ' 
        tsStammNr.EditValue = True
        tsStammNr.Location = New Point(205, 165)
        tsStammNr.Name = "tsStammNr"
        tsStammNr.Properties.OffText = "aus"
        tsStammNr.Properties.OnText = "ein"
        tsStammNr.Size = New Size(100, 18)
        tsStammNr.TabIndex = 161
        ' 
        ' ucnRindeWert
        ' 
        ucnRindeWert.Location = New Point(10, 280)
        ucnRindeWert.Margin = New Padding(0)
        ucnRindeWert.Name = "ucnRindeWert"
        ucnRindeWert.TabIndex = 9
        ucnRindeWert.ValueCaption = "Rindenabzug$"
        ucnRindeWert.ValueDecimal = 2
        ucnRindeWert.ValueSize = 4
        ' 
        ' uchRindenkennz
        ' 
        uchRindenkennz.Location = New Point(10, 250)
        uchRindenkennz.Margin = New Padding(0)
        uchRindenkennz.Name = "uchRindenkennz"
        uchRindenkennz.TabIndex = 8
        uchRindenkennz.ValueCaption = "Rindenkennzeichen$"
        uchRindenkennz.ValueDataTableSQL = Nothing
        ' 
        ' uctErfassungsgruppe
        ' 
        uctErfassungsgruppe.Location = New Point(10, 70)
        uctErfassungsgruppe.Margin = New Padding(0)
        uctErfassungsgruppe.Name = "uctErfassungsgruppe"
        uctErfassungsgruppe.TabIndex = 2
        uctErfassungsgruppe.ValueCaption = "Erfassungsgruppe$"
        uctErfassungsgruppe.ValueMaxLenght = 14
        ' 
        ' uchKlst
        ' 
        uchKlst.Location = New Point(10, 220)
        uchKlst.Margin = New Padding(0)
        uchKlst.Name = "uchKlst"
        uchKlst.TabIndex = 7
        uchKlst.ValueCaption = "Klammerstamm$"
        uchKlst.ValueDataTableSQL = Nothing
        ' 
        ' uchFarbe
        ' 
        uchFarbe.Location = New Point(10, 190)
        uchFarbe.Margin = New Padding(0)
        uchFarbe.Name = "uchFarbe"
        uchFarbe.TabIndex = 6
        uchFarbe.ValueCaption = "Plättchenfarbe$"
        uchFarbe.ValueDataTableSQL = Nothing
        ' 
        ' sbPolterEdit
        ' 
        sbPolterEdit.Location = New Point(240, 130)
        sbPolterEdit.Name = "sbPolterEdit"
        sbPolterEdit.Size = New Size(125, 20)
        sbPolterEdit.TabIndex = 160
        sbPolterEdit.Text = "Polterkopf bearbeiten$"
        ' 
        ' uctLosKopf
        ' 
        uctLosKopf.Location = New Point(10, 100)
        uctLosKopf.Margin = New Padding(0)
        uctLosKopf.Name = "uctLosKopf"
        uctLosKopf.TabIndex = 3
        uctLosKopf.ValueCaption = "Los$"
        uctLosKopf.ValueEditorSize = ObraBex.MidetorEditorSize.Normal
        uctLosKopf.ValueMaxLenght = 0
        ' 
        ' sbLosEdit
        ' 
        sbLosEdit.Location = New Point(240, 100)
        sbLosEdit.Name = "sbLosEdit"
        sbLosEdit.Size = New Size(125, 20)
        sbLosEdit.TabIndex = 159
        sbLosEdit.Text = "Loskopf bearbeiten$"
        ' 
        ' uctPolter
        ' 
        uctPolter.Location = New Point(10, 130)
        uctPolter.Margin = New Padding(0)
        uctPolter.Name = "uctPolter"
        uctPolter.TabIndex = 4
        uctPolter.ValueCaption = "Polter$"
        uctPolter.ValueEditorSize = ObraBex.MidetorEditorSize.Normal
        uctPolter.ValueMaxLenght = 0
        ' 
        ' ucnStammNr
        ' 
        ucnStammNr.Location = New Point(10, 160)
        ucnStammNr.Margin = New Padding(0)
        ucnStammNr.Name = "ucnStammNr"
        ucnStammNr.TabIndex = 5
        ucnStammNr.ValueCaption = "Stammnummer$"
        ucnStammNr.ValueRequired = True
        ucnStammNr.ValueSize = 12
        ' 
        ' ucHabCtrlHab1
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(gcForm)
        MinimumSize = New Size(370, 315)
        Name = "ucHabCtrlHab1"
        Size = New Size(370, 315)
        CType(gcForm, ComponentModel.ISupportInitialize).EndInit()
        gcForm.ResumeLayout(False)
        CType(tsRindeProzent.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(tsStammNr.Properties, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchHabart As ObraBex.WfpHelpEdit
    Friend WithEvents tsRindeProzent As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents uchErfassungsart As ObraBex.WfpHelpEdit
    Friend WithEvents tsStammNr As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents ucnRindeWert As ObraBex.MidetorNumberEdit
    Friend WithEvents uchRindenkennz As ObraBex.WfpHelpEdit
    Friend WithEvents uctErfassungsgruppe As ObraBex.MidetorTextEdit
    Friend WithEvents uchKlst As ObraBex.WfpHelpEdit
    Friend WithEvents uchFarbe As ObraBex.WfpHelpEdit
    Friend WithEvents sbPolterEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents uctLosKopf As ObraBex.MidetorTextEdit
    Friend WithEvents sbLosEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents uctPolter As ObraBex.MidetorTextEdit
    Friend WithEvents ucnStammNr As ObraBex.MidetorNumberEdit

End Class
