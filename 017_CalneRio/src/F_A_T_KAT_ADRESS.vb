' Declares the controls and private state of a DevExpress ribbon form: number, text, checkbox and
' help editors, a grid with a grid view, ribbon buttons and a ribbon group, a group control, and
' small and large SVG image collections. The constructor runs InitializeComponent to build these
' controls. Dispose first releases the designer's component container and then the base form.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraNavBar
Imports CalbeTra.C_Datenbank
Imports JalviVia
Imports ObraBex
Imports WfpLocCore

'########################################################################
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_KAT_ADRESS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, handlers declared with Handles clauses attach to them,
    ''' and assigning a new instance to a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents gcKatAdr As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvKatAdr As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHistorie As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcVertrag As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRepVertragTemplate As ObraBex.ucHelp
    Friend WithEvents uccIstBahn As ObraBex.ucCheckbox
    Friend WithEvents uchBahnTyp As ObraBex.ucHelp
    Friend WithEvents uccIST_KALK_AUSSCHLIESSEN As ObraBex.ucCheckbox
    Friend WithEvents uccIST_PREISKALK_NICHT_ANZEIGEN As ObraBex.ucCheckbox
    Friend WithEvents uccIstAusfuhrende As ObraBex.ucCheckbox
    Friend WithEvents uccIstGutschrift2 As ObraBex.ucCheckbox
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uccIST_HAB_ANZEIGEN As ObraBex.ucCheckbox

#Region "Variablen"
    Private bolReadOnly As Boolean
    Private istBearbeitbar As Boolean   'Kat Adr Feld ist bearbeitbar?

    'Sons
    Private ReadOnly colString As Collection = C_Loc.LoadColString(0, "730,731,732,733", "")
    Private gvMenu As C_GridView_Menu

#End Region

    ''' <summary>
    ''' The fields above are Nothing until InitializeComponent assigns them, so it must run before
    ''' any code touches the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check skips the container when it is Nothing. Disposing is False when the call comes
        ' from the finalizer, where other managed objects must not be disposed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, so the form itself is disposed even when there is no
        ' container.
        MyBase.Dispose(disposing)
    End Sub

End Class
