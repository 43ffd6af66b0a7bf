<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucControlsHabKopf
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
        Me.ucrBemerkungIntern = New ObraBex.ucRTF()
        Me.ucdHab = New ObraBex.ucDate()
        Me.uctGUID = New ObraBex.ucText()
        Me.uchACL = New ObraBex.ucHelp()
        Me.ucdDU = New ObraBex.ucDate()
        Me.uctName = New ObraBex.ucText()
        Me.uchFWJ = New ObraBex.ucHelp()
        Me.gcHABKopfDef = New DevExpress.XtraEditors.GroupControl()
        Me.uchVertrag = New ObraBex.ucHelp()
        Me.ucdDatumAbgeschl = New ObraBex.ucDate()
        Me.uctAbgeschlName = New ObraBex.ucText()
        Me.uctAbfOrtName = New ObraBex.ucText()
        Me.uchObjekt = New ObraBex.ucHelp()
        Me.uchProjekt = New ObraBex.ucHelp()
        Me.uctLagerort = New ObraBex.ucText()
        Me.ucdDatumGesperrt = New ObraBex.ucDate()
        Me.uchLieferartEk = New ObraBex.ucHelp()
        Me.uctGesperrtName = New ObraBex.ucText()
        Me.uchAbfuhr = New ObraBex.ucHelp()
        Me.uctFreigabeName = New ObraBex.ucText()
        Me.uchRueckeart = New ObraBex.ucHelp()
        Me.uchEinschlagsart = New ObraBex.ucHelp()
        Me.uchZugangsart = New ObraBex.ucHelp()
        Me.uchLieferartVk = New ObraBex.ucHelp()
        Me.uchWaldbesitzer = New ObraBex.ucHelp()
        Me.ucrBemerkung = New ObraBex.ucRTF()
        Me.ucdDatumFreigabe = New ObraBex.ucDate()
        CType(Me.gcHABKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHABKopf.SuspendLayout()
        CType(Me.gcHABKopfDef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHABKopfDef.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcHABKopf
        '
        Me.gcHABKopf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHABKopf.AutoSize = True
        Me.gcHABKopf.Controls.Add(Me.ucrBemerkungIntern)
        Me.gcHABKopf.Controls.Add(Me.ucdHab)
        Me.gcHABKopf.Controls.Add(Me.uctGUID)
        Me.gcHABKopf.Controls.Add(Me.uchACL)
        Me.gcHABKopf.Controls.Add(Me.ucdDU)
        Me.gcHABKopf.Controls.Add(Me.uctName)
        Me.gcHABKopf.Controls.Add(Me.uchFWJ)
        Me.gcHABKopf.Location = New System.Drawing.Point(5, 5)
        Me.gcHABKopf.Name = "gcHABKopf"
        Me.gcHABKopf.ShowCaption = False
        Me.gcHABKopf.Size = New System.Drawing.Size(742, 220)
        Me.gcHABKopf.TabIndex = 13
        Me.gcHABKopf.Text = "GroupControl1"
        '
        'ucrBemerkungIntern
        '
        Me.ucrBemerkungIntern.Location = New System.Drawing.Point(5, 70)
        Me.ucrBemerkungIntern.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkungIntern.Name = "ucrBemerkungIntern"
        Me.ucrBemerkungIntern.Size = New System.Drawing.Size(680, 120)
        Me.ucrBemerkungIntern.TabIndex = 6
        Me.ucrBemerkungIntern.ValueCaption = "Bemerkung intern$"
        Me.ucrBemerkungIntern.ValueMaxLenght = 2000
        '
        'ucdHab
        '
        Me.ucdHab.Location = New System.Drawing.Point(350, 5)
        Me.ucdHab.Name = "ucdHab"
        Me.ucdHab.Size = New System.Drawing.Size(170, 20)
        Me.ucdHab.TabIndex = 4
        Me.ucdHab.ValueCaption = "HAB-Datum$"
        Me.ucdHab.ValueLongVisible = False
        Me.ucdHab.ValueRequired = True
        '
        'uctGUID
        '
        Me.uctGUID.Location = New System.Drawing.Point(350, 195)
        Me.uctGUID.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGUID.Name = "uctGUID"
        Me.uctGUID.Size = New System.Drawing.Size(340, 20)
        Me.uctGUID.TabIndex = 19
        Me.uctGUID.TabStop = False
        Me.uctGUID.ValueCaption = "GUID$"
        Me.uctGUID.ValueLock = True
        Me.uctGUID.ValueMaxLenght = 36
        Me.uctGUID.ValueRequired = True
        Me.uctGUID.ValueSizeLong = True
        Me.uctGUID.Visible = False
        '
        'uchACL
        '
        Me.uchACL.Location = New System.Drawing.Point(5, 195)
        Me.uchACL.Margin = New System.Windows.Forms.Padding(1)
        Me.uchACL.Name = "uchACL"
        Me.uchACL.Size = New System.Drawing.Size(340, 20)
        Me.uchACL.TabIndex = 7
        Me.uchACL.ValueCaption = "Org. Einheit$"
        Me.uchACL.valueDataTableSQL = Nothing
        Me.uchACL.ValueModel = Nothing
        Me.uchACL.ValueRequired = True
        '
        'ucdDU
        '
        Me.ucdDU.Location = New System.Drawing.Point(5, 45)
        Me.ucdDU.Name = "ucdDU"
        Me.ucdDU.Size = New System.Drawing.Size(170, 20)
        Me.ucdDU.TabIndex = 3
        Me.ucdDU.ValueCaption = "DÜ-Datum$"
        Me.ucdDU.ValueLongVisible = False
        '
        'uctName
        '
        Me.uctName.Location = New System.Drawing.Point(5, 25)
        Me.uctName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctName.Name = "uctName"
        Me.uctName.Size = New System.Drawing.Size(340, 20)
        Me.uctName.TabIndex = 2
        Me.uctName.ValueCaption = "HAB-Name$"
        Me.uctName.ValueMaxLenght = 50
        Me.uctName.ValueRequired = True
        Me.uctName.ValueSizeLong = True
        '
        'uchFWJ
        '
        Me.uchFWJ.Location = New System.Drawing.Point(350, 25)
        Me.uchFWJ.Margin = New System.Windows.Forms.Padding(1)
        Me.uchFWJ.Name = "uchFWJ"
        Me.uchFWJ.Size = New System.Drawing.Size(340, 20)
        Me.uchFWJ.TabIndex = 5
        Me.uchFWJ.ValueCaption = "Forstwirtschaftsjahr$"
        Me.uchFWJ.valueDataTableSQL = Nothing
        Me.uchFWJ.ValueModel = Nothing
        '
        'gcHABKopfDef
        '
        Me.gcHABKopfDef.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHABKopfDef.AutoSize = True
        Me.gcHABKopfDef.Controls.Add(Me.uchVertrag)
        Me.gcHABKopfDef.Controls.Add(Me.ucdDatumAbgeschl)
        Me.gcHABKopfDef.Controls.Add(Me.uctAbgeschlName)
        Me.gcHABKopfDef.Controls.Add(Me.uctAbfOrtName)
        Me.gcHABKopfDef.Controls.Add(Me.uchObjekt)
        Me.gcHABKopfDef.Controls.Add(Me.uchProjekt)
        Me.gcHABKopfDef.Controls.Add(Me.uctLagerort)
        Me.gcHABKopfDef.Controls.Add(Me.ucdDatumGesperrt)
        Me.gcHABKopfDef.Controls.Add(Me.uchLieferartEk)
        Me.gcHABKopfDef.Controls.Add(Me.uctGesperrtName)
        Me.gcHABKopfDef.Controls.Add(Me.uchAbfuhr)
        Me.gcHABKopfDef.Controls.Add(Me.uctFreigabeName)
        Me.gcHABKopfDef.Controls.Add(Me.uchRueckeart)
        Me.gcHABKopfDef.Controls.Add(Me.uchEinschlagsart)
        Me.gcHABKopfDef.Controls.Add(Me.uchZugangsart)
        Me.gcHABKopfDef.Controls.Add(Me.uchLieferartVk)
        Me.gcHABKopfDef.Controls.Add(Me.uchWaldbesitzer)
        Me.gcHABKopfDef.Controls.Add(Me.ucrBemerkung)
        Me.gcHABKopfDef.Controls.Add(Me.ucdDatumFreigabe)
        Me.gcHABKopfDef.Location = New System.Drawing.Point(5, 230)
        Me.gcHABKopfDef.Name = "gcHABKopfDef"
        Me.gcHABKopfDef.ShowCaption = False
        Me.gcHABKopfDef.Size = New System.Drawing.Size(742, 265)
        Me.gcHABKopfDef.TabIndex = 14
        Me.gcHABKopfDef.Text = "GroupControl1"
        '
        'uchVertrag
        '
        Me.uchVertrag.Location = New System.Drawing.Point(350, 5)
        Me.uchVertrag.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVertrag.Name = "uchVertrag"
        Me.uchVertrag.Size = New System.Drawing.Size(335, 20)
        Me.uchVertrag.TabIndex = 8
        Me.uchVertrag.ValueCaption = "Vertrag$"
        Me.uchVertrag.valueDataTableSQL = Nothing
        Me.uchVertrag.ValueLongVisible = False
        Me.uchVertrag.ValueModel = Nothing
        Me.uchVertrag.ValueSizeLong = True
        '
        'ucdDatumAbgeschl
        '
        Me.ucdDatumAbgeschl.Location = New System.Drawing.Point(350, 205)
        Me.ucdDatumAbgeschl.Name = "ucdDatumAbgeschl"
        Me.ucdDatumAbgeschl.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumAbgeschl.TabIndex = 17
        Me.ucdDatumAbgeschl.TabStop = False
        Me.ucdDatumAbgeschl.ValueCaption = "Abgeschl.-datum$"
        Me.ucdDatumAbgeschl.ValueLock = True
        Me.ucdDatumAbgeschl.ValueLongVisible = False
        '
        'uctAbgeschlName
        '
        Me.uctAbgeschlName.Location = New System.Drawing.Point(350, 225)
        Me.uctAbgeschlName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAbgeschlName.Name = "uctAbgeschlName"
        Me.uctAbgeschlName.Size = New System.Drawing.Size(340, 20)
        Me.uctAbgeschlName.TabIndex = 18
        Me.uctAbgeschlName.TabStop = False
        Me.uctAbgeschlName.ValueCaption = "Abgeschl. von$"
        Me.uctAbgeschlName.ValueLock = True
        Me.uctAbgeschlName.ValueMaxLenght = 10
        Me.uctAbgeschlName.ValueSizeLong = True
        '
        'uctAbfOrtName
        '
        Me.uctAbfOrtName.Location = New System.Drawing.Point(350, 85)
        Me.uctAbfOrtName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAbfOrtName.Name = "uctAbfOrtName"
        Me.uctAbfOrtName.Size = New System.Drawing.Size(335, 20)
        Me.uctAbfOrtName.TabIndex = 12
        Me.uctAbfOrtName.ValueCaption = "Abfr. Ort Name$"
        Me.uctAbfOrtName.ValueLongVisible = False
        Me.uctAbfOrtName.ValueMaxLenght = 50
        Me.uctAbfOrtName.ValueSizeLong = True
        '
        'uchObjekt
        '
        Me.uchObjekt.Location = New System.Drawing.Point(350, 65)
        Me.uchObjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchObjekt.Name = "uchObjekt"
        Me.uchObjekt.Size = New System.Drawing.Size(340, 20)
        Me.uchObjekt.TabIndex = 11
        Me.uchObjekt.ValueCaption = "Objekt$"
        Me.uchObjekt.valueDataTableSQL = Nothing
        Me.uchObjekt.ValueModel = Nothing
        '
        'uchProjekt
        '
        Me.uchProjekt.Location = New System.Drawing.Point(350, 45)
        Me.uchProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchProjekt.Name = "uchProjekt"
        Me.uchProjekt.Size = New System.Drawing.Size(340, 20)
        Me.uchProjekt.TabIndex = 10
        Me.uchProjekt.ValueCaption = "Projekt$"
        Me.uchProjekt.valueDataTableSQL = Nothing
        Me.uchProjekt.ValueModel = Nothing
        '
        'uctLagerort
        '
        Me.uctLagerort.Location = New System.Drawing.Point(350, 25)
        Me.uctLagerort.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLagerort.Name = "uctLagerort"
        Me.uctLagerort.Size = New System.Drawing.Size(340, 20)
        Me.uctLagerort.TabIndex = 9
        Me.uctLagerort.ValueCaption = "Lagerort$"
        Me.uctLagerort.ValueMaxLenght = 50
        Me.uctLagerort.ValueSizeLong = True
        '
        'ucdDatumGesperrt
        '
        Me.ucdDatumGesperrt.Location = New System.Drawing.Point(350, 165)
        Me.ucdDatumGesperrt.Name = "ucdDatumGesperrt"
        Me.ucdDatumGesperrt.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumGesperrt.TabIndex = 15
        Me.ucdDatumGesperrt.TabStop = False
        Me.ucdDatumGesperrt.ValueCaption = "Sperr-datum$"
        Me.ucdDatumGesperrt.ValueLock = True
        Me.ucdDatumGesperrt.ValueLongVisible = False
        '
        'uchLieferartEk
        '
        Me.uchLieferartEk.Location = New System.Drawing.Point(5, 165)
        Me.uchLieferartEk.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferartEk.Name = "uchLieferartEk"
        Me.uchLieferartEk.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferartEk.TabIndex = 4
        Me.uchLieferartEk.ValueCaption = "Lieferart-Einkauf$"
        Me.uchLieferartEk.valueDataTableSQL = Nothing
        Me.uchLieferartEk.ValueModel = Nothing
        '
        'uctGesperrtName
        '
        Me.uctGesperrtName.Location = New System.Drawing.Point(350, 185)
        Me.uctGesperrtName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGesperrtName.Name = "uctGesperrtName"
        Me.uctGesperrtName.Size = New System.Drawing.Size(340, 20)
        Me.uctGesperrtName.TabIndex = 16
        Me.uctGesperrtName.TabStop = False
        Me.uctGesperrtName.ValueCaption = "Gesperrt von$"
        Me.uctGesperrtName.ValueLock = True
        Me.uctGesperrtName.ValueMaxLenght = 10
        Me.uctGesperrtName.ValueSizeLong = True
        '
        'uchAbfuhr
        '
        Me.uchAbfuhr.Location = New System.Drawing.Point(5, 225)
        Me.uchAbfuhr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAbfuhr.Name = "uchAbfuhr"
        Me.uchAbfuhr.Size = New System.Drawing.Size(340, 20)
        Me.uchAbfuhr.TabIndex = 7
        Me.uchAbfuhr.ValueCaption = "Abfuhr$"
        Me.uchAbfuhr.valueDataTableSQL = Nothing
        Me.uchAbfuhr.ValueModel = Nothing
        '
        'uctFreigabeName
        '
        Me.uctFreigabeName.Location = New System.Drawing.Point(350, 145)
        Me.uctFreigabeName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreigabeName.Name = "uctFreigabeName"
        Me.uctFreigabeName.Size = New System.Drawing.Size(340, 20)
        Me.uctFreigabeName.TabIndex = 14
        Me.uctFreigabeName.TabStop = False
        Me.uctFreigabeName.ValueCaption = "Freigegeben von$"
        Me.uctFreigabeName.ValueLock = True
        Me.uctFreigabeName.ValueMaxLenght = 10
        Me.uctFreigabeName.ValueSizeLong = True
        '
        'uchRueckeart
        '
        Me.uchRueckeart.Location = New System.Drawing.Point(5, 205)
        Me.uchRueckeart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRueckeart.Name = "uchRueckeart"
        Me.uchRueckeart.Size = New System.Drawing.Size(340, 20)
        Me.uchRueckeart.TabIndex = 6
        Me.uchRueckeart.ValueCaption = "Rückeart$"
        Me.uchRueckeart.valueDataTableSQL = Nothing
        Me.uchRueckeart.ValueModel = Nothing
        '
        'uchEinschlagsart
        '
        Me.uchEinschlagsart.Location = New System.Drawing.Point(5, 185)
        Me.uchEinschlagsart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinschlagsart.Name = "uchEinschlagsart"
        Me.uchEinschlagsart.Size = New System.Drawing.Size(340, 20)
        Me.uchEinschlagsart.TabIndex = 5
        Me.uchEinschlagsart.ValueCaption = "Einschlagsart$"
        Me.uchEinschlagsart.valueDataTableSQL = Nothing
        Me.uchEinschlagsart.ValueModel = Nothing
        '
        'uchZugangsart
        '
        Me.uchZugangsart.Location = New System.Drawing.Point(5, 125)
        Me.uchZugangsart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchZugangsart.Name = "uchZugangsart"
        Me.uchZugangsart.Size = New System.Drawing.Size(340, 20)
        Me.uchZugangsart.TabIndex = 2
        Me.uchZugangsart.ValueCaption = "Zugangsart$"
        Me.uchZugangsart.valueDataTableSQL = Nothing
        Me.uchZugangsart.ValueModel = Nothing
        '
        'uchLieferartVk
        '
        Me.uchLieferartVk.Location = New System.Drawing.Point(5, 145)
        Me.uchLieferartVk.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferartVk.Name = "uchLieferartVk"
        Me.uchLieferartVk.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferartVk.TabIndex = 3
        Me.uchLieferartVk.ValueCaption = "Lieferart-Verkauf$"
        Me.uchLieferartVk.valueDataTableSQL = Nothing
        Me.uchLieferartVk.ValueModel = Nothing
        '
        'uchWaldbesitzer
        '
        Me.uchWaldbesitzer.Location = New System.Drawing.Point(5, 5)
        Me.uchWaldbesitzer.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWaldbesitzer.Name = "uchWaldbesitzer"
        Me.uchWaldbesitzer.Size = New System.Drawing.Size(340, 20)
        Me.uchWaldbesitzer.TabIndex = 0
        Me.uchWaldbesitzer.ValueCaption = "Waldbesitzer$"
        Me.uchWaldbesitzer.valueDataTableSQL = Nothing
        Me.uchWaldbesitzer.ValueModel = Nothing
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(5, 25)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(340, 97)
        Me.ucrBemerkung.TabIndex = 1
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 2000
        '
        'ucdDatumFreigabe
        '
        Me.ucdDatumFreigabe.Location = New System.Drawing.Point(350, 125)
        Me.ucdDatumFreigabe.Name = "ucdDatumFreigabe"
        Me.ucdDatumFreigabe.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumFreigabe.TabIndex = 13
        Me.ucdDatumFreigabe.TabStop = False
        Me.ucdDatumFreigabe.ValueCaption = "Freigabedatum$"
        Me.ucdDatumFreigabe.ValueLock = True
        Me.ucdDatumFreigabe.ValueLongVisible = False
        '
        'ucControlsHabKopf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcHABKopfDef)
        Me.Controls.Add(Me.gcHABKopf)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "ucControlsHabKopf"
        Me.Size = New System.Drawing.Size(752, 500)
        CType(Me.gcHABKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHABKopf.ResumeLayout(False)
        CType(Me.gcHABKopfDef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHABKopfDef.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gcHABKopf As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrBemerkungIntern As ObraBex.ucRTF
    Friend WithEvents ucdHab As ObraBex.ucDate
    Friend WithEvents uctGUID As ObraBex.ucText
    Friend WithEvents uchACL As ObraBex.ucHelp
    Friend WithEvents ucdDU As ObraBex.ucDate
    Friend WithEvents uctName As ObraBex.ucText
    Friend WithEvents uchFWJ As ObraBex.ucHelp
    Friend WithEvents gcHABKopfDef As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchVertrag As ObraBex.ucHelp
    Friend WithEvents ucdDatumAbgeschl As ObraBex.ucDate
    Friend WithEvents uctAbgeschlName As ObraBex.ucText
    Friend WithEvents uctAbfOrtName As ObraBex.ucText
    Friend WithEvents uchObjekt As ObraBex.ucHelp
    Friend WithEvents uchProjekt As ObraBex.ucHelp
    Friend WithEvents uctLagerort As ObraBex.ucText
    Friend WithEvents ucdDatumGesperrt As ObraBex.ucDate
    Friend WithEvents uchLieferartEk As ObraBex.ucHelp
    Friend WithEvents uctGesperrtName As ObraBex.ucText
    Friend WithEvents uchAbfuhr As ObraBex.ucHelp
    Friend WithEvents uctFreigabeName As ObraBex.ucText
    Friend WithEvents uchRueckeart As ObraBex.ucHelp
    Friend WithEvents uchEinschlagsart As ObraBex.ucHelp
    Friend WithEvents uchZugangsart As ObraBex.ucHelp
    Friend WithEvents uchLieferartVk As ObraBex.ucHelp
    Friend WithEvents uchWaldbesitzer As ObraBex.ucHelp
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents ucdDatumFreigabe As ObraBex.ucDate

End Class
