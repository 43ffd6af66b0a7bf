' Prepares and shows a modal ribbon form around the gcTaetigkeit grid, in read-only or editable
' mode. Run first sets up the form's strings and menus, then fills the group lookup, then loads
' the grid and restores the saved layout before the dialog opens.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraVerticalGrid
Imports ObraBex
Imports JalviVia
Imports LanviVo
Imports WfpLocCore
Imports LanviVo.C_Comm
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_KLR_TAETIGKEIT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcTaetigkeitDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(pReadOnly As Boolean) As Boolean

        ' bolReadOnly is stored before anything else runs, so later setup such as EnableButtons
        ' can read it.
        bolReadOnly = pReadOnly

        gvMem = New C_GridView_Menu(gvTaetigkeit)
        Call LoadFormStrings(Me, True) ' sprachabhängige Strings zuordnen

        Dim ctlFormAction As New C_FormAction(Me)
        ctlFormAction.InitCustomActionMenu() 'XtraBackupmenü

        Call ValueData()

        Call RefreshGrid(0)
        Call EnableButtons(True)
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcTaetigkeit})

        ' Execution blocks here until the form closes; the result is Not bolReadOnly as it stands
        ' after closing.
        Me.ShowDialog()

        Run = Not bolReadOnly

    End Function
    ''' <summary>
    ''' Fills uchKLRGruppe with ID, NUMMER and LANG of the groups linked to table T_KLR_TAETIGKEIT.
    ''' Rows with UNZULASSIG other than 0 are left out, and the rest are sorted by LDNR.
    ''' </summary>
    Private Sub ValueData()
        ' Strukturdaten
        Call uchSQL(uchKLRGruppe, " SELECT " &
                                  "T_KLR_GRUPPE.ID," &
                                  "T_KLR_GRUPPE.NUMMER," &
                                  "T_KLR_GRUPPE.LANG " &
                                  " FROM T_KLR_GRUPPE " &
                                  " INNER JOIN T_KLR_TABELLE ON T_KLR_TABELLE.ID = T_KLR_GRUPPE.ID_T_KLR_TABELLE" &
                                  " AND T_KLR_TABELLE.TABELLE ='T_KLR_TAETIGKEIT'" &
                                  " WHERE" &
                                  " T_KLR_GRUPPE.UNZULASSIG = 0" &
                                  " ORDER BY T_KLR_GRUPPE.LDNR")


    End Sub
End Class
