' Moves rows of the data grid into the transport-order grid owned by ucTa, removes them again,
' groups and ungroups transport-order rows, saves, and shows matching points on a map. RowsAdd
' reads the FROM and WHERE text from the focused tree node's Tag and turns the chosen rows into
' IDs, either directly from IZ_SEL_ID or through SELECTs collected in the temp table #IZ_ADD. It
' then hands each ID to a ucTa assistant method chosen by AssistentType. LoadMapData builds hidden
' markers in olPOI and dtMap, and RefreshMap later shows only those whose ID_TABLE matches an
' IZ_SEL_ID in gvData. SelFieldID and bolReadOnly gate both row operations.
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils


Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel


Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports ZenroRa
Imports System.Security.Cryptography
Imports DevExpress.Data.Filtering
Imports ObraBex
Imports LanviVo
Imports DorlaVex
Imports MidetorNGgen
Imports CalneRio


Partial Public Class F_BRIRIVO_TA_Assistant
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Paste Grid Data in RemoteGrid:  Rows-Add and Delete"
    ''' <summary>
    ''' When pAllDaten is True, one SELECT over the whole node WHERE clause supplies the IDs.
    ''' Otherwise only the visible selected rows of gvData are used, each either by its IZ_SEL_ID or
    ''' by a SELECT built from its field values.
    ''' </summary>
    Private Sub RowsAdd(ByVal pAllDaten As Boolean)
        If SelFieldID <> Nothing Then
            If Not bolReadOnly Then
                ' The Name of the transport-means item carries a number. When the item is shown
                ' and that number is not positive, an error message appears and nothing is added.
                If bsiTransportmittel.Visibility = DevExpress.XtraBars.BarItemVisibility.Always AndAlso bsiTransportmittel.Name <= 0 Then
                    C_MssgBox.Meldung("FE-LG-04", ucMssgBoxTyp.Error, "", "")
                    Exit Sub
                End If
                Dim datatableTA As New ArrayList

                Dim where As String
                Dim IzSelIdField As String

                'MIDETOR Felder Lesen welche für Transportaufträge nötig sind (geprüft ob TA erstellt werden kann für diese Zeile)
                Dim IDFilds() As String

                ' The node Tag has the form "<from part><Separator><where part>". For example, "A"
                ' & Separator & "X=1" gives IzSelIdField "A" and where "X=1".
                Dim strSQLtableWhere As String = tlIZ.FocusedNode.Tag

                ' InStr returns 0 when the separator is missing, and 0 equals Nothing for an
                ' Integer, so IzSelIdField becomes empty.
                If InStr(strSQLtableWhere, Separator) <> Nothing Then
                    IzSelIdField = Mid(strSQLtableWhere, 1, InStr(strSQLtableWhere, Separator) - 1)
                Else
                    IzSelIdField = ""
                End If

                ' An empty or missing Tag gives the WHERE clause "1=2", so every generated SELECT
                ' returns no rows.
                If strSQLtableWhere Is Nothing OrElse strSQLtableWhere = "" Then
                    where = "1=2"
                Else
                    where = Mid(strSQLtableWhere, InStr(strSQLtableWhere, Separator) + Len(Separator))
                End If

                ' gvData.Tag holds semicolon-separated numeric field ids. Position j in this list
                ' is also used as the column index SelRow(j), so the list order must match the
                ' grid row's column order.
                IDFilds = Split(gvData.Tag, ";")

                Dim TagFieldName = C_Gen.TypGen(TypIZ)
                Dim TagId = SelFieldID
                Dim TagLock = False
                Dim TagRemote = False
                ' Tag is the column expression for SelFieldID, fetched with both flags False.
                ' Every SELECT below selects it, so each query yields the IDs inserted into
                ' #IZ_ADD.
                Dim Tag = C_Gen.GetColumn(TagFieldName, TagId, TagLock, TagRemote, "")

                ' GetFrom receives the current FROM text and returns the one to use for
                ' SelFieldID, which replaces IzSelIdField.
                IzSelIdField = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, IzSelIdField)

                Dim strSql As String
                ' The temp table gathers the results of all row SELECTs so that DISTINCT can merge
                ' them later. It must be dropped before RowsAdd creates it again, which the DROP
                ' below does.
                strSql = "CREATE TABLE #IZ_ADD (ID int)"
                C_Data.ExecuteSQL(strSql)

                Dim ListIDs As New List(Of Integer)
                Dim arrSQL As New ArrayList

                If pAllDaten Then
                    arrSQL.Add("SELECT " & Tag & " FROM " & IzSelIdField & " WHERE " & where)
                Else
                    Dim bolIz As Boolean
                    ' Indexes are mapped to visible row handles, and a negative handle (a group
                    ' row) is never taken.
                    For i As Integer = 0 To gvData.RowCount - 1
                        If gvData.GetVisibleRowHandle(i) < 0 Then
                            bolIz = False
                        Else
                            If pAllDaten Then
                                bolIz = True
                            Else
                                bolIz = gvData.IsRowSelected(gvData.GetVisibleRowHandle(i))
                            End If
                        End If

                        If bolIz Then
                            Dim SelRow As DataRow
                            Dim SQL_from = IzSelIdField
                            Dim SQL_where = where
                            SelRow = gvData.GetDataRow(gvData.GetVisibleRowHandle(i))
                            ' A row without IZ_SEL_ID is located by its field values. For example,
                            ' with field ids "5;7" where only 5 resolves to a column, the query
                            ' becomes SELECT Tag FROM ... WHERE where AND <column of 5 compared
                            ' with SelRow(0)>.
                            If IsDBNull(SelRow("IZ_SEL_ID")) Then
                                For j As Integer = 0 To IDFilds.Length - 1
                                    Dim SQLfieldName = C_Gen.TypGen(TypIZ)
                                    Dim Id = CInt(IDFilds(j))
                                    Dim Lock = True
                                    Dim remote = True

                                    ' Only field ids that resolve to a non-empty column, with both
                                    ' flags True, add a condition. IsStr formats the cell value
                                    ' using that field's format.
                                    Dim SQLField = C_Gen.GetColumn(SQLfieldName, Id, Lock, remote, "")
                                    If SQLField <> "" Then
                                        SQL_from = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), CInt(IDFilds(j)), SQL_from)
                                        SQL_where = SQL_where & " AND " & C_Gen.IsStr(SQLField, C_Gen.GetFormat(C_Gen.TypGen(TypIZ), CInt(IDFilds(j))), SelRow(j))
                                    End If
                                Next

                                SQL_where = "SELECT " & Tag & " FROM " & SQL_from & " WHERE " & SQL_where
                                arrSQL.Add(SQL_where)
                            Else
                                SQL_where = SelRow("IZ_SEL_ID")
                                ' IDs taken directly are appended without DISTINCT, so they can
                                ' repeat IDs that the temp-table query adds further down.
                                ListIDs.Add(SelRow("IZ_SEL_ID"))
                            End If
                        End If
                    Next
                End If

                For i As Integer = 0 To arrSQL.Count - 1
                    ' Only entries starting with "SELECT " are run, as INSERT INTO #IZ_ADD ...
                    ' SELECT.
                    If Mid(arrSQL(i), 1, 7) = "SELECT " Then
                        C_Data.ExecuteSQL("INSERT INTO #IZ_ADD (ID) " & arrSQL(i))
                    End If
                Next

                ' DISTINCT merges IDs that several row queries matched.
                Dim dt = C_Data.Table("SELECT DISTINCT ID FROM #IZ_ADD ")
                For i As Integer = 0 To dt.Rows.Count - 1
                    ListIDs.Add(dt.Rows(i)("ID"))
                Next
                dt = Nothing

                strSql = "DROP TABLE #IZ_ADD"
                C_Data.ExecuteSQL(strSql)

                Dim bolAdded = False

                If ListIDs.Count <> 0 Then

                    ' IST_WB and IST_KUNDE pass the transport means as "0" & Name, so an empty
                    ' Name gives "0" and "3" gives "03". BM does the same through a different
                    ' method, and DC passes only the ID. Any other type adds nothing, so bolAdded
                    ' stays False.
                    Select Case AssistentType
                        Case "IST_WB", "IST_KUNDE"
                            For i As Integer = 0 To ListIDs.Count - 1
                                ucTa.AssistantFromVertragMenge("0" & bsiTransportmittel.Name, ListIDs(i))
                                ' The transport-order grid is refreshed after each single ID, not
                                ' once at the end.
                                ucTa.RefreshTransAuft()

                                bolAdded = True
                            Next

                        Case "BM"
                            For i As Integer = 0 To ListIDs.Count - 1
                                ucTa.AssistantFromBereitstellung("0" & bsiTransportmittel.Name, ListIDs(i))
                                ucTa.RefreshTransAuft()

                                bolAdded = True
                            Next

                        Case "DC"
                            For i As Integer = 0 To ListIDs.Count - 1
                                ucTa.AssistantFromAnlieferbestatig(ListIDs(i))
                                ucTa.RefreshTransAuft()

                                bolAdded = True
                            Next

                    End Select


                    ' The list is reloaded from the focused node only when at least one ID was
                    ' handed to ucTa.
                    If bolAdded Then
                        With tlIZ
                            RefreshListView(.FocusedNode.Tag)
                        End With
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' pBoolAll clears the whole datatableTA. Otherwise every row sharing the focused row's GUID is
    ''' removed, and the tree and list are reloaded only when something was removed.
    ''' </summary>
    Private Sub RowsDelete(ByVal pBoolAll As Boolean)
        If SelFieldID <> Nothing Then
            If Not bolReadOnly Then
                Dim bolRemove As Boolean
                If pBoolAll Then
                    ucTa.datatableTA.Rows.Clear()
                    ucTa.RefreshTransAuft()
                    bolRemove = True

                Else

                    If ucTa.gvTransAuft.FocusedRowHandle >= 0 Then
                        Dim strGUID = ucTa.gvTransAuft.GetDataRow(ucTa.gvTransAuft.FocusedRowHandle)("GUID").ToString
                        ' The loop runs backwards so that removing a row does not shift indexes
                        ' still to be visited.
                        For irow As Integer = ucTa.datatableTA.Rows.Count - 1 To 0 Step -1
                            If ucTa.datatableTA.Rows(irow)("GUID").ToString = strGUID Then
                                ucTa.datatableTA.Rows.Remove(ucTa.datatableTA.Rows(irow))
                                bolRemove = True
                            End If
                        Next
                    End If
                    ' The grid is refreshed even when no row matched the GUID.
                    ucTa.RefreshTransAuft()
                End If

                If bolRemove Then
                    RefreshTreeView()
                    With tlIZ
                        RefreshListView(.FocusedNode.Tag)
                    End With
                End If
            End If
        End If

    End Sub
#End Region


    ''' <summary>
    ''' Column menus lose their grouping, filter, customization and best-fit entries. Row menus gain
    ''' two delete entries, only when a row and a column are focused and the form is not read-only.
    ''' Both entries call LvOpenForm and are told apart by their Tag, "DELETE" or "ALLDELETE".
    ''' </summary>
    Private Sub gvTA_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        'Menu aufrufen
        If e.MenuType = GridMenuType.Column Then
            Dim colMenu As GridViewColumnMenu

            colMenu = e.Menu
            For i As Integer = 0 To colMenu.Items.Count - 1
                Dim Tag As Object
                Tag = colMenu.Items(i).Tag
                ' Each menu item's Tag holds its GridStringId, which identifies the built-in entry
                ' regardless of caption language.
                If Tag = GridStringId.MenuColumnGroupByThisColumn _
                    OrElse Tag = GridStringId.MenuColumnUnGroupThisColumn _
                    OrElse Tag = GridStringId.MenuColumnFilter _
                    OrElse Tag = GridStringId.MenuColumnColumnCustomization _
                    OrElse Tag = GridStringId.MenuColumnBestFit Then
                    colMenu.Items(i).Visible = False
                End If
            Next

        End If

        If e.MenuType = GridMenuType.Row AndAlso ucTa.gvTransAuft.FocusedRowHandle >= 0 AndAlso Not IsNothing(ucTa.gvTransAuft.FocusedColumn) Then
            If Not bolReadOnly Then
                e.Menu.Items.Add(New DXMenuItem(bbiDel.Caption, New EventHandler(AddressOf LvOpenForm)) With {.Tag = "DELETE"})
                e.Menu.Items.Add(New DXMenuItem(bbiDelAll.Caption, New EventHandler(AddressOf LvOpenForm)) With {.Tag = "ALLDELETE"})
            End If
        End If

    End Sub

    ''' <summary>
    ''' The filter panel text of both grids is drawn in the active skin's warning color.
    ''' </summary>
    Private Sub gvIZ_CustomDrawFilterPanel(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawObjectEventArgs) Handles gvData.CustomDrawFilterPanel
        e.Appearance.ForeColor = CommonColors.GetWarningColor(UserLookAndFeel.Default.ActiveLookAndFeel)
    End Sub

    Private Sub gvTa_CustomDrawFilterPanel(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawObjectEventArgs)
        e.Appearance.ForeColor = CommonColors.GetWarningColor(UserLookAndFeel.Default.ActiveLookAndFeel)
    End Sub

    ''' <summary>
    ''' AndAlso skips SaveTA when validation fails, and the form closes only when both calls return
    ''' True. The send button differs only by passing True.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If ucTa.ValidateTransportAuftrag AndAlso ucTa.SaveTA(False) Then
            Me.Close()
        End If

    End Sub

    Private Sub bbiSpeichernSenden_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernSenden.ItemClick
        If ucTa.ValidateTransportAuftrag AndAlso ucTa.SaveTA(True) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Copies the check state to ucTa.ReplaceOnlyNullValues.
    ''' </summary>
    Private Sub bciCopyOnlyNullValue_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciCopyOnlyNullValue.CheckedChanged
        ucTa.ReplaceOnlyNullValues = bciCopyOnlyNullValue.Checked
    End Sub

    Private Sub bbiCopyRow_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCopyRow.ItemClick
        ucTa.CopyRowValues()
    End Sub

    Private Sub F_BRIRIVO_TA_Assistant_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Every selected row must be ungrouped; a grouped row ends the method without a message. Each
    ''' row also needs a non-empty delivery address equal to that of the previous selected row. The
    ''' first non-empty ID_ANLIEFERBESTAETIGUNG found is copied to all members. Existing "2 - A" and
    ''' "2 - B" lead to new labels "3 - A", "3 - B".
    ''' </summary>
    Private Sub bbiGruppieren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGruppieren.ItemClick
        Dim GVTA As GridView = ucTa.gvTransAuft
        Dim selectedRows() As Integer = GVTA.GetSelectedRows
        Dim bolFind As Boolean
        Dim Anlieferbest As Integer = 0
        For i As Integer = 0 To selectedRows.Length - 1
            If GVTA.GetRowCellValue(selectedRows(i), "GRUPPIERUNG").ToString = "" Then
                bolFind = True
                If Anlieferbest = 0 AndAlso GVTA.GetRowCellValue(selectedRows(i), "ID_ANLIEFERBESTAETIGUNG").ToString <> "" Then
                    Anlieferbest = CInt(GVTA.GetRowCellValue(selectedRows(i), "ID_ANLIEFERBESTAETIGUNG"))
                End If
                'Check Adresse übereinstimmen
                If GVTA.GetRowCellValue(selectedRows(i), "ID_ADR_LIEFERUNG").ToString = "" Then
                    C_MssgBox.Meldung("FE-LG-30", ucMssgBoxTyp.Error, "", "")
                    Exit Sub
                ElseIf i <> 0 AndAlso GVTA.GetRowCellValue(selectedRows(i), "ID_ADR_LIEFERUNG") <> GVTA.GetRowCellValue(selectedRows(i - 1), "ID_ADR_LIEFERUNG") Then
                    C_MssgBox.Meldung("FE-LG-30", ucMssgBoxTyp.Error, "", "")
                    Exit Sub
                End If

            Else
                Exit Sub
            End If
        Next

        ' bolFind stays False when no row is selected, so nothing is labelled.
        If bolFind Then
            Dim Gruppierung As Integer = 0

            For i As Integer = 0 To GVTA.RowCount - 1
                If GVTA.GetRowCellValue(i, "GRUPPIERUNG").ToString <> "" Then
                    ' The number is the text before "-". For "3 - A", InStr gives 3, Mid takes "3
                    ' ", and that converts to 3 both in the comparison and in CInt.
                    If Mid(CStr(GVTA.GetRowCellValue(i, "GRUPPIERUNG")), 1, InStr(CStr(GVTA.GetRowCellValue(i, "GRUPPIERUNG")), "-") - 1) > Gruppierung Then
                        Gruppierung = CInt(Mid(CStr(GVTA.GetRowCellValue(i, "GRUPPIERUNG")), 1, InStr(CStr(GVTA.GetRowCellValue(i, "GRUPPIERUNG")), "-") - 1))
                    End If
                End If
            Next

            Gruppierung += 1

            For i As Integer = 0 To selectedRows.Length - 1
                GVTA.SetRowCellValue(selectedRows(i), "GRUPPIERUNG", Gruppierung & " - " & Chr(65 + i))
                If Anlieferbest <> 0 Then
                    GVTA.SetRowCellValue(selectedRows(i), "ID_ANLIEFERBESTAETIGUNG", Anlieferbest)
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' The group number comes from the first grouped selected row, and KeepMembers counts selected
    ''' rows of any other group. Only when all grouped selected rows share one group is the grouping
    ''' and delivery confirmation cleared on every grid row of that group, selected or not.
    ''' Ungrouped selected rows are ignored.
    ''' </summary>
    Private Sub bbiGroupDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGroupDelete.ItemClick
        Dim GVTA As GridView = ucTa.gvTransAuft
        Dim selectedRows() As Integer = GVTA.GetSelectedRows

        Dim KeepMembers As Integer = 0  'Gruppen Member die behalten werden
        Dim activeID As Integer = 0     'Gruppen ID
        For i As Integer = 0 To selectedRows.Length - 1 'Alle selektierten Rows überprüfen
            If GVTA.GetRowCellValue(selectedRows(i), "GRUPPIERUNG").ToString <> "" Then   'Wenn die Row eine Gruppierung hat
                If activeID = 0 Then    'Wenn activeID(Id der selektierten Gruppierung) = 0 --> Ersten Bezeichner ermitteln
                    activeID = CInt(Mid(CStr(GVTA.GetRowCellValue(selectedRows(i), "GRUPPIERUNG")), 1, InStr(CStr(GVTA.GetRowCellValue(selectedRows(i), "GRUPPIERUNG")), "-") - 1))
                End If
                If activeID <> Mid(CStr(GVTA.GetRowCellValue(selectedRows(i), "GRUPPIERUNG")), 1, InStr(CStr(GVTA.GetRowCellValue(selectedRows(i), "GRUPPIERUNG")), "-") - 1) Then
                    KeepMembers += 1    'Beim ersten Durchlauf nicht durchführen
                End If
            End If
        Next

        If activeID <> 0 AndAlso KeepMembers = 0 Then   'Wenn activeID <> 0 (also min. 1 Member vorhanden ist) und KeepMembers = 0  ist, also alle 
            For i As Integer = 0 To GVTA.RowCount - 1
                If GVTA.GetRowCellValue(i, "GRUPPIERUNG").ToString <> "" Then
                    If Mid(CStr(GVTA.GetRowCellValue(i, "GRUPPIERUNG")), 1, InStr(CStr(GVTA.GetRowCellValue(i, "GRUPPIERUNG")), "-") - 1) = activeID Then
                        GVTA.SetRowCellValue(i, "GRUPPIERUNG", DBNull.Value)
                        GVTA.SetRowCellValue(i, "ID_ANLIEFERBESTAETIGUNG", DBNull.Value)
                    End If
                End If
            Next
        End If

    End Sub


    ''' <summary>
    ''' Does nothing while the map panel is hidden. A marker stays visible only if its tag's
    ''' ID_TABLE appears among the IZ_SEL_ID values of gvData's data rows.
    ''' </summary>
    Private Sub RefreshMap()
        If IsMapVisible() Then

            Dim lstIDs = New List(Of Integer)

            For i As Integer = 0 To gvData.DataRowCount - 1
                If gvData.GetDataRow(i)("IZ_SEL_ID").ToString <> "" Then
                    lstIDs.Add(gvData.GetDataRow(i)("IZ_SEL_ID").ToString)
                End If

            Next

            For Each marker As GMapMarker In olPOI.Markers
                marker.IsVisible = False
                Dim tag As GeoTag = marker.Tag

                If lstIDs.Contains(tag.ID_TABLE) Then
                    marker.IsVisible = True
                End If

                tag = Nothing
            Next

            ' With visible markers, the focused row's object is selected and the map zooms to all
            ' objects. Without any, it falls back to zoom 12 at the default position.
            If (From w In olPOI.Markers Select w Where w.IsVisible).ToList.Count > 0 Then
                If gvData.FocusedRowHandle >= 0 Then
                    If Not gvData.GetDataRow(gvData.FocusedRowHandle) Is Nothing Then
                        SelectGeoObject(gvData.GetDataRow(gvData.FocusedRowHandle)("IZ_SEL_ID").ToString)
                    Else
                        ' A focused handle without a data row selects ID 0.
                        SelectGeoObject(0)
                    End If
                End If
                MapControl.ZoomAllGeoObjects()

            Else
                MapControl.Zoom = 12
                MapControl.Position = C_Map.GetDefaultPosition()
            End If


        End If
    End Sub

    ''' <summary>
    ''' pstrSQLWhere is placed inside IN (...), so it must be a comma-separated list of IDs. Only BM
    ''' and DC build a query. For any other type, an empty table still reaches AddGeoObjects.
    ''' </summary>
    Private Sub LoadMapData(ByVal pstrSQLWhere As String)

        dtMap = New DataTable
        olPOI.Markers.Clear()

        Dim strSQL As String = ""
        If pstrSQLWhere <> "" Then
            Select Case AssistentType
                Case "BM"
                    ' When a record has no KARTE_SYMBOL, the first non-empty BRIRIVO_BM_KARTE_SYMBOL
                    ' option is used as its symbol.
                    strSQL = String.Format("SELECT T.ID ,T.NUMMER INFO ,ISNULL(T.KARTE_SYMBOL,DEF.SYMBOL) SYMBOL
			        ,GEO_POSITION.GEO.STAsBinary() GEO_BINARY ,GEO_POSITION.GEO.STSrid  AS SRID 
			        FROM BEREITSMELDUNG T
                    LEFT JOIN (SELECT top 1 TEXT_VALUE SYMBOL from OPTIONEN WHERE isnull(TEXT_VALUE,'') <> '' and PROPERTY_NAME like 'BRIRIVO_BM_KARTE_SYMBOL' )  DEF on 1=1
			        INNER JOIN GEO_POSITION ON GEO_POSITION.ID = T.ID_GEO_POSITION
			        WHERE T.ID  IN ({0})", pstrSQLWhere)

                ' DC reads the same table but supplies no symbol.
                Case "DC"
                    strSQL = String.Format("SELECT T.ID ,T.NUMMER INFO ,null SYMBOL
			        ,GEO_POSITION.GEO.STAsBinary() GEO_BINARY ,GEO_POSITION.GEO.STSrid  AS SRID 
			        FROM BEREITSMELDUNG T
			        INNER JOIN GEO_POSITION ON GEO_POSITION.ID = T.ID_GEO_POSITION
			        WHERE T.ID  IN ({0})", pstrSQLWhere)

            End Select

        End If

        If strSQL <> "" Then

            dtMap = C_Data.Table(strSQL)
            ' These extra columns are filled for C_Map.AddGeoObjects. ID_TABLE and ID_TABLE_GEO
            ' copy ID, while the position id is 0 and TYP is "POI".
            dtMap.Columns.Add("ID_TABLE", GetType(Integer))
            dtMap.Columns.Add("ID_TABLE_GEO", GetType(Integer))
            dtMap.Columns.Add("ID_GEO_POSITION", GetType(Integer))
            dtMap.Columns.Add("TYP", GetType(String))

            For i = 0 To dtMap.Rows.Count - 1
                dtMap.Rows(i)("ID_TABLE") = dtMap.Rows(i)("ID")
                dtMap.Rows(i)("ID_TABLE_GEO") = dtMap.Rows(i)("ID")
                dtMap.Rows(i)("ID_GEO_POSITION") = 0
                dtMap.Rows(i)("TYP") = "POI"
            Next
        End If


        C_Map.AddGeoObjects(dtMap, olPOI)

        ' All new markers start hidden, and RefreshMap decides which ones to show.
        For Each marker As GMapMarker In olPOI.Markers
            marker.IsVisible = False
        Next


    End Sub

    ''' <summary>
    ''' Both shows the map panel and Panel1 hides it. The refresh runs only when showing, since
    ''' RefreshMap ignores a hidden map.
    ''' </summary>
    Private Sub ShowMap(ByVal pValue As Boolean)
        If pValue Then
            sccMap.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        Else
            sccMap.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
        End If

        If pValue Then
            RefreshMap()
        End If
    End Sub

    ''' <summary>
    ''' Visibility is read from the split container, so ShowMap is the single place that sets it.
    ''' </summary>
    Private Function IsMapVisible() As Boolean
        Return sccMap.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both

    End Function
    ''' <summary>
    ''' Clicking a marker passes its tag's ID_TABLE to SelectRowID, linking the map back to the grid
    ''' row.
    ''' </summary>
    Private Sub gmcGMap_OnMarkerClick(item As GMapMarker, e As MouseEventArgs) Handles ucMap.Map_OnMarkerClick
        Dim TAG As GeoTag = item.Tag
        Dim id = TAG.ID_TABLE

        SelectRowID(id)

    End Sub


End Class
