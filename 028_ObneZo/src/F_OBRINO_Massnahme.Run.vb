' Opens the form in one of two ways: RunModal and RunMDI both pass the record id, type string and
' read-only flag to the shared Run routine. They differ only in the third argument, True or False.
' RunModal then returns bolChange, read after Run returns.
Imports CalbeTra.C_CommGL
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports WfpGisCore
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra
Imports JalviVia
Imports WfpGisCore.G_GisConf
Imports WfpGisCore.G_GisCoreClass
Imports ObneZo.FRM_Function
Imports JaldeRio.FrmCommFunc
Imports JaldeRio.FrmCommFuncDx
Imports JaldeRio.FrmDaFunc
Imports JaldeRio.WfpDbFunc

Partial Public Class F_OBRINO_Massnahme
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents pmReportPreview As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Loaded once per form instance from a comma-separated id list.
    ''' </summary>
    Private ReadOnly ColString As Collection = WfpLocCore.C_Loc.LoadColString(0, "62,300,3005,2698,998,326,311,205,325,1111", "")
    Private ReadOnly ColStringGrid As Collection = WfpLocCore.C_Loc.LoadColString(2, "11,3087,3731,3090,3101,3084,2806,2807,317,318,319,320,321,322,325,611,721,619,366,328,324,3143,3151,3152,3396,3752,3753", "")

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent, which creates gcMainKopf; for example, 800x600 gives a
        ' 770x570 minimum scroll area.
        xsc.AutoScrollMinSize = New Size(gcMainKopf.Size.Width - 30, gcMainKopf.Size.Height - 30)
    End Sub

    ''' <summary>
    ''' The id is ByRef, so any change Run makes reaches the caller.
    ''' </summary>
    Public Function RunModal(ByRef pIdOBRINO_KopfByRef As Integer, ByVal pMassnahmeTyp As String, pReadOnly As Boolean) As Boolean
        Run(pIdOBRINO_KopfByRef, pMassnahmeTyp, True, pReadOnly)
        Return bolChange
    End Function

    ''' <summary>
    ''' Unlike RunModal, returns no change flag.
    ''' </summary>
    Public Sub RunMDI(ByRef pIdOBRINO_KopfByRef As Integer, ByVal pMassnahmeTyp As String, pReadOnly As Boolean)
        Run(pIdOBRINO_KopfByRef, pMassnahmeTyp, False, pReadOnly)
    End Sub

End Class
