' Partial designer half of a DevExpress ribbon form, holding editor, image-collection and
' per-instance state fields plus two string collections fetched from MidetorLocCore.C_Loc.
' Instance field initializers run before the constructor body, so the skin and both string
' collections are already set when InitializeComponent runs. Dispose releases the designer
' container before the base form.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra
Imports LanreTo
Imports CalneRio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_HAB_Preiskalkulation
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is False when reached from finalization, so the container is released only on
        ' explicit disposal, and only if it was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents beiTextFixbetrag As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemMemoEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private IdHabKopf As Integer
    Private IdAcl As Integer
    Private bolReadOnly As Boolean
    Private bolChange As Boolean
    Private bolLoad As Boolean = True
    Private dtKa As DataTable
    Private dtKH As DataTable
    Private AllowSeeAusgangRechData As Boolean = True
    Private strWahrung As String
    Private IdT_Waehrung As Integer


    Private Const Leer As String = "[leer]"
    ''' <summary>
    ''' The skin is read once per instance, so a later change of the default look and feel does not
    ''' update this field.
    ''' </summary>
    Private currentSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)

    ''' <summary>
    ''' ReadOnly only fixes the reference after construction; each new form instance loads both
    ''' collections again.
    ''' </summary>
    Private ReadOnly colString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "1041, 1042, 2163", "")
    Private ReadOnly colString2 As Collection = MidetorLocCore.C_Loc.LoadColString(2, "340, 431, 432, 447, 451, 455, 459, 463, 467, 471, 475, 479, 483, 487, 491, 495, 499," &
                                                                                  "503, 507, 511, 515, 519, 521, 542, 563, 566, 567, 568, 569, 570, 571, 572, 573, 574, 575, 576," &
                                                                                  "723, 724, 725, 726, 727, 728, 729, 868, 949, 1019, 1020, 1112, 1683, 3462, 3463", "")
    ''' <summary>
    ''' Starts at zero as a Decimal default.
    ''' </summary>
    Private Sum1 As Decimal

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
