' Shows a grid of records in a modal dialog whose commands switch between browsing and editing.
' Run stores the read-only flag, prepares the grid menu, texts and action menu, fills the two
' lookup editors through ValueData, loads the grid, enters browse mode and then shows the form.
' EnableButtons reads isReadOnly and the focused row to decide which commands are active.
Partial Public Class F_A_T_ERFASSUNGSART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcErfassungsartDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean

        ' This must be set before EnableButtons runs, because it decides whether New, Edit and
        ' Delete can be enabled.
        Me.isReadOnly = pReadOnly

        gvMenu = New JalviVia.C_GridView_Menu(gvErfassungsart)
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim lFm As C_FormAction = New C_FormAction(Me)
        lFm.InitCustomActionMenu()
        ValueData()
        RefreshGrid(0)
        EnableButtons(True)

        ' ** Positionsdaten aus globaler Liste holen **
        LanviVo.C_Position.LoadFormDX(Me, gcErfassungsart)

        ' Run blocks until the dialog closes, so the result reflects isReadOnly at that point.
        Me.ShowDialog()

        Run = Not isReadOnly

    End Function

#Region "Befehls-Schaltflächen"

    ''' <summary>
    ''' When pValue is True the form is in browse mode and the edit fields are disabled; when it is
    ''' False only Save and Cancel are active.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        ' ** Editfelder deaktivieren, wenn nicht in Bearbeitung **
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not isReadOnly And pValue
        ' Edit needs a focused data row with a handle of 0 or more, so an empty grid leaves it
        ' disabled.
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And gvErfassungsart.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not isReadOnly And pValue And gvErfassungsart.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMenu.SetValue(pValue)

        If pValue = True Then
            gvErfassungsart.Focus()
        End If

    End Sub

#End Region

#Region "Daten anzeigen"

    Private Sub ValueData()

        ' Rows whose UNZULASSIG is NULL count as 0 and are kept.
        LanviVo.C_Comm.uchSQL(Me.uchMEStandard, "SELECT T_ME.ID,T_ME.KURZ, T_ME.LANG FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0) = 0 ORDER BY LDNR")

        ' This fixed seven-row list is built without reading a table, and ID and KURZ hold the
        ' same code.
        Dim lSQL As String = "" &
            "SELECT N'ALLGEM' AS ID," &
            "N'ALLGEM' AS KURZ ," &
            "N'Algemein' AS LANG " &
            "UNION ALL " &
            "SELECT N'EINZEL' AS ID," &
            "N'EINZEL' AS KURZ ," &
            "N'Einzelstamm' AS LANG " &
            "UNION ALL " &
            "SELECT N'GEWICHT' AS ID," &
            "N'GEWICHT' AS KURZ ," &
            "N'Gewichtsholz' AS LANG " &
            "UNION ALL " &
            "SELECT N'HOEHEN' AS ID," &
            "N'HOEHEN' AS KURZ ," &
            "N'Höhenvermessung' AS LANG " &
            "UNION ALL " &
            "SELECT N'MANTEL' AS ID," &
            "N'MANTEL' AS KURZ ," &
            "N'Mantelvermessung' AS LANG " &
            "UNION ALL " &
            "SELECT N'SCHICHT' AS ID," &
            "N'SCHICHT' AS KURZ ," &
            "N'Schichtholz' AS LANG " &
            "UNION ALL " &
            "SELECT N'SUMMEN' AS ID," &
            "N'SUMMEN' AS KURZ ," &
            "N'Summen' AS LANG " &
            " "

        LanviVo.C_Comm.uchSQL(Me.uchTyp, lSQL)

    End Sub

#End Region

End Class
