<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_HAB_Ctrl
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcKopf1 = New DevExpress.XtraEditors.GroupControl()
        Me.uctName = New ObneZo.MidetorControls.MidetorText()
        Me.uchFWJ = New ObneZo.MidetorControls.MidetorHelp()
        Me.ucdHab = New ObneZo.MidetorControls.MidetorDate()
        Me.ucdDU = New ObneZo.MidetorControls.MidetorDate()
        Me.uchACL = New ObneZo.MidetorControls.MidetorHelp()
        Me.ucrBemerkungIntern = New DevExpress.XtraEditors.MemoEdit()
        Me.gcKopf2 = New DevExpress.XtraEditors.GroupControl()
        Me.uchWaldbesitzer = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchZugangsart = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchLieferartVk = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchVertrag = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchAbfuhr = New ObneZo.MidetorControls.MidetorHelp()
        Me.uctAbfOrtName = New ObneZo.MidetorControls.MidetorText()
        Me.uchLieferartEk = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchObjekt = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchEinschlagsart = New ObneZo.MidetorControls.MidetorHelp()
        Me.uctLagerort = New ObneZo.MidetorControls.MidetorText()
        Me.uchRueckeart = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchProjekt = New ObneZo.MidetorControls.MidetorHelp()
        Me.ucrBemerkung = New DevExpress.XtraEditors.MemoEdit()
        Me.ucdFreiDatum5 = New ObneZo.MidetorControls.MidetorDate()
        Me.ucdFreiDatum4 = New ObneZo.MidetorControls.MidetorDate()
        Me.ucdFreiDatum3 = New ObneZo.MidetorControls.MidetorDate()
        Me.ucdFreiDatum2 = New ObneZo.MidetorControls.MidetorDate()
        Me.ucdFreiDatum1 = New ObneZo.MidetorControls.MidetorDate()
        Me.uchRelTable5 = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchRelTable4 = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchRelTable3 = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchRelTable2 = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchRelTable1 = New ObneZo.MidetorControls.MidetorHelp()
        Me.ucnFreiNum5 = New ObneZo.MidetorControls.MidetorNumber()
        Me.ucnFreiNum4 = New ObneZo.MidetorControls.MidetorNumber()
        Me.ucnFreiNum3 = New ObneZo.MidetorControls.MidetorNumber()
        Me.ucnFreiNum2 = New ObneZo.MidetorControls.MidetorNumber()
        Me.ucnFreiNum1 = New ObneZo.MidetorControls.MidetorNumber()
        Me.uctFreiText5 = New ObneZo.MidetorControls.MidetorText()
        Me.uctFreiText4 = New ObneZo.MidetorControls.MidetorText()
        Me.uctFreiText3 = New ObneZo.MidetorControls.MidetorText()
        Me.uctFreiText2 = New ObneZo.MidetorControls.MidetorText()
        Me.uctFreiText1 = New ObneZo.MidetorControls.MidetorText()
        Me.uccFreiBit5 = New DevExpress.XtraEditors.CheckEdit()
        Me.uccFreiBit4 = New DevExpress.XtraEditors.CheckEdit()
        Me.uccFreiBit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.uccFreiBit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.uccFreiBit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.ucdDatumGesperrt = New ObneZo.MidetorControls.MidetorDate()
        Me.ucdDatumFreigabe = New ObneZo.MidetorControls.MidetorDate()
        Me.uctAbgeschlName = New ObneZo.MidetorControls.MidetorText()
        Me.ucdDatumAbgeschl = New ObneZo.MidetorControls.MidetorDate()
        Me.uctGesperrtName = New ObneZo.MidetorControls.MidetorText()
        Me.uctFreigabeName = New ObneZo.MidetorControls.MidetorText()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcKopf1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcKopf1.SuspendLayout()
        CType(Me.uctName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchFWJ.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdHab.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdHab.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDU.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDU.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchACL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucrBemerkungIntern.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcKopf2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcKopf2.SuspendLayout()
        CType(Me.uchWaldbesitzer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchZugangsart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchLieferartVk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchVertrag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchAbfuhr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctAbfOrtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchLieferartEk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchObjekt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchEinschlagsart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctLagerort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRueckeart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchProjekt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucrBemerkung.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum5.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum4.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum3.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumGesperrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumGesperrt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumFreigabe.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumFreigabe.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctAbgeschlName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumAbgeschl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumAbgeschl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctGesperrtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreigabeName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 1
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(1114, 158)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "RibbonPage1"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "RibbonPageGroup1"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 769)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1114, 24)
        '
        'gcKopf1
        '
        Me.gcKopf1.Controls.Add(Me.uctName)
        Me.gcKopf1.Controls.Add(Me.uchFWJ)
        Me.gcKopf1.Controls.Add(Me.ucdHab)
        Me.gcKopf1.Controls.Add(Me.ucdDU)
        Me.gcKopf1.Controls.Add(Me.uchACL)
        Me.gcKopf1.Controls.Add(Me.ucrBemerkungIntern)
        Me.gcKopf1.Location = New System.Drawing.Point(5, 165)
        Me.gcKopf1.Name = "gcKopf1"
        Me.gcKopf1.ShowCaption = False
        Me.gcKopf1.Size = New System.Drawing.Size(465, 220)
        Me.gcKopf1.TabIndex = 63
        Me.gcKopf1.Text = "GroupControl1"
        '
        'uctName
        '
        Me.uctName.Location = New System.Drawing.Point(5, 5)
        Me.uctName.Name = "uctName"
        Me.uctName.Properties.AdvancedModeOptions.Label = "uctName"
        Me.uctName.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uctName.Size = New System.Drawing.Size(220, 34)
        Me.uctName.TabIndex = 41
        Me.uctName.ValueCaption = Nothing
        Me.uctName.ValueEdit = Nothing
        Me.uctName.ValueEnabled = False
        Me.uctName.ValueLock = False
        Me.uctName.ValueRequired = False
        '
        'uchFWJ
        '
        Me.uchFWJ.Location = New System.Drawing.Point(235, 40)
        Me.uchFWJ.Name = "uchFWJ"
        Me.uchFWJ.Properties.AdvancedModeOptions.Label = "uchFWJ"
        Me.uchFWJ.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchFWJ.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchFWJ.Size = New System.Drawing.Size(225, 34)
        Me.uchFWJ.TabIndex = 42
        Me.uchFWJ.ValueCaption = Nothing
        Me.uchFWJ.ValueEdit = Nothing
        Me.uchFWJ.ValueEnabled = False
        Me.uchFWJ.ValueLock = False
        Me.uchFWJ.ValueRequired = False
        '
        'ucdHab
        '
        Me.ucdHab.EditValue = New Date(2025, 2, 14, 0, 0, 0, 0)
        Me.ucdHab.Location = New System.Drawing.Point(235, 5)
        Me.ucdHab.Name = "ucdHab"
        Me.ucdHab.Properties.AdvancedModeOptions.Label = "ucdHab"
        Me.ucdHab.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ucdHab.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdHab.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucdHab.Size = New System.Drawing.Size(110, 34)
        Me.ucdHab.TabIndex = 43
        Me.ucdHab.ValueCaption = Nothing
        Me.ucdHab.ValueEdit = Nothing
        Me.ucdHab.ValueEnabled = False
        Me.ucdHab.ValueLock = False
        Me.ucdHab.ValueRequired = False
        '
        'ucdDU
        '
        Me.ucdDU.EditValue = New Date(2025, 2, 18, 0, 0, 0, 0)
        Me.ucdDU.Location = New System.Drawing.Point(5, 40)
        Me.ucdDU.Name = "ucdDU"
        Me.ucdDU.Properties.AdvancedModeOptions.Label = "ucdDU"
        Me.ucdDU.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ucdDU.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdDU.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucdDU.Size = New System.Drawing.Size(110, 34)
        Me.ucdDU.TabIndex = 44
        Me.ucdDU.ValueCaption = Nothing
        Me.ucdDU.ValueEdit = Nothing
        Me.ucdDU.ValueEnabled = False
        Me.ucdDU.ValueLock = False
        Me.ucdDU.ValueRequired = False
        '
        'uchACL
        '
        Me.uchACL.Location = New System.Drawing.Point(5, 75)
        Me.uchACL.Name = "uchACL"
        Me.uchACL.Properties.AdvancedModeOptions.Label = "uchACL"
        Me.uchACL.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchACL.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchACL.Size = New System.Drawing.Size(225, 34)
        Me.uchACL.TabIndex = 45
        Me.uchACL.ValueCaption = Nothing
        Me.uchACL.ValueEdit = Nothing
        Me.uchACL.ValueEnabled = False
        Me.uchACL.ValueLock = False
        Me.uchACL.ValueRequired = False
        '
        'ucrBemerkungIntern
        '
        Me.ucrBemerkungIntern.Location = New System.Drawing.Point(5, 115)
        Me.ucrBemerkungIntern.Name = "ucrBemerkungIntern"
        Me.ucrBemerkungIntern.Properties.AdvancedModeOptions.Label = "ucrBemerkungIntern"
        Me.ucrBemerkungIntern.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucrBemerkungIntern.Size = New System.Drawing.Size(455, 100)
        Me.ucrBemerkungIntern.TabIndex = 48
        '
        'gcKopf2
        '
        Me.gcKopf2.Controls.Add(Me.uchWaldbesitzer)
        Me.gcKopf2.Controls.Add(Me.uchZugangsart)
        Me.gcKopf2.Controls.Add(Me.uchLieferartVk)
        Me.gcKopf2.Controls.Add(Me.uchVertrag)
        Me.gcKopf2.Controls.Add(Me.uchAbfuhr)
        Me.gcKopf2.Controls.Add(Me.uctAbfOrtName)
        Me.gcKopf2.Controls.Add(Me.uchLieferartEk)
        Me.gcKopf2.Controls.Add(Me.uchObjekt)
        Me.gcKopf2.Controls.Add(Me.uchEinschlagsart)
        Me.gcKopf2.Controls.Add(Me.uctLagerort)
        Me.gcKopf2.Controls.Add(Me.uchRueckeart)
        Me.gcKopf2.Controls.Add(Me.uchProjekt)
        Me.gcKopf2.Location = New System.Drawing.Point(5, 390)
        Me.gcKopf2.Name = "gcKopf2"
        Me.gcKopf2.ShowCaption = False
        Me.gcKopf2.Size = New System.Drawing.Size(465, 220)
        Me.gcKopf2.TabIndex = 64
        Me.gcKopf2.Text = "GroupControl1"
        '
        'uchWaldbesitzer
        '
        Me.uchWaldbesitzer.Location = New System.Drawing.Point(5, 5)
        Me.uchWaldbesitzer.Name = "uchWaldbesitzer"
        Me.uchWaldbesitzer.Properties.AdvancedModeOptions.Label = "uchWaldbesitzer"
        Me.uchWaldbesitzer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchWaldbesitzer.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchWaldbesitzer.Size = New System.Drawing.Size(225, 34)
        Me.uchWaldbesitzer.TabIndex = 50
        Me.uchWaldbesitzer.ValueCaption = Nothing
        Me.uchWaldbesitzer.ValueEdit = Nothing
        Me.uchWaldbesitzer.ValueEnabled = False
        Me.uchWaldbesitzer.ValueLock = False
        Me.uchWaldbesitzer.ValueRequired = False
        '
        'uchZugangsart
        '
        Me.uchZugangsart.Location = New System.Drawing.Point(5, 40)
        Me.uchZugangsart.Name = "uchZugangsart"
        Me.uchZugangsart.Properties.AdvancedModeOptions.Label = "uchZugangsart"
        Me.uchZugangsart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchZugangsart.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchZugangsart.Size = New System.Drawing.Size(225, 34)
        Me.uchZugangsart.TabIndex = 52
        Me.uchZugangsart.ValueCaption = Nothing
        Me.uchZugangsart.ValueEdit = Nothing
        Me.uchZugangsart.ValueEnabled = False
        Me.uchZugangsart.ValueLock = False
        Me.uchZugangsart.ValueRequired = False
        '
        'uchLieferartVk
        '
        Me.uchLieferartVk.Location = New System.Drawing.Point(5, 75)
        Me.uchLieferartVk.Name = "uchLieferartVk"
        Me.uchLieferartVk.Properties.AdvancedModeOptions.Label = "uchLieferartVk"
        Me.uchLieferartVk.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchLieferartVk.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchLieferartVk.Size = New System.Drawing.Size(225, 34)
        Me.uchLieferartVk.TabIndex = 53
        Me.uchLieferartVk.ValueCaption = Nothing
        Me.uchLieferartVk.ValueEdit = Nothing
        Me.uchLieferartVk.ValueEnabled = False
        Me.uchLieferartVk.ValueLock = False
        Me.uchLieferartVk.ValueRequired = False
        '
        'uchVertrag
        '
        Me.uchVertrag.Location = New System.Drawing.Point(235, 5)
        Me.uchVertrag.Name = "uchVertrag"
        Me.uchVertrag.Properties.AdvancedModeOptions.Label = "uchVertrag"
        Me.uchVertrag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchVertrag.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchVertrag.Size = New System.Drawing.Size(225, 34)
        Me.uchVertrag.TabIndex = 58
        Me.uchVertrag.ValueCaption = Nothing
        Me.uchVertrag.ValueEdit = Nothing
        Me.uchVertrag.ValueEnabled = False
        Me.uchVertrag.ValueLock = False
        Me.uchVertrag.ValueRequired = False
        '
        'uchAbfuhr
        '
        Me.uchAbfuhr.Location = New System.Drawing.Point(235, 40)
        Me.uchAbfuhr.Name = "uchAbfuhr"
        Me.uchAbfuhr.Properties.AdvancedModeOptions.Label = "uchAbfuhr"
        Me.uchAbfuhr.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchAbfuhr.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchAbfuhr.Size = New System.Drawing.Size(225, 34)
        Me.uchAbfuhr.TabIndex = 57
        Me.uchAbfuhr.ValueCaption = Nothing
        Me.uchAbfuhr.ValueEdit = Nothing
        Me.uchAbfuhr.ValueEnabled = False
        Me.uchAbfuhr.ValueLock = False
        Me.uchAbfuhr.ValueRequired = False
        '
        'uctAbfOrtName
        '
        Me.uctAbfOrtName.Location = New System.Drawing.Point(235, 180)
        Me.uctAbfOrtName.Name = "uctAbfOrtName"
        Me.uctAbfOrtName.Properties.AdvancedModeOptions.Label = "uctAbfOrtName"
        Me.uctAbfOrtName.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uctAbfOrtName.Size = New System.Drawing.Size(225, 34)
        Me.uctAbfOrtName.TabIndex = 61
        Me.uctAbfOrtName.ValueCaption = Nothing
        Me.uctAbfOrtName.ValueEdit = Nothing
        Me.uctAbfOrtName.ValueEnabled = False
        Me.uctAbfOrtName.ValueLock = False
        Me.uctAbfOrtName.ValueRequired = False
        '
        'uchLieferartEk
        '
        Me.uchLieferartEk.Location = New System.Drawing.Point(5, 110)
        Me.uchLieferartEk.Name = "uchLieferartEk"
        Me.uchLieferartEk.Properties.AdvancedModeOptions.Label = "uchLieferartEk"
        Me.uchLieferartEk.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchLieferartEk.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchLieferartEk.Size = New System.Drawing.Size(225, 34)
        Me.uchLieferartEk.TabIndex = 54
        Me.uchLieferartEk.ValueCaption = Nothing
        Me.uchLieferartEk.ValueEdit = Nothing
        Me.uchLieferartEk.ValueEnabled = False
        Me.uchLieferartEk.ValueLock = False
        Me.uchLieferartEk.ValueRequired = False
        '
        'uchObjekt
        '
        Me.uchObjekt.Location = New System.Drawing.Point(235, 145)
        Me.uchObjekt.Name = "uchObjekt"
        Me.uchObjekt.Properties.AdvancedModeOptions.Label = "uchObjekt"
        Me.uchObjekt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchObjekt.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchObjekt.Size = New System.Drawing.Size(225, 34)
        Me.uchObjekt.TabIndex = 60
        Me.uchObjekt.ValueCaption = Nothing
        Me.uchObjekt.ValueEdit = Nothing
        Me.uchObjekt.ValueEnabled = False
        Me.uchObjekt.ValueLock = False
        Me.uchObjekt.ValueRequired = False
        '
        'uchEinschlagsart
        '
        Me.uchEinschlagsart.Location = New System.Drawing.Point(5, 145)
        Me.uchEinschlagsart.Name = "uchEinschlagsart"
        Me.uchEinschlagsart.Properties.AdvancedModeOptions.Label = "uchEinschlagsart"
        Me.uchEinschlagsart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchEinschlagsart.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchEinschlagsart.Size = New System.Drawing.Size(225, 34)
        Me.uchEinschlagsart.TabIndex = 55
        Me.uchEinschlagsart.ValueCaption = Nothing
        Me.uchEinschlagsart.ValueEdit = Nothing
        Me.uchEinschlagsart.ValueEnabled = False
        Me.uchEinschlagsart.ValueLock = False
        Me.uchEinschlagsart.ValueRequired = False
        '
        'uctLagerort
        '
        Me.uctLagerort.Location = New System.Drawing.Point(235, 75)
        Me.uctLagerort.Name = "uctLagerort"
        Me.uctLagerort.Properties.AdvancedModeOptions.Label = "uctLagerort"
        Me.uctLagerort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uctLagerort.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uctLagerort.Size = New System.Drawing.Size(225, 34)
        Me.uctLagerort.TabIndex = 51
        Me.uctLagerort.ValueCaption = Nothing
        Me.uctLagerort.ValueEdit = Nothing
        Me.uctLagerort.ValueEnabled = False
        Me.uctLagerort.ValueLock = False
        Me.uctLagerort.ValueRequired = False
        '
        'uchRueckeart
        '
        Me.uchRueckeart.Location = New System.Drawing.Point(5, 180)
        Me.uchRueckeart.Name = "uchRueckeart"
        Me.uchRueckeart.Properties.AdvancedModeOptions.Label = "uchRueckeart"
        Me.uchRueckeart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchRueckeart.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchRueckeart.Size = New System.Drawing.Size(225, 34)
        Me.uchRueckeart.TabIndex = 56
        Me.uchRueckeart.ValueCaption = Nothing
        Me.uchRueckeart.ValueEdit = Nothing
        Me.uchRueckeart.ValueEnabled = False
        Me.uchRueckeart.ValueLock = False
        Me.uchRueckeart.ValueRequired = False
        '
        'uchProjekt
        '
        Me.uchProjekt.Location = New System.Drawing.Point(235, 110)
        Me.uchProjekt.Name = "uchProjekt"
        Me.uchProjekt.Properties.AdvancedModeOptions.Label = "uchProjekt"
        Me.uchProjekt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchProjekt.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchProjekt.Size = New System.Drawing.Size(225, 34)
        Me.uchProjekt.TabIndex = 59
        Me.uchProjekt.ValueCaption = Nothing
        Me.uchProjekt.ValueEdit = Nothing
        Me.uchProjekt.ValueEnabled = False
        Me.uchProjekt.ValueLock = False
        Me.uchProjekt.ValueRequired = False
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(5, 615)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Properties.AdvancedModeOptions.Label = "ucrBemerkung"
        Me.ucrBemerkung.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucrBemerkung.Size = New System.Drawing.Size(460, 95)
        Me.ucrBemerkung.TabIndex = 65
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.EditValue = Nothing
        Me.ucdFreiDatum5.Location = New System.Drawing.Point(475, 310)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Properties.AdvancedModeOptions.Label = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum5.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum5.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucdFreiDatum5.Size = New System.Drawing.Size(110, 34)
        Me.ucdFreiDatum5.TabIndex = 76
        Me.ucdFreiDatum5.ValueCaption = Nothing
        Me.ucdFreiDatum5.ValueEdit = Nothing
        Me.ucdFreiDatum5.ValueEnabled = False
        Me.ucdFreiDatum5.ValueLock = False
        Me.ucdFreiDatum5.ValueRequired = False
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.EditValue = Nothing
        Me.ucdFreiDatum4.Location = New System.Drawing.Point(475, 275)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Properties.AdvancedModeOptions.Label = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum4.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum4.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucdFreiDatum4.Size = New System.Drawing.Size(110, 34)
        Me.ucdFreiDatum4.TabIndex = 75
        Me.ucdFreiDatum4.ValueCaption = Nothing
        Me.ucdFreiDatum4.ValueEdit = Nothing
        Me.ucdFreiDatum4.ValueEnabled = False
        Me.ucdFreiDatum4.ValueLock = False
        Me.ucdFreiDatum4.ValueRequired = False
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.EditValue = Nothing
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(475, 240)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Properties.AdvancedModeOptions.Label = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum3.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum3.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(110, 34)
        Me.ucdFreiDatum3.TabIndex = 74
        Me.ucdFreiDatum3.ValueCaption = Nothing
        Me.ucdFreiDatum3.ValueEdit = Nothing
        Me.ucdFreiDatum3.ValueEnabled = False
        Me.ucdFreiDatum3.ValueLock = False
        Me.ucdFreiDatum3.ValueRequired = False
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.EditValue = Nothing
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(475, 205)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Properties.AdvancedModeOptions.Label = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum2.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(110, 34)
        Me.ucdFreiDatum2.TabIndex = 73
        Me.ucdFreiDatum2.ValueCaption = Nothing
        Me.ucdFreiDatum2.ValueEdit = Nothing
        Me.ucdFreiDatum2.ValueEnabled = False
        Me.ucdFreiDatum2.ValueLock = False
        Me.ucdFreiDatum2.ValueRequired = False
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.EditValue = Nothing
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(475, 170)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Properties.AdvancedModeOptions.Label = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum1.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(110, 34)
        Me.ucdFreiDatum1.TabIndex = 72
        Me.ucdFreiDatum1.ValueCaption = Nothing
        Me.ucdFreiDatum1.ValueEdit = Nothing
        Me.ucdFreiDatum1.ValueEnabled = False
        Me.ucdFreiDatum1.ValueLock = False
        Me.ucdFreiDatum1.ValueRequired = False
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New System.Drawing.Point(590, 310)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.Properties.AdvancedModeOptions.Label = "uchRelTable5"
        Me.uchRelTable5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchRelTable5.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchRelTable5.Size = New System.Drawing.Size(225, 34)
        Me.uchRelTable5.TabIndex = 81
        Me.uchRelTable5.ValueCaption = Nothing
        Me.uchRelTable5.ValueEdit = Nothing
        Me.uchRelTable5.ValueEnabled = False
        Me.uchRelTable5.ValueLock = False
        Me.uchRelTable5.ValueRequired = False
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New System.Drawing.Point(590, 275)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.Properties.AdvancedModeOptions.Label = "uchRelTable4"
        Me.uchRelTable4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchRelTable4.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchRelTable4.Size = New System.Drawing.Size(225, 34)
        Me.uchRelTable4.TabIndex = 80
        Me.uchRelTable4.ValueCaption = Nothing
        Me.uchRelTable4.ValueEdit = Nothing
        Me.uchRelTable4.ValueEnabled = False
        Me.uchRelTable4.ValueLock = False
        Me.uchRelTable4.ValueRequired = False
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(590, 240)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Properties.AdvancedModeOptions.Label = "uchRelTable3"
        Me.uchRelTable3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchRelTable3.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchRelTable3.Size = New System.Drawing.Size(225, 34)
        Me.uchRelTable3.TabIndex = 79
        Me.uchRelTable3.ValueCaption = Nothing
        Me.uchRelTable3.ValueEdit = Nothing
        Me.uchRelTable3.ValueEnabled = False
        Me.uchRelTable3.ValueLock = False
        Me.uchRelTable3.ValueRequired = False
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(590, 205)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.Properties.AdvancedModeOptions.Label = "uchRelTable2"
        Me.uchRelTable2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchRelTable2.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchRelTable2.Size = New System.Drawing.Size(225, 34)
        Me.uchRelTable2.TabIndex = 78
        Me.uchRelTable2.ValueCaption = Nothing
        Me.uchRelTable2.ValueEdit = Nothing
        Me.uchRelTable2.ValueEnabled = False
        Me.uchRelTable2.ValueLock = False
        Me.uchRelTable2.ValueRequired = False
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(590, 170)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.Properties.AdvancedModeOptions.Label = "uchRelTable1"
        Me.uchRelTable1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchRelTable1.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uchRelTable1.Size = New System.Drawing.Size(225, 34)
        Me.uchRelTable1.TabIndex = 77
        Me.uchRelTable1.ValueCaption = Nothing
        Me.uchRelTable1.ValueEdit = Nothing
        Me.uchRelTable1.ValueEnabled = False
        Me.uchRelTable1.ValueLock = False
        Me.uchRelTable1.ValueRequired = False
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New System.Drawing.Point(945, 310)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.Properties.AdvancedModeOptions.Label = "ucnFreiNum5"
        Me.ucnFreiNum5.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucnFreiNum5.Size = New System.Drawing.Size(110, 34)
        Me.ucnFreiNum5.TabIndex = 86
        Me.ucnFreiNum5.ValueCaption = Nothing
        Me.ucnFreiNum5.ValueEdit = Nothing
        Me.ucnFreiNum5.ValueEnabled = False
        Me.ucnFreiNum5.ValueLock = False
        Me.ucnFreiNum5.ValueRequired = False
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New System.Drawing.Point(945, 275)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.Properties.AdvancedModeOptions.Label = "ucnFreiNum4"
        Me.ucnFreiNum4.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucnFreiNum4.Size = New System.Drawing.Size(110, 34)
        Me.ucnFreiNum4.TabIndex = 85
        Me.ucnFreiNum4.ValueCaption = Nothing
        Me.ucnFreiNum4.ValueEdit = Nothing
        Me.ucnFreiNum4.ValueEnabled = False
        Me.ucnFreiNum4.ValueLock = False
        Me.ucnFreiNum4.ValueRequired = False
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(945, 240)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Properties.AdvancedModeOptions.Label = "ucnFreiNum3"
        Me.ucnFreiNum3.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucnFreiNum3.Size = New System.Drawing.Size(110, 34)
        Me.ucnFreiNum3.TabIndex = 84
        Me.ucnFreiNum3.ValueCaption = Nothing
        Me.ucnFreiNum3.ValueEdit = Nothing
        Me.ucnFreiNum3.ValueEnabled = False
        Me.ucnFreiNum3.ValueLock = False
        Me.ucnFreiNum3.ValueRequired = False
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(945, 205)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Properties.AdvancedModeOptions.Label = "ucnFreiNum2"
        Me.ucnFreiNum2.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucnFreiNum2.Size = New System.Drawing.Size(110, 34)
        Me.ucnFreiNum2.TabIndex = 83
        Me.ucnFreiNum2.ValueCaption = Nothing
        Me.ucnFreiNum2.ValueEdit = Nothing
        Me.ucnFreiNum2.ValueEnabled = False
        Me.ucnFreiNum2.ValueLock = False
        Me.ucnFreiNum2.ValueRequired = False
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(945, 170)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Properties.AdvancedModeOptions.Label = "ucnFreiNum1"
        Me.ucnFreiNum1.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucnFreiNum1.Size = New System.Drawing.Size(110, 34)
        Me.ucnFreiNum1.TabIndex = 82
        Me.ucnFreiNum1.ValueCaption = Nothing
        Me.ucnFreiNum1.ValueEdit = Nothing
        Me.ucnFreiNum1.ValueEnabled = False
        Me.ucnFreiNum1.ValueLock = False
        Me.ucnFreiNum1.ValueRequired = False
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New System.Drawing.Point(590, 490)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.Properties.AdvancedModeOptions.Label = "uctFreiText5"
        Me.uctFreiText5.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uctFreiText5.Size = New System.Drawing.Size(225, 34)
        Me.uctFreiText5.TabIndex = 91
        Me.uctFreiText5.ValueCaption = Nothing
        Me.uctFreiText5.ValueEdit = Nothing
        Me.uctFreiText5.ValueEnabled = False
        Me.uctFreiText5.ValueLock = False
        Me.uctFreiText5.ValueRequired = False
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New System.Drawing.Point(590, 455)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.Properties.AdvancedModeOptions.Label = "uctFreiText4"
        Me.uctFreiText4.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uctFreiText4.Size = New System.Drawing.Size(225, 34)
        Me.uctFreiText4.TabIndex = 90
        Me.uctFreiText4.ValueCaption = Nothing
        Me.uctFreiText4.ValueEdit = Nothing
        Me.uctFreiText4.ValueEnabled = False
        Me.uctFreiText4.ValueLock = False
        Me.uctFreiText4.ValueRequired = False
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(590, 420)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Properties.AdvancedModeOptions.Label = "uctFreiText3"
        Me.uctFreiText3.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uctFreiText3.Size = New System.Drawing.Size(225, 34)
        Me.uctFreiText3.TabIndex = 89
        Me.uctFreiText3.ValueCaption = Nothing
        Me.uctFreiText3.ValueEdit = Nothing
        Me.uctFreiText3.ValueEnabled = False
        Me.uctFreiText3.ValueLock = False
        Me.uctFreiText3.ValueRequired = False
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(590, 385)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Properties.AdvancedModeOptions.Label = "uctFreiText2"
        Me.uctFreiText2.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uctFreiText2.Size = New System.Drawing.Size(225, 34)
        Me.uctFreiText2.TabIndex = 88
        Me.uctFreiText2.ValueCaption = Nothing
        Me.uctFreiText2.ValueEdit = Nothing
        Me.uctFreiText2.ValueEnabled = False
        Me.uctFreiText2.ValueLock = False
        Me.uctFreiText2.ValueRequired = False
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(590, 350)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Properties.AdvancedModeOptions.Label = "uctFreiText1"
        Me.uctFreiText1.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uctFreiText1.Size = New System.Drawing.Size(225, 34)
        Me.uctFreiText1.TabIndex = 87
        Me.uctFreiText1.ValueCaption = Nothing
        Me.uctFreiText1.ValueEdit = Nothing
        Me.uctFreiText1.ValueEnabled = False
        Me.uctFreiText1.ValueLock = False
        Me.uctFreiText1.ValueRequired = False
        '
        'uccFreiBit5
        '
        Me.uccFreiBit5.Location = New System.Drawing.Point(820, 310)
        Me.uccFreiBit5.Name = "uccFreiBit5"
        Me.uccFreiBit5.Properties.AutoHeight = False
        Me.uccFreiBit5.Properties.Caption = "uccFreiBit5"
        Me.uccFreiBit5.Properties.CheckBoxOptions.Style = CType(4, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.uccFreiBit5.Size = New System.Drawing.Size(110, 35)
        Me.uccFreiBit5.TabIndex = 96
        '
        'uccFreiBit4
        '
        Me.uccFreiBit4.Location = New System.Drawing.Point(820, 275)
        Me.uccFreiBit4.Name = "uccFreiBit4"
        Me.uccFreiBit4.Properties.AutoHeight = False
        Me.uccFreiBit4.Properties.Caption = "uccFreiBit4"
        Me.uccFreiBit4.Properties.CheckBoxOptions.Style = CType(4, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.uccFreiBit4.Size = New System.Drawing.Size(110, 35)
        Me.uccFreiBit4.TabIndex = 95
        '
        'uccFreiBit3
        '
        Me.uccFreiBit3.Location = New System.Drawing.Point(820, 240)
        Me.uccFreiBit3.Name = "uccFreiBit3"
        Me.uccFreiBit3.Properties.AutoHeight = False
        Me.uccFreiBit3.Properties.Caption = "uccFreiBit3"
        Me.uccFreiBit3.Properties.CheckBoxOptions.Style = CType(4, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.uccFreiBit3.Size = New System.Drawing.Size(110, 35)
        Me.uccFreiBit3.TabIndex = 94
        '
        'uccFreiBit2
        '
        Me.uccFreiBit2.Location = New System.Drawing.Point(820, 205)
        Me.uccFreiBit2.Name = "uccFreiBit2"
        Me.uccFreiBit2.Properties.AutoHeight = False
        Me.uccFreiBit2.Properties.Caption = "uccFreiBit2"
        Me.uccFreiBit2.Properties.CheckBoxOptions.Style = CType(4, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.uccFreiBit2.Size = New System.Drawing.Size(110, 35)
        Me.uccFreiBit2.TabIndex = 93
        '
        'uccFreiBit1
        '
        Me.uccFreiBit1.EditValue = True
        Me.uccFreiBit1.Location = New System.Drawing.Point(820, 170)
        Me.uccFreiBit1.Name = "uccFreiBit1"
        Me.uccFreiBit1.Properties.AutoHeight = False
        Me.uccFreiBit1.Properties.Caption = "uccFreiBit1"
        Me.uccFreiBit1.Properties.CheckBoxOptions.Style = CType(4, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.uccFreiBit1.Size = New System.Drawing.Size(110, 35)
        Me.uccFreiBit1.TabIndex = 92
        '
        'ucdDatumGesperrt
        '
        Me.ucdDatumGesperrt.EditValue = Nothing
        Me.ucdDatumGesperrt.Location = New System.Drawing.Point(810, 590)
        Me.ucdDatumGesperrt.Name = "ucdDatumGesperrt"
        Me.ucdDatumGesperrt.Properties.AdvancedModeOptions.Label = "ucdDatumGesperrt"
        Me.ucdDatumGesperrt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdDatumGesperrt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdDatumGesperrt.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucdDatumGesperrt.Size = New System.Drawing.Size(110, 34)
        Me.ucdDatumGesperrt.TabIndex = 98
        Me.ucdDatumGesperrt.ValueCaption = Nothing
        Me.ucdDatumGesperrt.ValueEdit = Nothing
        Me.ucdDatumGesperrt.ValueEnabled = False
        Me.ucdDatumGesperrt.ValueLock = False
        Me.ucdDatumGesperrt.ValueRequired = False
        '
        'ucdDatumFreigabe
        '
        Me.ucdDatumFreigabe.EditValue = Nothing
        Me.ucdDatumFreigabe.Location = New System.Drawing.Point(810, 555)
        Me.ucdDatumFreigabe.Name = "ucdDatumFreigabe"
        Me.ucdDatumFreigabe.Properties.AdvancedModeOptions.Label = "ucdDatumFreigabe"
        Me.ucdDatumFreigabe.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdDatumFreigabe.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdDatumFreigabe.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucdDatumFreigabe.Size = New System.Drawing.Size(110, 34)
        Me.ucdDatumFreigabe.TabIndex = 97
        Me.ucdDatumFreigabe.ValueCaption = Nothing
        Me.ucdDatumFreigabe.ValueEdit = Nothing
        Me.ucdDatumFreigabe.ValueEnabled = False
        Me.ucdDatumFreigabe.ValueLock = False
        Me.ucdDatumFreigabe.ValueRequired = False
        '
        'uctAbgeschlName
        '
        Me.uctAbgeschlName.Location = New System.Drawing.Point(580, 625)
        Me.uctAbgeschlName.Name = "uctAbgeschlName"
        Me.uctAbgeschlName.Properties.AdvancedModeOptions.Label = "uctAbgeschlName"
        Me.uctAbgeschlName.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uctAbgeschlName.Size = New System.Drawing.Size(225, 34)
        Me.uctAbgeschlName.TabIndex = 102
        Me.uctAbgeschlName.ValueCaption = Nothing
        Me.uctAbgeschlName.ValueEdit = Nothing
        Me.uctAbgeschlName.ValueEnabled = False
        Me.uctAbgeschlName.ValueLock = False
        Me.uctAbgeschlName.ValueRequired = False
        '
        'ucdDatumAbgeschl
        '
        Me.ucdDatumAbgeschl.EditValue = New Date(2025, 2, 14, 0, 0, 0, 0)
        Me.ucdDatumAbgeschl.Location = New System.Drawing.Point(810, 625)
        Me.ucdDatumAbgeschl.Name = "ucdDatumAbgeschl"
        Me.ucdDatumAbgeschl.Properties.AdvancedModeOptions.Label = "ucdDatumAbgeschl"
        Me.ucdDatumAbgeschl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ucdDatumAbgeschl.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdDatumAbgeschl.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.ucdDatumAbgeschl.Size = New System.Drawing.Size(110, 34)
        Me.ucdDatumAbgeschl.TabIndex = 99
        Me.ucdDatumAbgeschl.ValueCaption = Nothing
        Me.ucdDatumAbgeschl.ValueEdit = Nothing
        Me.ucdDatumAbgeschl.ValueEnabled = False
        Me.ucdDatumAbgeschl.ValueLock = False
        Me.ucdDatumAbgeschl.ValueRequired = False
        '
        'uctGesperrtName
        '
        Me.uctGesperrtName.Location = New System.Drawing.Point(580, 590)
        Me.uctGesperrtName.Name = "uctGesperrtName"
        Me.uctGesperrtName.Properties.AdvancedModeOptions.Label = "uctGesperrtName"
        Me.uctGesperrtName.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uctGesperrtName.Size = New System.Drawing.Size(225, 34)
        Me.uctGesperrtName.TabIndex = 101
        Me.uctGesperrtName.ValueCaption = Nothing
        Me.uctGesperrtName.ValueEdit = Nothing
        Me.uctGesperrtName.ValueEnabled = False
        Me.uctGesperrtName.ValueLock = False
        Me.uctGesperrtName.ValueRequired = False
        '
        'uctFreigabeName
        '
        Me.uctFreigabeName.Location = New System.Drawing.Point(580, 555)
        Me.uctFreigabeName.Name = "uctFreigabeName"
        Me.uctFreigabeName.Properties.AdvancedModeOptions.Label = "uctFreigabeName"
        Me.uctFreigabeName.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        Me.uctFreigabeName.Size = New System.Drawing.Size(225, 34)
        Me.uctFreigabeName.TabIndex = 100
        Me.uctFreigabeName.ValueCaption = Nothing
        Me.uctFreigabeName.ValueEdit = Nothing
        Me.uctFreigabeName.ValueEnabled = False
        Me.uctFreigabeName.ValueLock = False
        Me.uctFreigabeName.ValueRequired = False
        '
        'F_HAB_Ctrl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1114, 793)
        Me.Controls.Add(Me.ucdDatumGesperrt)
        Me.Controls.Add(Me.ucdDatumFreigabe)
        Me.Controls.Add(Me.uctAbgeschlName)
        Me.Controls.Add(Me.ucdDatumAbgeschl)
        Me.Controls.Add(Me.uctGesperrtName)
        Me.Controls.Add(Me.uctFreigabeName)
        Me.Controls.Add(Me.uccFreiBit5)
        Me.Controls.Add(Me.uccFreiBit4)
        Me.Controls.Add(Me.uccFreiBit3)
        Me.Controls.Add(Me.uccFreiBit2)
        Me.Controls.Add(Me.uccFreiBit1)
        Me.Controls.Add(Me.uctFreiText5)
        Me.Controls.Add(Me.uctFreiText4)
        Me.Controls.Add(Me.uctFreiText3)
        Me.Controls.Add(Me.uctFreiText2)
        Me.Controls.Add(Me.uctFreiText1)
        Me.Controls.Add(Me.ucnFreiNum5)
        Me.Controls.Add(Me.ucnFreiNum4)
        Me.Controls.Add(Me.ucnFreiNum3)
        Me.Controls.Add(Me.ucnFreiNum2)
        Me.Controls.Add(Me.ucnFreiNum1)
        Me.Controls.Add(Me.uchRelTable5)
        Me.Controls.Add(Me.uchRelTable4)
        Me.Controls.Add(Me.uchRelTable3)
        Me.Controls.Add(Me.uchRelTable2)
        Me.Controls.Add(Me.uchRelTable1)
        Me.Controls.Add(Me.ucdFreiDatum5)
        Me.Controls.Add(Me.ucdFreiDatum4)
        Me.Controls.Add(Me.ucdFreiDatum3)
        Me.Controls.Add(Me.ucdFreiDatum2)
        Me.Controls.Add(Me.ucdFreiDatum1)
        Me.Controls.Add(Me.ucrBemerkung)
        Me.Controls.Add(Me.gcKopf2)
        Me.Controls.Add(Me.gcKopf1)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.Name = "F_HAB_Ctrl"
        Me.Ribbon = Me.RibbonControl
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "F_HAB_Ctrl"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcKopf1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcKopf1.ResumeLayout(False)
        CType(Me.uctName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchFWJ.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdHab.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdHab.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDU.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDU.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchACL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucrBemerkungIntern.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcKopf2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcKopf2.ResumeLayout(False)
        CType(Me.uchWaldbesitzer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchZugangsart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchLieferartVk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchVertrag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchAbfuhr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctAbfOrtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchLieferartEk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchObjekt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchEinschlagsart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctLagerort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRueckeart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchProjekt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucrBemerkung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum5.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum4.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum3.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumGesperrt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumGesperrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumFreigabe.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumFreigabe.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctAbgeschlName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumAbgeschl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumAbgeschl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctGesperrtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreigabeName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents gcKopf1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctName As MidetorControls.MidetorText
    Friend WithEvents uchFWJ As MidetorControls.MidetorHelp
    Friend WithEvents ucdHab As MidetorControls.MidetorDate
    Friend WithEvents ucdDU As MidetorControls.MidetorDate
    Friend WithEvents uchACL As MidetorControls.MidetorHelp
    Friend WithEvents ucrBemerkungIntern As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents gcKopf2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchWaldbesitzer As MidetorControls.MidetorHelp
    Friend WithEvents uchZugangsart As MidetorControls.MidetorHelp
    Friend WithEvents uchLieferartVk As MidetorControls.MidetorHelp
    Friend WithEvents uchVertrag As MidetorControls.MidetorHelp
    Friend WithEvents uchAbfuhr As MidetorControls.MidetorHelp
    Friend WithEvents uctAbfOrtName As MidetorControls.MidetorText
    Friend WithEvents uchLieferartEk As MidetorControls.MidetorHelp
    Friend WithEvents uchObjekt As MidetorControls.MidetorHelp
    Friend WithEvents uchEinschlagsart As MidetorControls.MidetorHelp
    Friend WithEvents uctLagerort As MidetorControls.MidetorText
    Friend WithEvents uchRueckeart As MidetorControls.MidetorHelp
    Friend WithEvents uchProjekt As MidetorControls.MidetorHelp
    Friend WithEvents ucrBemerkung As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ucdFreiDatum5 As MidetorControls.MidetorDate
    Friend WithEvents ucdFreiDatum4 As MidetorControls.MidetorDate
    Friend WithEvents ucdFreiDatum3 As MidetorControls.MidetorDate
    Friend WithEvents ucdFreiDatum2 As MidetorControls.MidetorDate
    Friend WithEvents ucdFreiDatum1 As MidetorControls.MidetorDate
    Friend WithEvents uchRelTable5 As MidetorControls.MidetorHelp
    Friend WithEvents uchRelTable4 As MidetorControls.MidetorHelp
    Friend WithEvents uchRelTable3 As MidetorControls.MidetorHelp
    Friend WithEvents uchRelTable2 As MidetorControls.MidetorHelp
    Friend WithEvents uchRelTable1 As MidetorControls.MidetorHelp
    Friend WithEvents ucnFreiNum5 As MidetorControls.MidetorNumber
    Friend WithEvents ucnFreiNum4 As MidetorControls.MidetorNumber
    Friend WithEvents ucnFreiNum3 As MidetorControls.MidetorNumber
    Friend WithEvents ucnFreiNum2 As MidetorControls.MidetorNumber
    Friend WithEvents ucnFreiNum1 As MidetorControls.MidetorNumber
    Friend WithEvents uctFreiText5 As MidetorControls.MidetorText
    Friend WithEvents uctFreiText4 As MidetorControls.MidetorText
    Friend WithEvents uctFreiText3 As MidetorControls.MidetorText
    Friend WithEvents uctFreiText2 As MidetorControls.MidetorText
    Friend WithEvents uctFreiText1 As MidetorControls.MidetorText
    Friend WithEvents uccFreiBit5 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents uccFreiBit4 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents uccFreiBit3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents uccFreiBit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents uccFreiBit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ucdDatumGesperrt As MidetorControls.MidetorDate
    Friend WithEvents ucdDatumFreigabe As MidetorControls.MidetorDate
    Friend WithEvents uctAbgeschlName As MidetorControls.MidetorText
    Friend WithEvents ucdDatumAbgeschl As MidetorControls.MidetorDate
    Friend WithEvents uctGesperrtName As MidetorControls.MidetorText
    Friend WithEvents uctFreigabeName As MidetorControls.MidetorText
End Class
