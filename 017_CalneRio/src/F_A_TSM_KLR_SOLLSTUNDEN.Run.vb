' Shows a modal dialog that lists target-hours records in a grid grouped by year, and switches its
' ribbon buttons between browsing and editing. Run stores the read-only flag first because
' EnableButtons reads it to keep New, Edit and Delete disabled. The bbiNeu.Tag value picks the
' editing style: "NEW" enables the form group box, while an empty tag makes the grid cells
' editable.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra.C_Logistik_JALVEVIA

Partial Public Class F_A_TSM_KLR_SOLLSTUNDEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcSolstundenDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Returns True whenever the form was opened writable, whatever the user did in the dialog.
    ''' </summary>
    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        isReadOnly = pReadOnly

        gvMem = New JalviVia.C_GridView_Menu(gvSolstunden)

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim f As New C_FormAction(Me)
        f.InitCustomActionMenu()

        RefreshGrid(-1)
        EnableButtons(True)


        ' Year grouping is set after the grid is filled and before LoadFormDX restores the saved
        ' position.
        If Not IsNothing(gvSolstunden.Columns("JAHR")) Then
            gvSolstunden.Columns("JAHR").GroupIndex = 0
            gvSolstunden.Columns("JAHR").SortOrder = ColumnSortOrder.Descending
            gvSolstunden.Columns("JAHR").Visible = False
            gvSolstunden.Columns("NUMMER").SortOrder = ColumnSortOrder.Descending
        End If

        LanviVo.C_Position.LoadFormDX(Me, gcSolstunden)
        ShowDialog()
        Run = Not isReadOnly
    End Function



    ''' <summary>
    ''' pValue True means browse mode, and False means editing, where only Save and Cancel stay
    ''' usable.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue And bbiNeu.Tag = "NEW", gcForm)
        bbiNeu.Enabled = Not isReadOnly And pValue
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And (gvSolstunden.FocusedRowHandle >= 0 OrElse gvSolstunden.GetGroupRowValue(gvSolstunden.FocusedRowHandle))
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not isReadOnly And pValue And (gvSolstunden.FocusedRowHandle >= 0 OrElse gvSolstunden.GetGroupRowValue(gvSolstunden.FocusedRowHandle))
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvSolstunden.OptionsBehavior.Editable = (Not pValue) And bbiNeu.Tag = "" 'Readonly oder save
        ' Year and daily working time stay locked in browse mode and in grid-editing mode.
        ucnJahr.ValueLock = bbiNeu.Tag = "" Or pValue
        ucnTagesArbeitzeit.ValueLock = bbiNeu.Tag = "" Or pValue
        gvMem.SetValue(pValue)
        If (pValue) Then
            gvSolstunden.Focus()
        End If
    End Sub

End Class
