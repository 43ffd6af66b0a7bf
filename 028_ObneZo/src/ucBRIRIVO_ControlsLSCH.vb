' A DevExpress user control whose partial class holds its child controls: lookup editors, text
' editors, two buttons, a group box, a scrollable panel and a nested control, plus private editing
' state. The constructor runs InitializeComponent before anything else, so every child control
' exists before other code touches it. Dispose releases the designer's component container and
' then the base control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucBRIRIVO_ControlsLSCH
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these fields, and assigning a new instance moves
    ''' those handlers to it.
    ''' </summary>
    Friend WithEvents uctGeoPositionLat As ObraBex.ucText
    Friend WithEvents uchLieferadresse As ObraBex.ucHelp
    Friend WithEvents uchLogistikansprechpartner As ObraBex.ucHelp
    Friend WithEvents uchLieferant As ObraBex.ucHelp
    Friend WithEvents uchEinkaufer As ObraBex.ucHelp
    Friend WithEvents uchKunde As ObraBex.ucHelp
    Friend WithEvents uchACLOrg As ObraBex.ucHelp
    Friend WithEvents uchTLFS_Sub As ObraBex.ucHelp
    Friend WithEvents uchTLFS_Orig As ObraBex.ucHelp
    Friend WithEvents sbuchTLFS_Sub As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbTLFS_Orig As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents uctKundeVNr As ObraBex.ucText
    Friend WithEvents uchJALVEVIAKonfig As ObraBex.ucHelp
    Friend WithEvents gcFormUC As DevExpress.XtraEditors.GroupControl
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents ucBemDoc As ObneZo.ucBRIRIVO_ControlsBemDoc

    Private ID_Kopf As Integer
    Private IsVorlage As Boolean
    Private bolEditMode As Boolean
    Private VertragKopfID As Integer
    Private ColString As Collection

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations are valid before its
    ''' first assignment.
    ''' </summary>
    Private ModelsCursor As String = ""
    Private Cl_GenNr As C_GenNr

    Public Sub New()
        InitializeComponent()
    End Sub

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are disposed only on explicit disposal, not from finalization, and
        ' only when the designer created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base control still releases its handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
