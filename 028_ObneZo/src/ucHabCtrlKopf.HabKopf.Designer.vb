<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucHabCtrlKopf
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
        Me.gcHABKopf = New DevExpress.XtraEditors.GroupControl()
        Me.ucrBemerkungIntern = New ObraBex.MidetorRtfEdit()
        Me.ucdHab = New ObraBex.MidetorDateEdit()
        Me.uchACL = New ObraBex.WfpHelpEdit()
        Me.ucdDU = New ObraBex.MidetorDateEdit()
        Me.uctName = New ObraBex.MidetorTextEdit()
        Me.uchFWJ = New ObraBex.WfpHelpEdit()
        Me.gcHABKopfDef = New DevExpress.XtraEditors.GroupControl()
        Me.uchVertrag = New ObraBex.WfpHelpEdit()
        Me.uctAbfOrtName = New ObraBex.MidetorTextEdit()
        Me.uchObjekt = New ObraBex.WfpHelpEdit()
        Me.uchProjekt = New ObraBex.WfpHelpEdit()
        Me.uctLagerort = New ObraBex.MidetorTextEdit()
        Me.uchLieferartEk = New ObraBex.WfpHelpEdit()
        Me.uchAbfuhr = New ObraBex.WfpHelpEdit()
        Me.uchRueckeart = New ObraBex.WfpHelpEdit()
        Me.uchEinschlagsart = New ObraBex.WfpHelpEdit()
        Me.uchZugangsart = New ObraBex.WfpHelpEdit()
        Me.uchLieferartVk = New ObraBex.WfpHelpEdit()
        Me.uchWaldbesitzer = New ObraBex.WfpHelpEdit()
        Me.ucrBemerkung = New ObraBex.MidetorRtfEdit()
        Me.ucdDatumAbgeschl = New ObraBex.MidetorDateEdit()
        Me.uctAbgeschlName = New ObraBex.MidetorTextEdit()
        Me.ucdDatumGesperrt = New ObraBex.MidetorDateEdit()
        Me.uctGesperrtName = New ObraBex.MidetorTextEdit()
        Me.uctFreigabeName = New ObraBex.MidetorTextEdit()
        Me.ucdDatumFreigabe = New ObraBex.MidetorDateEdit()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.gcHabKopfSys = New DevExpress.XtraEditors.GroupControl()
        CType(Me.gcHABKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHABKopf.SuspendLayout()
        CType(Me.gcHABKopfDef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHABKopfDef.SuspendLayout()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.gcHabKopfSys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHabKopfSys.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcHABKopf
        '
        Me.gcHABKopf.Controls.Add(Me.ucrBemerkungIntern)
        Me.gcHABKopf.Controls.Add(Me.ucdHab)
        Me.gcHABKopf.Controls.Add(Me.uchACL)
        Me.gcHABKopf.Controls.Add(Me.ucdDU)
        Me.gcHABKopf.Controls.Add(Me.uctName)
        Me.gcHABKopf.Controls.Add(Me.uchFWJ)
        Me.gcHABKopf.Location = New System.Drawing.Point(5, 5)
        Me.gcHABKopf.Name = "gcHABKopf"
        Me.gcHABKopf.ShowCaption = False
        Me.gcHABKopf.Size = New System.Drawing.Size(731, 170)
        Me.gcHABKopf.TabIndex = 14
        Me.gcHABKopf.Text = "GroupControl1"
        '
        'ucrBemerkungIntern
        '
        Me.ucrBemerkungIntern.Location = New System.Drawing.Point(5, 65)
        Me.ucrBemerkungIntern.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkungIntern.Name = "ucrBemerkungIntern"
        Me.ucrBemerkungIntern.Size = New System.Drawing.Size(715, 65)
        Me.ucrBemerkungIntern.TabIndex = 6
        Me.ucrBemerkungIntern.ValueCaption = "Bemerkung intern$"
        Me.ucrBemerkungIntern.ValueMaxLenght = 2000
        '
        'ucdHab
        '
        Me.ucdHab.Location = New System.Drawing.Point(370, 5)
        Me.ucdHab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdHab.Name = "ucdHab"
        Me.ucdHab.TabIndex = 4
        Me.ucdHab.Value = ""
        Me.ucdHab.ValueCaption = "HAB-Datum$"
        Me.ucdHab.ValueRequired = True
        '
        'uchACL
        '
        Me.uchACL.Location = New System.Drawing.Point(5, 135)
        Me.uchACL.Margin = New System.Windows.Forms.Padding(1)
        Me.uchACL.Name = "uchACL"
        Me.uchACL.TabIndex = 7
        Me.uchACL.ValueCaption = "Org. Einheit$"
        Me.uchACL.ValueDataTableSQL = Nothing
        Me.uchACL.ValueRequired = True
        '
        'ucdDU
        '
        Me.ucdDU.Location = New System.Drawing.Point(5, 35)
        Me.ucdDU.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdDU.Name = "ucdDU"
        Me.ucdDU.TabIndex = 3
        Me.ucdDU.Value = ""
        Me.ucdDU.ValueCaption = "DÜ-Datum$"
        '
        'uctName
        '
        Me.uctName.Location = New System.Drawing.Point(5, 5)
        Me.uctName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctName.Name = "uctName"
        Me.uctName.TabIndex = 2
        Me.uctName.ValueCaption = "HAB-Name$"
        Me.uctName.ValueMaxLenght = 20
        Me.uctName.ValueRequired = True
        '
        'uchFWJ
        '
        Me.uchFWJ.Location = New System.Drawing.Point(370, 35)
        Me.uchFWJ.Margin = New System.Windows.Forms.Padding(1)
        Me.uchFWJ.Name = "uchFWJ"
        Me.uchFWJ.TabIndex = 5
        Me.uchFWJ.ValueCaption = "Forstwirtschaftsjahr$"
        Me.uchFWJ.ValueDataTableSQL = Nothing
        '
        'gcHABKopfDef
        '
        Me.gcHABKopfDef.Controls.Add(Me.uchVertrag)
        Me.gcHABKopfDef.Controls.Add(Me.uctAbfOrtName)
        Me.gcHABKopfDef.Controls.Add(Me.uchObjekt)
        Me.gcHABKopfDef.Controls.Add(Me.uchProjekt)
        Me.gcHABKopfDef.Controls.Add(Me.uctLagerort)
        Me.gcHABKopfDef.Controls.Add(Me.uchLieferartEk)
        Me.gcHABKopfDef.Controls.Add(Me.uchAbfuhr)
        Me.gcHABKopfDef.Controls.Add(Me.uchRueckeart)
        Me.gcHABKopfDef.Controls.Add(Me.uchEinschlagsart)
        Me.gcHABKopfDef.Controls.Add(Me.uchZugangsart)
        Me.gcHABKopfDef.Controls.Add(Me.uchLieferartVk)
        Me.gcHABKopfDef.Controls.Add(Me.uchWaldbesitzer)
        Me.gcHABKopfDef.Controls.Add(Me.ucrBemerkung)
        Me.gcHABKopfDef.Location = New System.Drawing.Point(5, 180)
        Me.gcHABKopfDef.Name = "gcHABKopfDef"
        Me.gcHABKopfDef.ShowCaption = False
        Me.gcHABKopfDef.Size = New System.Drawing.Size(730, 295)
        Me.gcHABKopfDef.TabIndex = 15
        Me.gcHABKopfDef.Text = "GroupControl1"
        '
        'uchVertrag
        '
        Me.uchVertrag.Location = New System.Drawing.Point(365, 5)
        Me.uchVertrag.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVertrag.Name = "uchVertrag"
        Me.uchVertrag.TabIndex = 8
        Me.uchVertrag.ValueCaption = "Vertrag$"
        Me.uchVertrag.ValueDataTableSQL = Nothing
        '
        'uctAbfOrtName
        '
        Me.uctAbfOrtName.Location = New System.Drawing.Point(365, 200)
        Me.uctAbfOrtName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAbfOrtName.Name = "uctAbfOrtName"
        Me.uctAbfOrtName.TabIndex = 12
        Me.uctAbfOrtName.ValueCaption = "Abfr. Ort Name$"
        Me.uctAbfOrtName.ValueMaxLenght = 50
        '
        'uchObjekt
        '
        Me.uchObjekt.Location = New System.Drawing.Point(365, 170)
        Me.uchObjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchObjekt.Name = "uchObjekt"
        Me.uchObjekt.TabIndex = 11
        Me.uchObjekt.ValueCaption = "Objekt$"
        Me.uchObjekt.ValueDataTableSQL = Nothing
        '
        'uchProjekt
        '
        Me.uchProjekt.Location = New System.Drawing.Point(365, 140)
        Me.uchProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchProjekt.Name = "uchProjekt"
        Me.uchProjekt.TabIndex = 10
        Me.uchProjekt.ValueCaption = "Projekt$"
        Me.uchProjekt.ValueDataTableSQL = Nothing
        '
        'uctLagerort
        '
        Me.uctLagerort.Location = New System.Drawing.Point(365, 110)
        Me.uctLagerort.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLagerort.Name = "uctLagerort"
        Me.uctLagerort.TabIndex = 9
        Me.uctLagerort.ValueCaption = "Lagerort$"
        Me.uctLagerort.ValueMaxLenght = 50
        '
        'uchLieferartEk
        '
        Me.uchLieferartEk.Location = New System.Drawing.Point(5, 170)
        Me.uchLieferartEk.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferartEk.Name = "uchLieferartEk"
        Me.uchLieferartEk.TabIndex = 4
        Me.uchLieferartEk.ValueCaption = "Lieferart-Einkauf$"
        Me.uchLieferartEk.ValueDataTableSQL = Nothing
        '
        'uchAbfuhr
        '
        Me.uchAbfuhr.Location = New System.Drawing.Point(5, 260)
        Me.uchAbfuhr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAbfuhr.Name = "uchAbfuhr"
        Me.uchAbfuhr.TabIndex = 7
        Me.uchAbfuhr.ValueCaption = "Abfuhr$"
        Me.uchAbfuhr.ValueDataTableSQL = Nothing
        '
        'uchRueckeart
        '
        Me.uchRueckeart.Location = New System.Drawing.Point(5, 230)
        Me.uchRueckeart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRueckeart.Name = "uchRueckeart"
        Me.uchRueckeart.TabIndex = 6
        Me.uchRueckeart.ValueCaption = "Rückeart$"
        Me.uchRueckeart.ValueDataTableSQL = Nothing
        '
        'uchEinschlagsart
        '
        Me.uchEinschlagsart.Location = New System.Drawing.Point(5, 200)
        Me.uchEinschlagsart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinschlagsart.Name = "uchEinschlagsart"
        Me.uchEinschlagsart.TabIndex = 5
        Me.uchEinschlagsart.ValueCaption = "Einschlagsart$"
        Me.uchEinschlagsart.ValueDataTableSQL = Nothing
        '
        'uchZugangsart
        '
        Me.uchZugangsart.Location = New System.Drawing.Point(5, 110)
        Me.uchZugangsart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchZugangsart.Name = "uchZugangsart"
        Me.uchZugangsart.TabIndex = 2
        Me.uchZugangsart.ValueCaption = "Zugangsart$"
        Me.uchZugangsart.ValueDataTableSQL = Nothing
        '
        'uchLieferartVk
        '
        Me.uchLieferartVk.Location = New System.Drawing.Point(5, 140)
        Me.uchLieferartVk.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferartVk.Name = "uchLieferartVk"
        Me.uchLieferartVk.TabIndex = 3
        Me.uchLieferartVk.ValueCaption = "Lieferart-Verkauf$"
        Me.uchLieferartVk.ValueDataTableSQL = Nothing
        '
        'uchWaldbesitzer
        '
        Me.uchWaldbesitzer.Location = New System.Drawing.Point(5, 5)
        Me.uchWaldbesitzer.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWaldbesitzer.Name = "uchWaldbesitzer"
        Me.uchWaldbesitzer.TabIndex = 0
        Me.uchWaldbesitzer.ValueCaption = "Waldbesitzer$"
        Me.uchWaldbesitzer.ValueDataTableSQL = Nothing
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(5, 35)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(715, 70)
        Me.ucrBemerkung.TabIndex = 1
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 2000
        '
        'ucdDatumAbgeschl
        '
        Me.ucdDatumAbgeschl.Location = New System.Drawing.Point(5, 65)
        Me.ucdDatumAbgeschl.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdDatumAbgeschl.Name = "ucdDatumAbgeschl"
        Me.ucdDatumAbgeschl.TabIndex = 17
        Me.ucdDatumAbgeschl.TabStop = False
        Me.ucdDatumAbgeschl.Value = ""
        Me.ucdDatumAbgeschl.ValueCaption = "Abgeschl.-datum$"
        Me.ucdDatumAbgeschl.ValueLock = True
        '
        'uctAbgeschlName
        '
        Me.uctAbgeschlName.Location = New System.Drawing.Point(365, 65)
        Me.uctAbgeschlName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAbgeschlName.Name = "uctAbgeschlName"
        Me.uctAbgeschlName.TabIndex = 18
        Me.uctAbgeschlName.TabStop = False
        Me.uctAbgeschlName.ValueCaption = "Abgeschl. von$"
        Me.uctAbgeschlName.ValueLock = True
        Me.uctAbgeschlName.ValueMaxLenght = 10
        '
        'ucdDatumGesperrt
        '
        Me.ucdDatumGesperrt.Location = New System.Drawing.Point(5, 35)
        Me.ucdDatumGesperrt.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdDatumGesperrt.Name = "ucdDatumGesperrt"
        Me.ucdDatumGesperrt.TabIndex = 15
        Me.ucdDatumGesperrt.TabStop = False
        Me.ucdDatumGesperrt.Value = ""
        Me.ucdDatumGesperrt.ValueCaption = "Sperr-datum$"
        Me.ucdDatumGesperrt.ValueLock = True
        '
        'uctGesperrtName
        '
        Me.uctGesperrtName.Location = New System.Drawing.Point(365, 35)
        Me.uctGesperrtName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGesperrtName.Name = "uctGesperrtName"
        Me.uctGesperrtName.TabIndex = 16
        Me.uctGesperrtName.TabStop = False
        Me.uctGesperrtName.ValueCaption = "Gesperrt von$"
        Me.uctGesperrtName.ValueLock = True
        Me.uctGesperrtName.ValueMaxLenght = 10
        '
        'uctFreigabeName
        '
        Me.uctFreigabeName.Location = New System.Drawing.Point(365, 5)
        Me.uctFreigabeName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreigabeName.Name = "uctFreigabeName"
        Me.uctFreigabeName.TabIndex = 14
        Me.uctFreigabeName.TabStop = False
        Me.uctFreigabeName.ValueCaption = "Freigegeben von$"
        Me.uctFreigabeName.ValueLock = True
        Me.uctFreigabeName.ValueMaxLenght = 10
        '
        'ucdDatumFreigabe
        '
        Me.ucdDatumFreigabe.Location = New System.Drawing.Point(5, 5)
        Me.ucdDatumFreigabe.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdDatumFreigabe.Name = "ucdDatumFreigabe"
        Me.ucdDatumFreigabe.TabIndex = 13
        Me.ucdDatumFreigabe.TabStop = False
        Me.ucdDatumFreigabe.Value = ""
        Me.ucdDatumFreigabe.ValueCaption = "Freigabedatum$"
        Me.ucdDatumFreigabe.ValueLock = True
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.gcHabKopfSys)
        Me.gcForm.Controls.Add(Me.gcHABKopf)
        Me.gcForm.Controls.Add(Me.gcHABKopfDef)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(740, 585)
        Me.gcForm.TabIndex = 16
        Me.gcForm.Text = "GroupControl1"
        '
        'gcHabKopfSys
        '
        Me.gcHabKopfSys.Controls.Add(Me.ucdDatumFreigabe)
        Me.gcHabKopfSys.Controls.Add(Me.ucdDatumGesperrt)
        Me.gcHabKopfSys.Controls.Add(Me.uctFreigabeName)
        Me.gcHabKopfSys.Controls.Add(Me.uctAbgeschlName)
        Me.gcHabKopfSys.Controls.Add(Me.ucdDatumAbgeschl)
        Me.gcHabKopfSys.Controls.Add(Me.uctGesperrtName)
        Me.gcHabKopfSys.Location = New System.Drawing.Point(5, 480)
        Me.gcHabKopfSys.Name = "gcHabKopfSys"
        Me.gcHabKopfSys.ShowCaption = False
        Me.gcHabKopfSys.Size = New System.Drawing.Size(730, 100)
        Me.gcHabKopfSys.TabIndex = 19
        Me.gcHabKopfSys.Text = "GroupControl1"
        '
        'ucHabCtrlKopf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.Name = "ucHabCtrlKopf"
        Me.Size = New System.Drawing.Size(740, 585)
        CType(Me.gcHABKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHABKopf.ResumeLayout(False)
        CType(Me.gcHABKopfDef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHABKopfDef.ResumeLayout(False)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.gcHabKopfSys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHabKopfSys.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcHABKopf As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrBemerkungIntern As ObraBex.MidetorRtfEdit
    Friend WithEvents ucdHab As ObraBex.MidetorDateEdit
    Friend WithEvents uchACL As ObraBex.WfpHelpEdit
    Friend WithEvents ucdDU As ObraBex.MidetorDateEdit
    Friend WithEvents uctName As ObraBex.MidetorTextEdit
    Friend WithEvents uchFWJ As ObraBex.WfpHelpEdit
    Friend WithEvents gcHABKopfDef As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchVertrag As ObraBex.WfpHelpEdit
    Friend WithEvents ucdDatumAbgeschl As ObraBex.MidetorDateEdit
    Friend WithEvents uctAbgeschlName As ObraBex.MidetorTextEdit
    Friend WithEvents uctAbfOrtName As ObraBex.MidetorTextEdit
    Friend WithEvents uchObjekt As ObraBex.WfpHelpEdit
    Friend WithEvents uchProjekt As ObraBex.WfpHelpEdit
    Friend WithEvents uctLagerort As ObraBex.MidetorTextEdit
    Friend WithEvents ucdDatumGesperrt As ObraBex.MidetorDateEdit
    Friend WithEvents uchLieferartEk As ObraBex.WfpHelpEdit
    Friend WithEvents uctGesperrtName As ObraBex.MidetorTextEdit
    Friend WithEvents uchAbfuhr As ObraBex.WfpHelpEdit
    Friend WithEvents uctFreigabeName As ObraBex.MidetorTextEdit
    Friend WithEvents uchRueckeart As ObraBex.WfpHelpEdit
    Friend WithEvents uchEinschlagsart As ObraBex.WfpHelpEdit
    Friend WithEvents uchZugangsart As ObraBex.WfpHelpEdit
    Friend WithEvents uchLieferartVk As ObraBex.WfpHelpEdit
    Friend WithEvents uchWaldbesitzer As ObraBex.WfpHelpEdit
    Friend WithEvents ucrBemerkung As ObraBex.MidetorRtfEdit
    Friend WithEvents ucdDatumFreigabe As ObraBex.MidetorDateEdit
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcHabKopfSys As DevExpress.XtraEditors.GroupControl
End Class
