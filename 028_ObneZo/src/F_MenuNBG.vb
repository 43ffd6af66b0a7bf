' Holds the designer-side declarations and lifetime handling of a DevExpress ribbon form whose
' ribbon buttons, text, colour, checkbox, number and picture editors, SVG image collections and
' open-file dialog are WithEvents fields that InitializeComponent creates when New runs. Three
' plain fields hold per-instance state, and a read-only collection is loaded once per instance
' during construction.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports LanreTo
Imports JaldeRio

Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports CalneRio




<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_MenuNBG
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	'Eingabe von Elementen
	'=====================

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents control field stays Nothing until InitializeComponent assigns it, so no code
    ''' may touch these controls before the constructor has run.
    ''' </summary>
    Friend WithEvents rcMenu As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uctName As ObraBex.ucText
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccForTile As ObraBex.ucCheckbox
    Friend WithEvents cpeFarbe As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents lcFarbe As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uctImageGroup32 As ObraBex.ucText
    Friend WithEvents uctImageGroup16 As ObraBex.ucText
    Friend WithEvents uctImageTile As ObraBex.ucText
    Friend WithEvents ofdImage As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sbGroup16Add As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents sbGroup16Del As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents peImgTile As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents sbTileDel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbTileAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbGroup32Del As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbGroup32Add As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents peImgGr32 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents peImgGr16 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents ucnLizenzAnzahl As ObraBex.ucNumber

	''' <summary>
	''' These start as Nothing, False and Nothing, and nothing here assigns them.
	''' </summary>
	Private strAction As String
	Private bolChange As Boolean
	Private strGroupTag As String
	''' <summary>
	''' Being a field initializer, this call runs once per instance inside the constructor before
	''' InitializeComponent, so the collection already exists while the controls are being built;
	''' ReadOnly prevents reassignment but not changes to the collection's contents.
	''' </summary>
	Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "1279, 1280, 1281", "")

    ''' <summary>
    ''' The constructor does nothing beyond building the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed cleanup runs only on an explicit Dispose and only when a component container was
        ' created, which avoids a null dereference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the form's window handle and child controls are released
        ' even when no container exists.
        MyBase.Dispose(disposing)
    End Sub

End Class
