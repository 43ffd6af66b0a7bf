Imports DevExpress.XtraBars.Ribbon


Imports ObraBex
Imports JalviVia
Imports LanviVo
Imports WfpLocCore


Partial Public Class F_A_T_BUNDESLAND
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcBundeslandDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Start Funktion Formular
    ''' </summary>
    ''' <param name="pReadOnly">Parameter Schreibzugriff</param>
    ''' <returns>True/False</returns>
    Public Function Run(pReadOnly As Boolean) As Boolean

        ' Übergabeparameter OK -> intern abarbeiten
        isReadOnly = pReadOnly

        ' Must be created before EnableButtons runs, because EnableButtons calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvBundesland)

        ' Sprachstrings für das Formular laden
        C_Loc.LoadFormStrings(Me, True)

        ' Formularaktionen integrieren
        Dim iFA As New C_FormAction(Me)
        iFA.InitCustomActionMenu()

        ' Daten aufbereiten
        ValueData()

        ' Grid Refresh machen
        RefreshGrid(0)

        ' UserControls aktivieren/deaktivieren
        EnableButtons(True)

        ' Formularposition bestimmen 
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcBundesland})

        ' Anzeigen des Formulares als modalen Dialog
        ShowDialog()

        ' The result depends only on the mode passed in: True for an editable session, even if
        ' nothing was changed or saved.
        Return Not isReadOnly

    End Function

    ''' <summary>
    ''' Buttons Aktivieren
    ''' </summary>
    ''' <param name="pValue">Enable Toggle</param>
    Private Sub EnableButtons(pValue As Boolean)

        ' UserControls aktivieren/deaktivieren
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        ' Barbuttons aktivieren/deaktivieren
        bbiNeu.Enabled = Not isReadOnly And pValue
        ' Edit needs a focused data row; a negative handle means no usable row, such as an empty
        ' grid.
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And gvBundesland.FocusedRowHandle >= 0
        ' Save and Cancel are the reverse of the browse state and are active only while an entry
        ' is being edited.
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        ' Delete follows the same rule as Edit: write access plus a focused data row.
        bbiLoschen.Enabled = Not isReadOnly And pValue And gvBundesland.FocusedRowHandle >= 0
        ' Close is disabled while editing, so an open edit is left through Save or Cancel.
        bbiClose.Enabled = pValue

        ' Button Export aktivieren/deaktivieren
        bbiExport.Enabled = pValue

        ' Button Drucken aktivieren/deaktivieren
        bbiPrintPreview.Enabled = pValue

        ' Menu aktivieren/deaktivieren
        gvMem.SetValue(pValue)

        ' Focus goes back to the grid only when returning to browse mode.
        If (pValue) Then gvBundesland.Focus()

    End Sub


    ''' <summary>
    ''' Fills the nation lookup with non-blocked nations only (UNZULASSIG = 0), sorted by LDNR.
    ''' </summary>
    Private Sub ValueData()
        Call LanviVo.C_Comm.uchSQL(uchNationen, "SELECT T_NATIONEN.ID, T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG " +
                                                   "FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG = 0 " +
                                                   "ORDER BY T_NATIONEN.LDNR")
    End Sub

End Class
