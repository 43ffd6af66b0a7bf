' Shows a modal account dialog that switches between browsing and editing. Run loads the form
' strings, menus, lookup lists and grid before showing the form, then returns the inverse of the
' read-only flag after it closes.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports MidetorLocCore
Imports MidetorNGgen
Imports LanreTo

Partial Public Class F_A_T_KONTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcKontoDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        ' Created before EnableButtons runs, since that method calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvKonto)
        C_Loc.LoadFormStrings(Me, True)

        Dim gvAction As New C_FormAction(Me)
        gvAction.InitCustomActionMenu()

        ValueData()
        RefreshGrid(0)
        EnableButtons(True)
        C_Position.LoadFormDX(Me, {gcKonto})
        Me.ShowDialog()

        'RESULT
        Return Not bolReadOnly
    End Function

    ''' <summary>
    ''' True means browsing, with the group box locked; False means editing, where only save and
    ''' cancel stay enabled.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcKontos)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Below zero means no row is focused, e.g. an empty grid, so edit and delete stay off.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvKonto.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvKonto.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)
        If pValue Then
            gvKonto.Focus()
        End If
    End Sub

    Private Sub ValueData()
        ' Four fixed account types from an inline UNION, IDs 1 to 4.
        C_Comm.uchSQL(uchKontoArt, " SELECT 1 AS ID, 1 AS NUMMER, 'Debitor' AS LANG UNION SELECT 2 AS ID, 2 AS NUMMER, 'Kreditor' AS LANG UNION SELECT 3 AS ID, 3 AS NUMMER, 'Erlöskonto' As LANG UNION SELECT 4 AS ID, 4 AS NUMMER, 'Aufwandskonto' As LANG")
        C_Comm.uchSQL(uchACLOrg, C_Uni.SQL_ACL_USER_ALL(False))
    End Sub
End Class
