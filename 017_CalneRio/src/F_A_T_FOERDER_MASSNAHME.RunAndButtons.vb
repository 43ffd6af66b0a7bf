' Opens a modal form that lists grid rows and switches between a browse state and an edit state.
' Run wires the grid menu, fills two selectors by SQL, loads the grid, puts the buttons into
' browse state, then shows the dialog. EnableButtons is the single switch between the two states.
Imports JalviVia
Imports LanviVo.C_Comm
Imports MidetorLocCore.C_Loc
Imports JalviVia.C_Layout
Imports CalbeTra.C_FLText
Imports JalviVia.C_GridView_Menu
Imports MidetorProperty.MP_WIFF.S_WIFF
Imports MidetorProperty.MP_WIFF.B_WIFF
Imports CalbeTra.C_UC_Sel
Imports MidetorRepCore.C_Rep_Odt
Imports MidetorRepCore.C_Rep
Imports CalbeTra.C_FLFields
Imports MidetorProperty.MP_WIFF.T_WIFF
Imports CalbeTra.C_FLCommField
Imports JalviVia.I_GridView_Action
Imports LanviVo.C_Position
Imports GalleZa.D_GeoCore
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_FOERDER_MASSNAHME
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Enable Warning BC42105 ' Funktion erreicht nicht für alle Codepfade ein Ende
#Enable Warning BC42105 ' Funktion erreicht nicht für alle Codepfade ein Ende

    Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly

        ' This must be created before EnableButtons runs, because EnableButtons calls
        ' gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvData)

        LoadFormStrings(Me, True)
        Dim mObjAction As New C_FormAction(Me)
        mObjAction.InitCustomActionMenu()

        ValueData()
        RefreshGrid(0)
        EnableButtons(True)

        LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcData})
        ShowDialog()

        ' ShowDialog blocks until the form closes, so this returns whatever bolChange holds at
        ' that point.
        Run = bolChange
    End Function

    Private Sub ValueData()

        ' ISNULL(...,0)=0 keeps rows whose UNZULASSIG is null or 0, so only rows with a nonzero
        ' flag are left out of either selector.
        uchSQL(uchWarenkatalog, " SELECT WARENKATALOG.ID, WARENKATALOG.NUMMER, " &
                                " WARENKATALOG.LANG, WARENKATALOG.KURZ " &
                                " FROM WARENKATALOG " &
                                " WHERE ISNULL(WARENKATALOG.UNZULASSIG, 0) = 0 ")
        uchSQL(uchFoerLeistung, " SELECT T_FOERDER_LEISTUNGEN.ID, T_FOERDER_LEISTUNGEN.KURZ, T_FOERDER_LEISTUNGEN.LANG" &
                                  " FROM T_FOERDER_LEISTUNGEN" &
                                  " WHERE ISNULL(T_FOERDER_LEISTUNGEN.UNZULASSIG,0) =0 ")

    End Sub
    ''' <summary>
    ''' Passing True gives browse state and False gives edit state. In edit state the group box is
    ''' enabled, only Save and Cancel are available, and the grid does not take focus.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' A negative FocusedRowHandle means no data row is focused, so Edit and Delete stay
        ' disabled, for example on an empty grid.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        If pValue Then
            gvData.Focus()
        End If
    End Sub

End Class
