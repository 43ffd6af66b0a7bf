' Shows a history dialog modally: Run loads strings and content, blocks until the form closes,
' then returns bolRun; on closing, grid filters are cleared before the form is saved.
Imports System.Windows.Forms
Imports MidetorLocCore.C_Loc
Imports WfpLocCore.C_Loc
Imports LanviVo.C_Position
Partial Public Class F_History
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcDialDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByRef pIdByRef As Integer, ByVal pCode As String) As Boolean
        ' Reset first so that closing the dialog without setting it returns False.
        bolRun = False

        LoadFormStrings(Me, True)

        ShowHistory(pCode, pIdByRef)

        ' Blocks here, so bolRun is read only after the form closes.
        ShowDialog()

        Return bolRun
    End Function

    Private Sub F_History_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs before SaveFormDX, so the save sees the grid with no column filters.
        gvZeile.ClearColumnsFilter()

        SaveFormDX(Me)
    End Sub
End Class
