' Lets the user keep, for one import model at a time, eight two-column grids, each pairing a value
' column with its ID_T_ column. Choosing a model copies the chosen menu item's caption, tag and
' name into the bsiModelle submenu, then reloads every grid for the model number held in that
' name. Add and delete buttons each edit one grid, and most grids paint empty cells as errors
' while drawing. The model button first commits open edits and stops while any row has an empty
' value. Models turns the grids into one text block, with a header line per section and a tab
' between value and ID.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPdfViewer
Imports LanviVo
Imports JalviVia
Imports GalleZa
Imports MidetorLocCore

Partial Public Class F_Imp_Zuord_MIDETOR
    Inherits RibbonForm

    ''' <summary>
    ''' Holds the current model selection: Model_Changed writes the chosen item's caption, tag and
    ''' name here. Its Name must parse as an integer, because it is the model number passed to each
    ''' Refresh call.
    ''' </summary>
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    ''' <summary>
    ''' Each of the eight views shows a value column and an ID_T_ column. The validation loops and
    ''' the Models text both read them by field name, so renaming a column means changing both
    ''' places.
    ''' </summary>
    Friend WithEvents gvSTKL As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvGKL As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvHA As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvHS As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvRINDE As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvKALAMITAET As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvNA As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvHabArt As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Also works when e is Nothing: sender is then used late-bound and must expose an Item
    ''' property. This lets code switch the model without a real menu click.
    ''' </summary>
    Private Sub Model_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
        End If

        ' The submenu fields are set before any refresh because the model number is read back from
        ' bsiModelle.Name. CInt turns a name such as "3" into 3, and throws InvalidCastException
        ' for a non-numeric name before any grid is reloaded.
        RefreshHabArt(CInt(bsiModelle.Name))
        RefreshHS(CInt(bsiModelle.Name))
        RefreshHA(CInt(bsiModelle.Name))
        RefreshGKL(CInt(bsiModelle.Name))
        RefreshSTKL(CInt(bsiModelle.Name))
        RefreshNA(CInt(bsiModelle.Name))
        RefreshKALAMITAET(CInt(bsiModelle.Name))
        RefreshRINDE(CInt(bsiModelle.Name))
    End Sub
    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick

        ' Closing the editors posts any cell still being typed, so the row checks below see the
        ' current value rather than the last committed one.
        gvHabArt.CloseEditor()
        gvHS.CloseEditor()
        gvHA.CloseEditor()
        gvGKL.CloseEditor()
        gvSTKL.CloseEditor()
        gvNA.CloseEditor()
        gvKALAMITAET.CloseEditor()
        gvRINDE.CloseEditor()

        ' GetRowHandle maps visible index i to the handle GetRowCellValue expects. The check stops
        ' at the first row, in the first grid, whose value or ID cell converts to an empty string
        ' (a DBNull cell does too). It then shows FE-GL-10 and skips Modelle_Show. Grids are
        ' checked in the order HabArt, HS, HA, GKL, STKL, NA, KALAMITAET, RINDE.
        For i = 0 To gvHabArt.RowCount - 1
            Dim rowhandle = gvHabArt.GetRowHandle(i)
            If gvHabArt.GetRowCellValue(rowhandle, "HABART").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
            If gvHabArt.GetRowCellValue(rowhandle, "ID_T_HABART").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
        Next
        For i = 0 To gvHS.RowCount - 1
            Dim rowhandle = gvHS.GetRowHandle(i)
            If gvHS.GetRowCellValue(rowhandle, "HS").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
            If gvHS.GetRowCellValue(rowhandle, "ID_T_HOLZSORTE").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
        Next
        For i = 0 To gvHA.RowCount - 1
            Dim rowhandle = gvHA.GetRowHandle(i)
            If gvHA.GetRowCellValue(rowhandle, "HA").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
            If gvHA.GetRowCellValue(rowhandle, "ID_T_HOLZART").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
        Next
        For i = 0 To gvGKL.RowCount - 1
            Dim rowhandle = gvGKL.GetRowHandle(i)
            If gvGKL.GetRowCellValue(rowhandle, "GKL").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
            If gvGKL.GetRowCellValue(rowhandle, "ID_T_GKL").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
        Next
        For i = 0 To gvSTKL.RowCount - 1
            Dim rowhandle = gvSTKL.GetRowHandle(i)
            If gvSTKL.GetRowCellValue(rowhandle, "STKL").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
            If gvSTKL.GetRowCellValue(rowhandle, "ID_T_STKL").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
        Next
        For i = 0 To gvNA.RowCount - 1
            Dim rowhandle = gvNA.GetRowHandle(i)
            If gvNA.GetRowCellValue(rowhandle, "NUTZ").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
            If gvNA.GetRowCellValue(rowhandle, "ID_T_NA").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
        Next
        For i = 0 To gvKALAMITAET.RowCount - 1
            Dim rowhandle = gvKALAMITAET.GetRowHandle(i)
            If gvKALAMITAET.GetRowCellValue(rowhandle, "KAL").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
            If gvKALAMITAET.GetRowCellValue(rowhandle, "ID_T_KALAMITAET").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
        Next
        For i = 0 To gvRINDE.RowCount - 1
            Dim rowhandle = gvRINDE.GetRowHandle(i)
            If gvRINDE.GetRowCellValue(rowhandle, "ENTR").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
            If gvRINDE.GetRowCellValue(rowhandle, "ID_T_RINDENKENNZ").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Stop, "", "")
                Return
            End If
        Next

        ' Reached only when every row in all eight grids has both of its cells filled.
        Modelle_Show()

    End Sub
    ''' <summary>
    ''' A single handler is wired to the PopupMenuShowing event of all eight grids, so any change
    ''' here affects every grid's context menu alike.
    ''' </summary>
    Private Sub gvHS_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvHS.PopupMenuShowing, gvGKL.PopupMenuShowing, gvKALAMITAET.PopupMenuShowing, gvNA.PopupMenuShowing, gvSTKL.PopupMenuShowing, gvHA.PopupMenuShowing, gvRINDE.PopupMenuShowing, gvHabArt.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub

    ''' <summary>
    ''' Wired only to the HS add button; each other grid has its own add handler further down.
    ''' </summary>
    Private Sub sbAdd_Click(sender As Object, e As EventArgs) Handles sbAddHS.Click
        gvHS.AddNewRow()
    End Sub
    ''' <summary>
    ''' A negative FocusedRowHandle means no data row is focused, for example nothing is selected or
    ''' the new-item row is active, so the click does nothing. Otherwise the focused row is removed
    ''' at once, without asking.
    ''' </summary>
    Private Sub sbDel_Click(sender As Object, e As EventArgs) Handles sbDelHS.Click
        If gvHS.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        gvHS.DeleteRow(gvHS.FocusedRowHandle)
    End Sub
    ''' <summary>
    ''' Builds the mapping text from the grids: a KU_UID line, an empty line, then for each grid a
    ''' section header followed by one line per row holding value, tab, ID. Unlike
    ''' bbiModelle_ItemClick it does not reject empty cells, so an empty value gives a line with
    ''' nothing on that side of the tab.
    ''' </summary>
    Private Function Models() As String

        Models = ""
        ' Editors are closed here as well, so the text includes values that are still being
        ' edited.
        gvHabArt.CloseEditor()
        gvHS.CloseEditor()
        gvHA.CloseEditor()
        gvGKL.CloseEditor()
        gvSTKL.CloseEditor()
        gvNA.CloseEditor()
        gvKALAMITAET.CloseEditor()
        gvRINDE.CloseEditor()

        ' Every later part starts with vbNewLine, so the text has no trailing line break. Example:
        ' one HabArt row "X" with ID 5 and all other grids empty gives the lines "KU_UID", "",
        ' "MODELS_IMP_T_HABART", "X<Tab>5", then the seven remaining headers, each on its own
        ' line.
        Dim Str = "KU_UID" & vbNewLine
        Str &= vbNewLine & "MODELS_IMP_T_HABART"
        For i = 0 To gvHabArt.RowCount - 1
            Dim rowhandle = gvHabArt.GetRowHandle(i)
            ' Values are joined with the & operator, so a Nothing cell becomes empty text instead
            ' of raising an error.
            Str &= vbNewLine & gvHabArt.GetRowCellValue(rowhandle, "HABART") & vbTab & gvHabArt.GetRowCellValue(rowhandle, "ID_T_HABART")
        Next
        Str &= vbNewLine & "MODELS_IMP_T_HOZSORTE"
        For i = 0 To gvHS.RowCount - 1
            Dim rowhandle = gvHS.GetRowHandle(i)
            Str &= vbNewLine & gvHS.GetRowCellValue(rowhandle, "HS") & vbTab & gvHS.GetRowCellValue(rowhandle, "ID_T_HOLZSORTE")
        Next
        Str &= vbNewLine & "MODELS_IMP_T_HOZART"
        For i = 0 To gvHA.RowCount - 1
            Dim rowhandle = gvHA.GetRowHandle(i)
            Str &= vbNewLine & gvHA.GetRowCellValue(rowhandle, "HA") & vbTab & gvHA.GetRowCellValue(rowhandle, "ID_T_HOLZART")
        Next
        Str &= vbNewLine & "MODELS_IMP_T_GKL"
        For i = 0 To gvGKL.RowCount - 1
            Dim rowhandle = gvGKL.GetRowHandle(i)
            Str &= vbNewLine & gvGKL.GetRowCellValue(rowhandle, "GKL") & vbTab & gvGKL.GetRowCellValue(rowhandle, "ID_T_GKL")
        Next
        Str &= vbNewLine & "MODELS_IMP_T_STKL"
        For i = 0 To gvSTKL.RowCount - 1
            Dim rowhandle = gvSTKL.GetRowHandle(i)
            Str &= vbNewLine & gvSTKL.GetRowCellValue(rowhandle, "STKL") & vbTab & gvSTKL.GetRowCellValue(rowhandle, "ID_T_STKL")
        Next
        Str &= vbNewLine & "MODELS_IMP_T_NA"
        For i = 0 To gvNA.RowCount - 1
            Dim rowhandle = gvNA.GetRowHandle(i)
            Str &= vbNewLine & gvNA.GetRowCellValue(rowhandle, "NUTZ") & vbTab & gvNA.GetRowCellValue(rowhandle, "ID_T_NA")
        Next
        Str &= vbNewLine & "MODELS_IMP_T_KALAMITAET"
        For i = 0 To gvKALAMITAET.RowCount - 1
            Dim rowhandle = gvKALAMITAET.GetRowHandle(i)
            Str &= vbNewLine & gvKALAMITAET.GetRowCellValue(rowhandle, "KAL") & vbTab & gvKALAMITAET.GetRowCellValue(rowhandle, "ID_T_KALAMITAET")
        Next
        Str &= vbNewLine & "MODELS_IMP_T_RINDENKENNZ"
        For i = 0 To gvRINDE.RowCount - 1
            Dim rowhandle = gvRINDE.GetRowHandle(i)
            Str &= vbNewLine & gvRINDE.GetRowCellValue(rowhandle, "ENTR") & vbTab & gvRINDE.GetRowCellValue(rowhandle, "ID_T_RINDENKENNZ")
        Next

        Models = Str
    End Function

    ''' <summary>
    ''' The add handlers for HA, GKL, STKL, NA, KALAMITAET and RINDE each append a row to their own
    ''' grid only, just as sbAdd_Click does for HS.
    ''' </summary>
    Private Sub sbAddHA_Click(sender As Object, e As EventArgs) Handles sbAddHA.Click
        gvHA.AddNewRow()
    End Sub
    Private Sub sbAddGKL_Click(sender As Object, e As EventArgs) Handles sbAddGKL.Click
        gvGKL.AddNewRow()
    End Sub
    Private Sub sbAddSTKL_Click(sender As Object, e As EventArgs) Handles sbAddSTKL.Click
        gvSTKL.AddNewRow()
    End Sub
    Private Sub sbAddNA_Click(sender As Object, e As EventArgs) Handles sbAddNA.Click
        gvNA.AddNewRow()
    End Sub
    Private Sub sbAddKALAMITAET_Click(sender As Object, e As EventArgs) Handles sbAddKALAMITAET.Click
        gvKALAMITAET.AddNewRow()
    End Sub
    Private Sub sbAddRINDE_Click(sender As Object, e As EventArgs) Handles sbAddRINDE.Click
        gvRINDE.AddNewRow()
    End Sub

    ''' <summary>
    ''' The delete handlers use the same guard as sbDel_Click: only a non-negative focused handle is
    ''' deleted, and only in the matching grid.
    ''' </summary>
    Private Sub sbDelHA_Click(sender As Object, e As EventArgs) Handles sbDelHA.Click
        If gvHA.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        gvHA.DeleteRow(gvHA.FocusedRowHandle)
    End Sub
    Private Sub sbDelGKL_Click(sender As Object, e As EventArgs) Handles sbDelGKL.Click
        If gvGKL.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        gvGKL.DeleteRow(gvGKL.FocusedRowHandle)
    End Sub
    Private Sub sbDelSTKL_Click(sender As Object, e As EventArgs) Handles sbDelSTKL.Click
        If gvSTKL.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        gvSTKL.DeleteRow(gvSTKL.FocusedRowHandle)
    End Sub
    Private Sub sbDelNA_Click(sender As Object, e As EventArgs) Handles sbDelNA.Click
        If gvNA.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        gvNA.DeleteRow(gvNA.FocusedRowHandle)
    End Sub
    Private Sub sbDelKALAMITAET_Click(sender As Object, e As EventArgs) Handles sbDelKALAMITAET.Click
        If gvKALAMITAET.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        gvKALAMITAET.DeleteRow(gvKALAMITAET.FocusedRowHandle)
    End Sub
    Private Sub sbDelRINDE_Click(sender As Object, e As EventArgs) Handles sbDelRINDE.Click
        If gvRINDE.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        gvRINDE.DeleteRow(gvRINDE.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' Paints a cell as a critical error, with the localized FE-GL-10 text, whenever its value
    ''' converts to an empty string. Missing entries are thus visible before bbiModelle_ItemClick
    ''' rejects them. sender is used late-bound as the view that raised the event.
    ''' </summary>
    Private Sub gvHA_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvHA.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub
    ''' <summary>
    ''' Same empty-cell painting as for gvHA, here for the HabArt grid; each grid has its own
    ''' handler with identical logic.
    ''' </summary>
    Private Sub gvHabart_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvHabArt.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub
    ''' <summary>
    ''' Applies the empty-cell error painting to the HS grid, so rows added through sbAdd_Click show
    ''' as errors until both cells are filled.
    ''' </summary>
    Private Sub gvHS_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvHS.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub
    Private Sub gvSTKL_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvSTKL.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub
    Private Sub gvGKL_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvGKL.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub
    Private Sub gvNA_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvNA.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub
    ''' <summary>
    ''' Applies the same painting to the KALAMITAET grid. The message text comes from
    ''' C_Loc.MeldungText, so it matches the FE-GL-10 message shown when validation fails.
    ''' </summary>
    Private Sub gvKALAMITAET_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvKALAMITAET.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub

End Class
