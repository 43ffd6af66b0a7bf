' Prepares and shows this form modally: Run stores the read-only flag, attaches grid and
' localization helpers, loads data and layout, then blocks in ShowDialog.
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Runtime.CompilerServices
Imports JalviVia
Imports WfpLocCore
Imports LanviVo

Partial Public Class F_A_T_NEWS_TARGETS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean

        bolReadOnly = pReadOnly

        gvMem = New C_GridView_Menu(gvData)

        C_Loc.LoadFormStrings(Me, True)

        Dim cAct As New C_FormAction(Me)

        cAct.InitCustomActionMenu()
        ' Masks the service account field's input with asterisks.
        uctServiceAccountID.valuePasswordChar = "*"

        uctConfigPath.Tag = ""

        ValueData()
        RefreshGrid(0)

        EnableButtons(True)

        C_Position.LoadFormDX(Me, {gcData})

        ShowDialog()

        ' Evaluated after the dialog closes; returns True only when bolReadOnly is False then.
        Run = Not bolReadOnly

    End Function

    Private Sub ValueData()

    End Sub

End Class
