' Declares the controls and private state of a DevExpress ribbon form and builds it. The
' constructor lays out the controls through InitializeComponent, and Dispose releases the
' component container before the base form. The controls include a price block (three number
' editors and a radio group) and filter editors, most paired with checkboxes: number, help and
' date inputs.
Imports MidetorLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_VertragBahn_SerienAnderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Runs only on an explicit Dispose, not from the finalizer, and is skipped when no
        ' component container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called last so the base form tears down after the components it owns.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcVertSerienAnderung As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSerienAnderung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiKopieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciBeziechAktualisieren As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciBeziechAktualizieren As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcPreisAnderung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcPreisProzent As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnPreisFixwert As ObraBex.ucNumber
    Friend WithEvents ucnPreisAbsolut As ObraBex.ucNumber
    Friend WithEvents ucnPreisProzentual As ObraBex.ucNumber
    Friend WithEvents rgPreis As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents gcFilter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccWaggongattung As ObraBex.ucCheckbox
    Friend WithEvents uccKm As ObraBex.ucCheckbox
    Friend WithEvents lcKmBis As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnKmVon As ObraBex.ucNumber
    Friend WithEvents ucnKmBis As ObraBex.ucNumber
    Friend WithEvents uchTransportmittel As ObraBex.ucHelp
    Friend WithEvents uccBahnhof As ObraBex.ucCheckbox
    Friend WithEvents uchBahnhof As ObraBex.ucHelp
    Friend WithEvents uccDatumGultigBis As ObraBex.ucCheckbox
    Friend WithEvents ucdDatumGultigBis As ObraBex.ucDate
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' The selection is kept as a single String, not as a list of values.
    ''' </summary>
    Private SelectedIDs As String
    ''' <summary>
    ''' Both flags start False for every new instance.
    ''' </summary>
    Private bolChange As Boolean = False
    Private bolKopieren As Boolean = False
    ''' <summary>
    ''' Created empty with each instance; each Integer key maps to exactly one String.
    ''' </summary>
    Private selectTAG As New Dictionary(Of Integer, String)
    ''' <summary>
    ''' Instance field initializers run before the constructor body, so this collection is loaded
    ''' from C_Loc.LoadColString with the fixed key list before InitializeComponent creates any
    ''' control. ReadOnly keeps the reference from being replaced later.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "798,799,811,816,817,818,822,1011", "")

    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist before any later setup uses
    ''' them.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

End Class
