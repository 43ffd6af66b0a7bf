' Shows a modal form with a grid of records that switches between a browse state and an edit
' state. Run must be called to open it: it stores the read-only flag, sets up menus and strings,
' fills the nation lookup, loads the grid and button states, restores the layout, then blocks in
' ShowDialog.
Imports DevExpress.XtraVerticalGrid
Imports LanviVo.C_SQL_Comm
Imports CalbeTra.C_Language
Imports JalviVia.C_Language_DX
Imports ObraBex

Partial Public Class F_A_T_LANDKREIS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcLandkreisDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu


#Region "Form"
    ''' <summary>
    ''' Returns True whenever the form was opened writable, whether or not anything was saved.
    ''' </summary>
    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        '------------------------------
        gvMem = New JalviVia.C_GridView_Menu(gvLandkreis)
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim Help As New C_FormAction(Me)
        Help.InitCustomActionMenu()
        '------------------------------
        ValueData()
        RefreshGrid(0)
        EnableButtons()
        LanviVo.C_Position.LoadFormDX(Me, gcLandkreis)
        Me.ShowDialog()
        Return Not bolReadOnly
    End Function

    ''' <summary>
    ''' pValue True means browse: New, Edit and Delete need a writable form, and Edit and Delete
    ''' also need a focused row (handle &gt;= 0). Save and Cancel light up only when pValue is
    ''' False, and the group box enabling is always the opposite of pValue.
    ''' </summary>
    Private Sub EnableButtons(Optional ByVal pValue As Boolean = True)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvLandkreis.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvLandkreis.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)

        If pValue = True Then
            gvLandkreis.Focus()
        End If
    End Sub

    Private Sub ValueData()
        ' Only nations whose UNZULASSIG is 0 are offered, ordered by LDNR.
        LanviVo.C_Comm.uchSQL(uchNationen, "SELECT T_NATIONEN.ID, T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG" & " FROM T_NATIONEN" & " WHERE T_NATIONEN.UNZULASSIG = 0" & " ORDER BY T_NATIONEN.LDNR")
    End Sub


#End Region


End Class
