' Prepares and shows the form as a modal dialog. Run sets the read-only flag, sets up the grid
' menu, images, strings and the action menu, loads three lookup lists, refreshes the grid and then
' shows the form. EnableButtons switches the form between browse mode (True) and edit mode
' (False), and every button state depends on bolReadOnly being set first.
Imports LanviVo
Partial Public Class F_A_T_GKL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this controller's events.
    ''' </summary>
    Private WithEvents badcGKLDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    '-------------------------------------------------------------

#Region "Memory_declarations"

#End Region

    '-------------------------------------------------------------

#Region "Class_Start"

    ''' <summary>
    ''' ShowDialog comes last, so the call blocks until the user closes the form.
    ''' </summary>
    Public Sub Run(ByVal pReadOnly As Boolean)

        ' This must be set before EnableButtons runs, because the New, Edit and Delete buttons
        ' read it.
        bolReadOnly = pReadOnly

        '--- Grid Menu ---------------------------------
        gvMem = New JalviVia.C_GridView_Menu(gvGKL)

        '--- svg-images laden ------------------------------------------------
        C_Loc.LoadSvgImageCollections(Me, svgImageSmall, svgImageLarge)

        '--- load language setups --------------------------------------------       
        C_Loc.LoadFormStrings(Me)

        '--- init form action menu -------------------------------------------
        Dim L_FAC_GKL As C_FormAction = New C_FormAction(Me)
        L_FAC_GKL.InitCustomActionMenu()

        ValueData()
        RefreshGrid()

        ' True puts the form in browse mode, with fields locked and only Save and Cancel disabled.
        EnableButtons(True)

        '--- load form position and setups -----------------------------------
        C_Position.LoadFormDX(Me, gcGKL)

        '--- show dialog -----------------------------------------------------
        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' The gcMain group box gets the inverse value, so its fields are editable only while Save and
    ''' Cancel are active.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' A negative focused row handle, or a row whose ID is DBNull, disables Edit, so these act
        ' only on stored rows.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvGKL.FocusedRowHandle >= 0 And Not IsDBNull(gvGKL.GetRowCellValue(gvGKL.FocusedRowHandle, "ID"))
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvGKL.FocusedRowHandle >= 0 And Not IsDBNull(gvGKL.GetRowCellValue(gvGKL.FocusedRowHandle, "ID"))
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        '--- Grid Menu ---------------------------------
        gvMem.SetValue(pValue)

    End Sub

    Private Sub ValueData()

        ' Each query fills one lookup with ID, KURZ and LANG, ordered by LDNR.
        LanviVo.C_Comm.uchSQL(uchTSM_GKLG, " SELECT TSM_GKLG_WPV.ID, TSM_GKLG_WPV.KURZ, TSM_GKLG_WPV.LANG  FROM TSM_GKLG_WPV   ORDER BY TSM_GKLG_WPV.LDNR")
        LanviVo.C_Comm.uchSQL(uchTSM_GKLG_FORD, " SELECT TSM_GKLG_FORD.ID, TSM_GKLG_FORD.KURZ, TSM_GKLG_FORD.LANG  FROM TSM_GKLG_FORD   ORDER BY TSM_GKLG_FORD.LDNR")
        LanviVo.C_Comm.uchSQL(uchTSM_GKLG_FREE1, " SELECT TSM_GKLG_FREE_1.ID, TSM_GKLG_FREE_1.KURZ, TSM_GKLG_FREE_1.LANG  FROM TSM_GKLG_FREE_1   ORDER BY TSM_GKLG_FREE_1.LDNR")

    End Sub

#End Region

End Class
