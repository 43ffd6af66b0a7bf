' Designer-generated part of a DevExpress ribbon form that holds per-instance state fields and
' localized string collections, and releases its components on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_HAB_Natural
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Private IdHabKopf As Integer = 0
    Private IdAclHabKopf As Integer = 0
    Private bolReadOnly As Boolean = False
    Private bolChange As Boolean = False
    Private ReadOnly colString As Collection = WfpLocCore.C_Loc.LoadColString(0, "1041, 1042, 2936, 2937, 2938, 2939", "")
    Private ReadOnly colStringGrid As Collection = WfpLocCore.C_Loc.LoadColString(2, "340, 431, 432, 447, 451, 455, 459, 463, 467, 471, 475, 479, 483, 487, 491, 495, 499, 503, 507, 511, 515, 519, 521, 542, 563, 566, 567, 568, 569, 570, 571, 572, 573, 574, 575, 576, 723, 724, 725, 726, 727, 728, 729, 868, 949, 1019, 1020, 1112", "")
    Private Const Leer As String = "[leer]"

#Region "Form"
    ''' <summary>
    ''' The read-only string collections are filled by their field initializers before
    ''' InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose and only if the container was
        ' created, while the base Dispose always runs afterwards.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region 'Form
End Class
