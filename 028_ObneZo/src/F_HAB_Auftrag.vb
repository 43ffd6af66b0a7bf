' Declares the designer-managed half of a ribbon-style form: picture, checkbox and help controls
' wired with WithEvents, some private state fields, and two string collections loaded for each new
' instance. The constructor calls InitializeComponent before any control field may be used.
' Dispose releases the designer's component container before handing off to the base form.
Imports DevExpress.XtraBars
Imports ObraBex.ucControls
Imports MidetorLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_HAB_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents imgProjekt As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents imgKostentrager As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uccBetriebsNr As ObraBex.ucCheckbox
    Friend WithEvents uccErlossGruppe As ObraBex.ucCheckbox
    Friend WithEvents uccProjekt As ObraBex.ucCheckbox
    Friend WithEvents uccKostentrager As ObraBex.ucCheckbox
    Friend WithEvents imgAuftrag_Kopf As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uccObrinoMassnahme As ObraBex.ucCheckbox
    Friend WithEvents imgObrinoMassnahme As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uchObrinoMassnahme As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Both IDs start at zero and stay zero until assigned.
    ''' </summary>
    Private IdHabKopf As Integer = 0
    Private IdAclHabKopf As Integer = 0
    Private bolReadOnly As Boolean = False

    Private bolChange As Boolean = False

    ''' <summary>
    ''' Field initializers run before the constructor body, so both collections are loaded before
    ''' InitializeComponent runs; each call passes its numeric keys as one comma-separated string.
    ''' </summary>
    ReadOnly colString As Collection = C_Loc.LoadColString(0, "1041, 1042, 2936, 2937, 2938, 2939")
    ReadOnly colStringGrid As Collection = C_Loc.LoadColString(2, "340, 431, 432, 447, 451, 455, 459, 463, 467, 471, 475, 479, 483, 487, 491, 495, 499," &
                                                    "503, 507, 511, 515, 519, 521, 542, 553, 554, 555, 556, 557, 563, 566, 567, 568, 569, 570, 571, 572, 573, 574, 575, 576," &
                                                    "723, 724, 725, 726, 727, 728, 729, 868, 949, 1019, 1020, 1112")
    Const Leer As String = "[leer]"

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check skips disposal when disposing is False, and also when components is Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
