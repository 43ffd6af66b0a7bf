' Shows the form modally after loading its strings, grid menu, rows and saved layout, and switches
' the toolbar between browse and edit modes.
Imports JalviVia
Imports CalbeTra

Partial Public Class F_A_T_AUFTRAGSART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMonatDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Sub Run(ByVal pReadOnly As Boolean)

        bolReadOnly = pReadOnly
        ' This is created before EnableButtons runs, because that method calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvMonat)
        Call MidetorLocCore.C_Loc.LoadFormStrings(Me)

        Dim mFA As New C_FormAction(Me)
        Call mFA.InitCustomActionMenu()
        Call RefreshGrid()
        Call EnableButtons(True)
        Call LanviVo.C_Position.LoadFormDX(Me, gcMonat)

        '
        Call Me.ShowDialog()
        '
    End Sub
    ''' <summary>
    ''' True means browse mode, with New, Edit and Delete on unless the form is read-only, and
    ''' Close, Export and Print on. False leaves only Save and Cancel on, and gcMain gets the
    ''' opposite value.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and Delete also need a focused data row with handle 0 or above whose ID cell is not
        ' DBNull.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And (gvMonat.FocusedRowHandle >= 0) And Not IsDBNull(gvMonat.GetRowCellValue(gvMonat.FocusedRowHandle, "ID"))
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And (gvMonat.FocusedRowHandle >= 0) And Not IsDBNull(gvMonat.GetRowCellValue(gvMonat.FocusedRowHandle, "ID"))
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)

    End Sub
End Class
