' Declares two private instance fields for the partial class F_HAB_NEW, visible to every member of
' that class.
Imports ObneZo.DataBaseNG
Imports ObneZo.MidetorControls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraSplashScreen
Imports ObneZo.DBConst
Imports ObneZo.DBConst.T_FOR_HAB
Imports ObneZo.BarBut

Imports ObneZo.DataBaseNG.FHelper

Partial Public Class F_HAB_NEW

#Region "private Felder"
    Private fontZoomFactor As Single
    ''' <summary>
    ''' Holds 0 until a member assigns it, as any Integer field does.
    ''' </summary>
    Private IdHabKopf As Integer
#End Region

End Class
