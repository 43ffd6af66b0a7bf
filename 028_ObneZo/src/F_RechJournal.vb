' Declares the designer-created controls of a ribbon form, such as text and help editors, ribbon
' toggle switches, buttons and SVG image collections, along with private working fields. The
' constructor builds the controls through InitializeComponent, and Dispose releases the shared
' components container before handing off to the base form.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_RechJournal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses, and each field
    ''' stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents uctBIC As ObraBex.ucText
    Friend WithEvents uctIBAN As ObraBex.ucText
    Friend WithEvents uchBank As ObraBex.ucHelp
    Friend WithEvents uchMandant As ObraBex.ucHelp
    Friend WithEvents lbEinzugsdatum As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bsiSepaXSD As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btsiAusRechnung As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents rpgAuszahlungsoption As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btsiAuszahlungFBG As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents bsiAusfuhrungsdatum As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents bbiBezahltSetzten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlleAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiAdr As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenRechnung As DevExpress.XtraBars.BarButtonItem

    Private bolReadOnly As Boolean

    Private focusedGv As GridView
    Private bolLoad As Boolean
    Private LastGC As String

    Private KontoInHaber As String = ""
    ''' <summary>
    ''' Filled once per form instance from a comma-separated list of numeric IDs, and ReadOnly means
    ''' the collection reference cannot be replaced afterwards.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "115,116,705,707,864,938,1000,1082,1472,1477,1478,1479,1480,1481,1482,1483,1484,1485,1486,1487,1488,1489,1492,1493,1494,1495,1496,1497,1499,1500,1878,2025,2633,2753,2754,2755,2776,2935,3189,3190,1491,3840,3841,3842,4157,4486", "")

#Region " zu Modul "

    Private warSepa As String
    Private errSepa As String

#End Region 'zu Modul

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents control fields are unset until it
    ''' completes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose call, where disposing is True, and
        ' only if the container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every path, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

End Class
