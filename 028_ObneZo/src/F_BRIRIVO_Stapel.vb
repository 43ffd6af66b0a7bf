' Declares the ribbon buttons, grid and private state fields of a DevExpress ribbon form. The
' constructor builds the controls through InitializeComponent, and Dispose releases the designer's
' component container before the base form cleans up.
Imports System.Resources
Imports Microsoft.VisualBasic.Devices
Imports CalbeTra.CoreGe
Imports ObneZo.DbAccessNs
Imports ObneZo.F_LovFormNs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BRIRIVO_Stapel
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Für Windows Form-Designer erforderlich.
    'Das Bearbeiten mit dem Windows Form-Designer ist hiermit möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls with Handles clauses, and the handlers
    ''' follow the control when a field is reassigned.
    ''' </summary>
    Friend WithEvents rcAction As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents gcStapel As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStapel As DevExpress.XtraGrid.Views.Grid.GridView

    Private bolReadOnly As Boolean

    Private bolChange As Boolean = False

    Private IdKopf As Integer

    Private ColString As Collection

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field is Nothing until
    ''' it creates them.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from the finalizer, so managed objects are left
        ' alone; the Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's own handles are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
