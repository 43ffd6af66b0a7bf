' Shows a modal dialog for editing height data, working on tables and text values handed in by the
' caller. Run stores the caller's references in the form's fields, fills captions and unit labels
' from database lookups, loads the grids and starts in view mode through EnableButtons. After the
' dialog closes, Run writes the fields back through its ByRef parameters, so the caller receives
' whatever the form changed. EnableButtons switches the form between view mode and edit mode.
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports LanviVo
Imports MidetorDef
Imports MidetorLocCore
Imports DorlaVex
Imports DevExpress.XtraEditors
Imports CalneRio
Imports LanreTo
Imports C_Layout = JalviVia.C_Layout

Partial Public Class F_HAB_Hoehen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub Run(ByRef pMainformByRef As Form, ByRef pDrVarHoehenByRef As DataRow, ByRef pDtHoehenByRef As DataTable, ByRef pDtHabHoehenByRef As DataTable, pIdT_HolzSorte As Integer, pReadOnly As Boolean, ByRef pUcnLaengeByRef As String, ByRef pUcnMDM As String, ByRef pUcnMengeByRef As String, ByRef pUcnUFakt1ByRef As String, ByRef pUcnKubaturByRef As String)
        Mainform = pMainformByRef
        bolReadOnly = pReadOnly
        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        dtHoehen = pDtHoehenByRef
        dtHabHoehen = pDtHabHoehenByRef
        Text = CStr(C_Data.Table("SELECT LANG FROM T_ERFASSUNGSART WHERE TYP='HOEHEN'").Rows(0)(0))
        gvEdit.ViewCaption = CStr(colString("1403"))
        gvEdit2.ViewCaption = CStr(colString("1403"))
        Dim dtFm As DataTable = C_Data.Table("Select KURZ FROM T_ME WHERE FM=1")
        ' If no unit row is flagged, the unit labels keep their designer text; when several rows
        ' match, only the first is used.
        If dtFm.Rows.Count > 0 Then
            lcFm1.Text = dtFm.Rows(0)(0).ToString()
        End If
        dtFm = Nothing
        Dim dtRm As DataTable = C_Data.Table("Select KURZ FROM T_ME WHERE RM=1")
        If dtRm.Rows.Count > 0 Then
            lcRm1.Text = dtRm.Rows(0)(0).ToString()
            lcRm2.Text = dtRm.Rows(0)(0).ToString()
            lcRm3.Text = dtRm.Rows(0)(0).ToString()
            lcRm4.Text = dtRm.Rows(0)(0).ToString()
        End If
        dtRm = Nothing
        ucnLaenge = pUcnLaengeByRef
        ucnMDM = pUcnMDM
        ucnMenge = pUcnMengeByRef
        ucnUFakt1 = pUcnUFakt1ByRef
        drVarHoehen = pDrVarHoehenByRef
        ucnKubatur = pUcnKubaturByRef
        gcStkl.Enabled = C_Optionen.GetNumber("STKL_VERTEILUNG") <> 0
        gvStkl.ViewCaption = CStr(colString("2006"))
        LoadStkl(pIdT_HolzSorte)
        RefreshGrid()
        EnableButtons(True)
        C_Position.LoadFormDX(Me)
        bolLoad = False
        ' ShowDialog blocks until the form closes, so the copy-back below runs only after editing
        ' has ended.
        MyBase.ShowDialog()
        pDtHoehenByRef = dtHoehen
        pDtHabHoehenByRef = dtHabHoehen
        pUcnLaengeByRef = ucnLaenge
        pUcnMDM = ucnMDM
        pUcnMengeByRef = ucnMenge
        pUcnUFakt1ByRef = ucnUFakt1
        pDrVarHoehenByRef = drVarHoehen
        pUcnKubaturByRef = ucnKubatur
    End Sub

    ''' <summary>
    ''' True means view mode, where inputs and group boxes are locked and only Edit and Close are
    ''' usable; False unlocks the inputs and allows only Save and Cancel.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        ucnLang_A_v.ValueEnabled = Not Value
        ucnLang_v.ValueEnabled = Not Value
        ucnLang_h.ValueEnabled = Not Value
        ucnLang_A_h.ValueEnabled = Not Value
        C_Layout.EnabledGroupBoxDX(Not Value, gcPolterTeilB_v)
        C_Layout.EnabledGroupBoxDX(Not Value, gcPolterTeilB_h)
        C_Layout.EnabledGroupBoxDX(Not Value, gcPolterTeilC)
        C_Layout.EnabledGroupBoxDX(Not Value, gcMain)
        ' Edit also stays disabled in read-only mode, so Value True with bolReadOnly True leaves
        ' only Close enabled.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
    End Sub
End Class
