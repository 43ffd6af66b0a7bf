' Sets up and shows the plan form modally, then tears down its temporary table. Run loads strings,
' the action menu and column texts, defaults the year to today, creates #ID_TP, builds the grids,
' loads data and starts in view mode. EnableButtons switches between view mode (True) and edit
' mode (False), and the edit button calls it with False.
Imports ObneZo.LanreTo
Imports ObneZo.CalneRio
Imports ObraBex
Imports MidetorLocCore.C_Loc
Imports DorlaVex.C_Data
Imports LanviVo.C_Position
Imports CalneRio
Imports CalbeTra
Imports JalviVia
Partial Public Class F_TerminPlan2
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcHAB_Rech_Data As DevExpress.XtraBars.BarAndDockingController

    Sub Run()

        bolReadOnly = False
        _bolChange = False

        LoadFormStrings(Me, True)

        Dim FA As New C_FormAction(Me)
        FA.InitCustomActionMenu()

        LoadColString(2, "1262,1263,1264,1265,1266,1267,1268,1269,1270,1271,1665,1525,1527,1528,1530,2607," &
                      "2612,3325,235,2536,2540", "")

        ucnYear.Value = Today.Year
        ' The table is created before the grids and data load and is dropped only after the dialog
        ' closes.
        ExecuteSQL("CREATE TABLE #ID_TP (ID integer)")
        AuftragGrid()
        loadData()
        EnableButtons(True)
        LoadFormDX(Me, {GridControl1, gcAuftrag})
        ResizeCtrlColumns()
        ShowDialog()
        ' ShowDialog blocks, so this runs only once the form is closed.
        ExecuteSQL("DROP TABLE #ID_TP")


    End Sub

    Private Sub refreshRows()

        Dim y As Integer

        y = 0

        ' Stacks the controls top-down; for example, heights 100 and 120 give y positions 0 and
        ' 100.
        For i As Integer = 0 To Panel1.Controls.Count - 1
            Panel1.Controls(i).Location = New Drawing.Point(0, y)
            y = y + Panel1.Controls(i).Height
        Next

    End Sub

    Private Sub EnableButtons(Value As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, grcoMain)
        ucnYear.ValueLock = Not Value
        ucnMonth.ValueLock = Not Value

        ' Editing can start only in view mode on a form that is not read-only.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value

        For Each item As ucWeekPlan In Panel1.Controls
            item.IsEditMode = Not Value
        Next

        If Value Then
            grcoMain.Focus()
        End If

    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        ' Edit mode needs both a year and a month to be selected.
        If ucnYear.Value = "" Then Exit Sub
        If ucnMonth.Value = "" Then Exit Sub

        EnableButtons(False)

    End Sub

End Class
