' Sets up and shows the group dialog: Run stores the read-only flag, loads texts and actions,
' fills both lookups, loads the grid and enters browse mode before opening modally. EnableButtons
' switches between browse mode (True) and edit mode (False), swapping the enabled group box and
' ribbon buttons.
Imports LanviVo.C_Comm
Imports LanviVo.C_Position
Imports CalbeTra
Imports JalviVia.C_Form
Imports JalviVia.C_GridView
Imports JalviVia.C_Layout
Imports MidetorLocCore.C_Loc
Imports ObraBex.ucDataObject
Imports ObraBex.ucDataGrid
Imports WfpLocCore.C_Loc
Partial Public Class F_A_T_KLR_GRUPPE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcGruppeDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#Region "Init Form"
    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        gvMem = New JalviVia.C_GridView_Menu(gvGruppe)

        LoadFormStrings(Me, True)
        Dim Action As New C_FormAction(Me)
        Action.InitCustomActionMenu()
        ValueData()
        RefreshGrid(0)
        EnableButtons(True)

        LoadFormDX(Me, gcGruppe)

        Me.ShowDialog()
        ' The result is the negation of bolReadOnly as it stands once the dialog closes.
        Return Not bolReadOnly
    End Function

    Private Sub EnableButtons(ByVal Value As Boolean)
        EnabledGroupBoxDX(Not Value, gcMain)
        EnabledGroupBoxDX(Value, gcKLRTabelle)
        ' New also needs a chosen KLR table, so an empty ValueID keeps it disabled.
        bbiNeu.Enabled = Not bolReadOnly And Value And uchKLRTable.ValueID <> ""
        ' Edit additionally requires the focused row to carry an ID value.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvGruppe.FocusedRowHandle >= 0 And Not IsNothing(gvGruppe.GetFocusedRowCellValue("ID"))
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLoschen.Enabled = Not bolReadOnly And Value And gvGruppe.FocusedRowHandle >= 0
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value

        gvMem.SetValue(Value)
        If Value Then gvGruppe.Focus()
    End Sub

    Private Sub ValueData()
        ' Both lookups list only rows with UNZULASSIG = 0, ordered by LDNR.
        uchSQL(uchBereich, "SELECT ID,NUMMER,LANG FROM T_KLR_BEREICH WHERE UNZULASSIG = 0 ORDER BY LDNR")
        uchSQL(uchKLRTable, "SELECT ID,KURZ,LANG FROM T_KLR_TABELLE WHERE UNZULASSIG = 0 ORDER BY LDNR")
    End Sub
#End Region

End Class
