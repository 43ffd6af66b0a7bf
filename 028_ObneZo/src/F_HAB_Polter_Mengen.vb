' Stores IdPolter, loads localized strings, the action menu, data and saved layout, then shows the
' form modally.
Imports LanviVo
Imports ObraBex
Imports WfpLocCore

Partial Public Class F_BELLEREL_Polter_Mengen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function Run(ByVal pIdPolter As Integer, ByVal pReadOnly As Boolean) As Boolean
        Dim rc As Boolean = False
        IdPolter = pIdPolter

        C_Loc.LoadFormStrings(Me, True)

        Dim FA As New CalneRio.C_FormAction(Me)
        FA.InitCustomActionMenu()

        RefreshData()
        ' Read-only mode only disables the refresh button; the data above is still loaded once.
        bbiAktualisieren.Enabled = Not (pReadOnly)

        C_Position.LoadFormDX(Me)

        ' ShowDialog blocks until the form closes, so Run returns only after that.
        ShowDialog()

        Return rc
    End Function
End Class
