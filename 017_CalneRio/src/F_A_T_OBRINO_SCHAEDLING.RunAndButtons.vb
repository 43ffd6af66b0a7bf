' Runs a modal maintenance dialog over a data grid. Run prepares the grid menu, localized strings,
' action menu and measure-type lookup, then shows the form in browse mode. EnableButtons switches
' between browse mode and edit mode.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex

Partial Public Class F_A_T_OBRINO_SCHAEDLING
#Enable Warning BC42105, BC42105, BC42105, BC42105, BC42105, BC42105
#Enable Warning BC42105, BC42105, BC42105
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu


    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        ' Must be created before EnableButtons runs, because EnableButtons calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvData)
        'Layouts des Forms durchführen
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim New_Form_Aktion = New C_FormAction(Me)

        With New_Form_Aktion
            ' Custom Menu für Aktionen anzeigen
            .InitCustomActionMenu()
        End With

        'Daten anzeigen
        ValueData()
        RefreshGrid(0)
        EnableButtons(True)

        C_Position.LoadFormDX(Me, gcData)

        ShowDialog()

        ' Returns the negation of bolReadOnly as it stands after the dialog closes, not whether
        ' anything was saved.
        Run = Not bolReadOnly
    End Function


    Private Sub ValueData()
        ' Null UNZULASSIG counts as 0, so only rows not flagged are listed, ordered by LDNR.
        C_Comm.uchSQL(uchMassnahmenart, "SELECT ID, KURZ, LANG, ISNULL(STANDART,0) _STANDART FROM T_OBRINO_MASSNAHMEN WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
    End Sub

    ''' <summary>
    ''' True means browse mode, where the group box is disabled and the grid actions are active;
    ''' False means edit mode, where only save and cancel remain.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and delete also need a focused data row; a negative handle means there is none.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        If pValue Then gvData.Focus()
    End Sub

End Class
