' Designer part of a ribbon form: it declares the toolbar button, the SVG image sets and the state
' fields, builds the controls in the constructor, and frees the component container on disposal.
Imports ObraBex.UcTools
Imports MidetorLocCore
Imports ObneZo.DbMgr

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Lager_Buchung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents bbiZert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private IdT_Lager As Integer
    Private IdT_LagerActual As Integer
    Private IdLagerBuchungKopf As Integer
    Private bolReadOnly As Boolean
    Private bolChange As Boolean = False
    ''' <summary>
    ''' Field initializers run before the constructor body, so these strings are loaded before
    ''' InitializeComponent and are shared by every later use on this form.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(2, "4017,4567", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, and the check skips forms for
        ' which the designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
