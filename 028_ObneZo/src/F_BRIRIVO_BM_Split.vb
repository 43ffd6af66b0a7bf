' Designer-side part of a DevExpress ribbon form. It declares a ribbon with an action group,
' cancel, save-and-close and export buttons, a status bar, ObraBex input controls in two group
' controls, and SVG image collections. It also holds form-level state: two ID_BereitsMeldung
' values, a change flag, a C_GenNr instance, ID_AclOrg, a decimal OriginalMenge and a localized
' string set. The constructor builds the controls, and Dispose releases the component container
' before the base form cleans up.
Imports System.Data.SqlClient
Imports System.Linq.Expressions
Imports DevExpress.XtraBars
Imports ObraBex
Imports ObraBex.MessageManagement
Imports MidetorLocCore
Imports JaldeRio
Imports MidetorNGrep

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BRIRIVO_BM_Split
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clauses on them attach only when a control
    ''' is assigned to the field, and detach if it is replaced.
    ''' </summary>
    Friend WithEvents rcBereitsMeldung As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchVorschlagFrachter As ObraBex.ucHelp
    Friend WithEvents uchTransportmittel As ObraBex.ucHelp
    Friend WithEvents uchHolzsorte As ObraBex.ucHelp
    Friend WithEvents uctNummer As ObraBex.ucText
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnMengeFreigAbfracht As ObraBex.ucNumber
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uchHolzart As ucHelp

    Dim ID_BereitsMeldung_New As Integer
    Dim ID_BereitsMeldung_Source As Integer

    Dim bolChange As Boolean

    Dim Cl_GenNr As C_GenNr

    Dim ID_AclOrg As Integer

    Dim OriginalMenge As Decimal

    ''' <summary>
    ''' This field initializer runs during construction, before the constructor body calls
    ''' InitializeComponent.
    ''' </summary>
    Dim colString = C_Loc.LoadColString("0", "2178,2234", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit Dispose, where disposing is
        ' True, never from finalization. The base call below runs in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
