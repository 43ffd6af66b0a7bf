' Holds the ribbon form's state fields, constructor and disposal; the calculator, skin and
' localized strings are created once for each form instance.
Imports DevExpress.Skins

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.

#Region "field"
    Private ReadOnly cl_HabDll As New WfpTimber.TimberCalculator
    Private bolChange As Boolean = False
    Private arlFields As New ArrayList
    Private arlUnlockFileds As New ArrayList
#End Region

#Region "Variable //BBZSperre"
    ''' <summary>
    ''' The two state flags start False, while the three Enabled flags start True.
    ''' </summary>
    Private BolFreigabenLos As Boolean = False
    Private BolGesperrtLos As Boolean = False
    Private BolFreigabenKopfEnabled As Boolean = True
    Private BolGesperrtKopfEnabled As Boolean = True
    Private BolAbgeschlossenEnabled As Boolean = True

    ''' <summary>
    ''' Read from the default look and feel when the form is created, not when it is painted.
    ''' </summary>
    Private ReadOnly currentSkin As Skin = CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
    Private listLockHabRechData As New List(Of CalbeTra.MyList)

    Private strRelation As String = "HAB_ANDER_FIELDS"
#End Region

    ' Rundungsstellen an der Oberfläche bei Einzelpreis
    Private MengeRundungEinzel As Byte = IIf(LanviVo.C_Optionen.GetNumber("HAB_MENGE_RUNDUNG_EINZEL") = 0, 3, LanviVo.C_Optionen.GetNumber("HAB_MENGE_RUNDUNG_EINZEL"))

    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "431,442,727,728,724,723,729,726,1112, 3524", "")

    ''' <summary>
    ''' Field initializers have already run by now; InitializeComponent then builds the designer
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer container is freed only on explicit disposal, while the base disposal
        ' always runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
