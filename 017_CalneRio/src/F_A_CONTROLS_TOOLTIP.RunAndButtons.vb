' Runs a modal dialog for browsing and editing control tooltips, with a form lookup built from the
' CONTROLS and STRINGS tables. Both public Run overloads pass into one private Run, which stores
' the read-only flag and the target control and form names, loads the UI strings, fills the
' language value and the form list, refreshes the grid and then shows the form modally.
' EnableButtons switches the form between browse and edit states.
Imports System.Text.RegularExpressions
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports MidetorCommonCore
Imports ObraBex
Imports ValvaLia
Imports DorlaVex
Imports MidetorLocCore

Partial Public Class F_A_CONTROLS_TOOLTIP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcConTTDx As DevExpress.XtraBars.BarAndDockingController

    Public Overloads Function Run(pCrlName As String, pFormName As String) As Boolean
        Return Run(False, pCrlName, pFormName)
    End Function
    Public Overloads Function Run(pReadOnly As Boolean) As Boolean
        Return Run(pReadOnly, "", "")
    End Function
    ''' <summary>
    ''' The order matters here: ValueData sets uchLanguage before lueFormsFill reads it, and crlName
    ''' and formName are set before lueFormsFill and RefreshGrid use them.
    ''' </summary>
    Private Overloads Function Run(pReadOnly As Boolean, pCrlName As String, pFormName As String) As Boolean
        bolReadOnly = pReadOnly
        crlName = pCrlName
        formName = pFormName

        peFooter.Properties.ContextMenuStrip = New ContextMenuStrip

        gvMem = New C_GridView_Menu(gvTT)

        C_Loc.LoadFormStrings(Me)
        Dim loc As New C_FormAction(Me)
        loc.InitCustomActionMenu()

        ValueData()
        SetLaguage()

        lueFormsFill()
        RefreshGrid(0, crlName)
        EnableButtons(True)

        C_Position.LoadFormDX(Me)
        peFooter.Image = My.Resources.res_Tooltip.Weitere_Infos24x24

        Me.ShowDialog()
        ' bolReadOnly is read only after the dialog closes, so the result is True unless the
        ' dialog was opened read-only.
        Run = Not bolReadOnly
    End Function
    Private Sub ValueData()
        C_Comm.uchSQL(uchLanguage, C_Uni.SQL_Language)
    End Sub
    ''' <summary>
    ''' pValue True is browse mode: the main group is enabled and the tooltip group, Save and Cancel
    ''' are disabled. False reverses this for editing. Edit also needs a focused row (handle &gt;=
    ''' 0) and no read-only flag.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX((Not pValue), gcToolTip)
        JalviVia.C_Layout.EnabledGroupBoxDX(pValue, gcMain)

        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvTT.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiShow.Enabled = gvTT.FocusedRowHandle >= 0
        bbiLoschen.Enabled = Not bolReadOnly And pValue
        bbiClose.Enabled = pValue

        lueForm.ReadOnly = Not pValue

        gvMem.SetValue(pValue)
        If pValue Then gvTT.Focus()
    End Sub
    Private Sub lueFormsFill()
        Dim lcvSql As String = ""
        Dim lcvLanguage As String = IIf(uchLanguage.Value = "", "DE", uchLanguage.Value)
        ' The language code is spliced into column names, so anything but letters, digits or
        ' underscores falls back to DE. For example, EN gives STRING_CUST_EN and STRING_FIX_EN.
        If Not Regex.IsMatch(lcvLanguage, "^[A-Za-z0-9_]+$") Then lcvLanguage = "DE"

        ' The caption prefers the custom string, then the fixed string, then the raw form name.
        ' The form-level row is the CONTROLS row whose CONTROL is NULL.
        lcvSql = String.Format(" SELECT UPPER(M.FORM_NAME) AS FORM,ISNULL(ISNULL(STRING_CUST_{0},STRING_FIX_{0}),M.FORM_NAME) AS CAPTION" & _
                        " FROM (SELECT CONTROLS.FORM_NAME" & _
                        "           FROM  CONTROLS" & _
                        "           WHERE CONTROLS.FORM_NAME IS NOT NULL" & _
                        "             GROUP BY CONTROLS.FORM_NAME) M" & _
                        " LEFT JOIN CONTROLS ON  CONTROLS.FORM_NAME IS NOT NULL AND CONTROLS.CONTROL IS NULL AND CONTROLS.FORM_NAME = M.FORM_NAME" & _
                        " LEFT  JOIN STRINGS  ON STRINGS.ID =CONTROLS.ID_STRINGS" & _
                        " LEFT JOIN STRINGS_I ON STRINGS_I.ID_STRINGS = STRINGS.ID" & _
                        " LEFT JOIN STRINGS_II ON STRINGS_II.ID_STRINGS = STRINGS.ID", lcvLanguage) + ""

        C_Fill.LookUpEdit(lueForm, C_Data.Table(lcvSql))
        ' With no form name given, F_MAIN_RIBB is preselected. The name is uppercased to match the
        ' FORM column.
        lueForm.EditValue = IIf(formName = "", "F_MAIN_RIBB", formName.ToUpper)
    End Sub
End Class
