' Prepares and shows a modal grid form for maintaining records, and switches its buttons between
' browse mode and edit mode. Run stores the read-only flag, sets up strings, menus and grid, and
' then blocks in ShowDialog. EnableButtons(True) means browsing and EnableButtons(False) means
' editing.
Partial Public Class F_A_T_MWST
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcFWJDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Sub Run(pReadonly As Boolean)
        ' This must be set before EnableButtons runs, because the flag blocks new, edit and
        ' delete.
        bolReadonly = pReadonly
        gvMem = New JalviVia.C_GridView_Menu(gvMwst)
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim c As C_FormAction = New C_FormAction(Me)
        c.InitCustomActionMenu()
        RefreshGrid(0)                      'Grid für Erstellung des Layouts füllen
        EnableButtons(True)                 'Button-Status initialisieren
        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMwst})
        ' Modal, so Run returns only after the form closes.
        ShowDialog()                        'Formular anzeigen
    End Sub

    ''' <summary>
    ''' Buttonstatus anpassen
    ''' </summary>
    ''' <param name="pValue">True = Buttons enablen</param>
    ''' <remarks>Individuel für jedes Formular</remarks>
    Private Sub EnableButtons(pValue As Boolean)
        ' The input group is enabled exactly when the toolbar buttons are disabled, so fields are
        ' editable only in edit mode.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not bolReadonly And pValue
        ' A FocusedRowHandle below zero, such as on an empty grid, disables edit and delete.
        bbiBearbeiten.Enabled = Not bolReadonly And pValue And gvMwst.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadonly And pValue And gvMwst.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        If pValue = True Then
            gvMwst.Focus()
        End If
    End Sub

End Class
