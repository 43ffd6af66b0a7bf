Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Utils.Menu
Imports DevExpress.LookAndFeel
Imports WfpLocCore.C_Loc

Partial Public Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private components As System.ComponentModel.IContainer
    Private glServiceUser As String = ""
    Private glServicePassword As String = ""
    Private ReadOnly ColString As Collection = LoadColString(0, "6, 205, 265, 311, 432, 658, 660, 665,
                            1052, 1053, 1054,
                            1163, 1164, 1169, 1170, 1171, 1176, 1177, 1178, 1193, 1194,1465,
                            1392, 1393, 1427,
                            1708, 1709, 1710, 1711, 1712, 1713, 1714, 1715, 1716, 1717, 1718, 1719, 1720, 1721, 1722,
                            2178, 2179, 2532, 2533, 2534, 2535, 2594, 2595, 2537, 2538, 2539, 2541, 2704, 2559,
                            3328, 3326, 3522, 3523, 2698, 3524, 3525, 3861, 3862, 3863, 3864, 3865, 3959, 3960,3157,
                            4077, 4168, 4248,4371,4372,4376,4696,4728,4745,4746,4747,4871,4977,5059,5072,5106,5107,5108,5118,5119,5127,5126,1299,4704,5073,5177,5419", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
