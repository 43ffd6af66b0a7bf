' Partial declaration of a DevExpress ribbon form that carries its designer-declared controls, a
' few per-instance working fields and disposal of its component container. Its string collection
' is loaded when each instance is created, and the controls are built in the constructor.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Steh_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Dim bolChange As Boolean = False
    Dim arlFields As New ArrayList
    Dim CntIDKopf As Integer
    Dim arlUnlockFileds As New ArrayList

    Private ReadOnly strRelation As String = "STEH_ANDER_FIELDS"
    ''' <summary>
    ''' As a field initializer, this load runs during construction before the constructor's
    ''' InitializeComponent call.
    ''' </summary>
    Private ReadOnly ColString As Collection = WfpLocCore.C_Loc.LoadColString(0, "214", "")

    ''' <summary>
    ''' InitializeComponent builds and wires the controls declared below.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose, not during finalization, and only
        ' if it was created. The base dispose runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents allows handlers elsewhere in the class to bind to these controls with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents uchRelTable7 As ObraBex.ucHelp
    Friend WithEvents uchRelTable2 As ObraBex.ucHelp
    Friend WithEvents uchRelTable1 As ObraBex.ucHelp
    Friend WithEvents uchRelTable4 As ObraBex.ucHelp
    Friend WithEvents uchRelTable3 As ObraBex.ucHelp
    Friend WithEvents gcProtokolKopf As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchFWJ As ObraBex.ucHelp
    Friend WithEvents uchAuftragKopf As ObraBex.ucHelp
    Friend WithEvents uchGemarkung As ObraBex.ucHelp
    Friend WithEvents uchQuasator As ObraBex.ucHelp
    Friend WithEvents ucrBemerkungExtern As ObraBex.ucRTF
    Friend WithEvents ucrBemerkungIntern As ObraBex.ucRTF
    Friend WithEvents uchWaldbesitzer As ObraBex.ucHelp
    Friend WithEvents uctZusatzText As ObraBex.ucText
    Friend WithEvents ucdProtokoll As ObraBex.ucDate
    Friend WithEvents uchACLorg As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

End Class
