' Builds and shapes the detail level of the delivery-note search grid, and handles the ribbon
' actions that act on the focused note. RefreshDataDetailCustomFields appends extra columns
' supplied by the database to the detail table as CUST_COL_ columns. SetDetailColumns runs when
' the grid registers a detail view: it captions the known detail fields, formats quantities and
' hides every other column unless it starts with CUST_COL_, so both methods must use that same
' prefix. Both button handlers find the delivery-note ID the same way: from the focused detail
' row's ID_LIEFERSCHEIN when a detail row is focused, otherwise from the master row's ID. Opening
' a note reloads the list when the modal form returns True, while selecting one stores the ID,
' sets bolAuswahl and closes the form.
Imports DorlaVex
Imports DevExpress.Utils.Menu
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.XtraGrid
Imports WfpNGgen
Imports DorlaVex.C_Data
Imports WfpNGgen.C_Selection
Imports ObneZo.C_Module

Partial Public Class F_BRIRIVO_Lieferschein_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Fügt dynamische Spalten (Kunden-Spezifischen Felder) in das Detail-DataTable ein
    ''' </summary>
    ''' <param name="pDtDetailByRef">Detail-Tabelle mit den leeren CUST_COL-Spalten</param>
    Private Sub RefreshDataDetailCustomFields(ByRef pDtDetailByRef As DataTable)

        ' Alle IDs aus dem Detail-DataTable sammeln
        Dim vListIDs As List(Of Integer) = pDtDetailByRef.AsEnumerable().Select(Function(r) r.Field(Of Integer)("ID")).ToList()

        ' The detail IDs go to the procedure as one comma-separated string, e.g. rows with ID 5, 8
        ' and 13 give "5,8,13". Its length is also used as the NVARCHAR parameter size, so an
        ' empty table sends an empty string of length 0.
        Dim vDBquery As String = String.Join(",", vListIDs.ToArray)
        Dim vStrStoreProcName As String = "cust_wfp_BRIRIVO_LIEFERSCHEIN_ABGLEICH_DETAIL_SEL"
        Dim vSqlParams As Microsoft.Data.SqlClient.SqlParameter() = {ParBindNVarCh("pIDs_LIEFERSCHEIN_DETAIL", vDBquery.Length, vDBquery),
                                                  ParBindInt32("pID_USERS", ID_User),
                                                  ParBindInt32("pID_ACL", ID_ACL)}
        ' Kundenspezifische Spalten-Daten aus der Datenbank abrufen
        Dim vDtDetail As DataTable = Table(vStrStoreProcName, vSqlParams)
        ' The new column is named after the source column's index i, so skipped key columns leave
        ' gaps in the numbering. For example, with ID_LIEFERSCHEIN at 0, ID_LIEFERSCHEIN_DETAIL at
        ' 1 and one extra field at 2, the only column added is CUST_COL_2.
        For i As Integer = 0 To vDtDetail.Columns.Count - 1
            Dim vColName As String = vDtDetail.Columns(i).ColumnName

            If vColName = "ID_LIEFERSCHEIN" OrElse vColName = "ID_LIEFERSCHEIN_DETAIL" Then Continue For

            ' Neue CUST_COL anlegen (leere Spalte)
            Dim vNewColName As String = "CUST_COL_" & i

            ' The data type and caption are copied from the result column, so the grid header
            ' shows the database caption; SetDetailColumns keeps CUST_COL_ columns visible and
            ' does not rename them.
            Dim vColCust As New DataColumn(vNewColName, vDtDetail.Columns(i).DataType) With {
                                        .Caption = vDtDetail.Columns(i).Caption
                                        }
            pDtDetailByRef.Columns.Add(vColCust)

            ' Kundenspezifische Daten in die bestehende Zeile eintragen
            For j As Integer = 0 To pDtDetailByRef.Rows.Count - 1

                ' Each detail row's ID is matched against ID_LIEFERSCHEIN_DETAIL in the result
                ' set, and the first matching row supplies the value for the new column.
                Dim vID_LIEFERSCHEIN_DETAIL As Integer = CInt(pDtDetailByRef.Rows(j).Item("ID"))

                ' Kundendaten anhand der ID_LIEFERSCHEIN_DETAIL suchen
                Dim vDataRow As DataRow = vDtDetail.AsEnumerable().Where(Function(r) r.Field(Of Integer)("ID_LIEFERSCHEIN_DETAIL") = vID_LIEFERSCHEIN_DETAIL).ToList.FirstOrDefault

                ' Setzen der Kundenwerte in die neue Spalte
                pDtDetailByRef.Rows(j).Item(vNewColName) = vDataRow.Item(vDtDetail.Columns(i).ColumnName)

            Next
        Next

    End Sub

    ''' <summary>
    ''' Returns a SELECT of IDs for use as a subquery: with pForKopf True it yields the header ID of
    ''' each qualifying detail row, otherwise the detail row's own ID. Header IDs repeat once for
    ''' each qualifying detail row.
    ''' </summary>
    Private Function GetMainWhereSQL(pForKopf As Boolean) As String
        Dim vIDSql As String = ""
        If pForKopf Then
            vIDSql = " LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN "
        Else
            vIDSql = " LIEFERSCHEIN_DETAIL.ID "
        End If

        ' The LEFT JOIN on HAB, combined with HAB.ID_LIEFERSCHEIN_DETAIL IS NULL, keeps only
        ' detail rows that have no HAB entry; the other conditions drop templates, subfreight
        ' copies and cancelled notes. Whatever ACL returns is appended directly after the last
        ' condition, with no separator added here.
        Dim vWhere As String = " SELECT  " & vIDSql & " FROM LIEFERSCHEIN_DETAIL  " &
                               " LEFT JOIN LIEFERSCHEIN ON LIEFERSCHEIN.ID =  LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN  " &
                               " LEFT Join  HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID " &
                               " WHERE LIEFERSCHEIN.IST_VORLAGE = 0 " &
                               " AND  LIEFERSCHEIN.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT IS NULL " &
                               " AND  LIEFERSCHEIN.DATUM_STORNO IS NULL " &
                               " AND HAB.ID_LIEFERSCHEIN_DETAIL Is NULL " &
                               ACL("LIEFERSCHEIN", ID_ACL)

        Return vWhere
    End Function

#Region "Helper"

    Private Sub gcLFS_ViewRegistered(sender As Object, e As DevExpress.XtraGrid.ViewOperationEventArgs) Handles gcLFS.ViewRegistered
        'wenn Hauptgrid und Detailgrid erstellt werden
        Dim vView As GridView = CType(e.View, GridView)
        ' Only detail views are configured; the master view is left unchanged.
        If vView.IsDetailView Then
            Me.SetDetailColumns(vView)
        End If
    End Sub

    Private Sub SetDetailColumns(ByVal pGvView As GridView)
        Dim vGridViewByVal = pGvView
        With vGridViewByVal

            For i As Integer = 0 To .Columns.Count - 1
                ' Known fields get a caption from ColString by key, and quantities also get a
                ' display format; if "0%" is applied as a .NET format string, it multiplies the
                ' value by 100, so 0.25 shows as 25%.
                Select Case .Columns.Item(i).FieldName
                    Case "LI_NUMMER"
                        .Columns.Item(i).Caption = ColString.Item("2215")
                    Case "ORDNUNG"
                        .Columns.Item(i).Caption = ColString.Item("2545")
                    Case "PROJEKT_NUMMER"
                        .Columns.Item(i).Caption = ColString.Item("2546")
                    Case "T_TRANSPORTMITTEL_KURZ"
                        .Columns.Item(i).Caption = ColString.Item("2209")
                    Case "TRANSPORTMITTEL_NR"
                        .Columns.Item(i).Caption = ColString.Item("2210")
                    Case "AUFTRAG_NAME"
                        .Columns.Item(i).Caption = ColString.Item("1557")
                    Case "AUFTRAG_NUMMER"
                        .Columns.Item(i).Caption = ColString.Item("1556")

                    Case "T_HOLZSORTE_KURZ"
                        .Columns.Item(i).Caption = ColString.Item("2211")
                    Case "T_HOLZART_KURZ"
                        .Columns.Item(i).Caption = ColString.Item("487")
                    Case "MENGE"
                        .Columns.Item(i).Caption = ColString.Item("2547")
                        C_GridDX.gvColumnFormat(.Columns.Item(i), "0.00")
                    Case "ANTEIL_PRECENT"
                        .Columns.Item(i).Caption = ColString.Item("2604")
                        C_GridDX.gvColumnFormat(.Columns.Item(i), "0%")
                    Case "ANTEIL_MENGE"
                        .Columns.Item(i).Caption = ColString.Item("2605")
                        C_GridDX.gvColumnFormat(.Columns.Item(i), "0.00")
                    Case "T_ME_KURZ"
                        .Columns.Item(i).Caption = ColString.Item("511")
                    Case "STUCK"
                        .Columns.Item(i).Caption = ColString.Item("2142")
                    Case "LAGER"
                        .Columns.Item(i).Caption = ColString.Item("2544")
                    Case "LAGER_NR"
                        .Columns.Item(i).Caption = ColString.Item("2543")
                    Case Else
                        ' Every field without a Case is hidden unless it is one of the CUST_COL_
                        ' columns added by RefreshDataDetailCustomFields, so a new detail field
                        ' stays invisible until it gets a Case here.
                        If Not .Columns.Item(i).FieldName.StartsWith("CUST_COL_") Then
                            .Columns.Item(i).Visible = False
                        End If
                End Select
            Next
        End With
        ' Column widths are fitted after captions and visibility are set, so the widths match the
        ' final headers.
        pGvView.BestFitColumns()
    End Sub

    Private Sub ExpandedDetail(pIsValue As Boolean)
        ' Groups are expanded first so that collapsed groups do not hide master rows from the
        ' expand loop.
        If gvLFS.GroupCount > 0 Then gvLFS.ExpandAllGroups()

        ' BeginUpdate and EndUpdate wrap the loop so the grid redraws once rather than once per
        ' row.
        gvLFS.BeginUpdate()
        For i As Integer = 0 To gvLFS.RowCount - 1
            gvLFS.SetMasterRowExpanded(i, pIsValue)
        Next
        gvLFS.EndUpdate()

        ' The Tag holds the opposite of the state just applied; after expanding it is False, ready
        ' for the next toggle.
        bbiDetailShow.Tag = Not pIsValue
    End Sub


#End Region

    Private Sub BbiOpenLieeferschein_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenLieeferschein.ItemClick
        ' A negative handle means no data row is focused (no row at all, or a group row), so the
        ' user sees message FE-GL-01 and nothing opens.
        If gvLFS.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        ' When a detail row is focused, the note ID comes from that row's ID_LIEFERSCHEIN. In
        ' every other case, including a detail view with no focused row, the master row's ID is
        ' used.
        Dim vGridView As GridView = gcLFS.FocusedView
        Dim vIDLieferschein As String = ""
        If vGridView Is Nothing Then
            vIDLieferschein = Me.gvLFS.GetDataRow(Me.gvLFS.FocusedRowHandle).Item("ID").ToString
        Else
            If Not vGridView.IsDetailView Then
                vIDLieferschein = Me.gvLFS.GetDataRow(Me.gvLFS.FocusedRowHandle).Item("ID").ToString
            Else
                If vGridView.FocusedRowHandle >= 0 Then
                    vIDLieferschein = vGridView.GetDataRow(vGridView.FocusedRowHandle).Item("ID_LIEFERSCHEIN").ToString
                Else
                    vIDLieferschein = Me.gvLFS.GetDataRow(Me.gvLFS.FocusedRowHandle).Item("ID").ToString
                End If
            End If
        End If

        If vIDLieferschein = "" Then Exit Sub

        ' The list is reloaded only when the modal form returns True.
        If RunModalForm(CInt(vIDLieferschein), "LIEFERSCHEIN") Then
            RefreshData()
        End If

    End Sub

    ''' <summary>
    ''' Detail rows can be expanded only when the master row's EDIT column is True; handles below 0
    ''' keep the default Allow.
    ''' </summary>
    Private Sub gvLFS_MasterRowExpanding(sender As Object, e As MasterRowCanExpandEventArgs) Handles gvLFS.MasterRowExpanding
        If e.RowHandle >= 0 Then
            e.Allow = CType(gvLFS.GetDataRow(e.RowHandle)("EDIT"), Boolean)
        End If
    End Sub

    Private Sub bbiAuswahl_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        If gvLFS.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim vGridView As GridView = gcLFS.FocusedView
        Dim vIDLieferschein As String = ""
        If vGridView Is Nothing Then
            vIDLieferschein = Me.gvLFS.GetDataRow(Me.gvLFS.FocusedRowHandle).Item("ID").ToString
        Else
            If Not vGridView.IsDetailView Then
                vIDLieferschein = Me.gvLFS.GetDataRow(Me.gvLFS.FocusedRowHandle).Item("ID").ToString
            Else
                If vGridView.FocusedRowHandle >= 0 Then
                    vIDLieferschein = vGridView.GetDataRow(vGridView.FocusedRowHandle).Item("ID_LIEFERSCHEIN").ToString
                Else
                    vIDLieferschein = Me.gvLFS.GetDataRow(Me.gvLFS.FocusedRowHandle).Item("ID").ToString
                End If
            End If
        End If

        ' Prefixing "0" turns an empty ID into 0 instead of a conversion error, e.g. "" gives 0
        ' and "123" gives 123, so only a positive ID closes the form.
        If CInt("0" & vIDLieferschein) > 0 Then
            IdLieferschein = CInt("0" & vIDLieferschein)
            ' IdLieferschein and bolAuswahl are set before Close so that they still hold the
            ' choice once the form has closed.
            bolAuswahl = True
            Me.Close()
        End If
    End Sub
End Class
