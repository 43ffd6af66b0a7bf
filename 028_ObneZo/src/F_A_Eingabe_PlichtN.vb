' Declares the designer half of a ribbon form built around a tree list, with a ribbon of action
' groups and buttons, a status bar, a group control, tree list columns, two check-edit editors and
' two SVG image collections. The constructor calls InitializeComponent, which creates these
' controls. Handlers in the other half of the partial class attach to them through Handles
' clauses. A localized collection is loaded once per instance by a field initializer, and Dispose
' releases the designer container before the base form.
Imports CalneRio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_Eingabe_PlichtN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, a method with a Handles clause on one of them
    ''' is attached when the field is assigned, and reassigning the field moves the handler to the
    ''' new object.
    ''' </summary>
    Friend WithEvents rcEingabeFelder As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Each tree list column is its own field, so code can read or set cell values by column;
    ''' renaming one means updating every Handles clause and reference to it.
    ''' </summary>
    Friend WithEvents tlEingabe As DevExpress.XtraTreeList.TreeList
    Friend WithEvents tlcTreeview As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents tlcEingabe As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents tlcPlicht As DevExpress.XtraTreeList.Columns.TreeListColumn
    ''' <summary>
    ''' Repository items are shared editor templates: a column assigned one edits its cells with
    ''' that editor instead of owning a control of its own.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents tlcID As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents tlcOLD As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAlleEingabe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAllePlicht As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiErweiternReduzieren As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiAusgewahlteGruppeErweitern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusgewahlteGruppeReduzieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlleGruppeErweitern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlleGruppeReduzieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents tlcMobile As DevExpress.XtraTreeList.Columns.TreeListColumn

    Private ReadOnly bolChange As Boolean
    ''' <summary>
    ''' Field initializers run after the base RibbonForm constructor but before the body of New, so
    ''' ColString is already filled when InitializeComponent builds the controls. The call runs once
    ''' per form instance.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "20,66,67,68,70,172,173,174,176,177,205,311,331,340,431,432,433,435,447,451,455,459,463,467,471,475,479,483,487,491,495,499,434,503,507,511,515,519,520,521,522,523,524,525,526,527,528,529,530,531,532,533,534,535,536,537,538,539,540,541,542,543,544,545,546,547,548,549,550,551,552,553,554,555,556,557,558,559,560,561,562,563,564,565,566,567,568,569,570,571,572,573,574,575,576,577,578,580,581,582,867,868,1375,1461,1464,1465,1466,949,987,950,328,2181,2255,2256,2257,2258,2077,2966,2957,2958,2959,2960,91,1308,1324,1325,1326,1327,1328,1329,1557,1377,1330,1302,1303,1304,1305,1306,1309,1310,1311,1312,1313,1314,1315,1316,1317,1318,1319,1321,1322,1323,1373,2149,2150,3193,1550,1546,2818,2819,2820,2821,2822,2823,2824,2825,2826,2827,2828,2829,2830,2831,2832,3229,797,697,3231,1863,1529,1551,1528,1530,1527,1547,1548,1646,1651,
                            1002,1004,1005,1763,1006,1764,1007,869,1008,1009,1010,1012,1013,924,167,168,165,3222,166,97,992,993,98,99,994,995,100,2271,2679,2417,2278,2283,
                            86,87,88,89,101,102,103,104,1473,1474,110,111,1880,113,114,115,116,118,119,120,121,122,710,711,712,842,1342,1343,1344,1345,1346,1347,1348,
                            1349,1350,1351,1357,1358,1359,1360,1361,2798,2799,2800,2801,2802,1362,1363,1364,1365,1366,1352,1353,1354,1355,1356,1367,1368,1369,1370,1371,
                            2188,2184,2185,2186,2187,2190,301,302,303,304,305,306,307,2815,308,309,44,310,46,47,48,49,50,51,52,53,620,106,107,34,1877,
                            197,1969,128,132,129,130,131,798,799,2875,199,200,2144,2145,2151,2146,2148,22,24,25,169,170,171,1372,2142,1183,1683,1684,2119,2120,2284,2286,1725,4575,1476,3312,3317,3318,3319,4024,3010,3011,3012,3013,3014,3739,3738,3757,3756,3005,3735,3736,4276,3157,4381,4382,4383,4384,4385,4386,4387,4388,4389,4390,4391,4392,4393,4394,4395,4403,4404,2102,1970,4435,4223,4801,4808,5077", "")

    ''' <summary>
    ''' InitializeComponent must run first: until it does, every control field above is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose. When disposing is False the call
        ' comes from finalization, and other managed objects may already be gone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
