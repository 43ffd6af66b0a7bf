' Prepares and shows a modal form for maintaining a grid of wood-type records, which switches
' between a browse state and an edit state. Run sets the read-only flag, loads localized strings
' and the custom action menu, fills four lookup controls by SQL, loads the grid and enables
' browsing before the dialog opens. EnableButtons switches between the two states, so the group
' box, Save and Cancel follow one state and the list commands follow the other.
Partial Public Class F_A_T_HOLZART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcHolzartDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    '--------------------------------------------------------------------

    '--------------------------------------------------------------------
    ''' <summary>
    ''' Allgemeine Funktion 
    ''' </summary>
    ''' <param name="pReadOnly">Es ist eine Aufruf mit oder ohne Daten zum Anzeigen</param>
    ''' <remarks>Die Funktion muss geblieben werden, weil alle Fenster so angezeigt weden</remarks>
    Public Sub Run(Optional ByVal pReadOnly As Boolean = False)
        ' bolReadOnly must be set before EnableButtons runs, because New, Edit and Delete read it
        ' there, and a read-only call keeps them disabled in every state.
        bolReadOnly = pReadOnly
        ' gvMem must exist before EnableButtons, which calls gvMem.SetValue.
        gvMem = New JalviVia.C_GridView_Menu(gvHolzart)
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim objA As New C_FormAction(Me)
        objA.InitCustomActionMenu()
        '----------------------------------------------------------------
        ValueData()
        RefreshGrid(0)
        '----------------------------------------------------------------
        EnableButtons(True)

        ' Position and layout are loaded after the data and buttons, just before ShowDialog blocks
        ' until the form closes.
        LanviVo.C_Position.LoadFormDX(Me, gcHolzart)
        '----------------------------------------------------------------
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' With pValue True (browse), gcHolz is disabled and the list commands are enabled; with False
    ''' (edit), only Save and Cancel are active.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        '----------------------------------------------------------------
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcHolz)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and Delete also need a focused data row, and a negative FocusedRowHandle, such as
        ' on an empty grid, leaves them off.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvHolzart.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvHolzart.FocusedRowHandle >= 0
        '----------------------------------------------------------------
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        '----------------------------------------------------------------
        If pValue Then
            ' Focus returns to the grid only when entering the browse state.
            gvHolzart.Focus()
        End If
    End Sub
    '--------------------------------------------------------------------
    Private Sub ValueData()
        '----------------------------------------------------------------
        LanviVo.C_Comm.uchSQL(uchTSM_HAG, " SELECT TSM_HAG_WPV.ID, TSM_HAG_WPV.KURZ, TSM_HAG_WPV.LANG " & _
                                         " FROM TSM_HAG_WPV  " & _
                                         " ORDER BY TSM_HAG_WPV.LDNR")
        ' Each lookup query returns ID, KURZ and LANG ordered by LDNR.
        LanviVo.C_Comm.uchSQL(uchTSM_HAG_FORD, " SELECT TSM_HAG_FORD.ID, TSM_HAG_FORD.KURZ, TSM_HAG_FORD.LANG " & _
                                          " FROM TSM_HAG_FORD  " & _
                                          " ORDER BY TSM_HAG_FORD.LDNR")
        LanviVo.C_Comm.uchSQL(uchTSM_HAG_FREE1, " SELECT TSM_HAG_FREE_1.ID, TSM_HAG_FREE_1.KURZ, TSM_HAG_FREE_1.LANG " & _
                                         " FROM TSM_HAG_FREE_1  " & _
                                         " ORDER BY TSM_HAG_FREE_1.LDNR")
        ' ISNULL maps NULL to 0, so bark codes whose UNZULASSIG is NULL are offered along with
        ' those set to 0.
        LanviVo.C_Comm.uchSQL(uchRindenkennz, "SELECT T_RINDENKENNZ.ID, T_RINDENKENNZ.KURZ,T_RINDENKENNZ.LANG " & _
                                               " FROM T_RINDENKENNZ WHERE ISNULL(T_RINDENKENNZ.UNZULASSIG,0)=0" & _
                                               " ORDER BY T_RINDENKENNZ.LDNR")
        '----------------------------------------------------------------
    End Sub


End Class
