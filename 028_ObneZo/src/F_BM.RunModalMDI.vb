' Opens the form either modally or as an MDI child through one shared Run call, passing True or
' False as its third argument; only the modal path returns bolChange.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports MidetorLocCore

Partial Public Class F_BM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub New()
        ColString = C_Loc.LoadColString(0, "390,581, 602, 1419, 1842, 1862, 1863, 1864, 1865, 1866,2039,2040,1282,157,2036, 4151,4595", "")
        InitializeComponent()

    End Sub

    Public Function RunModal(pIdBM_Kopf As Integer, pReadOnly As Boolean) As Boolean
        Run(pIdBM_Kopf, pReadOnly, True)
        ' This reads bolChange once Run has returned, while RunMDI returns nothing.
        Return bolChange
    End Function

    Public Sub RunMDI(pIdBM_Kopf As Integer, pReadOnly As Boolean)
        Run(pIdBM_Kopf, pReadOnly, False)
    End Sub

End Class
