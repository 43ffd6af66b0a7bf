' Partial designer half of a DevExpress ribbon form that declares its grids, split containers,
' ribbon check and button items and SVG image collections, plus private state (integer ids,
' read-only and change flags, three DataTables, a check-item list and caption list). The
' constructor fills two read-only string collections from MidetorLocCore.C_Loc.LoadColString
' before calling InitializeComponent, and Dispose releases the designer's component container
' before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gvKopf As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents sccListe As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents sccLos As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents sccPolter As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents sccStamm As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents rpgHABArten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bciHabArt1 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciHabArt2 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciHabArt3 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciHabArt4 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents xtpArtikel As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents rpgArtikel As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAddArtikel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDelArtikel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents sccArtikel As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcArtikel As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvArtikel As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcDef_Artikel As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDef_Artikel As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Plain integer fields start at 0 and the flags below at False unless they are given a value
    ''' elsewhere.
    ''' </summary>
    Private IdHabKopf As Integer
    Private IdAcl As Integer
    Private bolReadOnly As Boolean
    Private parentFormHandle As IntPtr

    ''' <summary>
    ''' Starts True, unlike bolChange, which starts False.
    ''' </summary>
    Private bolShowAusgangRechData As Boolean = True
    Private bolChange As Boolean

#Region "CaptionHAbArt//"

    ''' <summary>
    ''' Both lists start as Nothing, so they must be created before items are added or read.
    ''' </summary>
    Private lHabArt As List(Of DevExpress.XtraBars.BarCheckItem)
    Private CaptionHabArt As List(Of String)

#End Region

#Region "Insert Tabellen (Liste Los Polter)"

    ' nur diese Bezeichnung in GridControl gcKopf verwenden für Bindung via bindingsource
    ' nur diese Bezeichnung in GridControl gcLosdaten und gcPolterdaten verwenden für bindungsource
    Private dtWK As DataTable = Nothing
    ''' <summary>
    ''' All three tables start as Nothing until they are assigned.
    ''' </summary>
    Private dtLos As DataTable = Nothing
    Private dtPolter As DataTable = Nothing

#End Region

#Region "Ribbon Caption String"

    ''' <summary>
    ''' Fixed text "[leer]", kept as a constant so that every use of it reads the same literal.
    ''' </summary>
    Private Const Leer As String = "[leer]"

#End Region

#Region "Ribbon Caption String"

    ''' <summary>
    ''' Resolved once, while the form is being constructed, from the default look and feel. Because
    ''' the field is ReadOnly, a later skin change is not reflected here.
    ''' </summary>
    Private ReadOnly currentSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
    ''' <summary>
    ''' Both collections are ReadOnly, so they can only be assigned in a constructor, which is why
    ''' New fills them.
    ''' </summary>
    Private ReadOnly ColString As Collection
    Private ReadOnly colString2 As Collection
#End Region

    Public Sub New()
        ' Both collections are filled before InitializeComponent runs, so they are already
        ' populated during component setup. The first argument differs between the two calls (0
        ' and 2) and the last argument is empty in both.
        ColString = MidetorLocCore.C_Loc.LoadColString(0, "1041, 1042", "")
        colString2 = MidetorLocCore.C_Loc.LoadColString(2, "340, 431, 432, 447, 451, 455, 459, 463, 467, 471, 475, 479, 483, 487, 491, 495, 499, 503, 507, 511, 515, 519, 521, 542, 563, 566, 567, 568, 569, 570, 571, 572, 573, 574, 575, 576, 757, 827,695,723, 724, 725, 726, 727, 728, 729, 868, 949, 1019, 1020, 1112, 2259, 3797,786,839,682,681,683,684,3801,1528,1530,1527,1525,2536,2540,950,686,687,688,689,690,691,692,759,760,1817,1818,1819,1820,2682,2683,2684", "")

        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container can be Nothing, so the check avoids calling Dispose on Nothing. Components
        ' in it are released only on an explicit dispose.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases, so the base form always gets its own cleanup.
        MyBase.Dispose(disposing)
    End Sub
End Class
