<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucHabCtrlKopf1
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
        Me.ucrBemerkung = New ObraBex.MidetorRtfEdit()
        Me.ucrBemerkungIntern = New ObraBex.MidetorRtfEdit()
        Me.uchACL = New ObraBex.WfpHelpEdit()
        Me.uchVertrag = New ObraBex.WfpHelpEdit()
        Me.uchWaldbesitzer = New ObraBex.WfpHelpEdit()
        Me.uchFWJ = New ObraBex.WfpHelpEdit()
        Me.ucdDU = New ObraBex.MidetorDateEdit()
        Me.ucdHab = New ObraBex.MidetorDateEdit()
        Me.uctName = New ObraBex.MidetorTextEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.ucrBemerkung)
        Me.gcForm.Controls.Add(Me.ucrBemerkungIntern)
        Me.gcForm.Controls.Add(Me.uchACL)
        Me.gcForm.Controls.Add(Me.uchVertrag)
        Me.gcForm.Controls.Add(Me.uchWaldbesitzer)
        Me.gcForm.Controls.Add(Me.uchFWJ)
        Me.gcForm.Controls.Add(Me.ucdDU)
        Me.gcForm.Controls.Add(Me.ucdHab)
        Me.gcForm.Controls.Add(Me.uctName)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 4
        Me.gcForm.Text = "GroupControl1"
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(10, 250)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(355, 60)
        Me.ucrBemerkung.TabIndex = 8
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 2000
        '
        'ucrBemerkungIntern
        '
        Me.ucrBemerkungIntern.Location = New System.Drawing.Point(10, 190)
        Me.ucrBemerkungIntern.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkungIntern.Name = "ucrBemerkungIntern"
        Me.ucrBemerkungIntern.Size = New System.Drawing.Size(355, 60)
        Me.ucrBemerkungIntern.TabIndex = 7
        Me.ucrBemerkungIntern.ValueCaption = "Bemerkung intern$"
        Me.ucrBemerkungIntern.ValueMaxLenght = 2000
        '
        'uchACL
        '
        Me.uchACL.Location = New System.Drawing.Point(10, 160)
        Me.uchACL.Margin = New System.Windows.Forms.Padding(1)
        Me.uchACL.Name = "uchACL"
        Me.uchACL.TabIndex = 6
        Me.uchACL.ValueCaption = "Org. Einheit$"
        Me.uchACL.ValueRequired = True
        '
        'uchVertrag
        '
        Me.uchVertrag.Location = New System.Drawing.Point(10, 130)
        Me.uchVertrag.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVertrag.Name = "uchVertrag"
        Me.uchVertrag.TabIndex = 5
        Me.uchVertrag.ValueCaption = "Vertrag$"
        '
        'uchWaldbesitzer
        '
        Me.uchWaldbesitzer.Location = New System.Drawing.Point(10, 100)
        Me.uchWaldbesitzer.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWaldbesitzer.Name = "uchWaldbesitzer"
        Me.uchWaldbesitzer.TabIndex = 4
        Me.uchWaldbesitzer.ValueCaption = "Waldbesitzer$"
        '
        'uchFWJ
        '
        Me.uchFWJ.Location = New System.Drawing.Point(10, 70)
        Me.uchFWJ.Margin = New System.Windows.Forms.Padding(1)
        Me.uchFWJ.Name = "uchFWJ"
        Me.uchFWJ.TabIndex = 3
        Me.uchFWJ.ValueCaption = "Forstwirtschaftsjahr$"
        '
        'ucdDU
        '
        Me.ucdDU.Location = New System.Drawing.Point(190, 40)
        Me.ucdDU.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdDU.Name = "ucdDU"
        Me.ucdDU.TabIndex = 2
        Me.ucdDU.ValueCaption = "DÜ-Datum$"
        '
        'ucdHab
        '
        Me.ucdHab.Location = New System.Drawing.Point(10, 40)
        Me.ucdHab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdHab.Name = "ucdHab"
        Me.ucdHab.TabIndex = 1
        Me.ucdHab.ValueCaption = "HAB-Datum$"
        Me.ucdHab.ValueRequired = True
        '
        'uctName
        '
        Me.uctName.Location = New System.Drawing.Point(10, 10)
        Me.uctName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctName.Name = "uctName"
        Me.uctName.TabIndex = 0
        Me.uctName.ValueCaption = "HAB-Name$"
        Me.uctName.ValueMaxLenght = 50
        Me.uctName.ValueRequired = True
        '
        'ucHabCtrlKopf1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlKopf1"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctName As ObraBex.MidetorTextEdit
    Friend WithEvents ucdHab As ObraBex.MidetorDateEdit
    Friend WithEvents ucdDU As ObraBex.MidetorDateEdit
    Friend WithEvents uchFWJ As ObraBex.WfpHelpEdit
    Friend WithEvents uchWaldbesitzer As ObraBex.WfpHelpEdit
    Friend WithEvents uchVertrag As ObraBex.WfpHelpEdit
    Friend WithEvents uchACL As ObraBex.WfpHelpEdit
    Friend WithEvents ucrBemerkungIntern As ObraBex.MidetorRtfEdit
    Friend WithEvents ucrBemerkung As ObraBex.MidetorRtfEdit

End Class


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucHabCtrlKopf2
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
        Me.uchLieferartEk = New ObraBex.WfpHelpEdit()
        Me.uchAbfuhr = New ObraBex.WfpHelpEdit()
        Me.uchRueckeart = New ObraBex.WfpHelpEdit()
        Me.uchEinschlagsart = New ObraBex.WfpHelpEdit()
        Me.uchZugangsart = New ObraBex.WfpHelpEdit()
        Me.uchLieferartVk = New ObraBex.WfpHelpEdit()
        Me.uchObjekt = New ObraBex.WfpHelpEdit()
        Me.uchProjekt = New ObraBex.WfpHelpEdit()
        Me.uctLagerort = New ObraBex.MidetorTextEdit()
        Me.uctAbfOrtName = New ObraBex.MidetorTextEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.uchLieferartEk)
        Me.gcForm.Controls.Add(Me.uchAbfuhr)
        Me.gcForm.Controls.Add(Me.uchRueckeart)
        Me.gcForm.Controls.Add(Me.uchEinschlagsart)
        Me.gcForm.Controls.Add(Me.uchZugangsart)
        Me.gcForm.Controls.Add(Me.uchLieferartVk)
        Me.gcForm.Controls.Add(Me.uchObjekt)
        Me.gcForm.Controls.Add(Me.uchProjekt)
        Me.gcForm.Controls.Add(Me.uctLagerort)
        Me.gcForm.Controls.Add(Me.uctAbfOrtName)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 4
        Me.gcForm.Text = "GroupControl1"
        '
        'uchLieferartEk
        '
        Me.uchLieferartEk.Location = New System.Drawing.Point(10, 190)
        Me.uchLieferartEk.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferartEk.Name = "uchLieferartEk"
        Me.uchLieferartEk.TabIndex = 6
        Me.uchLieferartEk.ValueCaption = "Lieferart-Einkauf$"
        Me.uchLieferartEk.ValueDataTableSQL = Nothing
        '
        'uchAbfuhr
        '
        Me.uchAbfuhr.Location = New System.Drawing.Point(10, 280)
        Me.uchAbfuhr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAbfuhr.Name = "uchAbfuhr"
        Me.uchAbfuhr.TabIndex = 9
        Me.uchAbfuhr.ValueCaption = "Abfuhr$"
        Me.uchAbfuhr.ValueDataTableSQL = Nothing
        '
        'uchRueckeart
        '
        Me.uchRueckeart.Location = New System.Drawing.Point(10, 250)
        Me.uchRueckeart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRueckeart.Name = "uchRueckeart"
        Me.uchRueckeart.TabIndex = 8
        Me.uchRueckeart.ValueCaption = "Rückeart$"
        Me.uchRueckeart.ValueDataTableSQL = Nothing
        '
        'uchEinschlagsart
        '
        Me.uchEinschlagsart.Location = New System.Drawing.Point(10, 220)
        Me.uchEinschlagsart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinschlagsart.Name = "uchEinschlagsart"
        Me.uchEinschlagsart.TabIndex = 7
        Me.uchEinschlagsart.ValueCaption = "Einschlagsart$"
        Me.uchEinschlagsart.ValueDataTableSQL = Nothing
        '
        'uchZugangsart
        '
        Me.uchZugangsart.Location = New System.Drawing.Point(10, 130)
        Me.uchZugangsart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchZugangsart.Name = "uchZugangsart"
        Me.uchZugangsart.TabIndex = 4
        Me.uchZugangsart.ValueCaption = "Zugangsart$"
        Me.uchZugangsart.ValueDataTableSQL = Nothing
        '
        'uchLieferartVk
        '
        Me.uchLieferartVk.Location = New System.Drawing.Point(10, 160)
        Me.uchLieferartVk.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferartVk.Name = "uchLieferartVk"
        Me.uchLieferartVk.TabIndex = 5
        Me.uchLieferartVk.ValueCaption = "Lieferart-Verkauf$"
        Me.uchLieferartVk.ValueDataTableSQL = Nothing
        '
        'uchObjekt
        '
        Me.uchObjekt.Location = New System.Drawing.Point(10, 100)
        Me.uchObjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchObjekt.Name = "uchObjekt"
        Me.uchObjekt.TabIndex = 3
        Me.uchObjekt.ValueCaption = "Objekt$"
        Me.uchObjekt.ValueDataTableSQL = Nothing
        '
        'uchProjekt
        '
        Me.uchProjekt.Location = New System.Drawing.Point(10, 70)
        Me.uchProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchProjekt.Name = "uchProjekt"
        Me.uchProjekt.TabIndex = 2
        Me.uchProjekt.ValueCaption = "Projekt$"
        Me.uchProjekt.ValueDataTableSQL = Nothing
        '
        'uctLagerort
        '
        Me.uctLagerort.Location = New System.Drawing.Point(10, 40)
        Me.uctLagerort.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLagerort.Name = "uctLagerort"
        Me.uctLagerort.TabIndex = 1
        Me.uctLagerort.ValueCaption = "Lagerort$"
        Me.uctLagerort.ValueMaxLenght = 50
        '
        'uctAbfOrtName
        '
        Me.uctAbfOrtName.Location = New System.Drawing.Point(10, 10)
        Me.uctAbfOrtName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAbfOrtName.Name = "uctAbfOrtName"
        Me.uctAbfOrtName.TabIndex = 0
        Me.uctAbfOrtName.ValueCaption = "Abfr. Ort Name$"
        Me.uctAbfOrtName.ValueMaxLenght = 50
        '
        'ucHabCtrlKopf2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlKopf2"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctAbfOrtName As ObraBex.MidetorTextEdit
    Friend WithEvents uctLagerort As ObraBex.MidetorTextEdit
    Friend WithEvents uchObjekt As ObraBex.WfpHelpEdit
    Friend WithEvents uchProjekt As ObraBex.WfpHelpEdit
    Friend WithEvents uchLieferartEk As ObraBex.WfpHelpEdit
    Friend WithEvents uchAbfuhr As ObraBex.WfpHelpEdit
    Friend WithEvents uchRueckeart As ObraBex.WfpHelpEdit
    Friend WithEvents uchEinschlagsart As ObraBex.WfpHelpEdit
    Friend WithEvents uchZugangsart As ObraBex.WfpHelpEdit
    Friend WithEvents uchLieferartVk As ObraBex.WfpHelpEdit

End Class
