' Runs a modal form that shows one grid and switches between a browse mode and an edit mode. Run
' sets the read-only flag, prepares menus and localized strings, loads data, fills the grid,
' enters browse mode, restores the saved layout and then blocks in ShowDialog. EnableButtons is
' the one switch between the two modes, and it relies on the grid menu helper and the grid's
' focused row already being set up.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports MidetorLocCore

Partial Public Class F_A_TSP_UFAKT_TRANSP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcUfaktDx As BarAndDockingController
    Private WithEvents pmExport As PopupMenu
#Disable Warning IDE1006 ' Benennungsstile
#Enable Warning IDE1006 ' Benennungsstile
#Disable Warning IDE1006 ' Benennungsstile
#Enable Warning IDE1006 ' Benennungsstile
#Disable Warning IDE1006 ' Benennungsstile
#Enable Warning IDE1006 ' Benennungsstile
#Disable Warning IDE1006 ' Benennungsstile
#Enable Warning IDE1006 ' Benennungsstile
#Disable Warning IDE1006 ' Benennungsstile
#Enable Warning IDE1006 ' Benennungsstile

#Region "private-Member"

#End Region

#Region "Form-Run & Activate"

    Public Function Run(pReadOnly As Boolean) As Boolean

        bolReadOnly = pReadOnly

        ' This helper must exist before EnableButtons runs, because EnableButtons calls its
        ' SetValue.
        gvMem = New C_GridView_Menu(gvUfakt)

        C_Loc.LoadFormStrings(Me, True)

        Call New C_FormAction(Me).InitCustomActionMenu()

        Call ValueData()

        Call RefreshGrid(0)

        ' This runs after RefreshGrid because EnableButtons reads FocusedRowHandle to decide which
        ' row actions are allowed.
        Call EnableButtons(True)

        Call C_Position.LoadFormDX(Me, New GridControl() {gcUfakt})

        Call ShowDialog()

        ' The result is False whenever the form ran read-only.
        Return Not bolReadOnly
    End Function

#End Region

#Region "private-Funktionen"

    ''' <summary>
    ''' True means browse mode: the edit group box is locked and only the grid actions can be used.
    ''' False means edit mode: only Save and Cancel are active.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)

        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' For example, with bolReadOnly False, pValue True and focused row 3, Edit is enabled;
        ' with no focused row (handle -1), only New stays enabled.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvUfakt.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvUfakt.FocusedRowHandle >= 0
        bbiNeuUndKopie.Enabled = Not bolReadOnly And pValue And gvUfakt.FocusedRowHandle >= 0

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)

        If pValue Then gvUfakt.Focus()
    End Sub

#End Region
End Class
