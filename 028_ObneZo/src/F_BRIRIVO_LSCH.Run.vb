' Two launch paths share Run: RunModal passes True and no edit-mode flag, while RunMDI passes
' False with the caller's edit-mode flag.
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraBars

Partial Public Class F_BRIRIVO_LSCH
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function GetSelectedIDs() As String
        Return ID_Lieferschein
    End Function

    Public Function RunModal(ByRef pIdLieferscheinByRef As Integer, pReadOnly As Boolean) As Boolean
        Run(pIdLieferscheinByRef, pReadOnly, True, False)
        ' The result is bolChange as it stands once Run returns.
        Return bolChange
    End Function

    Public Sub RunMDI(pIdLieferschein As Integer, pReadOnly As Boolean, pInEditModeOpen As Boolean)
        Run(pIdLieferschein, pReadOnly, False, pInEditModeOpen)
    End Sub
End Class
