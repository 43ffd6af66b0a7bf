' Imports KML polygons into the focused Gemarkung, deletes its geometry, lets the user draw new
' map objects, and adds up its polygon area. The button handlers act on the focused grid row and
' stop when none is focused. Geometry is stored in linked tables: GEO_POSITION holds the shape,
' T_GEMARKUNG_GEO links it to the Gemarkung, and for KML imports GEO_POSITION_ORIG keeps the shape
' as read from the file. Each insert returns its new key through SCOPE_IDENTITY in the same batch,
' and the next statement uses that key. The map control, set up by InitGMap, and its overlay
' gOverlay feed the add, area and selection methods.
Imports Microsoft.Data.SqlClient
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports GalleZa
Imports ZenroRa
Imports CyvaTra.C_XML
Imports System.IO

Partial Public Class F_A_T_GEMARKUNG
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  ''' <summary>
  ''' Imports one polygon from a KML file into the focused Gemarkung. A file with a single polygon
  ''' is stored at once, and with several the user picks one from a list. A file without polygons is
  ''' rejected, and then the grid is not refreshed.
  ''' </summary>
  Private Sub bbiKMLFlaeche_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKMLFlaeche.ItemClick
    If gvGemarkung.FocusedRowHandle < 0 Then
      Call C_MssgBox.Meldung("FE-GL-50", ucMssgBoxTyp.Critical, "", "")
      Exit Sub
    End If
    ofd.Filter = "kml|*.kml"
    ofd.Title = "Bitte die kml für Importiren Datei auswählen:$"
    ofd.FileName = ""

    If ofd.ShowDialog = DialogResult.OK Then
      Dim fi As New FileInfo(ofd.FileName)
      Dim s As New FileStream(ofd.FileName, FileMode.Open, FileAccess.Read)
      Dim fileBuffer As Byte() = New Byte(CInt(s.Length)) {}
      s.ReadExactly(fileBuffer, 0, CInt(s.Length))
      s.Close()
      Dim DatName As String = ""

      Call C_Stammdaten.SaveGeoData_ImpFile(ofd.FileName)

      Dim strFileName As String = C_SharedData.WindowsTempPath & Replace(fi.Name, ".", "_") & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".xml"
      Dim dtGeo As DataTable = C_Map.GeoFromKML(ofd.FileName)

      ' Runs backwards so that removing a row does not shift rows that are not yet checked. Only
      ' rows of TYP Polygon remain.
      For i = dtGeo.Rows.Count - 1 To 0 Step -1
        If Not dtGeo.Rows(i)("TYP").ToString = "Polygon" Then
          dtGeo.Rows.Remove(dtGeo.Rows(i))
        End If
      Next

      ' ID_GEO is renumbered by position (0, 1, 2 …) after the filtering, so it equals the row
      ' index that the chosen id is used as in dtGeo.Rows(CInt(id)) below.
      For i = 0 To dtGeo.Rows.Count - 1
        dtGeo.Rows(i)("ID_GEO") = i
      Next
      If dtGeo.Rows.Count = 0 Then
        Call C_MssgBox.Meldung("FE-G1-15", ucMssgBoxTyp.Critical, "", "")
        Exit Sub
      ElseIf dtGeo.Rows.Count = 1 Then
        Call GeoObject_InsertFromKLM(dtGeo.Rows(0)("COORDINATE").ToString, CStr(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID")), fi.Name)
        Call C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information, "", "")
      Else

        Dim strSql As String = ""
        Call C_MssgBox.Meldung("IN-SD-02", ucMssgBoxTyp.Information, "", "")

        strSql = C_Map.GeoKML_DatatableToSql(dtGeo)
        If strSql = "" Then
          Exit Sub
        End If
        Dim id As String = ""
        ' Single selection, so id holds at most one value.
        LanviVo.C_Position.GridHelpMultiselect = False
        If LanviVo.C_Position.GridHelp(Me, ColString("1296"), id, strSql) = True Then
          ' A cancelled list or an empty id inserts nothing.
          If id <> "" Then
            Call GeoObject_InsertFromKLM(dtGeo.Rows(CInt(id))("COORDINATE").ToString, CStr(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID")), fi.Name)
            Call C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information, "", "")
          End If
        End If

      End If
      ' The "0" prefix keeps the conversion numeric when the ID is empty, and an ID of 12 becomes
      ' "012", which converts to 12.
      RefreshGrid(CType("0" & gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID"), Integer))

    End If
  End Sub
  ''' <summary>
  ''' Stores a KML coordinate string as a polygon of the given Gemarkung in three steps: the raw
  ''' shape with the file name in GEO_POSITION_ORIG, a T_GEMARKUNG_GEO header, and a converted
  ''' GEO_POSITION row linked to both.
  ''' </summary>
  Private Sub GeoObject_InsertFromKLM(strCoordinate As String, strID_GEMARKUNG As String, strFileName As String)
    strCoordinate = Trim(strCoordinate)
    Dim lstCoordinate() As String = strCoordinate.Split(" ")
    strCoordinate = ""

    Dim lst As New List(Of GeoPoint)

    For i = 0 To lstCoordinate.Length - 1
      If Not lstCoordinate(i) = "" Then
        ' KML writes each tuple as longitude,latitude[,altitude], and tuples with fewer than two
        ' parts are skipped. The text keeps longitude first and drops any altitude, while GeoPoint
        ' receives latitude first. For "13.4,52.5,0" this gives "13.4 52.5" and GeoPoint(52.5,
        ' 13.4).
        Dim lstCo() As String = lstCoordinate(i).Split(",")
        If lstCo.Length >= 2 Then
          Dim geopoint As New GeoPoint(lstCo(1), lstCo(0))
          strCoordinate &= IIf(strCoordinate = "", "", ",") & lstCo(0) & " " & lstCo(1)
          lst.Add(geopoint)

        End If
      End If
    Next

    ' The file coordinates are kept unchanged as SRID 4326 geometry, with quotes doubled for the
    ' SQL literal.
    Dim CoordinateGeo As String = " geometry::STPolyFromText('POLYGON ((" & Replace(strCoordinate, "'", "''") & "))',4326)"

    ' The insert and SCOPE_IDENTITY run in one batch, so the returned key belongs to this insert.
    Dim intID_POS_ORIG As Integer = CInt(DorlaVex.c_data.Table("INSERT INTO GEO_POSITION_ORIG " _
                                                             & " ( GEO ,DATUM,DATUM_ANDERUNG,ID_USERS,ID_USERS_ANDERUNG,ID_ACL,DOKUMENT) VALUES " _
                                                             & " ( " & CoordinateGeo _
                                                             & ", GETDATE() , GETDATE() ," & C_SharedData.ID_User & "," & C_SharedData.ID_User & "," & C_SharedData.ID_ACL & ",'" & Replace(strFileName, "'", "''") & "') " _
                                                             & " SELECT SCOPE_IDENTITY() ").Rows(0)(0))

    Dim FromPOLYGON As String
    ' The same points are converted to the SRID from the STANDART_SRID option for the GEO_POSITION
    ' row.
    Dim geoUTM As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
    FromPOLYGON = geoUTM.GetSQL_Geometry_Polygon(lst)

    Dim intID_KOPF_GEO As String = DorlaVex.c_data.Table(" INSERT INTO T_GEMARKUNG_GEO  " _
                                                            & " (ID_T_GEMARKUNG,TYP )  VALUES ( " & strID_GEMARKUNG & " ,'POLYGON' )   " _
                                                            & " SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString

    ' SCOPE_IDENTITY in the UPDATE reads the key of the GEO_POSITION insert just before it in the
    ' same batch, so both statements must stay together.
    DorlaVex.c_data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG , ID_GEO_POSITION_ORIG ,GEO)  " _
                         & "VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & intID_POS_ORIG & " , " & FromPOLYGON & ")" _
                         & " UPDATE T_GEMARKUNG_GEO SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & intID_KOPF_GEO & "")

  End Sub

  ''' <summary>
  ''' Stores one shape whose SQL geometry expression is in SQL_GEO, links it to header IdKopf, and
  ''' returns the new T_GEMARKUNG_GEO ID, or 0 for an unsupported type.
  ''' </summary>
  Private Function GeoObject_InsertFromShp(IdKopf As Integer, drData As DataRow) As Integer
    Dim IdRet As Integer = 0


    Dim GeoTyp As String = drData("GEO_TYP").ToString
    Dim strSQLGeo As String = drData("SQL_GEO").ToString
    Dim strAdresse As String
    Dim intID_KO As Integer

    ' Type names compare in lower case: point and multipoint become POI, line and linestring
    ' become LINESTRING, and polygon becomes POLYGON. Any other type, such as multipolygon, shows
    ' an error with the type name and returns 0 before anything is written.
    Select Case drData("GEO_TYP").ToString.ToLower
      Case "point", "MULTIPOINT".ToLower
        GeoTyp = "POI"
      Case "line", "LINESTRING".ToLower
        GeoTyp = "LINESTRING"
      Case "polygon"
        GeoTyp = "POLYGON"
      Case Else
        Call C_MssgBox.Meldung("FE-GL-23{" & GeoTyp & "}", ucMssgBoxTyp.Critical, "", "")
        IdRet = 0
        Exit Function
    End Select

    strAdresse = drData("DESCRIPT").ToString
    ' SQL_GEO is placed into the statement as it is, so it must hold a complete SQL geometry
    ' expression.
    Dim XX As Integer = CInt(DorlaVex.c_data.Table("INSERT INTO GEO_POSITION" _
                                             & " (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO)  VALUES" _
                                             & "(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & strSQLGeo & ")" _
                                             & "  SELECT SCOPE_IDENTITY() ").Rows(0)(0))

    ' DESCRIPT is cut to 200 characters and stored as INFO. An empty description is stored as
    ' NULL.
    intID_KO = CInt(DorlaVex.c_data.Table(" INSERT INTO T_GEMARKUNG_GEO  " _
                            & " (ID_T_GEMARKUNG, TYP, INFO)  VALUES ( " & IdKopf & " , '" & GeoTyp & "', " & If(strAdresse = "", "NULL", "'" & Replace(Strings.Left(strAdresse, 200), "'", "''") & "'") & " )" _
                            & " SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString)

    ' The header is linked to its position only after both rows exist.
    DorlaVex.c_data.ExecuteSQL("UPDATE T_GEMARKUNG_GEO SET ID_GEO_POSITION = " & XX & " WHERE ID = " & intID_KO & "")

    IdRet = intID_KO

    Return IdRet
  End Function

  ''' <summary>
  ''' Deletes all geometry rows of the focused Gemarkung inside one transaction after a yes answer.
  ''' The Gemarkung row itself stays.
  ''' </summary>
  Private Sub bbiFlaecheDel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFlaecheDel.ItemClick

    If gvGemarkung.FocusedRowHandle < 0 Then
      Call C_MssgBox.Meldung("FE-GL-50", ucMssgBoxTyp.Critical, "", "")
      Exit Sub
    End If

    Dim Id_Del As Integer = CInt(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID"))
    If C_MssgBox.Meldung("SI-SD-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then

      DorlaVex.c_data.BeginTransaction()
      Try

        Dim dr As DataTable
        ' The position IDs are read first, because deleting the link rows removes the only
        ' reference to them. The "=0" prefix turns ID 12 into 012, which still compares as 12.
        dr = DorlaVex.c_data.Table("SELECT ID_GEO_POSITION FROM T_GEMARKUNG_GEO WHERE ID_T_GEMARKUNG =0" & Id_Del)

        DorlaVex.c_data.ExecuteSQL("DELETE T_GEMARKUNG_GEO WHERE ID_T_GEMARKUNG =0" & Id_Del)
        For i = 0 To dr.Rows.Count - 1
          DorlaVex.c_data.ExecuteSQL("DELETE FROM GEO_POSITION WHERE ID =0" & dr.Rows(i)(0))
        Next

        DorlaVex.c_data.Commit()
      Catch ex As Exception
        ' Any failure shows the message and rolls back every delete of this run.
        Call C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
        DorlaVex.c_data.Rollback()
      End Try

      ' Runs after a commit as well as after a rollback, and refocuses the same Gemarkung.
      Call RefreshGrid(CType("0" & Id_Del, Integer))

    End If

  End Sub

  ''' <summary>
  ''' Clears the overlays, loads the provider lists, applies the access mode and the provider stored
  ''' for the current user, and moves to the default position.
  ''' </summary>
  Private Sub InitGMap()
    MapControl.Overlays.Clear()
    Dim defUserMapProvider As String = ""

    Dim SQL As String = "midetor_USERS_SEL"
    Dim dt As DataTable
    dt = c_data.Table(SQL, New SqlParameter() {c_data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})

    ' A nonzero row count counts as True. Without a user row the provider name stays empty.
    If dt.Rows.Count Then
      defUserMapProvider = dt.Rows(0)("GMAP_PROVIDER").ToString
    End If
    dt = Nothing

    ' The provider lists are loaded before SetMapProvider picks the user's entry.
    ucMap.InitMapProvider(C_Map.GetGmapProviders)
    ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders)
    ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
    ucMap.SetMapProvider(defUserMapProvider)
    MapControl.Position = C_Map.GetDefaultPosition
    ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility

    ' Tooltip and provider changes on the map are passed to the methods that save them.
    AddHandler ucMap.Map_TooltipVisibilityChanged, AddressOf Save_Tooltipvibile
    AddHandler ucMap.Map_ProviderChanged, AddressOf C_Map.SetUserMapProvider

  End Sub

  ''' <summary>
  ''' Lets the user place points in F_GMapAddGeo, which starts at the current map position and zoom
  ''' and gets the objects of gOverlay. A non-empty result is saved for the focused Gemarkung.
  ''' </summary>
  Private Sub bbiAddPOI_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddPOI.ItemClick
    If gvGemarkung.FocusedRowHandle < 0 Then Exit Sub

    Dim strIDs As String = gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID").ToString

    Dim ff As New F_GMapAddGeo("POINT")
    Dim InList As List(Of C_GmapPoint) = ff.Run(MapControl.Position, CInt(MapControl.Zoom), C_Map.CopyOverlay(gOverlay))
    ff.Dispose()
    If InList.Count > 0 Then
      Call SaveGeoData(CInt(strIDs), "POINT", InList)

    End If

  End Sub

  ''' <summary>
  ''' Same flow as bbiAddPOI with the TEXT type.
  ''' </summary>
  Private Sub bbiAddText_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddText.ItemClick
    If gvGemarkung.FocusedRowHandle < 0 Then Exit Sub

    Dim strIDs As String = gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID").ToString
    Dim ff As New F_GMapAddGeo("TEXT")
    Dim InList As List(Of C_GmapPoint) = ff.Run(MapControl.Position, CInt(MapControl.Zoom), C_Map.CopyOverlay(gOverlay))
    ff.Dispose()
    If InList.Count > 0 Then
      Call SaveGeoData(CInt(strIDs), "TEXT", InList)
    End If

  End Sub

  ''' <summary>
  ''' Same flow with the LINE type.
  ''' </summary>
  Private Sub bbiAddLine_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddLine.ItemClick
    If gvGemarkung.FocusedRowHandle < 0 Then Exit Sub

    Dim strIDs As String = gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID").ToString
    Dim ff As New F_GMapAddGeo("LINE")
    Dim InList As List(Of C_GmapPoint) = ff.Run(MapControl.Position, CInt(MapControl.Zoom), C_Map.CopyOverlay(gOverlay))
    ff.Dispose()
    If InList.Count > 0 Then
      Call SaveGeoData(CInt(strIDs), "LINE", InList)
    End If

  End Sub

  ''' <summary>
  ''' Same flow with the POLYGON type. After saving, the map zooms to fit the new points.
  ''' </summary>
  Private Sub bbiAddPolygon_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddPolygon.ItemClick
    If gvGemarkung.FocusedRowHandle < 0 Then Exit Sub

    Dim strIDs As String = gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID").ToString
    Dim ff As New F_GMapAddGeo("POLYGON")
    Dim InList As List(Of C_GmapPoint) = ff.Run(MapControl.Position, CInt(MapControl.Zoom), C_Map.CopyOverlay(gOverlay))
    ff.Dispose()
    If InList.Count > 0 Then
      Call SaveGeoData(CInt(strIDs), "POLYGON", InList)
      Dim points As List(Of PointLatLng) = InList.Select(Function(p) New PointLatLng(p.Latitude, p.Longtitude)).ToList
      MapControl.ZoomAndCenterPoints(points)
    End If

  End Sub

  ''' <summary>
  ''' Sums the areas of the Gemarkung's polygons. If gOverlay holds any polygon, only overlay
  ''' polygons tagged with strIDs count, and the database is not read even when none of them match,
  ''' which gives 0. Otherwise, for any strIDs other than "NEW", the polygons are read from the
  ''' database.
  ''' </summary>
  Private Function GetSumPolygonArea(strIDs As String) As Decimal
    GetSumPolygonArea = 0
    If gOverlay.Polygons.Count > 0 Then
      Dim strCoordinate As String
      For i As Integer = 0 To gOverlay.Polygons.Count - 1
        If CType(gOverlay.Polygons.Item(i).Tag, ZenroRa.GeoTag).ID_TABLE = strIDs Then
          Dim lstCoordinate As List(Of PointLatLng) = gOverlay.Polygons.Item(i).Points

          ' A WKT ring must end on its first point, so the first point is appended when it does
          ' not: A B C becomes A B C A.
          If Not lstCoordinate(0).Lat = lstCoordinate(lstCoordinate.Count - 1).Lat Or Not lstCoordinate(0).Lng = lstCoordinate(lstCoordinate.Count - 1).Lng Then
            lstCoordinate.Add(New PointLatLng(lstCoordinate(0).Lat, lstCoordinate(0).Lng))
          End If

          strCoordinate = "geometry::STGeomFromText('POLYGON(("
          For j As Integer = 0 To lstCoordinate.Count - 1
            ' Longitude comes first in WKT. Decimal commas from culture formatting become points,
            ' so 13,4 is written 13.4.
            strCoordinate &= Replace(lstCoordinate(j).Lng.ToString, ",", ".") & " " & Replace(lstCoordinate(j).Lat.ToString, ",", ".") & IIf(j <> lstCoordinate.Count - 1, ",", "") & " "
          Next
          strCoordinate &= "))', 4326).MakeValid() "
          Dim dr As DataTable

          Try
            ' A failed area query skips this polygon without any message.
            dr = DorlaVex.c_data.Table("SELECT  dbo.GetPolygonArea (" & strCoordinate & " )")
            If dr.Rows.Count > 0 Then
              GetSumPolygonArea += dr.Rows(0)(0)
            End If
            dr = Nothing
          Catch ex As Exception

          End Try

        End If
      Next

    ElseIf Not strIDs = "NEW" Then
      ' Collects the GEO_POSITION IDs of removed map objects that are already stored (numeric
      ' ID_TABLE), so they are left out of the sum.
      Dim strOld As String = ""
      For i As Integer = 0 To alDelMapObj.Count - 1

        If IsNumeric(CType(alDelMapObj.Item(i), ZenroRa.GeoTag).ID_TABLE) Then
          strOld &= IIf(strOld = "", "", ",") & CType(alDelMapObj.Item(i), ZenroRa.GeoTag).ID_GEO_POSITION
        End If
      Next
      Dim dsInfoData As DataTable
      ' The leading 0 keeps the NOT IN list valid: with nothing removed it reads (0), and with IDs
      ' 5 and 7 it reads (05,7).
      dsInfoData = DorlaVex.c_data.Table(" SELECT GP.GEO.STAsText() as GEO_TEXT, GP.GEO.STSrid  AS SRID " _
                      & " FROM T_GEMARKUNG_GEO " _
                      & " LEFT JOIN GEO_POSITION GP ON GP.ID = T_GEMARKUNG_GEO.ID_GEO_POSITION " _
                      & " WHERE T_GEMARKUNG_GEO.ID_T_GEMARKUNG = 0" & strIDs _
                      & " AND T_GEMARKUNG_GEO.ID_GEO_POSITION NOT IN (0" & strOld & ") " _
                      & " AND GP.GEO.STGeometryType() ='Polygon' ")

      Dim geoUTM As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))

      For index As Integer = 0 To dsInfoData.Rows.Count - 1
        ' Stored geometry may use any SRID, so it is brought to WGS84 before the area is computed.
        Dim geo As GeoObject = geoUTM.ConvertToWGS84(dsInfoData.Rows(index)("GEO_TEXT").ToString, dsInfoData.Rows(index)("SRID").ToString)

        If geo.GeoTyp = "POLYGON" Then
          ' Each element is summed as a polygon of its own.
          For ii As Integer = 0 To geo.GeoElements.Count - 1
            Dim lstCoordinate As List(Of GeoPoint) = geo.GeoElements(ii).geoPoints

            If Not lstCoordinate(0).Wgs84_Latit = lstCoordinate(lstCoordinate.Count - 1).Wgs84_Latit Or
                                Not lstCoordinate(0).Wgs84_Longit = lstCoordinate(lstCoordinate.Count - 1).Wgs84_Longit Then
              lstCoordinate.Add(New GeoPoint(lstCoordinate(0).Wgs84_Latit, lstCoordinate(0).Wgs84_Longit))
            End If

            Dim strCoordinate As String = "geometry::STGeomFromText('POLYGON(("
            For i As Integer = 0 To lstCoordinate.Count - 1
              strCoordinate &= Replace(lstCoordinate(i).Wgs84_Longit.ToString, ",", ".") & " " & Replace(lstCoordinate(i).Wgs84_Latit.ToString, ",", ".") & IIf(i <> lstCoordinate.Count - 1, ",", "") & " "
            Next
            strCoordinate &= "))', 4326).MakeValid() "

            Dim dr As DataTable
            Try
              dr = DorlaVex.c_data.Table("SELECT  dbo.GetPolygonArea (" & strCoordinate & " )")
              If dr.Rows.Count > 0 Then
                GetSumPolygonArea += dr.Rows(0)(0)
              End If
              dr = Nothing
            Catch ex As Exception

              ' A failed query is reported only when the Debug key in the ini file is "1".
              ' Otherwise the polygon is skipped.
              If IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1" Then
                Call C_MssgBox.ucMssgBox("Fehler in  dbo.GetPolygonArea" & vbNewLine & "SQL geomtry: " & strCoordinate, ucMssgBoxTyp.Critical, "", "")
              End If

            End Try

          Next

        End If
      Next

    End If
    ' The sum is divided by 10000 and formatted with four decimals, so a sum of 25000 returns 2.5.
    ' The formatted text converts back to Decimal.
    GetSumPolygonArea = c_format.to_string(GetSumPolygonArea / 10000, "0.0000")

  End Function

  ''' <summary>
  ''' Highlights the object with this ID through C_Map.SelectGeoObjects and fits the view to the
  ''' returned points. Several points are zoomed to as a helper route, one becomes the centre, and
  ''' none shows all objects.
  ''' </summary>
  Private Sub SelectGeoObject(strID As String)
    Dim res As List(Of PointLatLng) = C_Map.SelectGeoObjects(CInt(strID), gOverlay)
    MapControl.Refresh()
    If res.Count > 1 Then
      Dim route As GMapRoute = New GMapRoute(res, "helproute")
      MapControl.ZoomAndCenterRoute(route)
    ElseIf res.Count = 1 Then
      MapControl.Position = res(0)
    Else
      MapControl.ZoomAllGeoObjects()
    End If
  End Sub

End Class
