' Holds the form's per-instance state and its constructor and Dispose. The fields are an access id
' copied from shared data, status flags used by the rest of the partial class, the default skin,
' and two localized string collections loaded from fixed id lists. The constructor builds the
' designer controls, and Dispose releases the component container before the base form.
Imports System.ComponentModel
Imports CalbeTra.C_Comm
Imports ValvaLia
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports ObraBex.ctl
Imports CalneRioCore
Imports LanreTo
Imports CalbeTra
Imports GalleZa
Imports JaldeRio


Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer

    Private IdACL As Integer = LanviVo.C_SharedData.ID_ACL
    Private isReadOnlyMain As Boolean = False
    Private bolLoad As Boolean = False
    Private bolShowAusgangRechData As Boolean = True
    Private ReadOnly currentSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
    Private ReadOnly Leer As String = "[leer]"

    ''' <summary>
    ''' Both collections load during field initialization, which runs before InitializeComponent in
    ''' the constructor, so controls set up later can already read them.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "8,11,3809,91 ,222, 681, 1533, 1419, 3232, 3233, 3234, 3235, 3236, 3237, 3238, 3239, 3240, 3241, 3242, 3243,3005,5168", "")
    Private ReadOnly colString2 As Collection = MidetorLocCore.C_Loc.LoadColString(2, "340, 431, 432, 447, 451, 455, 459, 463, 467, 471, 475, 479, 483, 487, 491, 495, 499, 503, 507, 511, 515, 519, 521, 542, 563, 566, 567, 568, 569, 570, 571, 572, 573, 574, 575, 576, 723, 724, 725, 726, 727, 728, 729, 868, 949, 1019, 1020, 1112,1920, 1919, 1921, 1922, 1923, 1918, 1911, 1915,696,704,698", "")

    Private cbMainAUFTRAG_HDS As New CalbeTra.ModuleConfig

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The null check covers a form whose component container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
