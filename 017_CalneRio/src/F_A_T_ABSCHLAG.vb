' Designer half of a DevExpress ribbon form that declares its help and checkbox controls, an
' accounts group box and two SVG image collections, plus private state fields, and builds and
' disposes the form's components.
Imports DevExpress.XtraEditors
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports LanreTo
Imports Vis = ObraBex.Visibilitys
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraVerticalGrid


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_ABSCHLAG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this class bind to these controls' events with Handles clauses.
    ''' </summary>
    Friend WithEvents uchACL As ucHelp
    Friend WithEvents uccERLOESRELEVANT As ucCheckbox
    Friend WithEvents uccWHEN_0_UNTERDRUCK As ucCheckbox
    Friend WithEvents uccSKONTO As ucCheckbox
    Friend WithEvents uccMWST_WIE_HOLZ As ucCheckbox
    Friend WithEvents gcKonten As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchKontoErlos As ucHelp
    Friend WithEvents uchKontoAufwand As ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Variablendeklaration (Member)"

    Private isReadOnly As Boolean

    Private bAusWahl As Boolean

    Private strSubSet As String

    Private bolHelp As Boolean

    Private gvMem As C_GridView_Menu

#End Region

    ''' <summary>
    ''' InitializeComponent runs first, because the WithEvents control fields stay Nothing until it
    ''' creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are disposed only on an explicit Dispose call, not during
        ' finalization, and only when a container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs so the form releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
