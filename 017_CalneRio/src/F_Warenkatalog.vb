' Defines a DevExpress ribbon form whose fields hold ribbon pages, groups and buttons, ObraBex
' input controls, a tab control with a document grid, and SVG image collections. Besides the
' controls, the class keeps per-instance state: several Boolean flags and two integer ids, all
' starting at False or 0, a skin read once from the default look and feel, and a string collection
' filled while the form is constructed. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before handing off to the base
' form.
Imports System.ComponentModel
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports MidetorLocCore.C_Loc
Imports WfpLocCore.C_Loc
Imports MidetorNGgen
Imports JaldeRio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Warenkatalog
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses attach their events, and Friend makes
    ''' them reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents rcWarenkatalog As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' The input fields of the form are ObraBex user controls for numbers, text, help lookups, rich
    ''' text, checkboxes and dates, mixed in with plain DevExpress editors such as the radio group.
    ''' </summary>
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uchWarenGr As ObraBex.ucHelp
    Friend WithEvents uctBezeichnung As ObraBex.ucText
    Friend WithEvents uchEinheit As ObraBex.ucHelp
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents uctFreitext5 As ObraBex.ucText
    Friend WithEvents uctFreitext4 As ObraBex.ucText
    Friend WithEvents uctFreitext3 As ObraBex.ucText
    Friend WithEvents uctFreitext2 As ObraBex.ucText
    Friend WithEvents uctFreitext1 As ObraBex.ucText
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents uccFaktura As ObraBex.ucCheckbox
    Friend WithEvents ucnFreinummer2 As ObraBex.ucNumber
    Friend WithEvents ucnFreinummer1 As ObraBex.ucNumber
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeuUndKopie As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uchMwst As ObraBex.ucHelp
    Friend WithEvents rgNettoBrutto As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents gridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents uchLieferant As ObraBex.ucHelp
    Friend WithEvents uccFreiBit4 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit3 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit1 As ObraBex.ucCheckbox
    Friend WithEvents uchKontoErlos As ObraBex.ucHelp
    Friend WithEvents uchKontoAufwand As ObraBex.ucHelp
    Friend WithEvents uchACLorg As ObraBex.ucHelp
    Friend WithEvents ucdFreiDatum2 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum1 As ObraBex.ucDate
    Friend WithEvents ucGewicht_Netto As ObraBex.ucNumber
    Friend WithEvents ucGewicht_Tara As ObraBex.ucNumber
    Friend WithEvents ucGewicht_Brutto As ObraBex.ucNumber
    Friend WithEvents uchErlosArt As ObraBex.ucHelp
    Friend WithEvents uchKostenArt As ObraBex.ucHelp
    Friend WithEvents uccAbschlagszahlung As ObraBex.ucCheckbox
    Friend WithEvents uchKostenTraeger As ObraBex.ucHelp
    Friend WithEvents uchQuasator As ObraBex.ucHelp
    Friend WithEvents uchKunde As ObraBex.ucHelp
    Friend WithEvents uchTaetigKeit As ObraBex.ucHelp
    Friend WithEvents ucrBeschreibung As ObraBex.ucRTF
    Friend WithEvents uchKommastellen As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uchAdrKat As ObraBex.ucHelp
    Friend WithEvents gcSecondary As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtcVertragData As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpBemerkung As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtpKopfDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents sccKopfDoc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcKopfDoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvKopfDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents peKopfDoc As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents rpgDokumenten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocUp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocDown As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uccMWST_Satz_Erzwingen As ObraBex.ucCheckbox

    ''' <summary>
    ''' The Boolean flags and the integer ids start at False and 0 for every new instance, so a
    ''' freshly constructed form carries no id until one is assigned.
    ''' </summary>
    Dim bolReadOnly As Boolean = False
    Dim IdWarenKatalog As Integer = 0
    Dim bolChange As Boolean = False
    Dim IdSourceWarenKatalog As Integer = 0
    ''' <summary>
    ''' The skin is fetched from UserLookAndFeel.Default once, while the instance is built, and
    ''' being ReadOnly the field can't be pointed at another skin afterwards.
    ''' </summary>
    ReadOnly currentSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
    Dim bolLoad As Boolean = False

    ''' <summary>
    ''' As a field initializer this call runs inside New before InitializeComponent, so the
    ''' collection is already filled while the controls are created. LoadColString receives 0, the
    ''' comma-separated number list as one string, and an empty string.
    ''' </summary>
    Dim colString As Collection = LoadColString(0, "735,823,824,1074,1075,1076,1077,1078,1079,1080,1733,3234,3233", "")

    ''' <summary>
    ''' InitializeComponent must run here before any control field is used, since it is what creates
    ''' and wires them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose, not during finalization, and only
        ' if it was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on both paths, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

End Class
