' Designer-maintained declaration of a DevExpress user control that holds lookup, text, number,
' time and button editors plus a scrollable area and a nested note control. The constructor calls
' InitializeComponent to create and lay out these fields before the control is used, and Dispose
' frees the designer's component container when the control is disposed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucBRIRIVO_ControlsTA
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods subscribe to these controls through Handles clauses, and assigning a
    ''' new instance to a field moves those handlers to it automatically.
    ''' </summary>
    Friend WithEvents uctGeoPositionLat As ObraBex.ucText
    Friend WithEvents uchTransportmittel As ObraBex.ucHelp
    Friend WithEvents uchLieferadresse As ObraBex.ucHelp
    Friend WithEvents uchSublieferant As ObraBex.ucHelp
    Friend WithEvents uchLogistikansprechpartner As ObraBex.ucHelp
    Friend WithEvents uchTransporteur As ObraBex.ucHelp
    Friend WithEvents uchLieferant As ObraBex.ucHelp
    Friend WithEvents uchEinkaufer As ObraBex.ucHelp
    Friend WithEvents uchKunde As ObraBex.ucHelp
    Friend WithEvents uchACLOrg As ObraBex.ucHelp
    Friend WithEvents sbTA_Sub As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbTA_Orig As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents uchTA_Sub As ObraBex.ucHelp
    Friend WithEvents uchTA_Orig As ObraBex.ucHelp
    Friend WithEvents teDatumBis As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents teDatumVon As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents uchIncotermKunde As ObraBex.ucHelp
    Friend WithEvents uchVertragKunde As ObraBex.ucHelp
    Friend WithEvents uchAuftrag As ObraBex.ucHelp
    Friend WithEvents uchVertragTransport As ObraBex.ucHelp
    Friend WithEvents uctVertragTranspNr As ObraBex.ucText
    Friend WithEvents uctVertragKundeNr As ObraBex.ucText
    Friend WithEvents uctVertragKVNr As ObraBex.ucText
    Friend WithEvents uctLieferantenProjekt As ObraBex.ucText
    Friend WithEvents uctTransportbedarf As ObraBex.ucText
    Friend WithEvents uctBeschrankungen As ObraBex.ucText
    Friend WithEvents uctAuftragNr As ObraBex.ucText
    Friend WithEvents uchJALVEVIAKonfig As ObraBex.ucHelp
    Friend WithEvents ucnLange As ObraBex.ucNumber
    Friend WithEvents uchSTKL As ObraBex.ucHelp
    Friend WithEvents gcFormUC As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnLagerZu As ObraBex.ucNumber
    Friend WithEvents uctLagerBezeichnung As ObraBex.ucText
    Friend WithEvents uchRestMengeEinheit As ObraBex.ucHelp
    Friend WithEvents ucnRestmenge As ObraBex.ucNumber
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents ucBemDoc As ucBRIRIVO_ControlsBemDoc

    ''' <summary>
    ''' Per-instance state kept across calls; it starts at its default values.
    ''' </summary>
    Private ID_TransAuft As Integer
    Private IsVorlage As Boolean
    Private bolEditMode As Boolean
    ''' <summary>
    ''' Explicitly starts as Nothing, so any code reading it must check for Nothing first.
    ''' </summary>
    Private ColString As Collection = Nothing

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents field above is Nothing until it
    ''' does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not during finalization,
        ' and components stays Nothing when the designer registered none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base control always releases its handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
