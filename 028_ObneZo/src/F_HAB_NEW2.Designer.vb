Partial Class F_HAB_NEW2
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.uctName = New ObneZo.MidetorControls.MidetorText()
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout = New DevExpress.XtraLayout.LayoutControl()
        Me.uccFreiBit5 = New DevExpress.XtraEditors.CheckEdit()
        Me.uccFreiBit4 = New DevExpress.XtraEditors.CheckEdit()
        Me.uccFreiBit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.uccFreiBit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.uccFreiBit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.uctFreiText5 = New ObneZo.MidetorControls.MidetorText()
        Me.uctFreiText4 = New ObneZo.MidetorControls.MidetorText()
        Me.uctFreiText3 = New ObneZo.MidetorControls.MidetorText()
        Me.uctFreiText2 = New ObneZo.MidetorControls.MidetorText()
        Me.uctFreiText1 = New ObneZo.MidetorControls.MidetorText()
        Me.ucdFreiDatum5 = New ObneZo.MidetorControls.MidetorDate()
        Me.ucdFreiDatum4 = New ObneZo.MidetorControls.MidetorDate()
        Me.ucdFreiDatum3 = New ObneZo.MidetorControls.MidetorDate()
        Me.ucdFreiDatum2 = New ObneZo.MidetorControls.MidetorDate()
        Me.ucdFreiDatum1 = New ObneZo.MidetorControls.MidetorDate()
        Me.ucnFreiNum5 = New ObneZo.MidetorControls.MidetorNumber()
        Me.ucnFreiNum4 = New ObneZo.MidetorControls.MidetorNumber()
        Me.ucnFreiNum3 = New ObneZo.MidetorControls.MidetorNumber()
        Me.ucnFreiNum2 = New ObneZo.MidetorControls.MidetorNumber()
        Me.ucnFreiNum1 = New ObneZo.MidetorControls.MidetorNumber()
        Me.uchRelTable5 = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchRelTable4 = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchRelTable3 = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchRelTable2 = New ObneZo.MidetorControls.MidetorHelp()
        Me.uchRelTable1 = New ObneZo.MidetorControls.MidetorHelp()
        Me.ucdDatumGesperrt = New ObneZo.MidetorControls.MidetorDate()
        Me.ucdDatumFreigabe = New ObneZo.MidetorControls.MidetorDate()
        Me.uctAbgeschlName = New ObneZo.MidetorControls.MidetorText()
        Me.ucdDatumAbgeschl = New ObneZo.MidetorControls.MidetorDate()
        Me.uctGesperrtName = New ObneZo.MidetorControls.MidetorText()
        Me.uctFreigabeName = New ObneZo.MidetorControls.MidetorText()
        Me.ucrBemerkung = New DevExpress.XtraEditors.MemoEdit()
        Me.ucrBemerkungIntern = New DevExpress.XtraEditors.MemoEdit()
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
        Me.uchFWJ = New ObneZo.MidetorControls.MidetorHelp()
        Me.ucdHab = New ObneZo.MidetorControls.MidetorDate()
        Me.ucdDU = New ObneZo.MidetorControls.MidetorDate()
        Me.uchACL = New ObneZo.MidetorControls.MidetorHelp()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.GroupControl1item = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.GroupControl2item = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.uccFreiBit5item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uccFreiBit4item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uccFreiBit3item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uccFreiBit2item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uccFreiBit1item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uctFreiText5item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uctFreiText4item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uctFreiText3item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uctFreiText2item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uctFreiText1item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GroupControl3item = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ucdFreiDatum5item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucdFreiDatum4item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucdFreiDatum3item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucdFreiDatum2item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucdFreiDatum1item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucnFreiNum5item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucnFreiNum4item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucnFreiNum3item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucnFreiNum2item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucnFreiNum1item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GroupControl4item = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.uchRelTable5item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchRelTable4item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchRelTable3item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchRelTable2item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchRelTable1item = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GroupControl5item = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ucdDatumGesperrtitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucdDatumFreigabeitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uctAbgeschlNameitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucdDatumAbgeschlitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uctGesperrtNameitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uctFreigabeNameitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GroupControl6item = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ucrBemerkungitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucrBemerkungInternitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GroupControl7item = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.uchWaldbesitzeritem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchZugangsartitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchLieferartVkitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchVertragitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchAbfuhritem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uctAbfOrtNameitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchLieferartEkitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchObjektitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchEinschlagsartitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uctLagerortitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchRueckeartitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchProjektitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GroupControl8item = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.uctNameitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchFWJitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucdHabitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ucdDUitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.uchACLitem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutConverter1 = New DevExpress.XtraLayout.Converter.LayoutConverter(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F_HAB_NEW2LayoutControl1ConvertedLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.SuspendLayout()
        CType(Me.uccFreiBit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.ucnFreiNum5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumGesperrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumGesperrt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumFreigabe.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumFreigabe.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctAbgeschlName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumAbgeschl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumAbgeschl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctGesperrtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreigabeName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucrBemerkung.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucrBemerkungIntern.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.uchFWJ.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdHab.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdHab.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDU.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDU.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchACL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit5item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit4item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit3item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit2item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uccFreiBit1item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText5item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText4item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText3item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText2item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreiText1item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum5item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum4item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum3item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum2item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdFreiDatum1item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum5item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum4item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum3item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum2item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucnFreiNum1item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable5item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable4item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable3item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable2item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRelTable1item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumGesperrtitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumFreigabeitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctAbgeschlNameitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDatumAbgeschlitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctGesperrtNameitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctFreigabeNameitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl6item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucrBemerkungitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucrBemerkungInternitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl7item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchWaldbesitzeritem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchZugangsartitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchLieferartVkitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchVertragitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchAbfuhritem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctAbfOrtNameitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchLieferartEkitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchObjektitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchEinschlagsartitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctLagerortitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchRueckeartitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchProjektitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl8item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uctNameitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchFWJitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdHabitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucdDUitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uchACLitem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem, Me.BarButtonItem1})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 2
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(1111, 158)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Demo 2"
        Me.BarButtonItem1.Id = 1
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "RibbonPage1"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem1)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "RibbonPageGroup1"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 870)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1111, 24)
        '
        'uctName
        '
        Me.uctName.Location = New System.Drawing.Point(12, 12)
        Me.uctName.Name = "uctName"
        Me.uctName.Properties.AdvancedModeOptions.Label = "uctName"
        Me.uctName.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uctName.Size = New System.Drawing.Size(257, 34)
        Me.uctName.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uctName.TabIndex = 41
        Me.uctName.ValueCaption = Nothing
        Me.uctName.ValueEdit = Nothing
        Me.uctName.ValueEnabled = False
        Me.uctName.ValueLock = False
        Me.uctName.ValueRequired = False
        '
        'F_HAB_NEW2LayoutControl1ConvertedLayout
        '
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uccFreiBit5)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uccFreiBit4)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uccFreiBit3)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uccFreiBit2)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uccFreiBit1)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uctFreiText5)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uctFreiText4)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uctFreiText3)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uctFreiText2)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uctFreiText1)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucdFreiDatum5)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucdFreiDatum4)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucdFreiDatum3)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucdFreiDatum2)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucdFreiDatum1)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucnFreiNum5)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucnFreiNum4)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucnFreiNum3)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucnFreiNum2)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucnFreiNum1)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchRelTable5)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchRelTable4)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchRelTable3)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchRelTable2)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchRelTable1)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucdDatumGesperrt)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucdDatumFreigabe)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uctAbgeschlName)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucdDatumAbgeschl)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uctGesperrtName)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uctFreigabeName)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucrBemerkung)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucrBemerkungIntern)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchWaldbesitzer)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchZugangsart)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchLieferartVk)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchVertrag)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchAbfuhr)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uctAbfOrtName)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchLieferartEk)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchObjekt)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchEinschlagsart)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uctLagerort)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchRueckeart)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchProjekt)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uctName)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchFWJ)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucdHab)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.ucdDU)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Controls.Add(Me.uchACL)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Location = New System.Drawing.Point(0, 158)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Name = "F_HAB_NEW2LayoutControl1ConvertedLayout"
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Root = Me.LayoutControlGroup1
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.Size = New System.Drawing.Size(1111, 736)
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.TabIndex = 79
        '
        'uccFreiBit5
        '
        Me.uccFreiBit5.Location = New System.Drawing.Point(917, 497)
        Me.uccFreiBit5.Name = "uccFreiBit5"
        Me.uccFreiBit5.Properties.AutoHeight = False
        Me.uccFreiBit5.Properties.Caption = "uccFreiBit5"
        Me.uccFreiBit5.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle1
        Me.uccFreiBit5.Size = New System.Drawing.Size(182, 43)
        Me.uccFreiBit5.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uccFreiBit5.TabIndex = 101
        '
        'uccFreiBit4
        '
        Me.uccFreiBit4.Location = New System.Drawing.Point(917, 452)
        Me.uccFreiBit4.Name = "uccFreiBit4"
        Me.uccFreiBit4.Properties.AutoHeight = False
        Me.uccFreiBit4.Properties.Caption = "uccFreiBit4"
        Me.uccFreiBit4.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle1
        Me.uccFreiBit4.Size = New System.Drawing.Size(182, 41)
        Me.uccFreiBit4.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uccFreiBit4.TabIndex = 100
        '
        'uccFreiBit3
        '
        Me.uccFreiBit3.Location = New System.Drawing.Point(917, 405)
        Me.uccFreiBit3.Name = "uccFreiBit3"
        Me.uccFreiBit3.Properties.AutoHeight = False
        Me.uccFreiBit3.Properties.Caption = "uccFreiBit3"
        Me.uccFreiBit3.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle1
        Me.uccFreiBit3.Size = New System.Drawing.Size(182, 43)
        Me.uccFreiBit3.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uccFreiBit3.TabIndex = 99
        '
        'uccFreiBit2
        '
        Me.uccFreiBit2.Location = New System.Drawing.Point(917, 359)
        Me.uccFreiBit2.Name = "uccFreiBit2"
        Me.uccFreiBit2.Properties.AutoHeight = False
        Me.uccFreiBit2.Properties.Caption = "uccFreiBit2"
        Me.uccFreiBit2.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle1
        Me.uccFreiBit2.Size = New System.Drawing.Size(182, 42)
        Me.uccFreiBit2.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uccFreiBit2.TabIndex = 98
        '
        'uccFreiBit1
        '
        Me.uccFreiBit1.EditValue = True
        Me.uccFreiBit1.Location = New System.Drawing.Point(917, 316)
        Me.uccFreiBit1.Name = "uccFreiBit1"
        Me.uccFreiBit1.Properties.AutoHeight = False
        Me.uccFreiBit1.Properties.Caption = "uccFreiBit1"
        Me.uccFreiBit1.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle1
        Me.uccFreiBit1.Size = New System.Drawing.Size(182, 39)
        Me.uccFreiBit1.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uccFreiBit1.TabIndex = 97
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New System.Drawing.Point(555, 468)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.Properties.AdvancedModeOptions.Label = "uctFreiText5"
        Me.uctFreiText5.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uctFreiText5.Size = New System.Drawing.Size(358, 34)
        Me.uctFreiText5.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uctFreiText5.TabIndex = 96
        Me.uctFreiText5.ValueCaption = Nothing
        Me.uctFreiText5.ValueEdit = Nothing
        Me.uctFreiText5.ValueEnabled = False
        Me.uctFreiText5.ValueLock = False
        Me.uctFreiText5.ValueRequired = False
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New System.Drawing.Point(555, 430)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.Properties.AdvancedModeOptions.Label = "uctFreiText4"
        Me.uctFreiText4.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uctFreiText4.Size = New System.Drawing.Size(358, 34)
        Me.uctFreiText4.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uctFreiText4.TabIndex = 95
        Me.uctFreiText4.ValueCaption = Nothing
        Me.uctFreiText4.ValueEdit = Nothing
        Me.uctFreiText4.ValueEnabled = False
        Me.uctFreiText4.ValueLock = False
        Me.uctFreiText4.ValueRequired = False
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(555, 392)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Properties.AdvancedModeOptions.Label = "uctFreiText3"
        Me.uctFreiText3.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uctFreiText3.Size = New System.Drawing.Size(358, 34)
        Me.uctFreiText3.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uctFreiText3.TabIndex = 94
        Me.uctFreiText3.ValueCaption = Nothing
        Me.uctFreiText3.ValueEdit = Nothing
        Me.uctFreiText3.ValueEnabled = False
        Me.uctFreiText3.ValueLock = False
        Me.uctFreiText3.ValueRequired = False
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(555, 354)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Properties.AdvancedModeOptions.Label = "uctFreiText2"
        Me.uctFreiText2.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uctFreiText2.Size = New System.Drawing.Size(358, 34)
        Me.uctFreiText2.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uctFreiText2.TabIndex = 93
        Me.uctFreiText2.ValueCaption = Nothing
        Me.uctFreiText2.ValueEdit = Nothing
        Me.uctFreiText2.ValueEnabled = False
        Me.uctFreiText2.ValueLock = False
        Me.uctFreiText2.ValueRequired = False
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(555, 316)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Properties.AdvancedModeOptions.Label = "uctFreiText1"
        Me.uctFreiText1.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uctFreiText1.Size = New System.Drawing.Size(358, 34)
        Me.uctFreiText1.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uctFreiText1.TabIndex = 92
        Me.uctFreiText1.ValueCaption = Nothing
        Me.uctFreiText1.ValueEdit = Nothing
        Me.uctFreiText1.ValueEnabled = False
        Me.uctFreiText1.ValueLock = False
        Me.uctFreiText1.ValueRequired = False
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.EditValue = Nothing
        Me.ucdFreiDatum5.Location = New System.Drawing.Point(729, 278)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Properties.AdvancedModeOptions.Label = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum5.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum5.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucdFreiDatum5.Size = New System.Drawing.Size(370, 34)
        Me.ucdFreiDatum5.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucdFreiDatum5.TabIndex = 96
        Me.ucdFreiDatum5.ValueCaption = Nothing
        Me.ucdFreiDatum5.ValueEdit = Nothing
        Me.ucdFreiDatum5.ValueEnabled = False
        Me.ucdFreiDatum5.ValueLock = False
        Me.ucdFreiDatum5.ValueRequired = False
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.EditValue = Nothing
        Me.ucdFreiDatum4.Location = New System.Drawing.Point(729, 240)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Properties.AdvancedModeOptions.Label = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum4.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum4.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucdFreiDatum4.Size = New System.Drawing.Size(370, 34)
        Me.ucdFreiDatum4.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucdFreiDatum4.TabIndex = 95
        Me.ucdFreiDatum4.ValueCaption = Nothing
        Me.ucdFreiDatum4.ValueEdit = Nothing
        Me.ucdFreiDatum4.ValueEnabled = False
        Me.ucdFreiDatum4.ValueLock = False
        Me.ucdFreiDatum4.ValueRequired = False
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.EditValue = Nothing
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(729, 202)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Properties.AdvancedModeOptions.Label = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum3.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum3.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(370, 34)
        Me.ucdFreiDatum3.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucdFreiDatum3.TabIndex = 94
        Me.ucdFreiDatum3.ValueCaption = Nothing
        Me.ucdFreiDatum3.ValueEdit = Nothing
        Me.ucdFreiDatum3.ValueEnabled = False
        Me.ucdFreiDatum3.ValueLock = False
        Me.ucdFreiDatum3.ValueRequired = False
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.EditValue = Nothing
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(729, 164)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Properties.AdvancedModeOptions.Label = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum2.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(370, 34)
        Me.ucdFreiDatum2.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucdFreiDatum2.TabIndex = 93
        Me.ucdFreiDatum2.ValueCaption = Nothing
        Me.ucdFreiDatum2.ValueEdit = Nothing
        Me.ucdFreiDatum2.ValueEnabled = False
        Me.ucdFreiDatum2.ValueLock = False
        Me.ucdFreiDatum2.ValueRequired = False
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.EditValue = Nothing
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(729, 126)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Properties.AdvancedModeOptions.Label = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdFreiDatum1.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(370, 34)
        Me.ucdFreiDatum1.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucdFreiDatum1.TabIndex = 92
        Me.ucdFreiDatum1.ValueCaption = Nothing
        Me.ucdFreiDatum1.ValueEdit = Nothing
        Me.ucdFreiDatum1.ValueEnabled = False
        Me.ucdFreiDatum1.ValueLock = False
        Me.ucdFreiDatum1.ValueRequired = False
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New System.Drawing.Point(555, 278)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.Properties.AdvancedModeOptions.Label = "ucnFreiNum5"
        Me.ucnFreiNum5.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucnFreiNum5.Size = New System.Drawing.Size(170, 34)
        Me.ucnFreiNum5.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucnFreiNum5.TabIndex = 91
        Me.ucnFreiNum5.ValueCaption = Nothing
        Me.ucnFreiNum5.ValueEdit = Nothing
        Me.ucnFreiNum5.ValueEnabled = False
        Me.ucnFreiNum5.ValueLock = False
        Me.ucnFreiNum5.ValueRequired = False
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New System.Drawing.Point(555, 240)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.Properties.AdvancedModeOptions.Label = "ucnFreiNum4"
        Me.ucnFreiNum4.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucnFreiNum4.Size = New System.Drawing.Size(170, 34)
        Me.ucnFreiNum4.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucnFreiNum4.TabIndex = 90
        Me.ucnFreiNum4.ValueCaption = Nothing
        Me.ucnFreiNum4.ValueEdit = Nothing
        Me.ucnFreiNum4.ValueEnabled = False
        Me.ucnFreiNum4.ValueLock = False
        Me.ucnFreiNum4.ValueRequired = False
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(555, 202)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Properties.AdvancedModeOptions.Label = "ucnFreiNum3"
        Me.ucnFreiNum3.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucnFreiNum3.Size = New System.Drawing.Size(170, 34)
        Me.ucnFreiNum3.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucnFreiNum3.TabIndex = 89
        Me.ucnFreiNum3.ValueCaption = Nothing
        Me.ucnFreiNum3.ValueEdit = Nothing
        Me.ucnFreiNum3.ValueEnabled = False
        Me.ucnFreiNum3.ValueLock = False
        Me.ucnFreiNum3.ValueRequired = False
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(555, 164)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Properties.AdvancedModeOptions.Label = "ucnFreiNum2"
        Me.ucnFreiNum2.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucnFreiNum2.Size = New System.Drawing.Size(170, 34)
        Me.ucnFreiNum2.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucnFreiNum2.TabIndex = 88
        Me.ucnFreiNum2.ValueCaption = Nothing
        Me.ucnFreiNum2.ValueEdit = Nothing
        Me.ucnFreiNum2.ValueEnabled = False
        Me.ucnFreiNum2.ValueLock = False
        Me.ucnFreiNum2.ValueRequired = False
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(555, 126)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Properties.AdvancedModeOptions.Label = "ucnFreiNum1"
        Me.ucnFreiNum1.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucnFreiNum1.Size = New System.Drawing.Size(170, 34)
        Me.ucnFreiNum1.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucnFreiNum1.TabIndex = 87
        Me.ucnFreiNum1.ValueCaption = Nothing
        Me.ucnFreiNum1.ValueEdit = Nothing
        Me.ucnFreiNum1.ValueEnabled = False
        Me.ucnFreiNum1.ValueLock = False
        Me.ucnFreiNum1.ValueRequired = False
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New System.Drawing.Point(824, 50)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.Properties.AdvancedModeOptions.Label = "uchRelTable5"
        Me.uchRelTable5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchRelTable5.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchRelTable5.Size = New System.Drawing.Size(275, 34)
        Me.uchRelTable5.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchRelTable5.TabIndex = 86
        Me.uchRelTable5.ValueCaption = Nothing
        Me.uchRelTable5.ValueEdit = Nothing
        Me.uchRelTable5.ValueEnabled = False
        Me.uchRelTable5.ValueLock = False
        Me.uchRelTable5.ValueRequired = False
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New System.Drawing.Point(824, 12)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.Properties.AdvancedModeOptions.Label = "uchRelTable4"
        Me.uchRelTable4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchRelTable4.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchRelTable4.Size = New System.Drawing.Size(275, 34)
        Me.uchRelTable4.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchRelTable4.TabIndex = 85
        Me.uchRelTable4.ValueCaption = Nothing
        Me.uchRelTable4.ValueEdit = Nothing
        Me.uchRelTable4.ValueEnabled = False
        Me.uchRelTable4.ValueLock = False
        Me.uchRelTable4.ValueRequired = False
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(555, 88)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Properties.AdvancedModeOptions.Label = "uchRelTable3"
        Me.uchRelTable3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchRelTable3.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchRelTable3.Size = New System.Drawing.Size(544, 34)
        Me.uchRelTable3.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchRelTable3.TabIndex = 84
        Me.uchRelTable3.ValueCaption = Nothing
        Me.uchRelTable3.ValueEdit = Nothing
        Me.uchRelTable3.ValueEnabled = False
        Me.uchRelTable3.ValueLock = False
        Me.uchRelTable3.ValueRequired = False
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(555, 50)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.Properties.AdvancedModeOptions.Label = "uchRelTable2"
        Me.uchRelTable2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchRelTable2.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchRelTable2.Size = New System.Drawing.Size(265, 34)
        Me.uchRelTable2.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchRelTable2.TabIndex = 83
        Me.uchRelTable2.ValueCaption = Nothing
        Me.uchRelTable2.ValueEdit = Nothing
        Me.uchRelTable2.ValueEnabled = False
        Me.uchRelTable2.ValueLock = False
        Me.uchRelTable2.ValueRequired = False
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(555, 12)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.Properties.AdvancedModeOptions.Label = "uchRelTable1"
        Me.uchRelTable1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchRelTable1.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchRelTable1.Size = New System.Drawing.Size(265, 34)
        Me.uchRelTable1.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchRelTable1.TabIndex = 82
        Me.uchRelTable1.ValueCaption = Nothing
        Me.uchRelTable1.ValueEdit = Nothing
        Me.uchRelTable1.ValueEnabled = False
        Me.uchRelTable1.ValueLock = False
        Me.uchRelTable1.ValueRequired = False
        '
        'ucdDatumGesperrt
        '
        Me.ucdDatumGesperrt.EditValue = Nothing
        Me.ucdDatumGesperrt.Location = New System.Drawing.Point(733, 582)
        Me.ucdDatumGesperrt.Name = "ucdDatumGesperrt"
        Me.ucdDatumGesperrt.Properties.AdvancedModeOptions.Label = "ucdDatumGesperrt"
        Me.ucdDatumGesperrt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdDatumGesperrt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdDatumGesperrt.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucdDatumGesperrt.Size = New System.Drawing.Size(366, 34)
        Me.ucdDatumGesperrt.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucdDatumGesperrt.TabIndex = 104
        Me.ucdDatumGesperrt.ValueCaption = Nothing
        Me.ucdDatumGesperrt.ValueEdit = Nothing
        Me.ucdDatumGesperrt.ValueEnabled = False
        Me.ucdDatumGesperrt.ValueLock = False
        Me.ucdDatumGesperrt.ValueRequired = False
        '
        'ucdDatumFreigabe
        '
        Me.ucdDatumFreigabe.EditValue = Nothing
        Me.ucdDatumFreigabe.Location = New System.Drawing.Point(733, 544)
        Me.ucdDatumFreigabe.Name = "ucdDatumFreigabe"
        Me.ucdDatumFreigabe.Properties.AdvancedModeOptions.Label = "ucdDatumFreigabe"
        Me.ucdDatumFreigabe.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdDatumFreigabe.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdDatumFreigabe.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucdDatumFreigabe.Size = New System.Drawing.Size(366, 34)
        Me.ucdDatumFreigabe.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucdDatumFreigabe.TabIndex = 103
        Me.ucdDatumFreigabe.ValueCaption = Nothing
        Me.ucdDatumFreigabe.ValueEdit = Nothing
        Me.ucdDatumFreigabe.ValueEnabled = False
        Me.ucdDatumFreigabe.ValueLock = False
        Me.ucdDatumFreigabe.ValueRequired = False
        '
        'uctAbgeschlName
        '
        Me.uctAbgeschlName.Location = New System.Drawing.Point(12, 620)
        Me.uctAbgeschlName.Name = "uctAbgeschlName"
        Me.uctAbgeschlName.Properties.AdvancedModeOptions.Label = "uctAbgeschlName"
        Me.uctAbgeschlName.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uctAbgeschlName.Size = New System.Drawing.Size(717, 34)
        Me.uctAbgeschlName.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uctAbgeschlName.TabIndex = 108
        Me.uctAbgeschlName.ValueCaption = Nothing
        Me.uctAbgeschlName.ValueEdit = Nothing
        Me.uctAbgeschlName.ValueEnabled = False
        Me.uctAbgeschlName.ValueLock = False
        Me.uctAbgeschlName.ValueRequired = False
        '
        'ucdDatumAbgeschl
        '
        Me.ucdDatumAbgeschl.EditValue = New Date(2025, 2, 14, 0, 0, 0, 0)
        Me.ucdDatumAbgeschl.Location = New System.Drawing.Point(733, 620)
        Me.ucdDatumAbgeschl.Name = "ucdDatumAbgeschl"
        Me.ucdDatumAbgeschl.Properties.AdvancedModeOptions.Label = "ucdDatumAbgeschl"
        Me.ucdDatumAbgeschl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ucdDatumAbgeschl.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdDatumAbgeschl.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucdDatumAbgeschl.Size = New System.Drawing.Size(366, 34)
        Me.ucdDatumAbgeschl.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucdDatumAbgeschl.TabIndex = 105
        Me.ucdDatumAbgeschl.ValueCaption = Nothing
        Me.ucdDatumAbgeschl.ValueEdit = Nothing
        Me.ucdDatumAbgeschl.ValueEnabled = False
        Me.ucdDatumAbgeschl.ValueLock = False
        Me.ucdDatumAbgeschl.ValueRequired = False
        '
        'uctGesperrtName
        '
        Me.uctGesperrtName.Location = New System.Drawing.Point(12, 582)
        Me.uctGesperrtName.Name = "uctGesperrtName"
        Me.uctGesperrtName.Properties.AdvancedModeOptions.Label = "uctGesperrtName"
        Me.uctGesperrtName.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uctGesperrtName.Size = New System.Drawing.Size(717, 34)
        Me.uctGesperrtName.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uctGesperrtName.TabIndex = 107
        Me.uctGesperrtName.ValueCaption = Nothing
        Me.uctGesperrtName.ValueEdit = Nothing
        Me.uctGesperrtName.ValueEnabled = False
        Me.uctGesperrtName.ValueLock = False
        Me.uctGesperrtName.ValueRequired = False
        '
        'uctFreigabeName
        '
        Me.uctFreigabeName.Location = New System.Drawing.Point(12, 544)
        Me.uctFreigabeName.Name = "uctFreigabeName"
        Me.uctFreigabeName.Properties.AdvancedModeOptions.Label = "uctFreigabeName"
        Me.uctFreigabeName.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uctFreigabeName.Size = New System.Drawing.Size(717, 34)
        Me.uctFreigabeName.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uctFreigabeName.TabIndex = 106
        Me.uctFreigabeName.ValueCaption = Nothing
        Me.uctFreigabeName.ValueEdit = Nothing
        Me.uctFreigabeName.ValueEnabled = False
        Me.uctFreigabeName.ValueLock = False
        Me.uctFreigabeName.ValueRequired = False
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(12, 208)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Properties.AdvancedModeOptions.Label = "ucrBemerkung"
        Me.ucrBemerkung.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucrBemerkung.Size = New System.Drawing.Size(539, 104)
        Me.ucrBemerkung.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucrBemerkung.TabIndex = 66
        '
        'ucrBemerkungIntern
        '
        Me.ucrBemerkungIntern.Location = New System.Drawing.Point(12, 126)
        Me.ucrBemerkungIntern.Name = "ucrBemerkungIntern"
        Me.ucrBemerkungIntern.Properties.AdvancedModeOptions.Label = "ucrBemerkungIntern"
        Me.ucrBemerkungIntern.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucrBemerkungIntern.Size = New System.Drawing.Size(539, 78)
        Me.ucrBemerkungIntern.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucrBemerkungIntern.TabIndex = 48
        '
        'uchWaldbesitzer
        '
        Me.uchWaldbesitzer.Location = New System.Drawing.Point(12, 316)
        Me.uchWaldbesitzer.Name = "uchWaldbesitzer"
        Me.uchWaldbesitzer.Properties.AdvancedModeOptions.Label = "uchWaldbesitzer"
        Me.uchWaldbesitzer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchWaldbesitzer.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchWaldbesitzer.Size = New System.Drawing.Size(263, 34)
        Me.uchWaldbesitzer.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchWaldbesitzer.TabIndex = 50
        Me.uchWaldbesitzer.ValueCaption = Nothing
        Me.uchWaldbesitzer.ValueEdit = Nothing
        Me.uchWaldbesitzer.ValueEnabled = False
        Me.uchWaldbesitzer.ValueLock = False
        Me.uchWaldbesitzer.ValueRequired = False
        '
        'uchZugangsart
        '
        Me.uchZugangsart.Location = New System.Drawing.Point(12, 354)
        Me.uchZugangsart.Name = "uchZugangsart"
        Me.uchZugangsart.Properties.AdvancedModeOptions.Label = "uchZugangsart"
        Me.uchZugangsart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchZugangsart.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchZugangsart.Size = New System.Drawing.Size(263, 34)
        Me.uchZugangsart.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchZugangsart.TabIndex = 52
        Me.uchZugangsart.ValueCaption = Nothing
        Me.uchZugangsart.ValueEdit = Nothing
        Me.uchZugangsart.ValueEnabled = False
        Me.uchZugangsart.ValueLock = False
        Me.uchZugangsart.ValueRequired = False
        '
        'uchLieferartVk
        '
        Me.uchLieferartVk.Location = New System.Drawing.Point(12, 392)
        Me.uchLieferartVk.Name = "uchLieferartVk"
        Me.uchLieferartVk.Properties.AdvancedModeOptions.Label = "uchLieferartVk"
        Me.uchLieferartVk.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchLieferartVk.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchLieferartVk.Size = New System.Drawing.Size(263, 34)
        Me.uchLieferartVk.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchLieferartVk.TabIndex = 53
        Me.uchLieferartVk.ValueCaption = Nothing
        Me.uchLieferartVk.ValueEdit = Nothing
        Me.uchLieferartVk.ValueEnabled = False
        Me.uchLieferartVk.ValueLock = False
        Me.uchLieferartVk.ValueRequired = False
        '
        'uchVertrag
        '
        Me.uchVertrag.Location = New System.Drawing.Point(279, 316)
        Me.uchVertrag.Name = "uchVertrag"
        Me.uchVertrag.Properties.AdvancedModeOptions.Label = "uchVertrag"
        Me.uchVertrag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchVertrag.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchVertrag.Size = New System.Drawing.Size(272, 34)
        Me.uchVertrag.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchVertrag.TabIndex = 58
        Me.uchVertrag.ValueCaption = Nothing
        Me.uchVertrag.ValueEdit = Nothing
        Me.uchVertrag.ValueEnabled = False
        Me.uchVertrag.ValueLock = False
        Me.uchVertrag.ValueRequired = False
        '
        'uchAbfuhr
        '
        Me.uchAbfuhr.Location = New System.Drawing.Point(279, 354)
        Me.uchAbfuhr.Name = "uchAbfuhr"
        Me.uchAbfuhr.Properties.AdvancedModeOptions.Label = "uchAbfuhr"
        Me.uchAbfuhr.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchAbfuhr.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchAbfuhr.Size = New System.Drawing.Size(272, 34)
        Me.uchAbfuhr.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchAbfuhr.TabIndex = 57
        Me.uchAbfuhr.ValueCaption = Nothing
        Me.uchAbfuhr.ValueEdit = Nothing
        Me.uchAbfuhr.ValueEnabled = False
        Me.uchAbfuhr.ValueLock = False
        Me.uchAbfuhr.ValueRequired = False
        '
        'uctAbfOrtName
        '
        Me.uctAbfOrtName.Location = New System.Drawing.Point(279, 506)
        Me.uctAbfOrtName.Name = "uctAbfOrtName"
        Me.uctAbfOrtName.Properties.AdvancedModeOptions.Label = "uctAbfOrtName"
        Me.uctAbfOrtName.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uctAbfOrtName.Size = New System.Drawing.Size(272, 34)
        Me.uctAbfOrtName.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uctAbfOrtName.TabIndex = 61
        Me.uctAbfOrtName.ValueCaption = Nothing
        Me.uctAbfOrtName.ValueEdit = Nothing
        Me.uctAbfOrtName.ValueEnabled = False
        Me.uctAbfOrtName.ValueLock = False
        Me.uctAbfOrtName.ValueRequired = False
        '
        'uchLieferartEk
        '
        Me.uchLieferartEk.Location = New System.Drawing.Point(12, 430)
        Me.uchLieferartEk.Name = "uchLieferartEk"
        Me.uchLieferartEk.Properties.AdvancedModeOptions.Label = "uchLieferartEk"
        Me.uchLieferartEk.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchLieferartEk.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchLieferartEk.Size = New System.Drawing.Size(263, 34)
        Me.uchLieferartEk.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchLieferartEk.TabIndex = 54
        Me.uchLieferartEk.ValueCaption = Nothing
        Me.uchLieferartEk.ValueEdit = Nothing
        Me.uchLieferartEk.ValueEnabled = False
        Me.uchLieferartEk.ValueLock = False
        Me.uchLieferartEk.ValueRequired = False
        '
        'uchObjekt
        '
        Me.uchObjekt.Location = New System.Drawing.Point(279, 468)
        Me.uchObjekt.Name = "uchObjekt"
        Me.uchObjekt.Properties.AdvancedModeOptions.Label = "uchObjekt"
        Me.uchObjekt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchObjekt.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchObjekt.Size = New System.Drawing.Size(272, 34)
        Me.uchObjekt.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchObjekt.TabIndex = 60
        Me.uchObjekt.ValueCaption = Nothing
        Me.uchObjekt.ValueEdit = Nothing
        Me.uchObjekt.ValueEnabled = False
        Me.uchObjekt.ValueLock = False
        Me.uchObjekt.ValueRequired = False
        '
        'uchEinschlagsart
        '
        Me.uchEinschlagsart.Location = New System.Drawing.Point(12, 468)
        Me.uchEinschlagsart.Name = "uchEinschlagsart"
        Me.uchEinschlagsart.Properties.AdvancedModeOptions.Label = "uchEinschlagsart"
        Me.uchEinschlagsart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchEinschlagsart.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchEinschlagsart.Size = New System.Drawing.Size(263, 34)
        Me.uchEinschlagsart.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchEinschlagsart.TabIndex = 55
        Me.uchEinschlagsart.ValueCaption = Nothing
        Me.uchEinschlagsart.ValueEdit = Nothing
        Me.uchEinschlagsart.ValueEnabled = False
        Me.uchEinschlagsart.ValueLock = False
        Me.uchEinschlagsart.ValueRequired = False
        '
        'uctLagerort
        '
        Me.uctLagerort.Location = New System.Drawing.Point(279, 392)
        Me.uctLagerort.Name = "uctLagerort"
        Me.uctLagerort.Properties.AdvancedModeOptions.Label = "uctLagerort"
        Me.uctLagerort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uctLagerort.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uctLagerort.Size = New System.Drawing.Size(272, 34)
        Me.uctLagerort.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uctLagerort.TabIndex = 51
        Me.uctLagerort.ValueCaption = Nothing
        Me.uctLagerort.ValueEdit = Nothing
        Me.uctLagerort.ValueEnabled = False
        Me.uctLagerort.ValueLock = False
        Me.uctLagerort.ValueRequired = False
        '
        'uchRueckeart
        '
        Me.uchRueckeart.Location = New System.Drawing.Point(12, 506)
        Me.uchRueckeart.Name = "uchRueckeart"
        Me.uchRueckeart.Properties.AdvancedModeOptions.Label = "uchRueckeart"
        Me.uchRueckeart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchRueckeart.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchRueckeart.Size = New System.Drawing.Size(263, 34)
        Me.uchRueckeart.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchRueckeart.TabIndex = 56
        Me.uchRueckeart.ValueCaption = Nothing
        Me.uchRueckeart.ValueEdit = Nothing
        Me.uchRueckeart.ValueEnabled = False
        Me.uchRueckeart.ValueLock = False
        Me.uchRueckeart.ValueRequired = False
        '
        'uchProjekt
        '
        Me.uchProjekt.Location = New System.Drawing.Point(279, 430)
        Me.uchProjekt.Name = "uchProjekt"
        Me.uchProjekt.Properties.AdvancedModeOptions.Label = "uchProjekt"
        Me.uchProjekt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchProjekt.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchProjekt.Size = New System.Drawing.Size(272, 34)
        Me.uchProjekt.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchProjekt.TabIndex = 59
        Me.uchProjekt.ValueCaption = Nothing
        Me.uchProjekt.ValueEdit = Nothing
        Me.uchProjekt.ValueEnabled = False
        Me.uchProjekt.ValueLock = False
        Me.uchProjekt.ValueRequired = False
        '
        'uchFWJ
        '
        Me.uchFWJ.Location = New System.Drawing.Point(140, 50)
        Me.uchFWJ.Name = "uchFWJ"
        Me.uchFWJ.Properties.AdvancedModeOptions.Label = "uchFWJ"
        Me.uchFWJ.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchFWJ.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchFWJ.Size = New System.Drawing.Size(411, 34)
        Me.uchFWJ.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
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
        Me.ucdHab.Location = New System.Drawing.Point(273, 12)
        Me.ucdHab.Name = "ucdHab"
        Me.ucdHab.Properties.AdvancedModeOptions.Label = "ucdHab"
        Me.ucdHab.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ucdHab.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdHab.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucdHab.Size = New System.Drawing.Size(278, 34)
        Me.ucdHab.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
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
        Me.ucdDU.Location = New System.Drawing.Point(12, 50)
        Me.ucdDU.Name = "ucdDU"
        Me.ucdDU.Properties.AdvancedModeOptions.Label = "ucdDU"
        Me.ucdDU.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ucdDU.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ucdDU.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.ucdDU.Size = New System.Drawing.Size(124, 34)
        Me.ucdDU.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.ucdDU.TabIndex = 44
        Me.ucdDU.ValueCaption = Nothing
        Me.ucdDU.ValueEdit = Nothing
        Me.ucdDU.ValueEnabled = False
        Me.ucdDU.ValueLock = False
        Me.ucdDU.ValueRequired = False
        '
        'uchACL
        '
        Me.uchACL.Location = New System.Drawing.Point(12, 88)
        Me.uchACL.Name = "uchACL"
        Me.uchACL.Properties.AdvancedModeOptions.Label = "uchACL"
        Me.uchACL.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.uchACL.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.uchACL.Size = New System.Drawing.Size(539, 34)
        Me.uchACL.StyleController = Me.F_HAB_NEW2LayoutControl1ConvertedLayout
        Me.uchACL.TabIndex = 45
        Me.uchACL.ValueCaption = Nothing
        Me.uchACL.ValueEdit = Nothing
        Me.uchACL.ValueEnabled = False
        Me.uchACL.ValueLock = False
        Me.uchACL.ValueRequired = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.GroupControl1item})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1111, 736)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'GroupControl1item
        '
        Me.GroupControl1item.GroupBordersVisible = False
        Me.GroupControl1item.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.GroupControl2item, Me.GroupControl3item, Me.GroupControl4item, Me.GroupControl5item, Me.GroupControl6item, Me.GroupControl7item, Me.GroupControl8item})
        Me.GroupControl1item.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1item.Name = "GroupControl1item"
        Me.GroupControl1item.Size = New System.Drawing.Size(1091, 716)
        Me.GroupControl1item.Text = "LayoutControlGroup1"
        '
        'GroupControl2item
        '
        Me.GroupControl2item.GroupBordersVisible = False
        Me.GroupControl2item.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.uccFreiBit5item, Me.uccFreiBit4item, Me.uccFreiBit3item, Me.uccFreiBit2item, Me.uccFreiBit1item, Me.uctFreiText5item, Me.uctFreiText4item, Me.uctFreiText3item, Me.uctFreiText2item, Me.uctFreiText1item})
        Me.GroupControl2item.Location = New System.Drawing.Point(543, 304)
        Me.GroupControl2item.Name = "GroupControl2item"
        Me.GroupControl2item.Size = New System.Drawing.Size(548, 228)
        Me.GroupControl2item.Text = "GroupControl6"
        '
        'uccFreiBit5item
        '
        Me.uccFreiBit5item.Control = Me.uccFreiBit5
        Me.uccFreiBit5item.Location = New System.Drawing.Point(362, 181)
        Me.uccFreiBit5item.Name = "uccFreiBit5item"
        Me.uccFreiBit5item.Size = New System.Drawing.Size(186, 47)
        Me.uccFreiBit5item.TextSize = New System.Drawing.Size(0, 0)
        Me.uccFreiBit5item.TextVisible = False
        '
        'uccFreiBit4item
        '
        Me.uccFreiBit4item.Control = Me.uccFreiBit4
        Me.uccFreiBit4item.Location = New System.Drawing.Point(362, 136)
        Me.uccFreiBit4item.Name = "uccFreiBit4item"
        Me.uccFreiBit4item.Size = New System.Drawing.Size(186, 45)
        Me.uccFreiBit4item.TextSize = New System.Drawing.Size(0, 0)
        Me.uccFreiBit4item.TextVisible = False
        '
        'uccFreiBit3item
        '
        Me.uccFreiBit3item.Control = Me.uccFreiBit3
        Me.uccFreiBit3item.Location = New System.Drawing.Point(362, 89)
        Me.uccFreiBit3item.Name = "uccFreiBit3item"
        Me.uccFreiBit3item.Size = New System.Drawing.Size(186, 47)
        Me.uccFreiBit3item.TextSize = New System.Drawing.Size(0, 0)
        Me.uccFreiBit3item.TextVisible = False
        '
        'uccFreiBit2item
        '
        Me.uccFreiBit2item.Control = Me.uccFreiBit2
        Me.uccFreiBit2item.Location = New System.Drawing.Point(362, 43)
        Me.uccFreiBit2item.Name = "uccFreiBit2item"
        Me.uccFreiBit2item.Size = New System.Drawing.Size(186, 46)
        Me.uccFreiBit2item.TextSize = New System.Drawing.Size(0, 0)
        Me.uccFreiBit2item.TextVisible = False
        '
        'uccFreiBit1item
        '
        Me.uccFreiBit1item.Control = Me.uccFreiBit1
        Me.uccFreiBit1item.Location = New System.Drawing.Point(362, 0)
        Me.uccFreiBit1item.Name = "uccFreiBit1item"
        Me.uccFreiBit1item.Size = New System.Drawing.Size(186, 43)
        Me.uccFreiBit1item.TextSize = New System.Drawing.Size(0, 0)
        Me.uccFreiBit1item.TextVisible = False
        '
        'uctFreiText5item
        '
        Me.uctFreiText5item.Control = Me.uctFreiText5
        Me.uctFreiText5item.Location = New System.Drawing.Point(0, 152)
        Me.uctFreiText5item.Name = "uctFreiText5item"
        Me.uctFreiText5item.Size = New System.Drawing.Size(362, 76)
        Me.uctFreiText5item.TextSize = New System.Drawing.Size(0, 0)
        Me.uctFreiText5item.TextVisible = False
        '
        'uctFreiText4item
        '
        Me.uctFreiText4item.Control = Me.uctFreiText4
        Me.uctFreiText4item.Location = New System.Drawing.Point(0, 114)
        Me.uctFreiText4item.Name = "uctFreiText4item"
        Me.uctFreiText4item.Size = New System.Drawing.Size(362, 38)
        Me.uctFreiText4item.TextSize = New System.Drawing.Size(0, 0)
        Me.uctFreiText4item.TextVisible = False
        '
        'uctFreiText3item
        '
        Me.uctFreiText3item.Control = Me.uctFreiText3
        Me.uctFreiText3item.Location = New System.Drawing.Point(0, 76)
        Me.uctFreiText3item.Name = "uctFreiText3item"
        Me.uctFreiText3item.Size = New System.Drawing.Size(362, 38)
        Me.uctFreiText3item.TextSize = New System.Drawing.Size(0, 0)
        Me.uctFreiText3item.TextVisible = False
        '
        'uctFreiText2item
        '
        Me.uctFreiText2item.Control = Me.uctFreiText2
        Me.uctFreiText2item.Location = New System.Drawing.Point(0, 38)
        Me.uctFreiText2item.Name = "uctFreiText2item"
        Me.uctFreiText2item.Size = New System.Drawing.Size(362, 38)
        Me.uctFreiText2item.TextSize = New System.Drawing.Size(0, 0)
        Me.uctFreiText2item.TextVisible = False
        '
        'uctFreiText1item
        '
        Me.uctFreiText1item.Control = Me.uctFreiText1
        Me.uctFreiText1item.Location = New System.Drawing.Point(0, 0)
        Me.uctFreiText1item.Name = "uctFreiText1item"
        Me.uctFreiText1item.Size = New System.Drawing.Size(362, 38)
        Me.uctFreiText1item.TextSize = New System.Drawing.Size(0, 0)
        Me.uctFreiText1item.TextVisible = False
        '
        'GroupControl3item
        '
        Me.GroupControl3item.GroupBordersVisible = False
        Me.GroupControl3item.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ucdFreiDatum5item, Me.ucdFreiDatum4item, Me.ucdFreiDatum3item, Me.ucdFreiDatum2item, Me.ucdFreiDatum1item, Me.ucnFreiNum5item, Me.ucnFreiNum4item, Me.ucnFreiNum3item, Me.ucnFreiNum2item, Me.ucnFreiNum1item})
        Me.GroupControl3item.Location = New System.Drawing.Point(543, 114)
        Me.GroupControl3item.Name = "GroupControl3item"
        Me.GroupControl3item.Size = New System.Drawing.Size(548, 190)
        Me.GroupControl3item.Text = "GroupControl5"
        '
        'ucdFreiDatum5item
        '
        Me.ucdFreiDatum5item.Control = Me.ucdFreiDatum5
        Me.ucdFreiDatum5item.Location = New System.Drawing.Point(174, 152)
        Me.ucdFreiDatum5item.Name = "ucdFreiDatum5item"
        Me.ucdFreiDatum5item.Size = New System.Drawing.Size(374, 38)
        Me.ucdFreiDatum5item.TextSize = New System.Drawing.Size(0, 0)
        Me.ucdFreiDatum5item.TextVisible = False
        '
        'ucdFreiDatum4item
        '
        Me.ucdFreiDatum4item.Control = Me.ucdFreiDatum4
        Me.ucdFreiDatum4item.Location = New System.Drawing.Point(174, 114)
        Me.ucdFreiDatum4item.Name = "ucdFreiDatum4item"
        Me.ucdFreiDatum4item.Size = New System.Drawing.Size(374, 38)
        Me.ucdFreiDatum4item.TextSize = New System.Drawing.Size(0, 0)
        Me.ucdFreiDatum4item.TextVisible = False
        '
        'ucdFreiDatum3item
        '
        Me.ucdFreiDatum3item.Control = Me.ucdFreiDatum3
        Me.ucdFreiDatum3item.Location = New System.Drawing.Point(174, 76)
        Me.ucdFreiDatum3item.Name = "ucdFreiDatum3item"
        Me.ucdFreiDatum3item.Size = New System.Drawing.Size(374, 38)
        Me.ucdFreiDatum3item.TextSize = New System.Drawing.Size(0, 0)
        Me.ucdFreiDatum3item.TextVisible = False
        '
        'ucdFreiDatum2item
        '
        Me.ucdFreiDatum2item.Control = Me.ucdFreiDatum2
        Me.ucdFreiDatum2item.Location = New System.Drawing.Point(174, 38)
        Me.ucdFreiDatum2item.Name = "ucdFreiDatum2item"
        Me.ucdFreiDatum2item.Size = New System.Drawing.Size(374, 38)
        Me.ucdFreiDatum2item.TextSize = New System.Drawing.Size(0, 0)
        Me.ucdFreiDatum2item.TextVisible = False
        '
        'ucdFreiDatum1item
        '
        Me.ucdFreiDatum1item.Control = Me.ucdFreiDatum1
        Me.ucdFreiDatum1item.Location = New System.Drawing.Point(174, 0)
        Me.ucdFreiDatum1item.Name = "ucdFreiDatum1item"
        Me.ucdFreiDatum1item.Size = New System.Drawing.Size(374, 38)
        Me.ucdFreiDatum1item.TextSize = New System.Drawing.Size(0, 0)
        Me.ucdFreiDatum1item.TextVisible = False
        '
        'ucnFreiNum5item
        '
        Me.ucnFreiNum5item.Control = Me.ucnFreiNum5
        Me.ucnFreiNum5item.Location = New System.Drawing.Point(0, 152)
        Me.ucnFreiNum5item.Name = "ucnFreiNum5item"
        Me.ucnFreiNum5item.Size = New System.Drawing.Size(174, 38)
        Me.ucnFreiNum5item.TextSize = New System.Drawing.Size(0, 0)
        Me.ucnFreiNum5item.TextVisible = False
        '
        'ucnFreiNum4item
        '
        Me.ucnFreiNum4item.Control = Me.ucnFreiNum4
        Me.ucnFreiNum4item.Location = New System.Drawing.Point(0, 114)
        Me.ucnFreiNum4item.Name = "ucnFreiNum4item"
        Me.ucnFreiNum4item.Size = New System.Drawing.Size(174, 38)
        Me.ucnFreiNum4item.TextSize = New System.Drawing.Size(0, 0)
        Me.ucnFreiNum4item.TextVisible = False
        '
        'ucnFreiNum3item
        '
        Me.ucnFreiNum3item.Control = Me.ucnFreiNum3
        Me.ucnFreiNum3item.Location = New System.Drawing.Point(0, 76)
        Me.ucnFreiNum3item.Name = "ucnFreiNum3item"
        Me.ucnFreiNum3item.Size = New System.Drawing.Size(174, 38)
        Me.ucnFreiNum3item.TextSize = New System.Drawing.Size(0, 0)
        Me.ucnFreiNum3item.TextVisible = False
        '
        'ucnFreiNum2item
        '
        Me.ucnFreiNum2item.Control = Me.ucnFreiNum2
        Me.ucnFreiNum2item.Location = New System.Drawing.Point(0, 38)
        Me.ucnFreiNum2item.Name = "ucnFreiNum2item"
        Me.ucnFreiNum2item.Size = New System.Drawing.Size(174, 38)
        Me.ucnFreiNum2item.TextSize = New System.Drawing.Size(0, 0)
        Me.ucnFreiNum2item.TextVisible = False
        '
        'ucnFreiNum1item
        '
        Me.ucnFreiNum1item.Control = Me.ucnFreiNum1
        Me.ucnFreiNum1item.Location = New System.Drawing.Point(0, 0)
        Me.ucnFreiNum1item.Name = "ucnFreiNum1item"
        Me.ucnFreiNum1item.Size = New System.Drawing.Size(174, 38)
        Me.ucnFreiNum1item.TextSize = New System.Drawing.Size(0, 0)
        Me.ucnFreiNum1item.TextVisible = False
        '
        'GroupControl4item
        '
        Me.GroupControl4item.GroupBordersVisible = False
        Me.GroupControl4item.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.uchRelTable5item, Me.uchRelTable4item, Me.uchRelTable3item, Me.uchRelTable2item, Me.uchRelTable1item})
        Me.GroupControl4item.Location = New System.Drawing.Point(543, 0)
        Me.GroupControl4item.Name = "GroupControl4item"
        Me.GroupControl4item.Size = New System.Drawing.Size(548, 114)
        Me.GroupControl4item.Text = "GroupControl4"
        '
        'uchRelTable5item
        '
        Me.uchRelTable5item.Control = Me.uchRelTable5
        Me.uchRelTable5item.Location = New System.Drawing.Point(269, 38)
        Me.uchRelTable5item.Name = "uchRelTable5item"
        Me.uchRelTable5item.Size = New System.Drawing.Size(279, 38)
        Me.uchRelTable5item.TextSize = New System.Drawing.Size(0, 0)
        Me.uchRelTable5item.TextVisible = False
        '
        'uchRelTable4item
        '
        Me.uchRelTable4item.Control = Me.uchRelTable4
        Me.uchRelTable4item.Location = New System.Drawing.Point(269, 0)
        Me.uchRelTable4item.Name = "uchRelTable4item"
        Me.uchRelTable4item.Size = New System.Drawing.Size(279, 38)
        Me.uchRelTable4item.TextSize = New System.Drawing.Size(0, 0)
        Me.uchRelTable4item.TextVisible = False
        '
        'uchRelTable3item
        '
        Me.uchRelTable3item.Control = Me.uchRelTable3
        Me.uchRelTable3item.Location = New System.Drawing.Point(0, 76)
        Me.uchRelTable3item.Name = "uchRelTable3item"
        Me.uchRelTable3item.Size = New System.Drawing.Size(548, 38)
        Me.uchRelTable3item.TextSize = New System.Drawing.Size(0, 0)
        Me.uchRelTable3item.TextVisible = False
        '
        'uchRelTable2item
        '
        Me.uchRelTable2item.Control = Me.uchRelTable2
        Me.uchRelTable2item.Location = New System.Drawing.Point(0, 38)
        Me.uchRelTable2item.Name = "uchRelTable2item"
        Me.uchRelTable2item.Size = New System.Drawing.Size(269, 38)
        Me.uchRelTable2item.TextSize = New System.Drawing.Size(0, 0)
        Me.uchRelTable2item.TextVisible = False
        '
        'uchRelTable1item
        '
        Me.uchRelTable1item.Control = Me.uchRelTable1
        Me.uchRelTable1item.Location = New System.Drawing.Point(0, 0)
        Me.uchRelTable1item.Name = "uchRelTable1item"
        Me.uchRelTable1item.Size = New System.Drawing.Size(269, 38)
        Me.uchRelTable1item.TextSize = New System.Drawing.Size(0, 0)
        Me.uchRelTable1item.TextVisible = False
        '
        'GroupControl5item
        '
        Me.GroupControl5item.GroupBordersVisible = False
        Me.GroupControl5item.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ucdDatumGesperrtitem, Me.ucdDatumFreigabeitem, Me.uctAbgeschlNameitem, Me.ucdDatumAbgeschlitem, Me.uctGesperrtNameitem, Me.uctFreigabeNameitem})
        Me.GroupControl5item.Location = New System.Drawing.Point(0, 532)
        Me.GroupControl5item.Name = "GroupControl5item"
        Me.GroupControl5item.Size = New System.Drawing.Size(1091, 184)
        Me.GroupControl5item.Text = "GroupControl3"
        '
        'ucdDatumGesperrtitem
        '
        Me.ucdDatumGesperrtitem.Control = Me.ucdDatumGesperrt
        Me.ucdDatumGesperrtitem.Location = New System.Drawing.Point(721, 38)
        Me.ucdDatumGesperrtitem.Name = "ucdDatumGesperrtitem"
        Me.ucdDatumGesperrtitem.Size = New System.Drawing.Size(370, 38)
        Me.ucdDatumGesperrtitem.TextSize = New System.Drawing.Size(0, 0)
        Me.ucdDatumGesperrtitem.TextVisible = False
        '
        'ucdDatumFreigabeitem
        '
        Me.ucdDatumFreigabeitem.Control = Me.ucdDatumFreigabe
        Me.ucdDatumFreigabeitem.Location = New System.Drawing.Point(721, 0)
        Me.ucdDatumFreigabeitem.Name = "ucdDatumFreigabeitem"
        Me.ucdDatumFreigabeitem.Size = New System.Drawing.Size(370, 38)
        Me.ucdDatumFreigabeitem.TextSize = New System.Drawing.Size(0, 0)
        Me.ucdDatumFreigabeitem.TextVisible = False
        '
        'uctAbgeschlNameitem
        '
        Me.uctAbgeschlNameitem.Control = Me.uctAbgeschlName
        Me.uctAbgeschlNameitem.Location = New System.Drawing.Point(0, 76)
        Me.uctAbgeschlNameitem.Name = "uctAbgeschlNameitem"
        Me.uctAbgeschlNameitem.Size = New System.Drawing.Size(721, 108)
        Me.uctAbgeschlNameitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uctAbgeschlNameitem.TextVisible = False
        '
        'ucdDatumAbgeschlitem
        '
        Me.ucdDatumAbgeschlitem.Control = Me.ucdDatumAbgeschl
        Me.ucdDatumAbgeschlitem.Location = New System.Drawing.Point(721, 76)
        Me.ucdDatumAbgeschlitem.Name = "ucdDatumAbgeschlitem"
        Me.ucdDatumAbgeschlitem.Size = New System.Drawing.Size(370, 108)
        Me.ucdDatumAbgeschlitem.TextSize = New System.Drawing.Size(0, 0)
        Me.ucdDatumAbgeschlitem.TextVisible = False
        '
        'uctGesperrtNameitem
        '
        Me.uctGesperrtNameitem.Control = Me.uctGesperrtName
        Me.uctGesperrtNameitem.Location = New System.Drawing.Point(0, 38)
        Me.uctGesperrtNameitem.Name = "uctGesperrtNameitem"
        Me.uctGesperrtNameitem.Size = New System.Drawing.Size(721, 38)
        Me.uctGesperrtNameitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uctGesperrtNameitem.TextVisible = False
        '
        'uctFreigabeNameitem
        '
        Me.uctFreigabeNameitem.Control = Me.uctFreigabeName
        Me.uctFreigabeNameitem.Location = New System.Drawing.Point(0, 0)
        Me.uctFreigabeNameitem.Name = "uctFreigabeNameitem"
        Me.uctFreigabeNameitem.Size = New System.Drawing.Size(721, 38)
        Me.uctFreigabeNameitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uctFreigabeNameitem.TextVisible = False
        '
        'GroupControl6item
        '
        Me.GroupControl6item.GroupBordersVisible = False
        Me.GroupControl6item.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ucrBemerkungitem, Me.ucrBemerkungInternitem})
        Me.GroupControl6item.Location = New System.Drawing.Point(0, 114)
        Me.GroupControl6item.Name = "GroupControl6item"
        Me.GroupControl6item.Size = New System.Drawing.Size(543, 190)
        Me.GroupControl6item.Text = "GroupControl1"
        '
        'ucrBemerkungitem
        '
        Me.ucrBemerkungitem.Control = Me.ucrBemerkung
        Me.ucrBemerkungitem.Location = New System.Drawing.Point(0, 82)
        Me.ucrBemerkungitem.Name = "ucrBemerkungitem"
        Me.ucrBemerkungitem.Size = New System.Drawing.Size(543, 108)
        Me.ucrBemerkungitem.TextSize = New System.Drawing.Size(0, 0)
        Me.ucrBemerkungitem.TextVisible = False
        '
        'ucrBemerkungInternitem
        '
        Me.ucrBemerkungInternitem.Control = Me.ucrBemerkungIntern
        Me.ucrBemerkungInternitem.Location = New System.Drawing.Point(0, 0)
        Me.ucrBemerkungInternitem.Name = "ucrBemerkungInternitem"
        Me.ucrBemerkungInternitem.Size = New System.Drawing.Size(543, 82)
        Me.ucrBemerkungInternitem.TextSize = New System.Drawing.Size(0, 0)
        Me.ucrBemerkungInternitem.TextVisible = False
        '
        'GroupControl7item
        '
        Me.GroupControl7item.GroupBordersVisible = False
        Me.GroupControl7item.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.uchWaldbesitzeritem, Me.uchZugangsartitem, Me.uchLieferartVkitem, Me.uchVertragitem, Me.uchAbfuhritem, Me.uctAbfOrtNameitem, Me.uchLieferartEkitem, Me.uchObjektitem, Me.uchEinschlagsartitem, Me.uctLagerortitem, Me.uchRueckeartitem, Me.uchProjektitem})
        Me.GroupControl7item.Location = New System.Drawing.Point(0, 304)
        Me.GroupControl7item.Name = "GroupControl7item"
        Me.GroupControl7item.Size = New System.Drawing.Size(543, 228)
        Me.GroupControl7item.Text = "GroupControl1"
        '
        'uchWaldbesitzeritem
        '
        Me.uchWaldbesitzeritem.Control = Me.uchWaldbesitzer
        Me.uchWaldbesitzeritem.Location = New System.Drawing.Point(0, 0)
        Me.uchWaldbesitzeritem.Name = "uchWaldbesitzeritem"
        Me.uchWaldbesitzeritem.Size = New System.Drawing.Size(267, 38)
        Me.uchWaldbesitzeritem.TextSize = New System.Drawing.Size(0, 0)
        Me.uchWaldbesitzeritem.TextVisible = False
        '
        'uchZugangsartitem
        '
        Me.uchZugangsartitem.Control = Me.uchZugangsart
        Me.uchZugangsartitem.Location = New System.Drawing.Point(0, 38)
        Me.uchZugangsartitem.Name = "uchZugangsartitem"
        Me.uchZugangsartitem.Size = New System.Drawing.Size(267, 38)
        Me.uchZugangsartitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uchZugangsartitem.TextVisible = False
        '
        'uchLieferartVkitem
        '
        Me.uchLieferartVkitem.Control = Me.uchLieferartVk
        Me.uchLieferartVkitem.Location = New System.Drawing.Point(0, 76)
        Me.uchLieferartVkitem.Name = "uchLieferartVkitem"
        Me.uchLieferartVkitem.Size = New System.Drawing.Size(267, 38)
        Me.uchLieferartVkitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uchLieferartVkitem.TextVisible = False
        '
        'uchVertragitem
        '
        Me.uchVertragitem.Control = Me.uchVertrag
        Me.uchVertragitem.Location = New System.Drawing.Point(267, 0)
        Me.uchVertragitem.Name = "uchVertragitem"
        Me.uchVertragitem.Size = New System.Drawing.Size(276, 38)
        Me.uchVertragitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uchVertragitem.TextVisible = False
        '
        'uchAbfuhritem
        '
        Me.uchAbfuhritem.Control = Me.uchAbfuhr
        Me.uchAbfuhritem.Location = New System.Drawing.Point(267, 38)
        Me.uchAbfuhritem.Name = "uchAbfuhritem"
        Me.uchAbfuhritem.Size = New System.Drawing.Size(276, 38)
        Me.uchAbfuhritem.TextSize = New System.Drawing.Size(0, 0)
        Me.uchAbfuhritem.TextVisible = False
        '
        'uctAbfOrtNameitem
        '
        Me.uctAbfOrtNameitem.Control = Me.uctAbfOrtName
        Me.uctAbfOrtNameitem.Location = New System.Drawing.Point(267, 190)
        Me.uctAbfOrtNameitem.Name = "uctAbfOrtNameitem"
        Me.uctAbfOrtNameitem.Size = New System.Drawing.Size(276, 38)
        Me.uctAbfOrtNameitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uctAbfOrtNameitem.TextVisible = False
        '
        'uchLieferartEkitem
        '
        Me.uchLieferartEkitem.Control = Me.uchLieferartEk
        Me.uchLieferartEkitem.Location = New System.Drawing.Point(0, 114)
        Me.uchLieferartEkitem.Name = "uchLieferartEkitem"
        Me.uchLieferartEkitem.Size = New System.Drawing.Size(267, 38)
        Me.uchLieferartEkitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uchLieferartEkitem.TextVisible = False
        '
        'uchObjektitem
        '
        Me.uchObjektitem.Control = Me.uchObjekt
        Me.uchObjektitem.Location = New System.Drawing.Point(267, 152)
        Me.uchObjektitem.Name = "uchObjektitem"
        Me.uchObjektitem.Size = New System.Drawing.Size(276, 38)
        Me.uchObjektitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uchObjektitem.TextVisible = False
        '
        'uchEinschlagsartitem
        '
        Me.uchEinschlagsartitem.Control = Me.uchEinschlagsart
        Me.uchEinschlagsartitem.Location = New System.Drawing.Point(0, 152)
        Me.uchEinschlagsartitem.Name = "uchEinschlagsartitem"
        Me.uchEinschlagsartitem.Size = New System.Drawing.Size(267, 38)
        Me.uchEinschlagsartitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uchEinschlagsartitem.TextVisible = False
        '
        'uctLagerortitem
        '
        Me.uctLagerortitem.Control = Me.uctLagerort
        Me.uctLagerortitem.Location = New System.Drawing.Point(267, 76)
        Me.uctLagerortitem.Name = "uctLagerortitem"
        Me.uctLagerortitem.Size = New System.Drawing.Size(276, 38)
        Me.uctLagerortitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uctLagerortitem.TextVisible = False
        '
        'uchRueckeartitem
        '
        Me.uchRueckeartitem.Control = Me.uchRueckeart
        Me.uchRueckeartitem.Location = New System.Drawing.Point(0, 190)
        Me.uchRueckeartitem.Name = "uchRueckeartitem"
        Me.uchRueckeartitem.Size = New System.Drawing.Size(267, 38)
        Me.uchRueckeartitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uchRueckeartitem.TextVisible = False
        '
        'uchProjektitem
        '
        Me.uchProjektitem.Control = Me.uchProjekt
        Me.uchProjektitem.Location = New System.Drawing.Point(267, 114)
        Me.uchProjektitem.Name = "uchProjektitem"
        Me.uchProjektitem.Size = New System.Drawing.Size(276, 38)
        Me.uchProjektitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uchProjektitem.TextVisible = False
        '
        'GroupControl8item
        '
        Me.GroupControl8item.GroupBordersVisible = False
        Me.GroupControl8item.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.uctNameitem, Me.uchFWJitem, Me.ucdHabitem, Me.ucdDUitem, Me.uchACLitem})
        Me.GroupControl8item.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl8item.Name = "GroupControl8item"
        Me.GroupControl8item.Size = New System.Drawing.Size(543, 114)
        Me.GroupControl8item.Text = "GroupControl1"
        '
        'uctNameitem
        '
        Me.uctNameitem.Control = Me.uctName
        Me.uctNameitem.Location = New System.Drawing.Point(0, 0)
        Me.uctNameitem.Name = "uctNameitem"
        Me.uctNameitem.Size = New System.Drawing.Size(261, 38)
        Me.uctNameitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uctNameitem.TextVisible = False
        '
        'uchFWJitem
        '
        Me.uchFWJitem.Control = Me.uchFWJ
        Me.uchFWJitem.Location = New System.Drawing.Point(128, 38)
        Me.uchFWJitem.Name = "uchFWJitem"
        Me.uchFWJitem.Size = New System.Drawing.Size(415, 38)
        Me.uchFWJitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uchFWJitem.TextVisible = False
        '
        'ucdHabitem
        '
        Me.ucdHabitem.Control = Me.ucdHab
        Me.ucdHabitem.Location = New System.Drawing.Point(261, 0)
        Me.ucdHabitem.Name = "ucdHabitem"
        Me.ucdHabitem.Size = New System.Drawing.Size(282, 38)
        Me.ucdHabitem.TextSize = New System.Drawing.Size(0, 0)
        Me.ucdHabitem.TextVisible = False
        '
        'ucdDUitem
        '
        Me.ucdDUitem.Control = Me.ucdDU
        Me.ucdDUitem.Location = New System.Drawing.Point(0, 38)
        Me.ucdDUitem.Name = "ucdDUitem"
        Me.ucdDUitem.Size = New System.Drawing.Size(128, 38)
        Me.ucdDUitem.TextSize = New System.Drawing.Size(0, 0)
        Me.ucdDUitem.TextVisible = False
        '
        'uchACLitem
        '
        Me.uchACLitem.Control = Me.uchACL
        Me.uchACLitem.Location = New System.Drawing.Point(0, 76)
        Me.uchACLitem.Name = "uchACLitem"
        Me.uchACLitem.Size = New System.Drawing.Size(543, 38)
        Me.uchACLitem.TextSize = New System.Drawing.Size(0, 0)
        Me.uchACLitem.TextVisible = False
        '
        'F_HAB_NEW2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1111, 894)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.F_HAB_NEW2LayoutControl1ConvertedLayout)
        Me.Controls.Add(Me.RibbonControl)
        Me.Name = "F_HAB_NEW2"
        Me.Ribbon = Me.RibbonControl
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "F_HAB_NEW2"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F_HAB_NEW2LayoutControl1ConvertedLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.F_HAB_NEW2LayoutControl1ConvertedLayout.ResumeLayout(False)
        CType(Me.uccFreiBit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.ucnFreiNum5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumGesperrt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumGesperrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumFreigabe.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumFreigabe.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctAbgeschlName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumAbgeschl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumAbgeschl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctGesperrtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreigabeName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucrBemerkung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucrBemerkungIntern.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.uchFWJ.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdHab.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdHab.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDU.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDU.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchACL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit5item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit4item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit3item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit2item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uccFreiBit1item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText5item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText4item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText3item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText2item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreiText1item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum5item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum4item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum3item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum2item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdFreiDatum1item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum5item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum4item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum3item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum2item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucnFreiNum1item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable5item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable4item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable3item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable2item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRelTable1item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumGesperrtitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumFreigabeitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctAbgeschlNameitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDatumAbgeschlitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctGesperrtNameitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctFreigabeNameitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl6item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucrBemerkungitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucrBemerkungInternitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl7item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchWaldbesitzeritem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchZugangsartitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchLieferartVkitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchVertragitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchAbfuhritem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctAbfOrtNameitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchLieferartEkitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchObjektitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchEinschlagsartitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctLagerortitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchRueckeartitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchProjektitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl8item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uctNameitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchFWJitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdHabitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucdDUitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uchACLitem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
