' Prepares and shows a modal form with a grid and a calculation-type selector. Run stores the
' read-only flag, fills the selector from a fixed list, preselects one entry, loads the grid and
' switches to browse mode before showing the dialog. EnableButtons toggles between browse mode
' (True) and edit mode (False).
Option Strict On
Option Explicit On
Option Infer On

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports WfpLocCore

Partial Public Class F_A_TSP_RINDENABZUG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcRindenabzugDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Kopfdaten laden und dann bearbeiten
    ''' </summary>
    Public Overloads Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly

        gvMem = New C_GridView_Menu(gvRindenabzug)
        C_Loc.LoadFormStrings(Me, True)
        Dim frmAction = New C_FormAction(Me)
        frmAction.InitCustomActionMenu()

        Call ValueData()

        ' Preselects ID 2 ("cm"), the second row of the list ValueData just loaded, so ValueData
        ' must run first.
        uchBerechnungsart.ValueID = CStr(2)
        uchBerechnungsart.Value = "cm"
        uchBerechnungsart.ValueLong = "Zentimeter$"

        Call RefreshGrid(0)

        Call EnableButtons(True)

        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcRindenabzug})

        ' ShowDialog blocks until the form closes, so the return value reflects the flag at that
        ' point.
        ShowDialog()
        Return Not bolReadOnly
    End Function

    ''' <summary>
    ''' Schaltflächen aktivieren oder deaktivieren
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(pValue, gcMain)

        uchBerechnungsart.ValueLock = Not pValue

        ' Editing needs browse mode, no read-only flag and a focused data row; an empty grid gives
        ' a negative handle and keeps this disabled.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvRindenabzug.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiNeu.Enabled = Not pValue
        bbiLoschen.Enabled = Not pValue And gvRindenabzug.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue

        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        ' Grid cells are editable only in edit mode, matching the save and cancel buttons.
        gvRindenabzug.OptionsBehavior.Editable = Not pValue
        gvRindenabzug.OptionsSelection.EnableAppearanceFocusedCell = Not pValue

        gvMem.SetValue(pValue)

        If pValue Then gvRindenabzug.Focus()

    End Sub

    ''' <summary>
    ''' Wertedatein laden
    ''' </summary>
    Private Sub ValueData()
        ' Fixed three-row list built with UNION ALL, IDs 1 to 3.
        C_Comm.uchSQL(uchBerechnungsart, "SELECT 1 AS ID, '%' AS KURZ, 'Prozent$' AS LANG UNION ALL " +
                                         "SELECT 2 AS ID, 'cm' AS KURZ, 'Zentimeter$' AS LANG UNION ALL " +
                                         "SELECT 3 AS ID, 'cm+i' AS KURZ, 'Zentimeter interpolied$' AS LANG ")
    End Sub
End Class
