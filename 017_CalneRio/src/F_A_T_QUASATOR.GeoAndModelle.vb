' Keeps a work record's map geometry and the grid's column layouts in step with the map and the
' grid. SaveGeoData writes drawn points as database rows and then redraws the map. The map click
' handlers do one of two things. While the save button is disabled, a click focuses the grid row
' whose ID matches the clicked object. While editing, a right click queues the object's tag in
' alDelMapObj and takes it off gOverlay. InitModelle_Spalten fills the layout-model menu, and
' Model_Changed applies the chosen model by rebuilding the grid columns.
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports GalleZa
Imports ZenroRa
Imports LanreTo
Imports WfpXmlCore

Partial Public Class F_A_T_QUASATOR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub SaveGeoData(ByVal ID_WO As Integer, geoTyp As String, ByVal lPoints As List(Of C_GmapPoint))
        ' An empty list returns before any database write, so the map is not refreshed either.
        If lPoints.Count = 0 Then Exit Sub
        Dim geoPoints As New List(Of GeoPoint)
        ' geoPoints copies lPoints one to one and in order, so an index j means the same point in
        ' both lists until the polygon branch appends a closing point.
        For i As Integer = 0 To lPoints.Count - 1
            geoPoints.Add(New GeoPoint(lPoints(i).Latitude, lPoints(i).Longtitude))
        Next

        Select Case geoTyp
            Case "POLYGON"
                ' geschlossenes polygon ?
                If lPoints(0).Latitude <> lPoints(lPoints.Count - 1).Latitude OrElse lPoints(0).Longtitude <> lPoints(lPoints.Count - 1).Longtitude Then
                    ' Closes the ring by repeating the first point. Example: A,B,C with C
                    ' different from A becomes A,B,C,A, while A,B,C,A stays as it is. With a
                    ' single point, first and last are the same, so nothing is added.
                    geoPoints.Add(New GeoPoint(lPoints(0).Latitude, lPoints(0).Longtitude))
                End If

                ' The geometry SQL is built with the SRID read from the STANDART_SRID option, so
                ' all stored shapes share that reference system.
                Dim geoD As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
                Dim strGeoD As String = geoD.GetSQL_Geometry_Polygon(geoPoints)

                ' The insert and SELECT SCOPE_IDENTITY run in one batch, so the returned value is
                ' the ID of this row. The polygon gets one T_QUASATOR_GEO row for all its points.
                Dim ID_TEXT As Integer = CInt(C_Data.Table(" INSERT INTO T_QUASATOR_GEO   (ID_T_QUASATOR,TYP )  " &
                                                                              "VALUES ( " & ID_WO & " ,'POLYGON'  ) " &
                                                                              "SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString)

                ' SCOPE_IDENTITY() must be read after the GEO_POSITION insert in the
                ' same batch. Only then does the link point at the geometry just written.
                C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO)  " &
                                  "VALUES( " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & strGeoD & ") " &
                                  "UPDATE T_QUASATOR_GEO SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & ID_TEXT)
            Case "LINE"
                ' This is the same two-step write as the polygon branch, stored as type
                ' LINESTRING. No closing point is added here.
                Dim geoD As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
                Dim strGeoD As String = geoD.GetSQL_Geometry_Line(geoPoints)

                Dim ID_TEXT As Integer = CInt(C_Data.Table(" INSERT INTO T_QUASATOR_GEO   (ID_T_QUASATOR,TYP )  " &
                                                                              "VALUES ( " & ID_WO & " ,'LINESTRING'  ) " &
                                                                              "SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString)

                C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO)  " &
                                  "VALUES( " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & strGeoD & ") " &
                                  "UPDATE T_QUASATOR_GEO SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & ID_TEXT)

            ' Any type other than POLYGON and LINE is stored as 'POI' unless it is 'TEXT'. Each
            ' point gets its own T_QUASATOR_GEO row and its own GEO_POSITION.
            Case Else
                Dim newTyp As String = "POI"
                ' Only the exact string "TEXT" keeps its own type. Any other value, including an
                ' empty string, is saved as POI.
                If geoTyp = "TEXT" Then newTyp = "TEXT"

                Dim geoD As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))

                For j As Integer = 0 To geoPoints.Count - 1
                    ' Indexing lPoints with j is valid because this branch adds no extra points to
                    ' geoPoints.
                    Dim strINFO As String = lPoints(j).Name
                    Dim strGeoD As String = geoD.GetSQL_Geometry_Point(geoPoints(j))

                    ' The point name goes into INFO with single quotes doubled, so O'Brien is
                    ' stored as O''Brien in the literal. An empty name is stored as NULL rather
                    ' than as an empty string.
                    Dim ID_S As Integer = CInt(C_Data.Table(" INSERT INTO T_QUASATOR_GEO   (ID_T_QUASATOR,TYP, INFO )  " &
                                                                              "VALUES ( " & ID_WO & " ,'" & newTyp & "', " & IIf(strINFO = "", "NULL", "'" & Replace(strINFO, "'", "''") & "'") & " ) " &
                                                                              "SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString)

                    C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO)  " &
                                      "VALUES( " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & strGeoD & ") " &
                                      "UPDATE T_QUASATOR_GEO SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & ID_S)
                Next
        End Select

        ' The map is redrawn once, after every row of this call has been written.
        RefreshGmap(True)
    End Sub

    Private Sub SelectGeoObject(ByVal strID As String)
        ' C_Map.SelectGeoObjects draws the object with this ID on gOverlay and returns its points.
        ' The count of those points then decides how the view moves.
        Dim geoPoints As List(Of PointLatLng) = C_Map.SelectGeoObjects(CInt(strID), gOverlay)
        MapControl.Refresh()

        If geoPoints.Count > 1 Then
            ' Several points are wrapped in a temporary route only so ZoomAndCenterRoute can fit
            ' their bounds. The route is not added to any overlay here.
            Dim r As GMapRoute = New GMapRoute(geoPoints, "helproute")
            MapControl.ZoomAndCenterRoute(r)
        ElseIf geoPoints.Count = 1 Then
            MapControl.Position = geoPoints(0)
        Else
            ' With no points found, the view falls back to showing every object on the map.
            MapControl.ZoomAllGeoObjects()
        End If
    End Sub

    ''' <summary>
    ''' The absolute value is split and the sign is put in front. Example: 51.2345 gives 51,
    ''' 0.2345*60 = 14.07 gives 14', and 0.07*60 = 4.2''. Result: "51° 14' 4.2''". For -1.5 the
    ''' result is "-1° 30' 0''".
    ''' </summary>
    Private Function CalcGMS(ByVal pDec As Double) As String
        Dim ResultGMS As String

        ' Degrees and minutes are truncated, not rounded, and only the seconds are rounded.
        ' Because the sign comes from pDec itself, -0.5 gives "-0° 30' 0''" even though the degree
        ' part is 0.
        Dim Grad As Integer = Int(Math.Abs(pDec))
        Dim Min As Double = Math.Abs(pDec) - Grad
        Dim OrigMin As Integer = Int(Min * 60)
        Dim OrigSek As Double = Math.Round((Min * 60 - OrigMin) * 60, 2, MidpointRounding.AwayFromZero)

        ResultGMS = If(pDec < 0, "-", "") & Grad & "° " & OrigMin & "' " & OrigSek & "''"

        CalcGMS = ResultGMS
    End Function

    ''' <summary>
    ''' Returns "NEW" while a new or copied record is being entered, the focused row's ID as text
    ''' when a data row is focused, and "" otherwise, for example when a group row (negative handle)
    ''' is focused. The click handlers compare this value with a map object's ID_TABLE.
    ''' </summary>
    Private Function GetWOID() As String
        Dim strBack As String = ""

        ' Or evaluates both Tag comparisons, so either button alone marks the record as new.
        If bbiNeu.Tag = "NEW" Or bbiCopy.Tag = "NEW" Then
            strBack = "NEW"
        ElseIf gvQuasator.FocusedRowHandle >= 0 Then
            strBack = gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle).Item("ID").ToString
        End If
        Return strBack
    End Function

    Private Sub bbiAlleZeigen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlleZeigen.ItemClick
        MapControl.ZoomAllGeoObjects()
    End Sub

    Private Sub bbiExportMap_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportMap.ItemClick
        Try
            Dim DlgSave As New SaveFileDialog With {.Filter = "PNG (*.png)|*.png", .FileName = "Kartenausdruck"}
            ' If the map yields no image, nothing is shown: no save dialog and no message.
            Dim i As Image = MapControl.ToImage

            If i IsNot Nothing Then
                If DlgSave.ShowDialog() = DialogResult.OK Then
                    i.Save(DlgSave.FileName)
                    ' The text in braces is passed along with the message code, here the saved
                    ' file path.
                    C_MssgBox.Meldung("IN-GM-04{" & DlgSave.FileName & "}", ucMssgBoxTyp.Information, "", "")
                End If
            End If
        Catch ex As Exception
            ' Any failure while rendering or saving ends in an error message carrying the
            ' exception text, and no exception leaves the handler.
            C_MssgBox.Meldung("FE-GM-01{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Fehler, "", "")
        End Try
    End Sub

    Private Sub gmcGMap_OnPolygonClick(item As GMapPolygon, e As MouseEventArgs) Handles ucMap.Map_OnPolygonClick
        Dim MyOverlay As GMapOverlay = gOverlay
        Dim ID_MapTable As String, RowHandle As Integer

        ' A disabled save button means no record is being edited. In that state a click only moves
        ' the grid to the object's record.
        If bbiSpeichern.Enabled = False Then
            ID_MapTable = CType(item.Tag, GeoTag).ID_TABLE
            ' The search starts at handle 0 because RowHandle is still 0 here, and it matches the
            ' text shown in the ID column. A miss returns Integer.MinValue, which the next line
            ' filters out.
            RowHandle = gvQuasator.LocateByDisplayText(RowHandle, gvQuasator.Columns.Item("ID"), ID_MapTable)

            ' Focus is only set when it actually changes, so the focused-row logic does not run
            ' again for the row already shown.
            If RowHandle <> Integer.MinValue AndAlso RowHandle <> gvQuasator.FocusedRowHandle Then gvQuasator.FocusedRowHandle = RowHandle
        Else
            ' While editing, objects of other records cannot be touched. The error names the
            ' current record's caption.
            If GetWOID() <> CType(item.Tag, GeoTag).ID_TABLE Then C_MssgBox.Meldung("FE-GM-06{" & uctWO1.ValueCaption & "}", ucMssgBoxTyp.Fehler, "", "") : Exit Sub

            If e.Button = MouseButtons.Right Then
                If C_MssgBox.Meldung("SI-GM-03", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
                    ' The tag is queued in alDelMapObj before the shapes are removed, so the
                    ' removal can later be carried out for the stored object as well.
                    alDelMapObj.Add(item.Tag)

                    Dim geoTyp As GeoTag = CType(item.Tag, GeoTag)
                    MyOverlay.Polygons.Remove(item)

                    ' Alle Marker der Route löschen
                    '"LOOP DOWN" wegen danach entstehender Lücken in der Liste
                    For i As Integer = MyOverlay.Markers.Count - 1 To 0 Step -1
                        Dim ittGeoTyp As GeoTag = CType(MyOverlay.Markers(i).Tag, GeoTag)
                        ' Markers whose tag Equals the polygon's tag belong to the same object and
                        ' are removed with it.
                        If ittGeoTyp.Equals(geoTyp) Then
                            MyOverlay.Markers.Remove(MyOverlay.Markers(i))
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub gmcGMap_OnRouteClick(item As GMapRoute, e As MouseEventArgs) Handles ucMap.Map_OnRouteClick
        Dim MyOverlay As GMapOverlay = gOverlay
        Dim ID_MapTable As String, RowHandle As Integer

        If bbiSpeichern.Enabled = False Then
            ID_MapTable = CType(item.Tag, GeoTag).ID_TABLE
            RowHandle = gvQuasator.LocateByDisplayText(RowHandle, gvQuasator.Columns.Item("ID"), ID_MapTable)

            If RowHandle <> Integer.MinValue AndAlso RowHandle <> gvQuasator.FocusedRowHandle Then gvQuasator.FocusedRowHandle = RowHandle
        Else
            If GetWOID() <> CType(item.Tag, GeoTag).ID_TABLE Then C_MssgBox.Meldung("FE-GM-06{" & uctWO1.ValueCaption & "}", ucMssgBoxTyp.Fehler, "", "") : Exit Sub

            If e.Button = MouseButtons.Right Then
                If C_MssgBox.Meldung("SI-GL-25", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
                    alDelMapObj.Add(item.Tag)

                    ' geoTyp is declared As Object, so the GeoTyp, ID_TABLE and ID_GEO_POSITION
                    ' accesses below are late bound.
                    Dim geoTyp As Object = item.Tag
                    MyOverlay.Routes.Remove(item)

                    ' Alle Marker der Route löschen
                    '"LOOP DOWN" wegen danach entstehender Lücken in der Liste
                    For i As Integer = MyOverlay.Markers.Count - 1 To 0 Step -1
                        Dim ittGeoTyp As GeoTag = CType(MyOverlay.Markers(i).Tag, GeoTag)
                        ' A marker belongs to this route when all three tag fields match. And
                        ' evaluates every comparison, with no short-circuit.
                        If ittGeoTyp.GeoTyp = geoTyp.GeoTyp And
                               ittGeoTyp.ID_TABLE = geoTyp.ID_TABLE And
                               ittGeoTyp.ID_GEO_POSITION = geoTyp.ID_GEO_POSITION Then
                            MyOverlay.Markers.Remove(MyOverlay.Markers(i))
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub gmcGMap_OnMarkerClick(item As GMapMarker, e As MouseEventArgs) Handles ucMap.Map_OnMarkerClick
        Dim MyOverlay As GMapOverlay = gOverlay
        Dim ID_MapTable As String, RowHandle As Integer

        If bbiSpeichern.Enabled = False Then
            ID_MapTable = CType(item.Tag, GeoTag).ID_TABLE
            RowHandle = gvQuasator.LocateByDisplayText(RowHandle, gvQuasator.Columns.Item("ID"), ID_MapTable)

            If RowHandle <> Integer.MinValue AndAlso RowHandle <> gvQuasator.FocusedRowHandle Then gvQuasator.FocusedRowHandle = RowHandle
        Else
            ' While editing, vertex markers of polygons are ignored. A polygon can only be deleted
            ' as a whole through its own click handler.
            If CType(item.Tag, GeoTag).GeoTyp.StartsWith("POLYGON") Then Exit Sub
            If GetWOID() <> CType(item.Tag, GeoTag).ID_TABLE Then C_MssgBox.Meldung("FE-GM-06{" & uctWO1.ValueCaption & "}", ucMssgBoxTyp.Fehler, "", "") : Exit Sub
            If e.Button = MouseButtons.Right Then
                If C_MssgBox.Meldung("SI-GM-04", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
                    alDelMapObj.Add(item.Tag)
                    ' Only the clicked marker is removed. Markers of the same object stay.
                    MyOverlay.Markers.Remove(item)
                End If
            End If
        End If
    End Sub

    Private Sub bbiQuasatorPlanung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiQuasatorPlanung.ItemClick
        Dim frmPl As New F_A_QUASATOR_PLANUNG

        ' The planning form opens in the same read-only state as this form.
        frmPl.Run(bolReadOnly, "", "", "", False)
    End Sub

    Private Sub gvQuasator_HiddenEditor(sender As Object, e As EventArgs) Handles gvQuasator.HiddenEditor
        ' The map is redrawn when a cell editor closes and the filter text differs from
        ' LastFilter. The Visible check skips this while the form is not shown.
        If Me.Visible AndAlso LastFilter <> gvQuasator.FilterPanelText Then
            RefreshGmap(True)
        End If
    End Sub

    Private Sub gvQuasator_ColumnFilterChanged(sender As Object, e As EventArgs) Handles gvQuasator.ColumnFilterChanged
        ' Only clearing the whole filter redraws the map here. Other filter changes are handled
        ' when the editor closes.
        If gvQuasator.FilterPanelText = "" AndAlso LastFilter <> "" Then
            RefreshGmap(True)
        End If
    End Sub

    Private Sub gvQuasator_RowCountChanged(sender As Object, e As EventArgs) Handles gvQuasator.RowCountChanged
        ' sender is used late bound. The focused-row handler runs again only when the focused
        ' handle points to a real data row, not a group row or no row.
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then gvQuasator_FocusedRowChanged(gvQuasator, Nothing)
    End Sub

    Private Sub gcQuasators_Paint(sender As Object, e As PaintEventArgs) Handles gcQuasators.Paint
    End Sub

    Private Sub gvQuasator_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles gvQuasator.CustomRowCellEdit
    End Sub

    Private Sub gvQuasator_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvQuasator.PopupMenuShowing
        ' The flag passed is True exactly while the save button is disabled, that is, when no
        ' record is being edited.
        C_GridDX.AllMenuInVisible(e, bbiSpeichern.Enabled = False)
    End Sub

    ''' <summary>
    ''' oldID_Model = -1 marks a first load. ID_Model is then forced to 0 so that the model flagged
    ''' STANDART in the database can be picked.
    ''' </summary>
    Private Sub InitModelle_Spalten(ByVal oldID_Model As Integer, ByVal ID_Model As Integer)
        Dim strRelation As String = "F_QUASATOR" & IIf(bolHelp, "_HELP", "")
        If oldID_Model = -1 Then ID_Model = 0

        ' Old menu items are disposed with their Model_Changed handler before the list is rebuilt,
        ' so repeated calls do not stack handlers.
        C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf Model_Changed)

        bsiModel_Spalten.ItemLinks.Clear()
        '### Standart---------------------------------------------------------------------
        Dim bbiModel As New BarButtonItem(rcTabelle.Manager, CStr(ColString.Item("214")))
        bbiModel.Tag = ""
        ' The built-in standard layout always sits at index 0, with Name "0" and an empty Tag. It
        ' is the fallback when the wanted model is not found.
        bbiModel.Name = 0
        bsiModel_Spalten.AddItem(bbiModel)
        AddHandler bbiModel.ItemClick, AddressOf Model_Changed
        '########Modelle ändern wenn Modelle der Tabelle dann den Rest aufüllen
        Dim DT_Model As DataTable = C_Data.Table("wfp_MODELS_REL_SEL", C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                                                                       C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                                       C_Data.ParBindNVarCh("RELATION", 70, strRelation))
        For i As Integer = 0 To DT_Model.Rows.Count - 1
            bbiModel = New BarButtonItem(rcTabelle.Manager, DT_Model.Rows(i).Item("NAME").ToString)
            AddHandler bbiModel.ItemClick, AddressOf Model_Changed
            bbiModel.Tag = DT_Model.Rows(i).Item("MODEL").ToString
            bbiModel.Name = DT_Model.Rows(i).Item("ID").ToString
            bsiModel_Spalten.AddItem(bbiModel)
            ' Standardeinstellung laden, wenn sie nicht in der Konfig greifen konnte
            If oldID_Model = -1 AndAlso ID_Model = 0 AndAlso CBool(DT_Model.Rows(i).Item("STANDART")) Then ID_Model = DT_Model.Rows(i).Item("ID").ToString
        Next
        DT_Model = Nothing

        Dim u As Integer = bsiModel_Spalten.ItemLinks.Count - 1
        Dim i1 As Integer = 0
        ' i1 stops at the item whose Name equals ID_Model. If there is no match, it ends equal to
        ' the item count.
        While i1 <= u
            If bsiModel_Spalten.ItemLinks(i1).Item.Name.ToString = ID_Model.ToString Then Exit While
            i1 += 1
        End While
        ' The layout is reloaded when the model is missing (the standard item is applied) or when
        ' it changed. Example: old 5 and new 7 reloads model 7, and a missing 9 loads the standard
        ' item. With old 5 and new 5 found, the else branch only updates the menu caption, Tag and
        ' Name.
        If i1 = bsiModel_Spalten.ItemLinks.Count OrElse oldID_Model <> ID_Model Then
            Model_Changed(bsiModel_Spalten.ItemLinks.Item(IIf(i1 = bsiModel_Spalten.ItemLinks.Count, 0, i1)), Nothing)
        Else
            bsiModel_Spalten.Caption = CType(bsiModel_Spalten.ItemLinks(i1).Item, BarButtonItem).Caption
            bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks(i1).Item.Tag
            bsiModel_Spalten.Name = CType(bsiModel_Spalten.ItemLinks(i1).Item, BarButtonItem).Name
        End If
    End Sub

    Private Sub bbiModelleHabdaten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        ' A non-numeric Name counts as model 0, the standard layout.
        Dim ID_Model As Integer = IIf(IsNumeric(bsiModel_Spalten.Name), bsiModel_Spalten.Name, 0)
        ' oldModell keeps the ID from before the dialog, so InitModelle_Spalten can tell whether
        ' it has to reload the layout.
        Dim oldModell As Integer = ID_Model
        Dim str_Spalten As IO.Stream = New IO.MemoryStream
        ' The current grid layout is written to a memory stream and handed to the models dialog
        ' along with the current model ID.
        gcQuasator.MainView.SaveLayoutToStream(str_Spalten, OptionsLayoutBase.FullLayout)

        Dim stRelation As String = "F_QUASATOR" & If(bolHelp, "_HELP", "")
        Dim frmM As New F_ModelsDX
        frmM.Run(stRelation, "", ID_Model, str_Spalten)
        frmM.Dispose()
        InitModelle_Spalten(oldModell, ID_Model)
    End Sub

    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)
        ' e is Nothing when InitModelle_Spalten calls this method directly with an item link. In
        ' that case the item is read late bound from sender.
        If e Is Nothing Then
            bsiModel_Spalten.Caption = CStr(sender.Item.Caption)
            bsiModel_Spalten.Tag = sender.Item.Tag
            bsiModel_Spalten.Name = sender.Item.Name
        Else
            bsiModel_Spalten.Caption = e.Item.Caption
            bsiModel_Spalten.Tag = e.Item.Tag
            bsiModel_Spalten.Name = e.Item.Name
        End If
        ' The grid is only rebuilt when bolRun is False. Otherwise only the menu caption, Tag and
        ' Name change.
        If bolRun = False Then
            Dim ID_WO As Integer = 0
            If gcQuasator.Visible Then
                For i As Integer = 0 To gvQuasator.SelectedRowsCount - 1
                    ' The first selected data row (handle 0 or above) supplies the ID. Negative
                    ' handles, such as group rows, are skipped, and with no such row, 0 is passed
                    ' on.
                    If gvQuasator.GetSelectedRows()(i) >= 0 Then
                        ID_WO = gvQuasator.GetDataRow(gvQuasator.GetSelectedRows()(i)).Item("ID")
                        Exit For
                    End If
                Next
            End If

            ' The columns are cleared before RefreshGrid and loaddx, so the chosen model rebuilds
            ' the grid from an empty column set. The model ID comes from the menu item's Name.
            gvQuasator.Columns.Clear()
            RefreshGrid(ID_WO)
            loaddx(CInt(bsiModel_Spalten.Name))
        End If
    End Sub

End Class
