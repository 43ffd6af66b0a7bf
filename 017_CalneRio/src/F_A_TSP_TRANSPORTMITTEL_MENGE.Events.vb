' Maintains quantity entries per combination of transport means, wood type, wood sort and unit in
' a grid that is loaded from one query and written back as a whole. RefreshGrid binds the data and
' sets up the columns and lookup editors. The ribbon buttons switch between viewing and editing,
' and bbiSpeichern.Enabled serves as the "unsaved edits" flag checked when the form closes.
' SaveGrid validates every row, rejects duplicate key combinations and then merges the grid rows
' into the table. Rows that are no longer in the grid are deleted from the table.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.VisualBasic
Imports ZenroRa.C_GMap
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports JalviVia
Imports JalviVia.C_GridDX
Imports DorlaVex
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting

Partial Public Class F_A_TSP_TRANSPORTMITTEL_MENGE : Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "GridAnzuege"
    'TABELLE FÜLLEN
    Private Sub RefreshGrid()
        Dim colonneName As String
        ' The DataSource is replaced on every call, so any pending grid edits are dropped;
        ' bbiAbbrechen relies on this to discard changes.
        gcTSP.DataSource = C_Data.Table("midetor_TSP_TRANSPORTMITTEL_HOLZART_MENGE_SEL")
        With gvTSP
            ' Columns not named below are hidden and removed from the customization form, so the
            ' user can never show them again.
            For i = 0 To .Columns.Count - 1
                colonneName = .Columns(i).FieldName
                Select Case colonneName
                    Case "ID"
                        .Columns(i).Caption = colString("11")
                        'Hier alle Einstellungen eintragen die nicht abhängig vom Layout sind
                        .Columns(i).ColumnEdit = FormatButtonEdit("DELETE", AddressOf DeleteRowClick)
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).OptionsColumn.TabStop = False
                    Case "ID_T_TRANSPORTMITTEL"
                        .Columns(i).Caption = colString("2209")
                        .Columns(i).ColumnEdit = SetRepositoryLookupEdit(dtTransportmittel, "KURZ")
                    Case "ID_T_HOLZART"
                        .Columns(i).Caption = colString("489")
                        ' The nullable flag adds a blank lookup row so wood type and wood sort can
                        ' be cleared. Transport means and unit get no blank row because
                        ' ValidDataRow requires them.
                        .Columns(i).ColumnEdit = SetRepositoryLookupEdit(dtHA, "KURZ", True)
                    Case "T_HOLZART_LANG"
                        .Columns(i).Caption = colString("490")
                        ' The long-name columns are filled by gvTSP_CellValueChanged from the
                        ' chosen lookup ID, so they are not edited directly.
                        ColumnReadOnly(.Columns(i))

                    Case "ID_T_HOLZSORTE"
                        .Columns(i).Caption = colString("493")
                        .Columns(i).ColumnEdit = SetRepositoryLookupEdit(dtHS, "KURZ", True)
                    Case "T_HOLZSORTE_LANG"
                        .Columns(i).Caption = colString("494")
                        ColumnReadOnly(.Columns(i))

                    Case "ID_T_ME"
                        .Columns(i).Caption = colString("513")
                        .Columns(i).ColumnEdit = SetRepositoryLookupEdit(dtMe, "KURZ")

                    Case "MENGE"
                        .Columns(i).Caption = colString("2213")
                        .Columns(i).ColumnEdit = FormatColNum("##,##0.00")
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        gvTSP.ClearGrouping()
        gcTSP.ForceInitialize()

        gvTSP.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

#Region "boutons gridAnzuege"
    ''' <summary>
    ''' Returns False when the grid is not editable or no real row is focused. The deletion only
    ''' touches the grid; the database row disappears at the next save through the MERGE delete
    ''' clause.
    ''' </summary>
    Private Function DeleteRowClick()
        DeleteRowClick = False
        If gvTSP.OptionsBehavior.Editable Then
            ' delet und speichern nur wenn gnz die bearbeitung offen ist
            If gvTSP.FocusedRowHandle < 0 Then Exit Function
            gvTSP.DeleteRow(gvTSP.FocusedRowHandle)
            Return True
        Else
            Exit Function
        End If
    End Function
#End Region
    Private Function SetRepositoryLookupEdit(dtSource As DataTable, strFieldName As String, Optional bolNullable As Boolean = False) As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        ' The lookup tables persist across RefreshGrid calls. A blank row is inserted only if the
        ' table is empty or its first row still has a non-null ID, so repeated refreshes do not
        ' stack several blank rows at the top.
        If bolNullable AndAlso (dtSource.Rows.Count = 0 OrElse Not IsDBNull(dtSource.Rows(0)("ID"))) Then
            Dim dr As DataRow = dtSource.NewRow()
            dtSource.Rows.InsertAt(dr, 0)
        End If
        SetRepositoryLookupEdit = FormatLookUpEdit(dtSource, strFieldName)
        ' Lets the editor accept an empty value, so the cell can hold NULL.
        SetRepositoryLookupEdit.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
    End Function
#End Region

#Region "Boutons "
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' Remembered so that focus returns to this button after a successful save.
        lastButton = bbiBearbeiten
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Filters are cleared before saving because SaveGrid walks only the visible rows. A
        ' filtered-out row would be missing from the value list, and the MERGE would then delete
        ' it. CloseEditor commits the cell that is still being edited.
        gvTSP.ClearColumnsFilter()
        gvTSP.FindFilterText = ""
        Application.DoEvents()
        gvTSP.CloseEditor()
        ' If validation or the duplicate check fails, the form stays in edit mode and nothing is
        ' written.
        If SaveGrid() Then
            EnableButtons(True)
            RefreshGrid()
            C_Focus.SetFocus(Me, lastButton)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        RefreshGrid()
        EnableButtons(True)
    End Sub
    Private Sub F_A_TSP_STEH_HS_VERT_GR_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button means edits are open. Yes tries to save and cancels the close if
        ' the save failed, because the button then stays enabled. No discards the edits by
        ' refreshing the grid.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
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

        ' Filters are cleared before the layout is stored so they are not restored on the next
        ' opening.
        gvTSP.ClearColumnsFilter()
        gvTSP.FindFilterText = ""
        C_Position.SaveFormDX(Me, gcTSP)

    End Sub
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
     Handles bbiExportToPDF.ItemClick, _
     bbiExportToRTF.ItemClick, _
     bbiExportToMHT.ItemClick, _
     bbiExportToHTML.ItemClick, _
     bbiExportToText.ItemClick, _
     bbiExportToXLS.ItemClick, _
     bbiExportToXLSX.ItemClick

        ' One handler serves every export item, and the clicked item is passed on so c_grid.Export
        ' can tell the formats apart.
        c_grid.Export(gcTSP, gvTSP, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcTSP, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        Me.pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' Not bound by a Handles clause here. When save is disabled, it re-enables the buttons.
    ''' </summary>
    Private Sub XtcJALVEVIA_Click(sender As Object, e As EventArgs)
        If bbiSpeichern.Enabled = False Then EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Runs the same required-field checks as SaveGrid whenever the user leaves a row.
    ''' </summary>
    Private Sub Gv_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvTSP.ValidateRow
        e.Valid = ValidDataRow(e.RowHandle)
    End Sub

    Private Sub GvHAHSME_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvTSP.InvalidRowException
        ' Suppresses the grid's default error dialog, since ValidDataRow already marks the
        ' offending column; the row stays invalid and focused.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Checks transport means, then unit, then quantity, and stops at the first empty one by
    ''' focusing the row and marking that column. Wood type and sort are optional. Handles without a
    ''' DataRow, such as group rows, count as valid.
    ''' </summary>
    Private Function ValidDataRow(rowIndex As Integer) As Boolean
        ValidDataRow = True
        Dim dataRow As DataRow = Me.gvTSP.GetDataRow(rowIndex)
        If Not dataRow Is Nothing Then
            If gvTSP.GetRowCellValue(rowIndex, "ID_T_TRANSPORTMITTEL") Is Nothing OrElse gvTSP.GetRowCellValue(rowIndex, "ID_T_TRANSPORTMITTEL").ToString = "" Then
                gvTSP.FocusedRowHandle = rowIndex
                gvTSP.SetColumnError(gvTSP.Columns("ID_T_TRANSPORTMITTEL"), $"Feld [{colString("2209")}] muss ausgefüllt sein$")
                ValidDataRow = False
            ElseIf gvTSP.GetRowCellValue(rowIndex, "ID_T_ME") Is Nothing OrElse gvTSP.GetRowCellValue(rowIndex, "ID_T_ME").ToString = "" Then
                gvTSP.FocusedRowHandle = rowIndex
                gvTSP.SetColumnError(gvTSP.Columns("ID_T_ME"), $"Feld [{colString("513")}] muss ausgefüllt sein$")
                ValidDataRow = False
            ElseIf gvTSP.GetRowCellValue(rowIndex, "MENGE") Is Nothing OrElse gvTSP.GetRowCellValue(rowIndex, "MENGE").ToString = "" Then
                gvTSP.FocusedRowHandle = rowIndex
                gvTSP.SetColumnError(gvTSP.Columns("MENGE"), $"Feld [{colString("2213")}] muss ausgefüllt sein$")
                ValidDataRow = False
            End If
        End If

    End Function
    ''' <summary>
    ''' ID 0 gives an empty name. Otherwise the LANG column is preferred, with KURZ as the fallback.
    ''' The null check skips the blank lookup row. An ID that is not found is returned as its own
    ''' text, for example 7 gives "7".
    ''' </summary>
    Private Function GetLangName(dtSource As DataTable, ValueID As Integer) As String
        If ValueID = 0 Then
            GetLangName = ""
        Else
            Dim strLanguage = "KURZ"
            If dtSource.Columns.Contains("LANG") Then
                strLanguage = "LANG"
            End If
            Dim drFound As DataRow = dtSource.AsEnumerable().Select(Function(r) r).Where(Function(dr) dr.Field(Of Integer?)("ID") IsNot Nothing AndAlso dr.Field(Of Integer?)("ID") = ValueID).FirstOrDefault
            If Not drFound Is Nothing Then
                GetLangName = drFound(strLanguage).ToString()
            Else
                GetLangName = ValueID
            End If
        End If
    End Function

    Private Function SqlNumber(value As Object) As String
        ' Formats with the invariant culture so the SQL literal always uses a dot. For example,
        ' 1234.5 entered on a German system becomes "1234.5" and not "1234,5".
        Return CDec(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Returns False on an invalid row or a duplicate combination, with nothing written; returns
    ''' True once the table matches the grid.
    ''' </summary>
    Function SaveGrid()
        SaveGrid = False
        ' An empty grid means every stored row is removed.
        If gvTSP.DataRowCount = 0 Then
            'Tabelle is empty => alle datasätze löschen
            C_Data.Table("DELETE FROM TSP_TRANSPORTMITTEL_HOLZART_MENGE")
        Else
            Dim m_sqlValueList As New List(Of String)
            For I = 0 To Me.gvTSP.RowCount - 1
                Dim rowHandle = Me.gvTSP.GetRowHandle(I)
                Dim dataRow As DataRow = Me.gvTSP.GetDataRow(rowHandle)
                If Not dataRow Is Nothing Then
                    If Not ValidDataRow(rowHandle) Then Exit Function
                    ' Each row becomes a SELECT of literals. A new row has an empty ID, and "0" &
                    ' "" gives 0, which matches no stored ID, so the MERGE inserts it. An existing
                    ' ID such as "15" becomes "015", which is 15. Empty cells become NULL.
                    m_sqlValueList.Add($"SELECT {CLng("0" & gvTSP.GetRowCellValue(rowHandle, "ID").ToString())} ID," &
                                       If(gvTSP.GetRowCellValue(rowHandle, "ID_T_TRANSPORTMITTEL").ToString() = "", "NULL", SqlNumber(gvTSP.GetRowCellValue(rowHandle, "ID_T_TRANSPORTMITTEL"))) & " ID_T_TRANSPORTMITTEL," &
                                       If(gvTSP.GetRowCellValue(rowHandle, "ID_T_HOLZART").ToString() = "", "NULL", SqlNumber(gvTSP.GetRowCellValue(rowHandle, "ID_T_HOLZART"))) & " ID_T_HOLZART," &
                                       If(gvTSP.GetRowCellValue(rowHandle, "ID_T_HOLZSORTE").ToString() = "", "NULL", SqlNumber(gvTSP.GetRowCellValue(rowHandle, "ID_T_HOLZSORTE"))) & " ID_T_HOLZSORTE," &
                                       If(gvTSP.GetRowCellValue(rowHandle, "ID_T_ME").ToString() = "", "NULL", SqlNumber(gvTSP.GetRowCellValue(rowHandle, "ID_T_ME"))) & " ID_T_ME, " &
                                       If(gvTSP.GetRowCellValue(rowHandle, "MENGE").ToString() = "", "NULL", SqlNumber(gvTSP.GetRowCellValue(rowHandle, "MENGE"))) & " MENGE ")
                End If

            Next

            If m_sqlValueList.Count > 0 Then
                Dim strValueList As String
                ' UNION ALL keeps every row, so duplicates survive for the check below.
                strValueList = String.Join(" UNION ALL ", m_sqlValueList.ToList())
                Dim dtDuplicate As DataTable
                ' Groups the pasted rows by the four key columns and keeps groups with more than
                ' one member. SQL groups NULLs together, so two rows that differ only in having no
                ' wood type both count as a duplicate.
                dtDuplicate = C_Data.Table($"SELECT ID_T_TRANSPORTMITTEL,ID_T_HOLZART,ID_T_HOLZSORTE,ID_T_ME FROM ( {strValueList} ) A GROUP BY ID_T_TRANSPORTMITTEL,ID_T_HOLZART,ID_T_HOLZSORTE,ID_T_ME HAVING COUNT(*) > 1")
                If dtDuplicate.Rows.Count > 0 Then
                    ' Only the first duplicate group is reported. A NULL key turns into "" and
                    ' then 0, which the message shows as <leer>.
                    Dim ID_Transportmittel = CInt("0" + dtDuplicate.Rows(0)("ID_T_TRANSPORTMITTEL").ToString())
                    Dim ID_HA = CInt("0" + dtDuplicate.Rows(0)("ID_T_HOLZART").ToString())
                    Dim ID_HS = CInt("0" + dtDuplicate.Rows(0)("ID_T_HOLZSORTE").ToString())
                    Dim ID_ME = CInt("0" + dtDuplicate.Rows(0)("ID_T_ME").ToString())
                    C_MssgBox.ucMssgBox($"Die Kombination [{colString("2209")},{colString("489")},{colString("493")},{colString("513")}] muss eindeutig sein.{vbNewLine}ungültige Werte: [{If(ID_Transportmittel = 0, "<leer>", GetLangName(dtTransportmittel, ID_Transportmittel))},{If(ID_HA = 0, "<leer>", GetLangName(dtHA, ID_HA))},{If(ID_HS = 0, "<leer>", GetLangName(dtHS, ID_HS))},{If(ID_ME = 0, "<leer>", GetLangName(dtMe, ID_ME))}]", ucMssgBoxTyp.Critical, "", "")
                    Exit Function
                End If
                dtDuplicate = Nothing

                ' The MERGE runs against a CTE over the table. Source rows with a matching ID
                ' update all columns, and rows with ID 0 are inserted without an ID. Stored rows
                ' missing from the grid are deleted, so the grid always stands for the complete
                ' table.
                C_Data.ExecuteSQL(
                    $" WITH T AS (" &
                    $"  SELECT TSP.ID , TSP.ID_T_TRANSPORTMITTEL,TSP.ID_T_HOLZART, TSP.ID_T_HOLZSORTE, TSP.ID_T_ME, TSP.MENGE " &
                    $" FROM TSP_TRANSPORTMITTEL_HOLZART_MENGE TSP" &
                    $" )" &
                    $"  MERGE T AS target USING ( {strValueList} ) AS Source" &
                    $"   ON (target.ID = Source.ID )" &
                    $"  WHEN NOT MATCHED BY target THEN" &
                    $"  INSERT (ID_T_TRANSPORTMITTEL,ID_T_HOLZART, ID_T_HOLZSORTE ,ID_T_ME, MENGE ) VALUES ( ID_T_TRANSPORTMITTEL,ID_T_HOLZART, ID_T_HOLZSORTE ,ID_T_ME, MENGE  )" &
                    $"  WHEN MATCHED  THEN  UPDATE SET target.ID_T_TRANSPORTMITTEL = Source.ID_T_TRANSPORTMITTEL , target.ID_T_HOLZART = Source.ID_T_HOLZART, target.ID_T_HOLZSORTE = Source.ID_T_HOLZSORTE ,  target.ID_T_ME = Source.ID_T_ME , target.MENGE = Source.MENGE " &
                    $" WHEN NOT MATCHED BY Source  THEN   DELETE; ")
            End If
        End If
        SaveGrid = True
    End Function


    Private Sub gvTSP_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvTSP.PopupMenuShowing
        ' In the column header menu, the reset and grouping entries are hidden by comparing their
        ' captions with the localized strings.
        If e.MenuType = GridMenuType.User Then Exit Sub
        If e.MenuType = GridMenuType.Column Then
            Dim columnMenu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = e.Menu
            For i As Integer = 0 To columnMenu.Items.Count - 1
                Select Case columnMenu.Items(i).Caption
                    Case colString("36") ' "Terugzetten"
                        columnMenu.Items(i).Visible = False
                    Case colString("39") ' Herover groeperen
                        columnMenu.Items(i).Visible = False
                    Case colString("80") ' gruppiren
                        columnMenu.Items(i).Visible = False
                End Select
            Next
        End If
    End Sub

    Private Sub gvTSP_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvTSP.CellValueChanged
        Select Case e.Column.FieldName
            Case "ID_T_HOLZART"
                ' A cleared lookup yields an empty string, so "0" becomes 0 and GetLangName
                ' returns an empty name. For example, a selected ID of 12 becomes "012", which is
                ' 12.
                gvTSP.SetRowCellValue(e.RowHandle, "T_HOLZART_LANG", GetLangName(dtHA, CInt("0" + e.Value.ToString())))
            Case "ID_T_HOLZSORTE"
                gvTSP.SetRowCellValue(e.RowHandle, "T_HOLZSORTE_LANG", GetLangName(dtHS, CInt("0" + e.Value.ToString())))
        End Select
    End Sub

#End Region



End Class
