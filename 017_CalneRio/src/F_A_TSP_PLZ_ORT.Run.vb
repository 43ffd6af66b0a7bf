' Prepares and opens a postal-code/place grid form as a modal dialog, optionally read-only. Run
' stores the read-only flag, sets up the grid menu, strings and action menu, loads data, puts the
' buttons into browse mode, restores the layout and only then shows the dialog. EnableButtons
' switches the toolbar between browsing and editing, using that shared flag.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports JalviVia.C_Layout
Imports DevExpress.Utils.Win

Partial Public Class F_A_TSP_PLZ_ORT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcPlzOrtDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Returns Not bolReadOnly, so True just when the form was opened editable, whatever happened
    ''' inside.
    ''' </summary>
    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly

        gvMem = New JalviVia.C_GridView_Menu(gvPlzOrt)

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim ca As New C_FormAction(Me)
        ca.InitCustomActionMenu()

        ValueData()
        RefreshGrid(0)

        EnableButtons(True)

        LanviVo.C_Position.LoadFormDX(Me, gcPlzOrt)
        ' ShowDialog blocks until the form closes, so every setup step above must finish first.
        Me.ShowDialog()
        Return Not bolReadOnly


    End Function

    ''' <summary>
    ''' pValue True means browse mode (group box disabled; edit, copy and delete need a writable
    ''' form and a focused row, handle &gt;= 0); False means edit mode, where only Save and Cancel
    ''' are enabled.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvPlzOrt.FocusedRowHandle >= 0
        bbiNeuUndKopie.Enabled = Not bolReadOnly And pValue And gvPlzOrt.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvPlzOrt.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        If pValue Then Me.gvPlzOrt.Focus()
    End Sub


End Class
