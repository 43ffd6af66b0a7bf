' Sets the journal form up and shows it as a modal dialog, switching its buttons between a browse
' mode and an edit mode. Run stores the read-only flag, builds the grid menu helper and loads
' localized strings and the action menu. It then refreshes the grid, enters browse mode and
' restores the grid layout before showing the dialog.
Imports System.Diagnostics.CodeAnalysis
Imports DevExpress.XtraEditors
Imports MidetorNGgen
Imports JaldeRio
Imports DevExpress.LookAndFeel
Imports LanviVo
Imports CalbeTra
Imports MidetorCommStdCore
Imports JalviVia
Imports ObraBex
Imports MidetorLocCore

Partial Public Class F_A_T_KAT_JOURNAL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcKatJournalDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#Region "Publics"
#End Region

    Public Sub Run(pReadOnly As Boolean)
        bolReadOnly = pReadOnly
        ' gvMenu must exist before EnableButtons runs, because EnableButtons calls
        ' gvMenu.SetValue.
        gvMenu = New C_GridView_Menu(gvKatJournal)
        C_Loc.LoadFormStrings(Me, True)
        Dim mFormAction As New C_FormAction(Me)
        mFormAction.InitCustomActionMenu()
        RefreshGrid(0)
        EnableButtons(True)
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcKatJournal})
        ' ShowDialog blocks until the form closes, so all setup has to come before it.
        Me.ShowDialog()
    End Sub

#Region "Menu And Buttons"
    ''' <summary>
    ''' Disablen/Enablen der Buttons und des Pulldownmenus
    ''' </summary>
    ''' <param name="pValue">True/False</param>
    Private Sub EnableButtons(pValue As Boolean)
        ' The group box gets the inverse of pValue, so it is enabled only in edit mode.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcKJournal)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Editing and deleting need a focused row, and a negative row handle means there is none.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvKatJournal.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvKatJournal.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMenu.SetValue(pValue)
        If pValue Then
            gvKatJournal.Focus()
        End If
    End Sub
#End Region

End Class
