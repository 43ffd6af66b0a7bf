' Lets the user view and edit which T_HABART, T_ME and T_ERFASSUNGSART rows are flagged for the
' JALVEVIA import, plus a per-T_ME mapping to a T_ERFASSUNGSART ID edited in the gvME grid. Run
' loads the current flags through RefreshData and the mapped rows through RefreshME, then shows
' the form modally. EnableButtons switches between view mode and edit mode. Saving validates the
' form, rewrites all three flag columns so only the selected ID keeps 1, then clears and rebuilds
' every mapping from the grid rows. Closing while in edit mode asks whether to save, discard or
' stay.
Imports LanviVo
Imports WfpLocCore
Imports DorlaVex
Imports JalviVia
Imports ValvaLia
Imports DevExpress.Utils

Partial Public Class F_Import_Tbl_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' alME holds T_ME IDs that are shown in the grid even if they have no mapping yet, as well as
    ''' the rows that already have one. Setup runs before ShowDialog because ShowDialog blocks until
    ''' the form closes.
    ''' </summary>
    Public Sub Run(ByVal alME As ArrayList)
        C_Loc.LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
        Dim ColString As Collection = C_Loc.LoadColString(0, "483", "")        'SÃ¤gegut
        gvME.ViewCaption = ColString("483")
        Call EnableButtons(True)
        Call RefreshData()
        Call RefreshME(alME)
        Call C_Position.LoadFormDX(Me)
        bolLoad = False
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' True means view mode: only Edit and Close work. False means edit mode: the group box, Save,
    ''' Cancel and grid editing are enabled, and Close is disabled. Other handlers read
    ''' bbiSpeichern.Enabled to tell which mode is active.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcVoreinstellung)
        bbiBearbeiten.Enabled = Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        gvME.OptionsBehavior.Editable = Not Value
        bbiClose.Enabled = Value
    End Sub

    Private Sub RefreshData()
        'T_Habart
        Dim dtHarbart As DataTable
        ' Only the first flagged row is shown. If no row is flagged, Value is left empty, which
        ' makes the Shown handler switch to edit mode.
        dtHarbart = C_Data.Table("SELECT ID,KURZ,LANG FROM T_HABART WHERE IMP_JALVEVIA_WERKS = 1")
        If dtHarbart.Rows.Count = 0 Then
            uchHabart.Value = ""
        Else
            uchHabart.ValueID = dtHarbart.Rows(0).Item(0).ToString
            uchHabart.Value = dtHarbart.Rows(0).Item(1).ToString
            uchHabart.ValueLong = dtHarbart.Rows(0).Item(2).ToString
        End If
        dtHarbart = Nothing
        'T_ME
        Dim dtHS As DataTable
        dtHS = C_Data.Table("SELECT ID,KURZ,LANG FROM T_ME WHERE IMP_JALVEVIA_SAEGE= 1")
        If dtHS.Rows.Count = 0 Then
            uchMe.Value = ""
        Else
            uchMe.ValueID = dtHS.Rows(0).Item(0).ToString
            uchMe.Value = dtHS.Rows(0).Item(1).ToString
            uchMe.ValueLong = dtHS.Rows(0).Item(2).ToString
        End If
        dtHS = Nothing
        'T_Erfassungsart
        Dim dtES As DataTable
        dtES = C_Data.Table("SELECT ID,KURZ,LANG FROM T_ERFASSUNGSART WHERE IMP_JALVEVIA_SAEGE= 1")
        If dtES.Rows.Count = 0 Then
            uchErfassungsart.Value = ""
        Else
            uchErfassungsart.ValueID = dtES.Rows(0).Item(0).ToString
            uchErfassungsart.Value = dtES.Rows(0).Item(1).ToString
            uchErfassungsart.ValueLong = dtES.Rows(0).Item(2).ToString
        End If
        dtES = Nothing
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub gvHS_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        Call C_GridDX.AllMenuInVisible(e)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If LanviVo.C_Layout.RequiredCheckDX("", gcVoreinstellung) = False Then
            Exit Sub
        End If
        gvME.CloseEditor()

        'SÃ¤gegut
        Dim rH As Integer
        ' DBNull cells give "" from ToString, so this catches new rows where either lookup was
        ' never chosen. Save stops before any SQL runs, which leaves bbiSpeichern enabled.
        For i As Integer = 0 To gvME.RowCount - 1
            rH = gvME.GetRowHandle(i)
            If gvME.GetRowCellValue(rH, "ID").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End If
            If gvME.GetRowCellValue(rH, "IMP_JALVEVIA_IND_ID_T_ERFASSUNGSART").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End If
        Next
        ' The ID is appended right after a literal 0. For example, ValueID "12" gives "ID = 012",
        ' which matches ID 12. An empty ValueID gives Val 0 and "ID = 00". Every row is updated,
        ' so the selected row gets 1 and all others get 0.
        C_Data.ExecuteSQL("UPDATE T_HABART SET IMP_JALVEVIA_WERKS = (CASE WHEN ID = 0" & Val(uchHabart.ValueID) & " THEN 1 ELSE 0 END)")
        C_Data.ExecuteSQL("UPDATE T_ME SET IMP_JALVEVIA_SAEGE = (CASE WHEN ID = 0" & Val(uchMe.ValueID) & " THEN 1 ELSE 0 END)")
        C_Data.ExecuteSQL("UPDATE T_ERFASSUNGSART SET IMP_JALVEVIA_SAEGE = (CASE WHEN ID = 0" & Val(uchErfassungsart.ValueID) & " THEN 1 ELSE 0 END)")
        ' All mappings are cleared first so rows deleted from the grid lose their mapping. The
        ' loop below then writes one UPDATE per remaining grid row.
        C_Data.ExecuteSQL("UPDATE T_ME SET IMP_JALVEVIA_IND_ID_T_ERFASSUNGSART = NULL")
        For m As Integer = 0 To gvME.RowCount - 1
            C_Data.ExecuteSQL("UPDATE T_ME SET IMP_JALVEVIA_IND_ID_T_ERFASSUNGSART = " & Val(gvME.GetRowCellValue(gvME.GetRowHandle(m), "IMP_JALVEVIA_IND_ID_T_ERFASSUNGSART").ToString) & " WHERE ID = " & Val(gvME.GetRowCellValue(gvME.GetRowHandle(m), "ID").ToString))
        Next

        ' Only reached after all statements ran, so reaching view mode is the signal of a
        ' successful save.
        Call EnableButtons(True)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' A new empty ArrayList is passed, so IDs given to Run with no saved mapping disappear
        ' from the grid after cancelling.
        Call EnableButtons(True)
        Call RefreshData()
        Call RefreshME(New ArrayList)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)
    End Sub

    Private Sub F_Import_Tbl_JALVEVIA_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Save being enabled means the form is in edit mode with possibly unsaved changes.
        If bbiSpeichern.Enabled = True Then
            Select Case CalneRio.C_MsgboxMeldung.Show("SI-GL-22") 'Wollen Sie die Ã„nderungen speichern?
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' Save left the form in edit mode, so validation failed and closing is
                    ' cancelled to keep the user's input.
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The form position is stored only when closing actually proceeds.
        Call C_Position.SaveFormDX(Me)
    End Sub

    Private Sub uchHabart_ValueDataSource() Handles uchHabart.ValueDataSource
        ' Supplies the lookup list for uchHabart. Rows with UNZULASSIG set are excluded, and NULL
        ' counts as 0.
        Dim SqlStr As String = "SELECT T_HABART.ID, T_HABART.KURZ, T_HABART.LANG FROM T_HABART WHERE ISNULL(T_HABART.UNZULASSIG,0)=0 ORDER BY T_HABART.LDNR"
        C_Comm.uchSQL(uchHabart, SqlStr)
    End Sub

    Private Sub F_Import_Tbl_JALVEVIA_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'ME
        Dim isValueMissing As Boolean = False
        ' Uses the same checks as the save validation so incomplete data found on opening puts the
        ' user straight into edit mode.
        For i As Integer = 0 To gvME.RowCount - 1
            Dim rH As Integer = gvME.GetRowHandle(i)
            If gvME.GetRowCellValue(rH, "ID").ToString = "" Then
                isValueMissing = True
            ElseIf gvME.GetRowCellValue(rH, "IMP_JALVEVIA_IND_ID_T_ERFASSUNGSART").ToString = "" Then
                isValueMissing = True
            End If
        Next
        ' Or is not short-circuit, so all four conditions are evaluated. Any one being true
        ' triggers edit mode and focuses uchHabart.
        If uchHabart.Value = "" Or uchMe.Value = "" Or uchErfassungsart.Value = "" Or isValueMissing = True Then
            bbiBearbeiten.PerformClick()
            C_Focus.SetFocus(Me, uchHabart)
        End If
    End Sub

    Private Sub uchHSSaege_ValueChanged()
    End Sub

    Private Sub uchMe_ValueChanged() Handles uchMe.ValueChanged
    End Sub

    Private Sub uchMe_ValueDataSource() Handles uchMe.ValueDataSource
        ' Unlike the other lists, this one also requires HOLZ=1. The same filter is used for the
        ' grid's ID column in RefreshME.
        Dim SqlStr As String = "SELECT ID,KURZ,LANG  FROM T_ME WHERE ISNULL(UNZULASSIG,0)=0 AND HOLZ=1 ORDER BY LDNR"
        C_Comm.uchSQL(uchMe, SqlStr)
    End Sub

    ''' <summary>
    ''' Despite its name, this handles ValueDataSource and supplies the lookup list for
    ''' uchErfassungsart.
    ''' </summary>
    Private Sub uchErfassungsart_ValueChanged() Handles uchErfassungsart.ValueDataSource
        Dim SqlStr As String = "SELECT ID,KURZ,LANG  FROM T_ERFASSUNGSART WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR"
        C_Comm.uchSQL(uchErfassungsart, SqlStr)
    End Sub

    Private Sub sbAddGKL_Click(sender As Object, e As EventArgs) Handles sbAddGKL.Click
        gvME.AddNewRow()
    End Sub

    Private Sub sbDelGKL_Click(sender As Object, e As EventArgs) Handles sbDelGKL.Click
        ' A negative handle means no data row is focused, for example a group or new-item row, so
        ' nothing is deleted.
        If gvME.FocusedRowHandle >= 0 Then gvME.DeleteRow(gvME.FocusedRowHandle)
    End Sub

    Private Sub gcME_Click(sender As Object, e As EventArgs) Handles gcME.Click
    End Sub

    ''' <summary>
    ''' Any empty cell in any visible column is painted with a critical error marker and the
    ''' FE-GL-10 message, which matches what Save rejects.
    ''' </summary>
    Private Sub gvME_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvME.CustomDrawCell
        'ErrorProvider
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            Call C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub

    Private Sub gvME_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvME.PopupMenuShowing
        Call C_GridDX.AllMenuInVisible(e)
    End Sub

    Private Sub RefreshME(alME As ArrayList)
        Dim SQLStr As String
        Dim ID As String = ""
        'ZugeordneteSÃ¤geguter_GUIDS abrufen
        For i As Integer = 0 To alME.Count - 1
            ' Joins the IDs with commas. For example, {5, 9} gives "5,9" and the clause "OR ID IN
            ' (5,9)". An empty list adds no clause.
            ID = ID & IIf(ID = "", "", ",") & alME(i)
        Next

        'Where-Bedingung für SQL
        SQLStr = "SELECT ID,IMP_JALVEVIA_IND_ID_T_ERFASSUNGSART FROM T_ME WHERE IMP_JALVEVIA_IND_ID_T_ERFASSUNGSART IS NOT NULL" & IIf(ID = "", "", " OR ID IN (" & ID & ")") & " ORDER BY LDNR"

        ' Rebinding regenerates the grid columns from the query, so the layout loop below must run
        ' after each rebind.
        gcME.DataSource = C_Data.Table(SQLStr)

        'Layout
        With gvME
            ' Only ID and the mapping column stay visible, and each is edited through a lookup
            ' built from its own table. Any other column is hidden.
            For intSpalte As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(intSpalte).FieldName
                    Case "ID" 'First Spalte must be fix!!!
                        SQLStr = "Select ID,KURZ,LANG,LDNR FROM T_ME WHERE HOLZ=1 And ISNULL(UNZULASSIG,0)=0  ORDER BY LDNR"
                        .Columns(intSpalte).Caption = ColString("723") 'Langname
                        .Columns(intSpalte).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(SQLStr))
                        .Columns(intSpalte).OptionsColumn.AllowEdit = True
                    Case "IMP_JALVEVIA_IND_ID_T_ERFASSUNGSART"
                        SQLStr = "SELECT ID,KURZ,LANG  FROM T_ERFASSUNGSART WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR"
                        .Columns(intSpalte).Caption = ColString("483") 'Langname
                        .Columns(intSpalte).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(SQLStr))
                        .Columns(intSpalte).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(intSpalte).Visible = False
                End Select
            Next
        End With

    End Sub

    Private Sub uchErfassungsart_ValueChanged_1() Handles uchErfassungsart.ValueChanged
    End Sub
End Class
