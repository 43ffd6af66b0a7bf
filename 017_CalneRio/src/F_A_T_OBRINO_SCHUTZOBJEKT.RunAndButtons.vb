Imports LanviVo.C_Comm
Imports CalbeTra.C_MsgBox
Imports ObraBex.C_uc
Imports MidetorLocCore.C_Loc
Imports LanviVo.C_Position
Imports JalviVia.C_Layout
Imports WfpLocCore.C_Loc


''' <summary>
''' Maske zur Pflege der Datentabelle Schutzobjekte
''' </summary>
Partial Public Class F_A_T_OBRINO_SCHUTZOBJEKT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ' Variable für Gridview_Menu


    ''' <summary>
    ''' Maske laden und ausführen
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks>True, neue Daten müssen aktualisiert werden </remarks>
    Public Function Run(ByVal pReadOnly As Boolean) As Boolean

        ' Set before the buttons are enabled, because New, Edit and Delete depend on this flag.
        bolReadOnly = pReadOnly

        ' Must be created before EnableButtons runs, because EnableButtons calls gvMem.SetValue.
        gvMem = New JalviVia.C_GridView_Menu(gvData)

        LoadFormStrings(Me, True)

        ' Aktionen aus Datenbank in Dropdown-Liste Buttons in 3.Gruppe erstellen
        Dim objFAction As New C_FormAction(Me)
        objFAction.InitCustomActionMenu()

        ' Only measure types not flagged as not allowed are offered, ordered by LDNR. A NULL flag
        ' counts as allowed.
        ValueData()

        ' Daten abholen
        RefreshGrid(0)

        ' Buttons aktivieren
        EnableButtons(True)

        ' Ansichtseinstellungen
        LoadFormDX(Me, gcData)

        ' Blocks until the dialog is closed. The result is simply the inverse of bolReadOnly at
        ' that point, so a dialog opened for editing returns True.
        ShowDialog()

        ' return wenn gespeichert wurde
        Return Not bolReadOnly


    End Function

    ''' <summary>
    ''' Daten zuweisen für Suchfenster
    ''' </summary>
    Private Sub ValueData()

        ' Maßnahmenarten laden
        uchSQL(uchMassnahmenart, _
               "SELECT ID, KURZ, LANG, ISNULL(STANDART,0) _STANDART FROM T_OBRINO_MASSNAHMEN " & _
               "WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR" _
               )

    End Sub

    ''' <summary>
    ''' Status Buttons aktivieren-deaktivieren
    ''' </summary>
    ''' <param name="pValue">Formular in Bearbeitung = false, sonst = true</param>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        ' The edit fields are enabled only while editing, which is the opposite of the action
        ' buttons.
        Call EnabledGroupBoxDX(Not pValue, gcMain)

        ' In read-only mode New, Edit and Delete stay disabled even when no editing is in
        ' progress.
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and Delete need a focused data row. A negative handle means there is no such row.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0
        ' Save and Cancel are offered only while editing, whether or not the form is read-only.
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0

        ' Close, export and print preview are available only outside editing.
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        ' The grid's context menu follows the same state.
        gvMem.SetValue(pValue)

        ' Wenn keine Bearbeitung => Fokus aufs Grid setzen
        If pValue = True Then
            gvData.Focus()
        End If


    End Sub

End Class
