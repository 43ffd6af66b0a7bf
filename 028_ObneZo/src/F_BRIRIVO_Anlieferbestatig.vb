' Partial ribbon form that releases its designer container when disposed, and whose constructor
' loads a string collection through C_Loc.LoadColString before building its controls; its
' WithEvents fields expose a tab page, user control, ribbon buttons and a ribbon group alongside
' private state flags.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BRIRIVO_Anlieferbestatig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal, and the Nothing check avoids a null
        ' reference when no container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents xtpZert As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucZert As ucBRIRIVO_ControlsZert
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgDokumenten As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    Private bolReadonly As Boolean
    Private IdAnlieferBestaetig As Integer
    Private bolChange As Boolean
    Private bolLoad As Boolean = True
    Private bolSaveOK As Boolean
    Private bolModal As Boolean = False
    Private ReadOnly ColString As Microsoft.VisualBasic.Collection

    Public Sub New()
        ' ColString is ReadOnly, so it can only be assigned in a constructor or its declaration;
        ' this assignment runs before InitializeComponent.
        ColString = MidetorLocCore.C_Loc.LoadColString(0, "344,823,824,951,1419,1668,1684,1695,1699,1700,2249,2250,192,601,2269", "")

        InitializeComponent()

    End Sub

End Class
