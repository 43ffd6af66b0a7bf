' Handles the ribbon form's grid context menus, the grouping and column-layout toggles, the check
' before the form closes, and showing listed positions on a map. For the map, ShowCoordinates
' fills a session temp table #IZ_ADD with IDs, taken from the focused tree node's Tag (table and
' where clause) and from the rows of gvIZ. It then adds IDs that depend on TypIZ and calls one
' Coordinates routine, which reads #IZ_ADD. After that routine returns, the table is dropped.
' TypIZ, UpdFieldValue, bolChange, bolRun and bolReadOnly are form state shared by these handlers.
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Grid
Imports ZenroRa
Imports GalleZa
Imports ValvaLia


Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub gcIZ2_Click(sender As Object, e As EventArgs) Handles gcIZ2.Click

    End Sub

    Private Sub gcIZ_Click(sender As Object, e As EventArgs) Handles gcIZ.Click

    End Sub

    Private Sub tlIZ_RegionChanged(sender As Object, e As EventArgs) Handles tlIZ.RegionChanged


    End Sub

    ''' <summary>
    ''' On the column menu, some standard entries are hidden by their GridStringId tag. On the row
    ''' menu, delete and map entries are added; their click handlers tell them apart by Tag.
    ''' </summary>
    Private Sub gvIZ2_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvIZ2.PopupMenuShowing
        Dim GVMenu As GridViewColumnMenu
        Dim i, intSep As Integer
        Dim objTag As Object
        If e.MenuType = GridMenuType.Column Then
            GVMenu = CType(e.Menu, GridViewColumnMenu)
            ' intSep ends up as the index of the last hidden item matched by the second or third
            ' branch. If neither matches, it stays 0, and the inserted item copies item 0.
            For i = 0 To CType(GVMenu, DXSubMenuItem).Items.Count - 1
                objTag = CType(GVMenu, DXSubMenuItem).Items(i).Tag
                If objTag = CType(36, GridStringId) Then
                    CType(GVMenu, DXSubMenuItem).Items(i).Visible = False
                ElseIf objTag = CType(39, GridStringId) Then
                    CType(GVMenu, DXSubMenuItem).Items(i).Visible = False
                    intSep = i
                ElseIf (objTag = CType(73, GridStringId)) OrElse (objTag = CType(37, GridStringId)) OrElse (objTag = CType(80, GridStringId)) Then
                    CType(GVMenu, DXSubMenuItem).Items(i).Visible = False
                    intSep = i
                End If
            Next

            ' Inserting at intSep puts the new item where the hidden entry was, with its caption
            ' and image, so the menu looks unchanged. A click on it runs
            ' bbiLvSpaltenAusgewahlte.PerformClick instead of the grid's built-in action.
            CType(e.Menu, DXSubMenuItem).Items.Insert(intSep, New DXMenuItem(CType(CType(GVMenu, DXSubMenuItem).Items(intSep), DXMenuItem).Caption, AddressOf bbiLvSpaltenAusgewahlte.PerformClick, CType(CType(GVMenu, DXSubMenuItem).Items(intSep), DXMenuItem).Image))

        End If

        If e.MenuType = GridMenuType.Row Then
            ' Negative row handles are group or special rows, so entries are only added for a
            ' focused data row that also has a focused column.
            If (gvIZ2.FocusedRowHandle >= 0) AndAlso Not (IsNothing(gvIZ2.FocusedColumn)) Then
                If Not bolReadOnly Then

                    ' Both delete entries go to LvOpenForm, which tells them apart by the Tag
                    ' "DELETE" or "ALLDELETE". In read-only mode neither entry is offered.
                    CType(e.Menu, DXSubMenuItem).Items.Add(New DXMenuItem(bbiiStammLoschen.Caption, New EventHandler(AddressOf LvOpenForm)) With {.Tag = "DELETE"})
                    CType(e.Menu, DXSubMenuItem).Items.Add(New DXMenuItem(bbiAllesLoschen.Caption, New EventHandler(AddressOf LvOpenForm)) With {.Tag = "ALLDELETE"})


                End If

                ' The map entries follow the visibility of bbiHab. "SELECTED" calls
                ' ShowSelCoordinates directly, because its signature fits an EventHandler.
                If bbiHab.Visibility = BarItemVisibility.Always Then
                    CType(e.Menu, DXSubMenuItem).Items.Add(New DXMenuItem(bbiHab.Caption, New EventHandler(AddressOf LvOpenForm)) With {.Tag = "HAB"})
                    CType(e.Menu, DXSubMenuItem).Items.Add(New DXMenuItem(bbiCoordinateSel.Caption, New EventHandler(AddressOf ShowSelCoordinates)) With {.Tag = "SELECTED"})
                    gcIZ2.Select()
                End If


            End If


        End If

    End Sub

    Private Sub bbiKombiModel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKombiModel.ItemClick
        KombiModelle_Show()
    End Sub

    Private Sub bciGruppieren_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles bciGruppieren.CheckedChanged
        Dim Zeile As DevExpress.XtraTreeList.Nodes.TreeListNode

        ' Changes to the checked state while the form is hidden do not reload the list.
        If Not Visible Then Exit Sub

        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))

        ' Needs a focused tree node. Its Tag tells RefreshListView which list to reload while the
        ' wait form is shown.
        Zeile = tlIZ.FocusedNode

        RefreshListView(Zeile.Tag)
        WaitFormDialog.CloseForm()
    End Sub

    Private Sub bciSpaltenWieOben_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles bciSpaltenWieOben.CheckedChanged
        If bciSpaltenWieOben.Checked Then
            ' IIf turns a missing gvIZ2 Tag into "" so the comparison still works. Nothing is done
            ' when both views already share the same layout tag or when the item is being
            ' unchecked.
            If IIf(IsNothing(gvIZ2.Tag), "", gvIZ2.Tag) <> gvIZ.Tag Then
                bolChange = True
                ' Columns are cleared before the new tag is set so that RefreshListView2 rebuilds
                ' them from gvIZ's layout. InitZwischenSumme runs last so subtotals are set on the
                ' new columns.
                gvIZ2.Columns.Clear()
                gvIZ2.Tag = gvIZ.Tag
                RefreshListView2()
                InitZwischenSumme()
            End If
        End If
    End Sub

    Private Sub bbiWeiter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiWeiter.ItemClick
        Dim strSql As String = ""

        ' Picks a COUNT query for the current TypIZ. Types not listed get no query and close
        ' without a check.
        Select Case TypIZ
            Case "ABRECHNUNG"
                strSql = "SELECT COUNT(*) FROM #AUTOMAT_ABRECH"
                ' bolChange is set before the count check, so it stays True even when closing is
                ' refused below.
                bolChange = True
            Case "ANDERUNG_HDS", "ANDERUNG_STEH", "ANDERUNG2_STEH"
                strSql = "SELECT COUNT(*) FROM #tmp_Ander"
            Case "RECH_HDS"
                ' Prüfen ob der Datensatz selektiert ist (und nicht nur fokusiert)
                strSql = "SELECT COUNT(*) FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = " & UpdFieldValue
            Case "ANGEBOT_HDS"
                ' Prüfen ob der Datensatz selektiert ist (und nicht nur fokusiert)
                strSql = "SELECT COUNT(*) FROM ANGEBOT_HOLZ_HAB WHERE ID_ANGEBOT_KOPF = " & UpdFieldValue
            Case "BM_HDS"
                ' Prüfen ob der Datensatz selektiert ist (und nicht nur fokusiert)
                strSql = "SELECT COUNT(*) FROM BM_HAB WHERE ID_BM_KOPF = " & UpdFieldValue
            Case "LFS_RECH_WAREN"
                ' Prüfen ob der Datensatz selektiert ist (und nicht nur fokusiert)
                strSql = "SELECT COUNT(*) FROM RECH_WAREN WHERE ID_RECH_KOPF = " & UpdFieldValue
            Case "RECH_HW"
                ' Prüfen ob der Datensatz selektiert ist (und nicht nur fokusiert)
                strSql = "SELECT COUNT(*) FROM RECH_WAREN WHERE ID_RECH_KOPF = " & UpdFieldValue
        End Select

        If strSql <> "" Then
            ' Rows(0).Item(0) is the COUNT result. A count of 0 shows the message and keeps the
            ' form open.
            If DorlaVex.C_Data.Table(strSql).Rows(0).Item(0) = 0 Then
                'Alle Standorte gelöscht
                LanviVo.C_MssgBox.Meldung("FE-HV-07", LanviVo.ucMssgBoxTyp.ExclamationCritical, "", "")
                Exit Sub

            End If

        End If

        ' bolRun marks that the form was left through this button rather than closed in another
        ' way.
        bolRun = True
        Close()
    End Sub

    Private Sub bbbiCoordinateAll_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCoordinateAll.ItemClick
        ShowCoordinates(0)
    End Sub

    Private Sub bbiCoordinateSel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCoordinateSel.ItemClick
        ShowSelCoordinates(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Its arguments are ignored, so it can serve both as a menu-item EventHandler and as a direct
    ''' call with Nothing.
    ''' </summary>
    Private Sub ShowSelCoordinates(sender As Object, e As EventArgs)
        ShowCoordinates(1)
    End Sub


    ''' <summary>
    ''' Die angezeigt Positionen auf einer Karte anzeigen.  
    ''' </summary>
    ''' <param name="intTyp">0: Anzeigetyp</param>
    Private Sub ShowCoordinates(ByVal intTyp As Integer)

        Dim sql As String
        ' #IZ_ADD collects every ID to show. It is filled below, read by the Coordinates routines
        ' and dropped at the end, so it must not already exist in the session when this runs.
        DorlaVex.C_Data.ExecuteSQL("CREATE TABLE #IZ_ADD (ID int)")

        'Visible Where-Bed aufbereiten 
        Dim strTable As String = ""
        Dim strWhere As String

        ' The Tag has the form table, Separator, where. For example, with Separator "|" the Tag
        ' "ADR|X=1" gives strTable "ADR" and strWhere "X=1". A Tag without the separator leaves
        ' strTable empty.
        Dim strViewTag As String = tlIZ.FocusedNode.Tag
        If InStr(strViewTag, Separator) <> 0 Then
            strTable = Mid(strViewTag, 1, InStr(strViewTag, Separator) - 1)
        End If
        ' An empty Tag becomes the where clause 1=2, which matches no rows.
        If strViewTag Is Nothing OrElse strViewTag = "" Then
            strWhere = "1=2"
        Else
            strWhere = Mid(strViewTag, InStr(strViewTag, Separator) + Len(Separator))
        End If

        Dim intDes As Integer
        ' The number chosen here is passed to GetFrom and GetColumn to get the ID column and the
        ' FROM clause that supplies it.
        Select Case TypIZ
            Case "AIZ"
                intDes = 1
            Case "SIZ"
                intDes = 1
            Case Else
                intDes = 39
        End Select

        strTable = MidetorNGgen.C_Gen.GetFrom(MidetorNGgen.C_Gen.TypGen(TypIZ), intDes, strTable)
        Dim strFieldId As String = MidetorNGgen.C_Gen.GetColumn(MidetorNGgen.C_Gen.TypGen(TypIZ), intDes)


        ' Alle selktierten Positionen aufbereiten 

        Dim astrView() As String = Split(gvIZ.Tag, ";")

        ' astrView is resized to hold one entry per visible column of gvIZ. Each entry is the part
        ' of the column Tag after the first "_", e.g. "COL_12" gives "12", later used as an
        ' Integer for GetColumn.
        ReDim astrView(CType(gvIZ.VisibleColumns, Object).Count - 1)
        For j As Integer = 0 To CType(gvIZ.VisibleColumns, Object).Count - 1

            astrView(j) = Mid(CType(gvIZ.VisibleColumns, Object)(j).Tag, InStr(CType(gvIZ.VisibleColumns, Object)(j).Tag, "_") + 1)
        Next


        Select Case intTyp
            Case 0  'Alle
                ' Without a grid filter, the where clause from the Tag already matches what is
                ' shown, so one INSERT ... SELECT is enough.
                If gvIZ.FilterPanelText = "" Then
                    ' Alle Satze der momentanen Where-Bedingung
                    sql = "INSERT INTO #IZ_ADD (ID) SELECT " & strFieldId & " FROM " & strTable & " WHERE " & strWhere
                    DorlaVex.C_Data.ExecuteSQL(sql)
                Else
                    ' With a filter, one INSERT is run per visible data row. Negative handles from
                    ' GetVisibleRowHandle (group rows) are skipped.
                    For i As Integer = 0 To gvIZ.RowCount - 1      'alle DS der Grid-View selektieren
                        If gvIZ.GetVisibleRowHandle(i) >= 0 Then
                            Dim DataRow As System.Data.DataRow = gvIZ.GetDataRow(gvIZ.GetVisibleRowHandle(i))

                            Dim tmptable As String = strTable
                            Dim tmpWhere As String = strWhere
                            ' For every visible column that GetColumn maps to a database column,
                            ' the query's FROM clause is extended and an AND condition is added.
                            ' The condition matches that row's cell value, so only IDs of the
                            ' displayed row are found.
                            For k As Integer = 0 To astrView.Length - 1
                                Dim tmpCol As String = MidetorNGgen.C_Gen.GetColumn(MidetorNGgen.C_Gen.TypGen(TypIZ), CType(astrView(k), Integer))
                                If tmpCol <> "" Then
                                    tmptable = MidetorNGgen.C_Gen.GetFrom(MidetorNGgen.C_Gen.TypGen(TypIZ), CType(astrView(k), Integer), tmptable)
                                    tmpWhere = tmpWhere & " AND " & MidetorNGgen.C_Gen.IsStr(tmpCol, MidetorNGgen.C_Gen.GetFormat(MidetorNGgen.C_Gen.TypGen(TypIZ), CType(astrView(k), Integer)), DataRow(gvIZ.VisibleColumns(k).AbsoluteIndex))
                                End If
                            Next
                            ' IS NOT NULL keeps rows without an ID out of #IZ_ADD.
                            sql = "INSERT INTO #IZ_ADD (ID) SELECT " & strFieldId & " FROM " & tmptable & " WHERE " & tmpWhere & " AND " & strFieldId & " IS NOT NULL "
                            DorlaVex.C_Data.ExecuteSQL(sql)
                        End If
                    Next
                End If
            Case 1  ' Selektiert

                For i As Integer = 0 To gvIZ.RowCount - 1      'alle DS der Grid-View selektieren
                    If gvIZ.GetVisibleRowHandle(i) >= 0 Then

                        ' Only selected rows count here; a row that is focused but not selected
                        ' adds nothing.
                        If gvIZ.IsRowSelected(gvIZ.GetVisibleRowHandle(i)) Then
                            Dim DataRow As System.Data.DataRow = gvIZ.GetDataRow(gvIZ.GetVisibleRowHandle(i))

                            Dim tmptable As String = strTable
                            Dim tmpWhere As String = strWhere
                            For k As Integer = 0 To astrView.Length - 1
                                Dim tmpCol As String = MidetorNGgen.C_Gen.GetColumn(MidetorNGgen.C_Gen.TypGen(TypIZ), CType(astrView(k), Integer))
                                If tmpCol <> "" Then
                                    tmptable = MidetorNGgen.C_Gen.GetFrom(MidetorNGgen.C_Gen.TypGen(TypIZ), CType(astrView(k), Integer), tmptable)
                                    tmpWhere = tmpWhere & " AND " & MidetorNGgen.C_Gen.IsStr(tmpCol, MidetorNGgen.C_Gen.GetFormat(MidetorNGgen.C_Gen.TypGen(TypIZ), CType(astrView(k), Integer)), DataRow(gvIZ.VisibleColumns(k).AbsoluteIndex))
                                End If
                            Next

                            sql = "INSERT INTO #IZ_ADD (ID) SELECT " & strFieldId & " FROM " & tmptable & " WHERE " & tmpWhere
                            DorlaVex.C_Data.ExecuteSQL(sql)
                        End If
                    End If
                Next


        End Select

        Dim strSQL As String = ""


        ' Adds IDs of the current document for these types. Prefixing "0" keeps the value numeric,
        ' e.g. UpdFieldValue 15 gives "= 015", which equals 15.
        Select Case TypIZ
            '   Holz
            Case "ABRECHNUNG"
                strSQL = "SELECT ID FROM #AUTOMAT_ABRECH"
            Case "ANDERUNG_HDS", "ANDERUNG_STEH", "ANDERUNG2_STEH"
                strSQL = "SELECT ID FROM #tmp_Ander"
            Case "LAGER_HDS"
                strSQL = "SELECT ID_HAB FROM LAGER_HAB WHERE ID_LAGERBUCHUNG_KOPF = 0" & UpdFieldValue
            Case "RECH_HDS"
                strSQL = "SELECT ID_HAB FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = 0" & UpdFieldValue
            Case "ANGEBOT_HDS"
                strSQL = "SELECT ID_HAB FROM ANGEBOT_HOLZ_HAB WHERE ID_ANGEBOT_KOPF = 0" & UpdFieldValue
            Case "BM_HDS"
                strSQL = "SELECT ID_HAB FROM BM_HAB WHERE ID_BM_KOPF = 0" & UpdFieldValue
        End Select

        If strSQL <> "" Then
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO #IZ_ADD (ID) " & strSQL)
        End If

        ' AIZ shows addresses and SIZ uses CoordinatesSteh; all other types use CoordinatesPolter.
        ' Each reads #IZ_ADD, so the DROP must come after.
        Select Case TypIZ
            Case "AIZ"
                CoordinatesAdr()
            Case "SIZ"
                CoordinatesSteh()
            Case Else
                CoordinatesPolter()
        End Select
        DorlaVex.C_Data.ExecuteSQL("DROP TABLE #IZ_ADD")

    End Sub

    ''' <summary>
    ''' Must run while #IZ_ADD exists. Only addresses whose ID is listed there and whose GEO value
    ''' is not null are loaded. STY and STX give the stored Y and X, read as latitude and longitude.
    ''' </summary>
    Private Sub CoordinatesAdr()
        ' Adressen in einer Karte anzeigen 
        Dim dt As System.Data.DataTable = DorlaVex.C_Data.Table(" SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG, ADR.VORNAME, ADR.NAME, " _
                                                             & " GP.GEO.STY AS LAT, " _
                                                             & " GP.GEO.STX AS LONG ,GP.GEO.STSrid  AS SRID " _
                                                             & " FROM ADR  " _
                                                             & " LEFT JOIN GEO_POSITION GP ON GP.ID = ADR.ID_GEO_POSITION " _
                                                             & " WHERE ADR.ID IN (SELECT ID FROM #IZ_ADD)" _
                                                             & " AND GP.GEO IS NOT NULL")
        ' No matching address shows a message and no map.
        If dt.Rows.Count = 0 Then
            ' Keine Daten
            LanviVo.C_MssgBox.Meldung("FE-G1-02", LanviVo.ucMssgBoxTyp.ExclamationCritical, "", "")
            Exit Sub
        End If
        ' More than 50 points also stops with a message, so the map never gets more than 50 points
        ' from here.
        If dt.Rows.Count > 50 Then
            LanviVo.C_MssgBox.Meldung("FE-G1-01", LanviVo.ucMssgBoxTyp.ExclamationCritical, "", "")
            Exit Sub
        End If
        Dim alstGMap As New List(Of C_GmapPoint)
        ' Points are converted to WGS 84 with C_GeoData, which is built from the STANDART_SRID app
        ' setting. Each row passes its own SRID for the conversion.
        Dim objGeoData As New C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))

        For i As Integer = 0 To dt.Rows.Count - 1
            ' Umwandeln aktuelles Geo nach WGS 84 

            Dim objGeoPoint As GeoPoint = objGeoData.ConvertToWGS84(New GeoPoint(dt.Rows(i).Item("LAT"), dt.Rows(i).Item("LONG")), CInt(dt.Rows(i).Item("SRID").ToString))

            ' The tooltip shows the stored LAT and LONG values, while the map point below uses the
            ' converted WGS 84 values.
            Dim strTooltip As String = "Adr Nr.: " & dt.Rows(i).Item("NUMMER").ToString & vbNewLine _
                & "Kurzbezeichnung: " & dt.Rows(i).Item("KURZBEZEICHNUNG").ToString & vbNewLine _
                & "Vorname: " & dt.Rows(i).Item("VORNAME").ToString & vbNewLine _
                & "Name: " & dt.Rows(i).Item("NAME").ToString & vbNewLine _
                & "Latit: " & dt.Rows(i).Item("LAT").ToString & vbNewLine _
                & "Longtit: " & dt.Rows(i).Item("LONG").ToString

            Dim objPoint As New ZenroRa.C_GmapPoint With
                {
                    .ID = CInt(dt.Rows(i).Item("ID").ToString),
                    .Name = dt.Rows(i).Item("NUMMER").ToString,
                    .Latitude = objGeoPoint.Wgs84_Latit,
                    .Longtitude = objGeoPoint.Wgs84_Longit,
                    .Tooltip = strTooltip
                }
            alstGMap.Add(objPoint)
        Next
        ' The map form gets TypIZ, a caption and the point list. It is disposed as soon as RunView
        ' returns.
        Dim frmGMap As New CalneRio.F_GMapPrintAssistent
        frmGMap.RunView(Me.TypIZ, ColString("295"), alstGMap)
        frmGMap.Dispose()

    End Sub

End Class
