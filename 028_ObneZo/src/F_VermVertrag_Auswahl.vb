' Declares a ribbon form whose WithEvents fields hold a ribbon with page groups and buttons, a
' status bar, a grid control with its grid view, and small and large SVG image collections.
' Integer, string and boolean fields hold private form state. The constructor builds the form, and
' Dispose releases the designer's component container before the base form disposes itself.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_VermVertrag_Auswahl
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcVertragAuswahl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiAbbrechenWizz As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiWeiterMitAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKeine As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcVertrag As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVertrag As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiVertrag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBeibehalten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private IdVertragKopf As Integer
    Private IdKopfTable As Integer
    Private strTable As String
    Private intRun As Integer
    Private bolExistVertrag As Boolean = True
    Private onlyExistsArtikel As Boolean = False

    ''' <summary>
    ''' All WithEvents control fields are Nothing until InitializeComponent runs, so it is called
    ''' first, before the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose, not from the finalizer, and only
        ' when it was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base RibbonForm is disposed in both cases.
        MyBase.Dispose(disposing)
    End Sub

End Class
