' Sets up the form, shows it as a modal dialog and switches its ribbon buttons between a browse
' state and an edit state. Run stores the read-only flag first, because EnableButtons combines it
' with its argument when enabling New, Edit and Delete. EnableButtons(True) runs after
' RefreshGrid(0), so its focused-row check runs against the loaded grid.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports MidetorLocCore
Imports MidetorNGgen
Imports JaldeRio

Partial Public Class F_A_T_KALAMITAET
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcFarbeDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ' ------------------------------------------------------------------------------------------------------------------------------------------------
    ' Membervariablen
    ' ------------------------------------------------------------------------------------------------------------------------------------------------

    ' ------------------------------------------------------------------------------------------------------------------------------------------------
    ' Formular laden und anzeigen
    ' ------------------------------------------------------------------------------------------------------------------------------------------------
    Public Function Run(pReadOnly As Boolean) As Boolean

        ' Must be set before EnableButtons, which reads it.
        bolReadOnly = pReadOnly

        ' EnableButtons calls gvMem.SetValue, so gvMem must exist before its first call.
        gvMem = New C_GridView_Menu(gvKalamitaet)

        C_Loc.LoadFormStrings(Me, True)
        Dim frmAction As New C_FormAction(Me)
        frmAction.InitCustomActionMenu()

        ' -- Daten laden --------------------------------------------------------------------------------------
        RefreshGrid(0)

        EnableButtons(True)

        ' -- Form in Startposition setzen ---------------------------------------------------------------------
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcKalamitaet})

        ' Blocks until the dialog closes.
        ShowDialog()

        ' True whenever the form was opened editable, whether or not anything was saved.
        Run = Not bolReadOnly

    End Function

    ''' <summary>
    ''' True means browse, False means editing; e.g. read-only with pValue True still disables New,
    ''' because Not bolReadOnly is False.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' A FocusedRowHandle below zero means no data row is focused, such as in an empty grid, so
        ' Edit and Delete stay disabled.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvKalamitaet.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvKalamitaet.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        ' The grid gets focus only when returning to browse mode.
        If pValue Then
            gvKalamitaet.Focus()
        End If

    End Sub

End Class
