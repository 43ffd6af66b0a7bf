' Designer-side half of a DevExpress user control: it declares the child editors and containers, a
' few private state fields, a constructor that calls InitializeComponent, and disposal of the
' designer's component container.
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucBRIRIVO_ControlsAN
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls' events, and Friend keeps them
    ''' reachable from elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents uchLogistikoordinator As ucHelp
    Friend WithEvents uccVorfracht As ucCheckbox
    Friend WithEvents uccSchneeketten As ucCheckbox
    Friend WithEvents uctGeoLat As ucText
    Friend WithEvents uctGeoLong As ucText
    Friend WithEvents uctGeoPositionLong As ucText
    Friend WithEvents uctGeoPositionLat As ucText
    Friend WithEvents uchLieferadresse As ucHelp
    Friend WithEvents uchLogistikansprechpartner As ucHelp
    Friend WithEvents uchLieferant As ucHelp
    Friend WithEvents uchEinkaufer As ucHelp
    Friend WithEvents uchKunde As ucHelp
    Friend WithEvents uchACLOrg As ucHelp
    Friend WithEvents gcFormsUC As DevExpress.XtraEditors.GroupControl
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents ucBemDoc As ucBRIRIVO_ControlsBemDoc

    Private ID_Kopf As Integer
    Private IsVorlage As Boolean

    Private bolEditMode As Boolean
    ''' <summary>
    ''' Starts as Nothing, so any read before assignment finds no collection.
    ''' </summary>
    Private ColString As Collection = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose (disposing True) when the
        ' container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base control frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
