' Designer half of a DevExpress ribbon form that declares its components: a ribbon page with
' action groups, bar buttons, a toggle-switch edit item, two SVG image collections, a status bar
' and a ucGMap map control, plus private state fields. The WithEvents declarations let event
' handlers bind to these controls through Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_GMapEditGeo
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose, not during finalization, and
        ' components stays Nothing when no container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form always runs its own cleanup, whichever branch was taken.
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents rcMap As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiServer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiServerCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucMap As ZenroRa.ucGMap
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteLastPoint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents beiEditMode As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ritsEditMode As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Collection here is the Visual Basic Collection type, whose indexing starts at 1, not 0.
    ''' </summary>
    Private ColString As Collection
    ''' <summary>
    ''' ReadOnly means this can only be set at declaration or in a constructor, so it stays fixed
    ''' for the form's lifetime.
    ''' </summary>
    Private ReadOnly geoTyp As String
    Private strGeoGuid As String
    Private IdTable As String
    ''' <summary>
    ''' Both start as Nothing and False until code assigns them.
    ''' </summary>
    Private CurrentMarker As GMap.NET.WindowsForms.GMapMarker
    Private IsDraggingMarker As Boolean
End Class
