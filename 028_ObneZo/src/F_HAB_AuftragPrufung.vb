Imports DevExpress.Charts.Native
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports Microsoft.VisualBasic.ApplicationServices

Imports WfpAppComm
Imports WfpAppComm.MainUtils
Imports PelviRio
Imports WfpCommGl.CommConst
Imports WfpCommGl.CommRtns
Imports CalbeTra
Imports CalbeTra.CommGlb
Imports CalbeTra.CommRtnsBase
Imports WfpCommStringsCore.CommConst
Imports WfpCommStringsCore.CommRtnsBase
Imports WfpLocCore


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_HAB_AuftragPrufung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal. When the finalizer calls this
        ' with disposing False, they may already be finalized, so they are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so the ribbon form still releases its own resources. It
        ' comes last so the components are gone before the form itself.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control moves any Handles-bound
    ''' handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents rcRibbon As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents gcHabdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHabdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiDeleteValue As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private pIdHabKopf As Integer = 0
    Private bolReadOnly As Boolean = False

    'Locale Fehlertexte laden und in Collection übernehmen
    'ColStringGrid.Item(1019) > Speichern oder Ergänzungen löschen?
    'ColStringGrid.Item(1020) > Bitte zuerst löschen oder alle Ergänzungen markieren

    '      ColStringGrid.Item(2505) > 'Fehler bei Anfrage: {0} Methode: {1}'
    '      ColStringGrid.Item(2507) > 'Fehler bei Anfrage. Es wurden kein JSON - Werte zurück gegeben.'
    Private ReadOnly ColStringGrid As Collection = C_Loc.LoadColString(2, "340, 431, 432, 447, 451, 455, 459, 463, 467, 471, 475, 479, 483, 487, 491, 495, 499, 503, 507, 511, 515, 519, 521, 542, 563, 566, 567, 568, 569, 570, 571, 572, 573, 574, 575, 576, 723, 724, 725, 726, 727, 728, 729, 868, 949, 1019, 1020, 1112,2094,2095,2487,2486,2140,2141,2945,2946,2505,2507", "")

    ''' <summary>
    ''' Field initializers such as ColStringGrid run before this body, so the message texts are
    ''' loaded before InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

End Class
