' Shared helpers for the program's maps, grouped in regions: preparing a QGIS project file for the
' current user, importing geometries from WFS, KML and shapefiles, configuring GMap.NET map and
' layer providers from T_GMAP_PROVIDER, and drawing, highlighting, copying and snapshotting
' overlay objects. The imports run in pairs: DownloadFileWFS writes a temp file that
' GeoFromWfs_BayerischeVermessungsverwaltung parses, and GeoFromKML or GeoFromShp build a
' DataTable that the matching DatatableToSql method turns into a literal preview query sorted by
' ID_GEO. User and ACL IDs come from C_SharedData throughout, and the custom provider methods
' write server URLs into Shared GMapProviders slots, so the last call decides those URLs. Overlay
' objects carry a GeoTag in Tag; AddGeoObjects creates these tags, SelectGeoObjects matches them
' by ID_TABLE and CloneMap by ID_GEO_POSITION, while the appearance methods switch between active
' and inactive looks taken from C_AppSettings.
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports LanreTo
Imports CyvaTra

Public Class C_Map

    ''' <summary>
    ''' Every member is Shared, and the private constructor keeps the class from being instantiated.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "Map Export"
    Public Shared Sub Init_QGISfile(strPath As String, strTyp As String, ID_ADR As String, ID_WPV As String)
        Dim strSQLext As String
        Dim strSQL As String
        Dim strWhere As String = ""

        ' Empty IDs become the literal text NULL, and that text is what ends up in the action
        ' command lines and in the @@ID_ADR and @@ID_WPV_KOPF replacements at the end.
        If ID_ADR = "" Then
            ID_ADR = "NULL"
        End If
        If ID_WPV = "" Then
            ID_WPV = "NULL"
        End If

        ' Builds one bounding box over all selected geometries: STEnvelope returns each geometry's
        ' rectangle, whose point 1 is the lower-left and point 3 the upper-right corner, so MIN
        ' over point 1 and MAX over point 3 give the overall extent. MakeValid is applied before
        ' each envelope is taken.
        strSQLext = "SELECT MIN(GEO.MakeValid().STEnvelope().STPointN(1).STX) as xmin," &
                          " MAX(GEO.MakeValid().STEnvelope().STPointN(3).STX) as xmax, " &
                          " MIN(GEO.MakeValid().STEnvelope().STPointN(1).STY) as ymin, " &
                          " MAX(GEO.MakeValid().STEnvelope().STPointN(3).STY) as ymax " &
                        " FROM GEO_POSITION "

        ' strTyp picks the filter; the ADR_GEM and GEM_ALL types take polygons linked through
        ' T_GEMARKUNG_GEO, the ADR_WO and WO_ALL types those linked through T_QUASATOR_GEO, each
        ' restricted to the user's GIS_EXPORT rows tagged with that same strTyp. Any value not
        ' listed leaves strWhere empty, so the extent spans every GEO_POSITION row.
        Select Case strTyp
            Case "ADR_GEM", "GEM_ALL"
                ' The literal 0 before the user ID keeps the comparison well-formed when ID_User
                ' is empty; for user 15 the text reads =015, which compares equal to 15.
                strWhere = " WHERE   GEO IS NOT NULL AND UPPER (GEO.MakeValid().STGeometryType ()) LIKE '%POLYGON%' " &
                                  " AND GEO_POSITION.ID IN (" &
                                  " SELECT  ID_GEO_POSITION FROM T_GEMARKUNG_GEO WHERE ID_T_GEMARKUNG  in " &
                                                              "(SELECT ID_T_GEMARKUNG FROM GIS_EXPORT " &
                                                              " WHERE ID_USERS =0" & C_SharedData.ID_User & "  AND KENNUNG_HERKUNFT = '" & strTyp & "') " &
                                  ")"
            Case "ADR_WO", "WO_ALL"
                strWhere = " WHERE  GEO IS NOT NULL AND UPPER (GEO.MakeValid().STGeometryType ()) LIKE '%POLYGON%' " &
                                 " AND GEO_POSITION.ID IN (" &
                                 " SELECT ID_GEO_POSITION FROM T_QUASATOR_GEO WHERE ID_T_QUASATOR  in " &
                                                             "(SELECT ID_T_QUASATOR FROM GIS_EXPORT " &
                                                             " WHERE ID_USERS =0" & C_SharedData.ID_User & "  AND KENNUNG_HERKUNFT = '" & strTyp & "') " &
                                 ")"
            Case "WPV"
                ' WPV joins both memberships with AND and drops the KENNUNG_HERKUNFT filter, so a
                ' polygon counts only if it belongs to a selected Gemarkung entry and a selected
                ' Quasator entry of the user at the same time.
                strWhere = " WHERE  GEO IS NOT NULL AND UPPER (GEO.MakeValid().STGeometryType ()) LIKE '%POLYGON%' " &
                                 " AND GEO_POSITION.ID IN (" &
                                   " SELECT  ID_GEO_POSITION FROM T_GEMARKUNG_GEO WHERE ID_T_GEMARKUNG  in " &
                                                              "(SELECT ID_T_GEMARKUNG FROM GIS_EXPORT " &
                                                               " WHERE ID_USERS =0" & C_SharedData.ID_User & " ) " &
                                 ") AND GEO_POSITION.ID IN (" &
                                 " SELECT ID_GEO_POSITION FROM T_QUASATOR_GEO WHERE ID_T_QUASATOR  in " &
                                                             "(SELECT ID_T_QUASATOR FROM GIS_EXPORT " &
                                                             " WHERE ID_USERS =0" & C_SharedData.ID_User & ") " &
                                 ")"
        End Select

        strSQL = strSQLext & strWhere
        ' An aggregate query without GROUP BY yields one row even when nothing matches; its four
        ' values are then NULL, which the empty-string checks below handle.
        Dim dt As DataTable = C_Data.Table(strSQL)

        ' Only the root element named qgis is used; the XML axis properties below resolve against
        ' it, and assigning .Value through them writes to the first matching element.
        Dim xDoc As Xml.Linq.XDocument = Xml.Linq.XDocument.Load(strPath)
        Dim res = From qgis In xDoc.Elements("qgis")

        If dt.Rows.Count > 0 Then
            ' An empty value (a NULL aggregate) keeps the extent already stored in the file;
            ' otherwise the number is written with the invariant culture so the file always gets a
            ' dot as decimal separator, e.g. 4468123.5 rather than 4468123,5 under a German
            ' locale.
            res.<mapcanvas>.<extent>.<xmin>.Value = IIf(dt.Rows(0).Item("xmin").ToString = "", res.<mapcanvas>.<extent>.<xmin>.Value, Convert.ToString(dt.Rows(0).Item("xmin"), Globalization.CultureInfo.InvariantCulture))
            res.<mapcanvas>.<extent>.<ymin>.Value = IIf(dt.Rows(0).Item("ymin").ToString = "", res.<mapcanvas>.<extent>.<ymin>.Value, Convert.ToString(dt.Rows(0).Item("ymin"), Globalization.CultureInfo.InvariantCulture))
            res.<mapcanvas>.<extent>.<xmax>.Value = IIf(dt.Rows(0).Item("xmax").ToString = "", res.<mapcanvas>.<extent>.<xmax>.Value, Convert.ToString(dt.Rows(0).Item("xmax"), Globalization.CultureInfo.InvariantCulture))
            res.<mapcanvas>.<extent>.<ymax>.Value = IIf(dt.Rows(0).Item("ymax").ToString = "", res.<mapcanvas>.<extent>.<ymax>.Value, Convert.ToString(dt.Rows(0).Item("ymax"), Globalization.CultureInfo.InvariantCulture))
        End If

        'Definition Filterlayer vorbereiten
        Dim res2 = From maplayer In xDoc.Elements("qgis").<projectlayers>.<maplayer>

        For i = 0 To res2.Count - 1
            ' Only layers whose datasource is non-empty and contains estimatedmetadata get their
            ' connection prefix rebuilt; everything from that keyword onwards is kept as it was.
            If (res2(i).<datasource>.Value <> "") Then
                If (res2(i).<datasource>.Value.Contains("estimatedmetadata")) Then
                    Dim strBeginn As String = res2(i).<datasource>.Value
                    ' The "Map" connection string is split at ';' and each Key=Value part
                    ' translated into datasource syntax: Data Source becomes host=, Initial
                    ' Catalog becomes dbname='...'. Only the text between the first and second '='
                    ' of a part is taken as its value.
                    Dim strConn() As String = Split(C_ConnStr.ConnStrObneZo("Map"), ";")
                    Dim strDbName As String = ""
                    Dim strHost As String = ""
                    Dim strUserPSW As String = ""
                    For j As Integer = 0 To strConn.Length - 1
                        If strConn(j).Contains("Data Source") Then
                            strHost = "host=" & Split(strConn(j), "=")(1)
                        End If
                        If strConn(j).Contains("Initial Catalog") Then
                            strDbName = "dbname='" & Split(strConn(j), "=")(1) & "'"
                        End If
                        ' Credentials are added only when the connection string carries a
                        ' Password; otherwise the datasource gets none. User ID is put in front
                        ' and Password appended, so either order in the connection string yields
                        ' the same user='u'  password='p' text.
                        If C_ConnStr.ConnStrObneZo("Map").Contains("Password") Then
                            If strConn(j).Contains("User ID") Then
                                strUserPSW = "user='" & Split(strConn(j), "=")(1) & "' " & strUserPSW
                            End If
                            If strConn(j).Contains("Password") Then
                                strUserPSW = IIf(strUserPSW = "", " password='" & Split(strConn(j), "=")(1) & "'", strUserPSW & " password='" & Split(strConn(j), "=")(1) & "'")
                            End If
                        End If
                    Next
                    ' Example without password: Data Source=srv;Initial Catalog=db gives
                    ' "dbname='db' host=srv  estimatedmetadata=..." with the original tail
                    ' unchanged, the empty credential part leaving two spaces.
                    res2(i).<datasource>.Value = strDbName & " " & strHost & " " & strUserPSW & " " & strBeginn.Substring(strBeginn.IndexOf("estimatedmetadata"))

                    ' When the kept tail mentions ID_USERS, everything after its last '=' is
                    ' replaced by the current user ID, e.g. ...ID_USERS=7 becomes ...ID_USERS=15
                    ' for user 15. The user value must therefore be the last '=' assignment in the
                    ' datasource, since any text after it is cut off.
                    If (res2(i).<datasource>.Value.Contains("ID_USERS")) Then
                        res2(i).<datasource>.Value = Left(res2(i).<datasource>.Value, res2(i).<datasource>.Value.LastIndexOf("=")) & "=" & C_SharedData.ID_User
                    End If
                End If
            End If
            'Definition Aktionen (Berichte starten über Aktion) NICHT effizient
            If res2(i).<attributeactions>.<actionsetting>.Attributes.Any Then
                ' Only the first actionsetting of a layer is looked at, and it is rewritten only
                ' when it has an action attribute and type 0; the new action calls WfpNGgis.exe in
                ' the folder named by the OBNEZO_GIS option, resolved through
                ' c_format.PathEnviroVariables.
                Dim res4 As IEnumerable(Of Xml.Linq.XElement) = res2(i).<attributeactions>.<actionsetting>
                If Not res4(0).Attribute("action") Is Nothing Then
                    If res4(0).Attribute("type").Value = "0" Then
                        ' An old action passing ID_GEO_POSITION=[%ID%] gets the position from the
                        ' feature's ID field and the current user, ACL, WPV and ADR fixed at
                        ' export time; every other action takes all parameters from [% %] fields
                        ' of the feature. Both forms pass one quoted argument of '|'-separated
                        ' pairs ending with the full Map connection string.
                        If InStr(res4(0).Attribute("action").Value, "ID_GEO_POSITION=[%ID%]") > 0 Then
                            res4(0).Attribute("action").Value = System.IO.Path.Combine(c_format.PathEnviroVariables(C_Optionen.GetText("OBNEZO_GIS")), "WfpNGgis.exe") & " "" ID_GEO_POSITION=[%""ID""%]|ID_USERS=" & C_SharedData.ID_User & "|ID_ACL=" & C_SharedData.ID_ACL & "|ID_WPV_KOPF=" & ID_WPV & "|ID_ADR=" & ID_ADR & "|CONN_STR=" & C_ConnStr.ConnStrObneZo("Map") & """"
                        Else
                            res4(0).Attribute("action").Value = System.IO.Path.Combine(c_format.PathEnviroVariables(C_Optionen.GetText("OBNEZO_GIS")), "WfpNGgis.exe") & " "" ID_GEO_POSITION=[%""ID_GEO_POSITION""%]|ID_USERS=[%ID_USERS%]|ID_ACL=[%ID_ACL%]|ID_WPV_KOPF=[%ID_WPV_KOPF%]|ID_ADR=[%ID_ADR%]|CONN_STR=" & C_ConnStr.ConnStrObneZo("Map") & """"
                        End If
                    End If
                End If
            End If
        Next

        'Ersetzen Defaultwerte der Attributtable Dialog
        Dim res3 = From x In xDoc.Descendants Where x.Name.LocalName = "maplayer"
        ' Walks every maplayer element anywhere in the document, matched by local name so
        ' namespaces make no difference, to put the current user ID into attribute defaults and
        ' edit widgets.
        For j = 0 To res3.Count - 1
            Dim res4 = From x In res3(j).Descendants Where x.Name.LocalName = "defaults"
            If res4.Any Then
                ' res4.Elements covers the children of all defaults elements found in this layer;
                ' entries whose field is ID_USERS or ID_USERS_ANDERUNG get the user ID as default
                ' expression, and entries without a field attribute are skipped.
                For i = 0 To res4.Elements.Count - 1
                    If Not res4.Elements.ElementAt(i).Attribute("field") Is Nothing Then
                        If res4.Elements.ElementAt(i).Attribute("field").Value = "ID_USERS" Then res4.Elements.ElementAt(i).Attribute("expression").Value = C_SharedData.ID_User
                        If res4.Elements.ElementAt(i).Attribute("field").Value = "ID_USERS_ANDERUNG" Then res4.Elements.ElementAt(i).Attribute("expression").Value = C_SharedData.ID_User
                    End If
                Next

            End If

            Dim res5 = From x In res3(j).Descendants Where x.Name.LocalName = "edittypes"
            If res5.Any Then
                ' For edittypes entries named ID_USERS or ID_USERS_ANDERUNG, each result item is
                ' the sequence of value elements under their widgetv2config; only the first value
                ' element of each item gets its key and value attributes set to the user ID, e.g.
                ' key=15 value=15.
                Dim res6 = From e In res5.Elements Where (e.Attribute("name") = "ID_USERS" = True Or e.Attribute("name") = "ID_USERS_ANDERUNG" = True) Select e.Elements("widgetv2config").Elements("value")
                For i = 0 To res6.Count - 1
                    If res6(i).Attributes.Any Then
                        If Not res6(i)(0).Attribute("key") Is Nothing Then res6(i)(0).Attribute("key").Value = C_SharedData.ID_User
                        If Not res6(i)(0).Attribute("value") Is Nothing Then res6(i)(0).Attribute("value").Value = C_SharedData.ID_User
                    End If
                Next
            End If
        Next

        ' Ersetzen - Variablen
        Xml.Linq.XDocument.Parse(Replace(Replace(Replace(Replace(Replace(xDoc.ToString, "@@ID_USERS", C_SharedData.ID_User), "@@ID_ACCESS_LEVELS", C_SharedData.ID_ACL), "@@ID_ACL", C_SharedData.ID_ACL), "@@ID_WPV_KOPF", ID_WPV), "@@ID_ADR", ID_ADR)).Save(strPath)
    End Sub

    ''' <summary>
    ''' Overload for services without authentication; the empty user name means no NetworkCredential
    ''' is attached.
    ''' </summary>
    Public Shared Function DownloadFileWFS(url As String) As String

        Return DownloadFileWFS(url, "", "")

    End Function
    ''' <summary>
    ''' Downloads a WFS response synchronously into a new XML file in the Windows temp folder and
    ''' returns its path for parsing, e.g. by GeoFromWfs_BayerischeVermessungsverwaltung. Every
    ''' failure, including a non-success HTTP status, leaves as an Exception whose message names the
    ''' URL and whose InnerException holds the original error.
    ''' </summary>
    Public Shared Function DownloadFileWFS(url As String, userName As String, userPSW As String) As String
        ' The name follows wfs_data_yyyyMMdd_hhmmss.xml, where hh is the hour on the 12-hour
        ' clock.
        Dim strFile As String = System.IO.Path.Combine(C_SharedData.WindowsTempPath, "wfs_data_" & DateTime.Now.ToString("yyyyMMdd_hhmmss") & ".xml")
        Dim total As Integer = 0

        Try
            Dim handler As New Net.Http.HttpClientHandler()
            ' A credential is attached only for a non-empty user name; the handler is passed to
            ' the HttpClient, which disposes it together with the client at the end of the Using
            ' block.
            If userName <> "" Then
                handler.Credentials = New System.Net.NetworkCredential(userName, userPSW)
            End If

            ' The timeout becomes three times the client's initial value, i.e. 300 seconds from
            ' the standard 100.
            Using client As New Net.Http.HttpClient(handler)

                ' Parsen der WFS kann sehr lange dauern, daher Timeout verlängern
                client.Timeout = TimeSpan.FromMilliseconds(client.Timeout.TotalMilliseconds * 3)
                ' False asks the server to keep the connection open instead of sending Connection:
                ' close.
                client.DefaultRequestHeaders.ConnectionClose = False

                ' Blocks the calling thread; with the default completion option the whole response
                ' body is buffered before GetAsync completes, so the stream read below works from
                ' memory.
                Dim result As Net.Http.HttpResponseMessage = client.GetAsync(url).GetAwaiter().GetResult()

                ' A non-success status throws inside the Try, so the general handler below wraps
                ' it a second time; the final message then contains both texts, including the
                ' ReasonPhrase.
                If result.IsSuccessStatusCode Then

                    ' Copies the body in 1024-byte chunks until Read returns 0; File.Create
                    ' replaces any file of the same name.
                    Using inputStream As System.IO.Stream = result.Content.ReadAsStreamAsync().Result,
                     outputStream As System.IO.Stream = System.IO.File.Create(strFile)

                        Dim buffer As Byte() = New Byte(1023) {}

                        While True
                            Dim numBytesRead As Integer = inputStream.Read(buffer, 0, buffer.Length)

                            If numBytesRead <= 0 Then
                                Exit While
                            End If

                            outputStream.Write(buffer, 0, numBytesRead)
                            total += numBytesRead
                        End While

                    End Using

                Else
                    'Fehler beim Aufruf
                    Throw New Exception("Dienste WFS - Web Fehler:" & vbNewLine &
                                        result.ReasonPhrase & vbNewLine &
                                        "Url: " & url)
                End If

            End Using

        Catch wex As Net.Http.HttpRequestException
            ' Transport failures such as DNS or connection errors arrive here; strFile is cleared,
            ' but the method leaves through the new exception, so no path is returned.
            strFile = ""
            Throw New Exception("Dienste WFS - Web Fehler:" & vbNewLine &
                                wex.Message & vbNewLine &
                                "Url: " & url, wex)
        Catch ex As Exception
            ' Everything else ends up here: the non-success exception above, file-system errors,
            ' and the TaskCanceledException HttpClient raises on timeout.
            strFile = ""
            Throw New Exception("Dienste WFS - Fehler " & vbNewLine &
                                "Url: " & url &
                                vbNewLine & vbNewLine & ex.Message, ex)
        End Try

        Return strFile

    End Function
    ''' Parse GML
    Public Shared Function GeoFromWfs_BayerischeVermessungsverwaltung(strDataFile As String) As List(Of ZenroRa.WfsData)

        ' Parses a downloaded WFS GML file into one WfsData per LinearRing: each wfs member is
        ' searched for geometrie elements, and every ring inside yields an entry with the member
        ' element, the idflurst value as ID and the ring's posList as a flat decimal array. A
        ' parcel with a hole or several parts therefore gives several entries sharing one ID.
        Dim wfsList As New List(Of ZenroRa.WfsData)
        Dim xData As New Xml.Linq.XDocument()

        ' Loading happens outside the Try, so a missing or malformed file throws to the caller
        ' instead of showing the message box.
        xData = Xml.Linq.XDocument.Load(strDataFile)

        'NameSpaces
        Dim gmlNs As XNamespace = "http://www.opengis.net/gml/3.2"
        ' Names are matched with these exact namespace URIs; elements in a different namespace are
        ' not found and simply produce an empty list.
        Dim wfsNs As XNamespace = "http://www.opengis.net/wfs/2.0"
        Dim myNs As XNamespace = "http://repository.gdi-de.org/schemas/adv/produkt/alkis-vereinfacht/2.0"
        Try

            ' Descendants excludes its starting element, so each Descendants.Elements step finds
            ' matches at least two levels below it, while for the document the root's member
            ' children are still reached. posList is split on spaces with empty parts removed,
            ' e.g. "5.1 6.2  7.3" gives three values, each converted by c_format.to_decimal;
            ' InvertedCoordinate is True on every entry.
            wfsList = (From fm In xData.Descendants.Elements(wfsNs + "member")
                       From g In fm.Descendants.Elements(myNs + "geometrie")
                       From p In g.Descendants.Elements(gmlNs + "LinearRing")
                       Select New ZenroRa.WfsData With {
                        .XData = fm,
                        .InvertedCoordinate = True,
                        .ID = C_XML.GetElementValue(fm.Descendants.Elements(myNs + "idflurst").FirstOrDefault),
                        .Coord = (From x In p.Elements(gmlNs + "posList").Value.Trim.Split(New String() {" "}, StringSplitOptions.RemoveEmptyEntries)
                                  Select c_format.to_decimal(x)).ToArray()}).ToList()

        Catch wfsex As Exception
            ' Parse errors are shown to the user and an empty list is returned, because wfsList is
            ' only assigned after ToList has completed.
            Call C_MssgBox.ucMssgBox("WFS Fehler -Parsen von Daten" & vbNewLine & "Datei: " & strDataFile & vbNewLine & vbNewLine & wfsex.Message, ucMssgBoxTyp.err, "", "")
        End Try

        Return wfsList

    End Function

    ''' <summary>
    ''' Reads a KML file into a DataTable with one row per Placemark that has a Polygon, Point or
    ''' LineString, storing the kind in TYP and normalized coordinate text in COORDINATE; names,
    ''' descriptions and extended data fill further columns. Elements are matched by local name
    ''' only, so namespaced and plain KML read alike. Any error shows a message and returns an empty
    ''' table without columns.
    ''' </summary>
    Public Shared Function GeoFromKML(strKmlPath As String) As DataTable
        ' Laden der KML-Datei als XDocument
        Dim xDoc As XDocument = XDocument.Load(strKmlPath)
        Dim xPlacemark = From x In xDoc.Descendants Where x.Name.LocalName = "Placemark"

        'das Coordinatesystem wird direkt in WGS84 sein

        Dim rtnTab As New DataTable()
        ' The fixed columns come first; columns found later in ExtendedData are inserted just
        ' before COORDINATE, which therefore stays the last column.
        rtnTab.Columns.Add("ID_GEO", GetType(Integer))
        rtnTab.Columns.Add("TYP", GetType(String))
        rtnTab.Columns.Add("NAME", GetType(String))
        rtnTab.Columns.Add("DESCRIPT", GetType(String))
        rtnTab.Columns.Add("COORDINATE", GetType(String))

        Try
            For i = 0 To xPlacemark.Count - 1
                Dim newRow = rtnTab.NewRow
                ' ID_GEO is the Placemark's position in the file starting at 0, so placemarks
                ' without a supported geometry leave gaps, e.g. 0, 1, 3.
                newRow("ID_GEO") = i
                Dim xName = From x In xPlacemark.ElementAt(i).Descendants Where x.Name.LocalName = "name"
                Dim xDescr = From x In xPlacemark.ElementAt(i).Descendants Where x.Name.LocalName = "description"


                ' Value on a query result reads the first matching element and is Nothing when
                ' none exists, so a missing name or description leaves the cell DBNull.
                If Not xName.Value Is Nothing Then newRow("NAME") = xName.Value.ToString
                If Not xDescr.Value Is Nothing Then newRow("DESCRIPT") = xDescr.Value.ToString

                ' Prüfen, ob zusätzliche Schema-Daten im ExtendedData vorhanden sind, z.B. durch Import von Daten aus dieser Anwendung (z.B. nach Bearbeitung der Daten)
                Dim xExtendedData = (From x In xPlacemark.ElementAt(i).Descendants Where x.Name.LocalName.ToLower = "ExtendedData".ToLower).ToList()

                ' Only the first ExtendedData of the placemark is read, and only when it has child
                ' elements.
                If xExtendedData IsNot Nothing AndAlso xExtendedData.Count > 0 AndAlso xExtendedData(0).HasElements Then

                    Dim xSchemaItems As XElement
                    Dim hasSchemaData As Boolean = False
                    ' SchemaData form: each child of the first SchemaData that has at least one
                    ' attribute contributes a column named after its first attribute's value,
                    ' holding the child's text.
                    xSchemaItems = xExtendedData(0).Descendants.Where(Function(x) x.Name.LocalName.ToLower = "SchemaData".ToLower).FirstOrDefault

                    If xSchemaItems IsNot Nothing AndAlso xSchemaItems.HasElements Then
                        hasSchemaData = True

                        For Each xSchemaItem In xSchemaItems.Elements
                            If xSchemaItem.Value IsNot Nothing AndAlso xSchemaItem.HasAttributes Then
                                Dim xSchemaVal = xSchemaItem.Value
                                Dim xSchemaKey = xSchemaItem.Attributes.First.Value

                                ' Columns are created on first sight only, so rows read earlier
                                ' keep DBNull in them, and a key equal to an existing column such
                                ' as NAME writes into that column. Example: with the five base
                                ' columns, adding ID makes six and SetOrdinal(4) places ID between
                                ' DESCRIPT and COORDINATE.
                                If Not rtnTab.Columns.Contains(xSchemaKey) Then rtnTab.Columns.Add(xSchemaKey, GetType(String)).SetOrdinal(rtnTab.Columns.Count - 2)

                                newRow(xSchemaKey) = xSchemaVal
                            End If
                        Next

                    End If

                    ' This form is read only when no SchemaData was found, so a placemark carrying
                    ' both contributes just its SchemaData values.
                    If Not hasSchemaData Then
                        ' andere Art (von QGIS) von zusätzlichen Daten, werden in "Data" als Name-Value Element geliefert
                        ' ACHTUNG: Falls noch weitere Schema-ähnliche Eigenschaften in ExtendedData sind, werden diese auf Umwegen hier ebenfalls aufgenommen
                        '
                        ' ----------------------------------
                        ' Example aus QGIS-KML-EXPORT - anstatt der SchemaData sind hier die Daten mit SimpleData abgelegt
                        ' <Data name="ID">
                        '   <value>1</value>
                        ' </Data>
                        ' ------------------------------------------------------------------------------------------------

                        For Each xExtendedDataItem In xExtendedData(0).Elements

                            ' Every direct child with an attribute is taken, using the first
                            ' attribute as key and the first value descendant as cell; children
                            ' without child elements or without a value element add nothing.
                            If xExtendedDataItem.HasAttributes Then
                                Dim xSchemaKey = xExtendedDataItem.Attributes.First.Value

                                If xExtendedDataItem.HasElements Then
                                    Dim xSchemaVal = xExtendedDataItem.Descendants.Where(Function(x) x.Name.LocalName.ToLower = "value".ToLower).FirstOrDefault

                                    If xSchemaVal IsNot Nothing Then
                                        If Not rtnTab.Columns.Contains(xSchemaKey) Then rtnTab.Columns.Add(xSchemaKey, GetType(String)).SetOrdinal(rtnTab.Columns.Count - 2)

                                        newRow(xSchemaKey) = xSchemaVal.Value
                                    End If


                                End If

                            End If

                        Next
                    End If

                End If

                'Flachen
                Dim xPolCoord = From x In xPlacemark.ElementAt(i).Descendants Where x.Name.LocalName = "Polygon"

                ' Kinds are tried in the order Polygon, Point, LineString and the first found ends
                ' this placemark through Continue For, so a MultiGeometry with a polygon and a
                ' point is stored as Polygon only. Only the first coordinates element inside the
                ' first Polygon is kept, so further rings or polygons are dropped.
                If (xPolCoord.Any) Then
                    Dim xPol = From x In xPolCoord.ElementAt(0).Descendants Where x.Name.LocalName = "coordinates"
                    If (xPol.Any) Then
                        ' An empty coordinates element still yields a row, with an empty
                        ' COORDINATE.
                        Dim xPolVal As String = NormalizeKmlCoordinates(xPol.Value.ToString)
                        newRow("TYP") = "Polygon"
                        newRow("COORDINATE") = xPolVal
                        rtnTab.Rows.Add(newRow)
                        Continue For
                    End If
                End If
                'Punkte
                Dim xPointCoord = From x In xPlacemark.ElementAt(i).Descendants Where x.Name.LocalName = "Point"
                If (xPointCoord.Any) Then
                    Dim xPoint = From x In xPointCoord.ElementAt(0).Descendants Where x.Name.LocalName = "coordinates"
                    If (xPoint.Any) Then
                        Dim xPointVal As String = NormalizeKmlCoordinates(xPoint.Value.ToString)
                        newRow("TYP") = "Point"
                        newRow("COORDINATE") = xPointVal
                        rtnTab.Rows.Add(newRow)
                        Continue For
                    End If
                End If

                'LineString
                Dim xLineCoord = From x In xPlacemark.ElementAt(i).Descendants Where x.Name.LocalName = "LineString"
                ' A placemark with none of the three geometries adds no row at all, although its
                ' index was used for ID_GEO.
                If (xLineCoord.Any) Then
                    Dim xLine = From x In xLineCoord.ElementAt(0).Descendants Where x.Name.LocalName = "coordinates"
                    If (xLine.Any) Then
                        Dim xLineVal As String = NormalizeKmlCoordinates(xLine.Value.ToString)
                        newRow("TYP") = "LineString"
                        newRow("COORDINATE") = xLineVal
                        rtnTab.Rows.Add(newRow)
                        Continue For
                    End If
                End If
            Next

        Catch ex As Exception

            ' The error code and full exception text go to the message box; the caller gets an
            ' empty table rather than the rows read so far.
            Call C_MssgBox.Meldung("FE-G1-14{" & vbNewLine & ex.ToString & "}", ucMssgBoxTyp.err, "", "")
            Return New DataTable()

        End Try

        Return rtnTab
    End Function

    ''' <summary>
    ''' Collapses KML coordinate text into one line of tuples: spaces around commas are removed
    ''' first, then every whitespace run becomes one space and the ends are trimmed. Example: " 11.5
    ''' , 48.1,0\n   11.6,48.2,0 " becomes "11.5,48.1,0 11.6,48.2,0". Null or whitespace-only input
    ''' returns an empty string.
    ''' </summary>
    Private Shared Function NormalizeKmlCoordinates(strValue As String) As String

        If String.IsNullOrWhiteSpace(strValue) Then
            Return ""
        End If

        Dim result As String
        result = System.Text.RegularExpressions.Regex.Replace(strValue, "\s*,\s*", ",")
        result = System.Text.RegularExpressions.Regex.Replace(result, "\s+", " ")
        Return result.Trim()
    End Function


    ''' <summary>
    ''' Turns a table from GeoFromKML into a query of literal rows: each row becomes a SELECT of
    ''' constants, the parts are joined with UNION ALL and wrapped so the result sorts by the first
    ''' column. Nothing or a table without rows returns an empty string.
    ''' </summary>
    Public Shared Function GeoKML_DatatableToSql(dtKML_source As DataTable) As String
        Dim strWhereAll As String = ""

        If dtKML_source Is Nothing Then Return ""

        For i = 0 To dtKML_source.Rows.Count - 1
            Dim lstSql As New List(Of String)
            For j = 0 To dtKML_source.Columns.Count - 1
                Select Case dtKML_source.Columns(j).ColumnName
                    Case "ID_GEO"
                        ' ID_GEO is written unquoted as a number; all other values become quoted
                        ' text with single quotes doubled, e.g. O'Hara becomes 'O''Hara', and
                        ' DBNull cells become ''.
                        lstSql.Add(dtKML_source.Rows(i).Item(j).ToString & " AS [Geo Nr.]")
                    Case "TYP"
                        lstSql.Add("'" & Replace(dtKML_source.Rows(i).Item(j).ToString, "'", "''") & "' AS [Typ] ")
                    Case "NAME"
                        lstSql.Add("'" & Replace(dtKML_source.Rows(i).Item(j).ToString, "'", "''") & "' AS [Placemark-name] ")
                    Case "DESCRIPT"
                        lstSql.Add("'" & Replace(dtKML_source.Rows(i).Item(j).ToString, "'", "''") & "' AS [Placemark-description] ")
                    Case "COORDINATE"
                        ' Coordinates are cut to their first 50 characters before quoting, so the
                        ' preview shows only the start of each geometry.
                        lstSql.Add("'" & Replace(Left(dtKML_source.Rows(i).Item(j).ToString, 50), "'", "''") & "' AS [Placemark-coordinates] ")
                    Case Else
                        ' Extra columns are aliased with their Caption, or the column name when
                        ' the caption is empty; a ']' inside is doubled so the alias stays within
                        ' its brackets.
                        lstSql.Add("'" & Replace(dtKML_source.Rows(i).Item(j).ToString, "'", "''") & "' AS [" & Replace(If(dtKML_source.Columns(j).Caption = "", dtKML_source.Columns(j).ColumnName, dtKML_source.Columns(j).Caption), "]", "]]") & "] ")
                End Select

            Next
            ' Every row walks the same columns in the same order, so all UNION ALL parts have the
            ' same column count and the first part's aliases name the result. Two rows give "
            ' SELECT 0 AS [Geo Nr.],'Point' AS [Typ] ,... UNION ALL  SELECT 1 AS [Geo Nr.],...".
            strWhereAll = strWhereAll & IIf(strWhereAll = "", "", " UNION ALL ") & " SELECT " & String.Join(",", lstSql)
        Next

        ' ORDER BY 1 sorts by [Geo Nr.] as long as ID_GEO is the first column, which GeoFromKML
        ' ensures.
        If strWhereAll <> "" Then strWhereAll = " SELECT FLACHE.* FROM ( " & strWhereAll & " )  FLACHE ORDER BY 1 "

        Return strWhereAll
    End Function

    ''' <summary>
    ''' Reads a shapefile into a DataTable through GalleZa.C_ShapeFile, adds ID_GEO and DESCRIPT,
    ''' and fills them for each row; an unreadable file shows C_ShapeFile's error message and
    ''' returns Nothing.
    ''' </summary>
    Public Shared Function GeoFromShp(parentForm As Control, strShpPath As String) As DataTable

        Call ValvaLia.WaitCursor.Show(parentForm)
        ' C_ShapeFile receives the STANDART_SRID option and the path; the wait cursor is shown
        ' over parentForm while the file is read and its table built.
        Dim shpObj As New GalleZa.C_ShapeFile(C_Optionen.GetNumber("STANDART_SRID"), strShpPath)

        Dim dt As DataTable = shpObj.GetDataTable
        Call ValvaLia.WaitCursor.Close()

        If shpObj.IsValid = False Then

            Call C_MssgBox.ucMssgBox("Die Daten konnten nicht importiert werden.$" & vbNewLine & shpObj.ErrMessage, ucMssgBoxTyp.err, "", "")

            Return Nothing
        Else

            ' ID_GEO is added as the first column so that ORDER BY 1 in GeoShp_DatatableToSql
            ' sorts by it; DESCRIPT is appended at the end when missing.
            If Not dt.Columns.Contains("ID_GEO") Then dt.Columns.Add("ID_GEO", GetType(Integer)).SetOrdinal(0)
            If Not dt.Columns.Contains("DESCRIPT") Then dt.Columns.Add("DESCRIPT", GetType(String))

            For i = 0 To dt.Rows.Count - 1
                dt.Rows(i).Item("ID_GEO") = i
                Dim strDescript As String = ""

                'Alle weiteren Spalten werden im Strich zu DESCRIPT aufbereitet
                For j = 0 To dt.Columns.Count - 1
                    ' DESCRIPT joins the non-empty values of all columns except SQL_GEO, GEO_TYP
                    ' and ID_GEO with ';', e.g. NAME=Wiese, AREA empty, CODE=7 gives Wiese;7.
                    ' DESCRIPT itself is not skipped, so a DESCRIPT already present in the
                    ' shapefile contributes its old value at its column position.
                    Dim strName = dt.Columns(j).ColumnName
                    Select Case strName
                        Case "SQL_GEO", "GEO_TYP", "ID_GEO"
                        Case Else
                            If dt.Rows(i).Item(j).ToString <> "" Then strDescript = strDescript & If(strDescript = "", "", ";") & dt.Rows(i).Item(j).ToString
                    End Select

                Next

                dt.Rows(i).Item("DESCRIPT") = strDescript

            Next


            Return dt
        End If

    End Function
    ''' <summary>
    ''' Builds the same literal-row preview query as GeoKML_DatatableToSql for a table from
    ''' GeoFromShp: TYP or GEO_TYP become [Typ], DESCRIPT is cut to 50 characters as [Description],
    ''' SQL_GEO is left out, and any other column is quoted under its caption or name. Nothing or no
    ''' rows returns an empty string.
    ''' </summary>
    Public Shared Function GeoShp_DatatableToSql(dtShp_source As DataTable) As String

        Dim strWhereAll As String = ""
        If dtShp_source Is Nothing Then Return ""

        For i = 0 To dtShp_source.Rows.Count - 1
            Dim lstSql As New List(Of String)

            For j = 0 To dtShp_source.Columns.Count - 1
                Select Case dtShp_source.Columns(j).ColumnName
                    Case "ID_GEO"
                        lstSql.Add(dtShp_source.Rows(i).Item(j).ToString & " AS [Geo Nr.]")
                    Case "TYP", "GEO_TYP"
                        lstSql.Add("'" & Replace(dtShp_source.Rows(i).Item(j).ToString, "'", "''") & "' AS [Typ] ")
                    Case "DESCRIPT"
                        lstSql.Add("'" & Replace(Left(dtShp_source.Rows(i).Item(j).ToString, 50), "'", "''") & "' AS [Description] ")
                    ' SQL_GEO adds nothing to the SELECT parts.
                    Case "SQL_GEO"
                    Case Else
                        lstSql.Add("'" & Replace(dtShp_source.Rows(i).Item(j).ToString, "'", "''") & "' AS [" & Replace(If(dtShp_source.Columns(j).Caption = "", dtShp_source.Columns(j).ColumnName, dtShp_source.Columns(j).Caption), "]", "]]") & "] ")
                End Select

            Next
            strWhereAll = strWhereAll & IIf(strWhereAll = "", "", " UNION ALL ") & " SELECT " & String.Join(",", lstSql)
        Next

        If strWhereAll <> "" Then strWhereAll = " SELECT FLACHE.* FROM ( " & strWhereAll & " )  FLACHE ORDER BY 1 "

        Return strWhereAll
    End Function


#End Region

#Region "Map Static Functions"


    ''' <summary>
    ''' Returns the map start point: the WGS84 position of the address linked to the current ACL
    ''' entry, or the fixed fallback point when there is no such position or the conversion yields
    ''' an empty point.
    ''' </summary>
    Public Shared Function GetDefaultPosition() As GMap.NET.PointLatLng
        Dim bolCenter As New GMap.NET.PointLatLng(48.142778, 14.466667)
        ' STY is read as latitude and STX as longitude, both in the geometry's own SRID, which is
        ' fetched alongside; TOP 1 takes a single matching row.
        Dim dt As DataTable = C_Data.Table("SELECT TOP 1 GP.GEO.STSrid  AS SRID, GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE " &
                                            " FROM ACL " &
                                            " LEFT JOIN ADR ON ADR.ID = ACL.ID_ADR " &
                                            " LEFT JOIN GEO_POSITION GP ON GP.ID = ADR.ID_GEO_POSITION " &
                                            " WHERE ACL.ID = " & C_SharedData.ID_ACL &
                                            " AND GP.GEO IS NOT NULL ")
        If dt.Rows.Count > 0 Then
            Dim row As DataRow = dt.Rows(0)

            ' Transformation zu WGS84
            If row.Item("LATITUDE").ToString <> "" And row.Item("LONGITUDE").ToString <> "" Then
                ' C_GeoData is built with the STANDART_SRID app setting, while the conversion
                ' itself starts from the row's SRID passed as second argument.
                Dim ptGeoData As New GalleZa.C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                Dim ptGeo As GalleZa.GeoPoint = ptGeoData.ConvertToWGS84(New GalleZa.GeoPoint(CStr(row.Item("LATITUDE")), CStr(row.Item("LONGITUDE"))), CInt(row.Item("SRID").ToString))
                If ptGeo.IsEmpty = False Then
                    bolCenter = New GMap.NET.PointLatLng(ptGeo.Wgs84_Latit, ptGeo.Wgs84_Longit)
                End If
            End If
            row = Nothing
        End If

        Return bolCenter
    End Function

    ''' <summary>
    ''' Builds the custom overlay layers from T_GMAP_PROVIDER: each row marked custom and layer is
    ''' bound to one of the library's fixed WMS or WMTS layer slots, that slot's server settings are
    ''' overwritten, and the result lists the slots with display name and standard flag.
    ''' </summary>
    Public Shared Function GetGmapCustomLayersProviders() As List(Of ZenroRa.MapType)
        Dim result As New List(Of ZenroRa.MapType)

        'definierte Maps Laden
        Dim dt As DataTable = C_Data.Table("SELECT GM.ID , GM.TYP , GM.KURZ , GM.LANG , GM.SERVER_URL , GM.SERVER_LETTER " &
                                           " , ISNULL(GM.STANDART,0) STANDART " &
                                           " FROM T_GMAP_PROVIDER GM " &
                                           " WHERE ISNULL(GM.IS_CUSTOM,0) = 1 AND ISNULL(GM.IS_LAYER,0) = 1 " &
                                           " ORDER BY ISNULL(GM.LDNR,9999) ")

        ' Rows come ordered by LDNR, with rows lacking LDNR last through the 9999 substitute. TYP
        ' LAYER maps KURZ to one of thirty WMS slots and LAYER_WMTS to one of ten WMTS slots; any
        ' other TYP or KURZ skips the row.
        For i = 0 To dt.Rows.Count - 1
            Dim mapLayer As GMap.NET.MapProviders.GMapProvider = Nothing
            Select Case dt.Rows(i).Item("TYP").ToString
                Case "LAYER"
                    Select Case dt.Rows(i).Item("KURZ").ToString
                        Case "CustomWMSLayerProvider1"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider1.Instance
                            ' The URL is written to a Shared member of GMapProviders and thus
                            ' applies process-wide: two rows with the same KURZ share one slot,
                            ' and the later row's URL wins for both entries.
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer1.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider2"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider2.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer2.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider3"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider3.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer3.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider4"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider4.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer4.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider5"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider5.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer5.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider6"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider6.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer6.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider7"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider7.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer7.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider8"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider8.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer8.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider9"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider9.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer9.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider10"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider10.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer10.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider11"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider11.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer11.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider12"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider12.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer12.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider13"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider13.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer13.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider14"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider14.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer14.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider15"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider15.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer15.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider16"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider16.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer16.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider17"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider17.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer17.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider18"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider18.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer18.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider19"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider19.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer19.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider20"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider20.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer20.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider21"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider21.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer21.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider22"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider22.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer22.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider23"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider23.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer23.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider24"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider24.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer24.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider25"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider25.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer25.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider26"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider26.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer26.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider27"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider27.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer27.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider28"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider28.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer28.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider29"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider29.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer29.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case "CustomWMSLayerProvider30"
                            mapLayer = GMap.NET.MapProviders.CustomWMSLayerProvider30.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMSLayer30.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                        Case Else
                            Continue For
                    End Select

                Case "LAYER_WMTS"
                    Select Case dt.Rows(i).Item("KURZ").ToString
                        Case "CustomWMTSLayerProvider1"
                            mapLayer = GMap.NET.MapProviders.CustomWMTSLayerProvider1.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer1.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString
                            ' WMTS slots additionally take SERVER_LETTER.
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer1.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString

                        Case "CustomWMTSLayerProvider2"
                            mapLayer = GMap.NET.MapProviders.CustomWMTSLayerProvider2.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer2.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer2.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString

                        Case "CustomWMTSLayerProvider3"
                            mapLayer = GMap.NET.MapProviders.CustomWMTSLayerProvider3.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer3.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer3.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString

                        Case "CustomWMTSLayerProvider4"
                            mapLayer = GMap.NET.MapProviders.CustomWMTSLayerProvider4.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer4.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer4.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString

                        Case "CustomWMTSLayerProvider5"
                            mapLayer = GMap.NET.MapProviders.CustomWMTSLayerProvider5.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer5.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer5.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString

                        Case "CustomWMTSLayerProvider6"
                            mapLayer = GMap.NET.MapProviders.CustomWMTSLayerProvider6.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer6.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer6.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString

                        Case "CustomWMTSLayerProvider7"
                            mapLayer = GMap.NET.MapProviders.CustomWMTSLayerProvider7.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer7.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer7.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString

                        Case "CustomWMTSLayerProvider8"
                            mapLayer = GMap.NET.MapProviders.CustomWMTSLayerProvider8.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer8.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer8.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString

                        Case "CustomWMTSLayerProvider9"
                            mapLayer = GMap.NET.MapProviders.CustomWMTSLayerProvider9.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer9.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer9.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString

                        Case "CustomWMTSLayerProvider10"
                            mapLayer = GMap.NET.MapProviders.CustomWMTSLayerProvider10.Instance
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer10.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString
                            GMap.NET.MapProviders.GMapProviders.CustomWMTSLayer10.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString

                        Case Else
                            Continue For
                    End Select

                Case Else
                    Continue For
            End Select

            ' STANDART is replaced by 0 when NULL in the query, so CBool gives False for a missing
            ' value and True for any non-zero one.
            Dim mapT As New ZenroRa.MapType(dt.Rows(i).Item("LANG").ToString, mapLayer) With {.IsStandart = CBool(dt.Rows(i).Item("STANDART"))}
            result.Add(mapT)
        Next

        Return result
    End Function

    ''' <summary>
    ''' Same slot scheme for base maps: only custom non-layer rows that are not UNZULASSIG and have
    ''' AUSWAHL=1 are used, mapped to five WMS and five WMTS slots. Unlike the layer variant no
    ''' IsStandart flag is set, and each call again overwrites the Shared slot URLs and letters.
    ''' </summary>
    Public Shared Function GetGmapCustomMapProviders() As List(Of ZenroRa.MapType)
        Dim result As New List(Of ZenroRa.MapType)

        'definierte Maps Laden
        Dim dt As DataTable = C_Data.Table("SELECT GM.ID , GM.KURZ , GM.LANG , GM.SERVER_URL , GM.SERVER_LETTER " &
                                          " FROM T_GMAP_PROVIDER GM " &
                                          " WHERE ISNULL(GM.IS_CUSTOM,0) = 1 AND ISNULL(GM.IS_LAYER,0) = 0 " &
                                          " AND ISNULL(GM.UNZULASSIG,0)=0 AND ISNULL(GM.AUSWAHL,0)=1 " &
                                          " ORDER BY ISNULL(GM.LDNR,9999) ")

        For i = 0 To dt.Rows.Count - 1
            Dim mapProvider As GMap.NET.MapProviders.GMapProvider
            Select Case dt.Rows(i).Item("KURZ").ToString
                Case "CustomWMSMapProvider1"
                    mapProvider = GMap.NET.MapProviders.CustomWMSMapProvider1.Instance
                    GMap.NET.MapProviders.GMapProviders.CustomWMSMap1.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                Case "CustomWMSMapProvider2"
                    mapProvider = GMap.NET.MapProviders.CustomWMSMapProvider2.Instance
                    GMap.NET.MapProviders.GMapProviders.CustomWMSMap2.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                Case "CustomWMSMapProvider3"
                    mapProvider = GMap.NET.MapProviders.CustomWMSMapProvider3.Instance
                    GMap.NET.MapProviders.GMapProviders.CustomWMSMap3.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                Case "CustomWMSMapProvider4"
                    mapProvider = GMap.NET.MapProviders.CustomWMSMapProvider4.Instance
                    GMap.NET.MapProviders.GMapProviders.CustomWMSMap4.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                Case "CustomWMSMapProvider5"
                    mapProvider = GMap.NET.MapProviders.CustomWMSMapProvider5.Instance
                    GMap.NET.MapProviders.GMapProviders.CustomWMSMap5.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                Case "CustomWMTSMapProvider1"
                    mapProvider = GMap.NET.MapProviders.CustomWMTSMapProvider1.Instance
                    GMap.NET.MapProviders.GMapProviders.CustomWMTSMap1.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString
                    GMap.NET.MapProviders.GMapProviders.CustomWMTSMap1.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                Case "CustomWMTSMapProvider2"
                    mapProvider = GMap.NET.MapProviders.CustomWMTSMapProvider2.Instance
                    GMap.NET.MapProviders.GMapProviders.CustomWMTSMap2.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString
                    GMap.NET.MapProviders.GMapProviders.CustomWMTSMap2.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                Case "CustomWMTSMapProvider3"
                    mapProvider = GMap.NET.MapProviders.CustomWMTSMapProvider3.Instance
                    GMap.NET.MapProviders.GMapProviders.CustomWMTSMap3.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString
                    GMap.NET.MapProviders.GMapProviders.CustomWMTSMap3.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                Case "CustomWMTSMapProvider4"
                    mapProvider = GMap.NET.MapProviders.CustomWMTSMapProvider4.Instance
                    GMap.NET.MapProviders.GMapProviders.CustomWMTSMap4.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString
                    GMap.NET.MapProviders.GMapProviders.CustomWMTSMap4.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                Case "CustomWMTSMapProvider5"
                    mapProvider = GMap.NET.MapProviders.CustomWMTSMapProvider5.Instance
                    GMap.NET.MapProviders.GMapProviders.CustomWMTSMap5.CustomServerLetters = dt.Rows(i).Item("SERVER_LETTER").ToString
                    GMap.NET.MapProviders.GMapProviders.CustomWMTSMap5.CustomServerUrl = dt.Rows(i).Item("SERVER_URL").ToString

                Case Else
                    Continue For
            End Select

            Dim mapT As New ZenroRa.MapType(dt.Rows(i).Item("LANG").ToString, mapProvider)
            result.Add(mapT)
        Next

        Return result
    End Function

    ''' <summary>
    ''' Returns the base maps the table allows and selects, in table order, drawn from the providers
    ''' available in the client including the custom ones; when none match, the library's default
    ''' list is returned instead.
    ''' </summary>
    Public Shared Function GetGmapProviders() As List(Of ZenroRa.MapType)
        Dim result As New List(Of ZenroRa.MapType)

        'definierte Maps Laden
        Dim dt As DataTable = C_Data.Table("SELECT T_GMAP_PROVIDER.ID,T_GMAP_PROVIDER.KURZ, T_GMAP_PROVIDER.LANG " &
                                           "FROM T_GMAP_PROVIDER " &
                                           " WHERE ISNULL(T_GMAP_PROVIDER.UNZULASSIG,0)=0 AND ISNULL(T_GMAP_PROVIDER.AUSWAHL,0)=1 " &
                                           " AND ISNULL(T_GMAP_PROVIDER.IS_LAYER,0) =0  " &
                                           " ORDER BY T_GMAP_PROVIDER.LDNR, T_GMAP_PROVIDER.ID")


        ' Alle im Client vorhandenen GMAP Classes auslesen
        Dim lstClientProviders As List(Of ZenroRa.MapType) = ZenroRa.C_GMapComm.GetAllMapProviderList
        ' Alle im Client vorhandenen GMAP Custom Classes  auslesen und anhängen
        Dim lstCustomProviders As List(Of ZenroRa.MapType) = GetGmapCustomMapProviders()
        ' The custom providers are appended so that custom KURZ values in the table can match as
        ' well.
        If lstCustomProviders.Count > 0 Then lstClientProviders.AddRange(lstCustomProviders)

        ' Table rows are ordered by LDNR then ID, with NULL LDNR first as SQL Server sorts NULL
        ' lowest; for each row the first client provider with that MapTag is taken, so result
        ' order follows the table, a KURZ listed twice is added twice, and rows without a client
        ' provider are dropped.
        For i = 0 To dt.Rows.Count - 1
            For j = 0 To lstClientProviders.Count - 1
                Dim bolDBKeyFound As Boolean = False
                If dt.Rows(i).Item("KURZ").ToString = lstClientProviders(j).Map.MapTag Then
                    bolDBKeyFound = True
                End If

                ' This runs for every provider examined, matched or not, so NavLogMapDeProvider
                ' gets its user name assigned whenever the inner loop reaches it.
                Select Case lstClientProviders(j).Map.MapTag

                    Case "NavLogMapDeProvider"
                        'Benutzer für Kartenserver
                        If C_Optionen.GetText("GMAP_NAVLOG_LAT") = "1" And C_Optionen.GetText("GMAP_NAVLOG_LAT_USER") <> "" Then
                            lstClientProviders(j).UserName = C_Optionen.GetText("GMAP_NAVLOG_LAT_USER")
                        Else
                            If C_Optionen.GetText("GMAP_NAVLOG_USER") <> "" Then
                                lstClientProviders(j).UserName = C_Optionen.GetText("GMAP_NAVLOG_USER")

                            Else
                                bolDBKeyFound = False
                            End If
                        End If

                    Case Else

                End Select


                If bolDBKeyFound Then
                    result.Add(lstClientProviders(j))
                    Exit For
                End If
            Next
        Next
        dt = Nothing

        If result.Count = 0 Then
            result = ZenroRa.C_GMapComm.GetDefMapProviderList()
        End If

        Return result

    End Function

    ''' <summary>
    ''' Reads the current user's tooltip flag; a NULL value becomes False through ISNULL, and a
    ''' missing user row also returns False.
    ''' </summary>
    Public Shared Function GetTooltipVisibility() As Boolean
        GetTooltipVisibility = False
        Dim dt As DataTable = C_Data.Table("SELECT ISNULL(GMAP_TOOLTIP_VISIBLE,0) GMAP_TOOLTIP_VISIBLE FROM USERS WHERE ID=0" & C_SharedData.ID_User)

        If dt.Rows.Count > 0 Then
            GetTooltipVisibility = CBool(dt.Rows(0).Item(0))
        Else
            dt = Nothing
        End If

    End Function
    ''' <summary>
    ''' Stores the flag as 1 or 0 for the current user and returns True once ExecuteSQL returns,
    ''' whether or not a row was updated.
    ''' </summary>
    Public Shared Function SetTooltipVisibility(bolvalue As Boolean) As Boolean
        Call C_Data.ExecuteSQL("UPDATE USERS SET GMAP_TOOLTIP_VISIBLE = " & If(bolvalue, "1", "0") & " WHERE ID=0" & C_SharedData.ID_User)
        SetTooltipVisibility = True

    End Function

    ''' <summary>Keeps the user's choice to show the map tooltips (the map's TooltipVisibilityChanged passes it).</summary>
    Public Shared Function SetMapTooltips(bolvalue As Boolean) As Boolean
        Return SetTooltipVisibility(bolvalue)
    End Function

    ''' <summary>
    ''' Stores the provider's MapTag as the user's GMAP_PROVIDER, the same key GetGmapProviders
    ''' matches against KURZ, and returns True once ExecuteSQL returns.
    ''' </summary>
    Public Shared Function SetUserMapProvider(provider As GMap.NET.MapProviders.GMapProvider) As Boolean

        Call C_Data.ExecuteSQL("UPDATE USERS SET GMAP_PROVIDER = '" & provider.MapTag & "' WHERE ID=0" & C_SharedData.ID_User)
        SetUserMapProvider = True

    End Function

    ''' <summary>
    ''' Returns a C_CoordWGS84 with empty texts when either input is empty or exactly "0" or the
    ''' conversion yields an empty point; "0.0" does not count as zero. strSrid must convert with
    ''' CInt.
    ''' </summary>
    Public Shared Function TransformCoordinateToWGS84(strLat As String, strLng As String, strSrid As String) As GalleZa.C_CoordWGS84
        Dim _CoordWGS84 As New GalleZa.C_CoordWGS84("", "")
        If Not (strLat = "0" Or strLng = "0") AndAlso (strLat <> "" AndAlso strLng <> "") Then
            Dim ptGeoData As New GalleZa.C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
            Dim ptGeo As GalleZa.GeoPoint = ptGeoData.ConvertToWGS84(New GalleZa.GeoPoint(strLat, strLng), CInt(strSrid))
            If ptGeo.IsEmpty = False Then
                _CoordWGS84 = New GalleZa.C_CoordWGS84(CStr(ptGeo.Wgs84_Latit), CStr(ptGeo.Wgs84_Longit))
            End If
        End If
        Return _CoordWGS84
    End Function

    ''' <summary>
    ''' Area of the drawn polygon as computed by the database function dbo.GetPolygonArea: the
    ''' points are turned into a geometry SQL literal by a C_GeoData for SRID 4326 and evaluated in
    ''' one query. Fewer than three points, no result row or NULL give 0, and the Decimal result is
    ''' widened to Double on return.
    ''' </summary>
    Public Shared Function GetPolygonArea(points As List(Of GMap.NET.PointLatLng)) As Double

        Dim Flaecheqm As Decimal = 0.0
        'transformation in Planare Geometrie
        Dim ptGeoData As New GalleZa.C_GeoData(4326)
        'Punkte zu Geopoint laden
        Dim lstGeoPoints As New List(Of GalleZa.GeoPoint)
        For i = 0 To points.Count - 1
            lstGeoPoints.Add(New GalleZa.GeoPoint(CStr(points(i).Lat), CStr(points(i).Lng)))
        Next
        If lstGeoPoints.Count < 3 Then
            Return 0.0
        End If
        Dim strGeoSQLGeometry As String
        strGeoSQLGeometry = ptGeoData.GetSQL_Geometry_Polygon(lstGeoPoints)
        Dim dtSaveResult As DataTable = C_Data.Table(" DECLARE @g geometry = " & strGeoSQLGeometry & " Select  dbo.GetPolygonArea(@g)  As FLAECHE  ")

        If dtSaveResult.Rows.Count > 0 Then
            If dtSaveResult.Rows(0).Item(0).ToString = "" Then
                Flaecheqm = 0
            Else
                Flaecheqm = CDec(dtSaveResult.Rows(0).Item(0))
            End If
        End If

        dtSaveResult = Nothing
        Return Flaecheqm

    End Function
    ''' <summary>
    ''' Highlights the overlay objects whose tag ID_TABLE is in listIDs and returns their points:
    ''' polygon and route points first, then marker positions. Every polygon, route and marker in
    ''' the overlay must carry a tag that converts to GeoTag, otherwise the CType in these filters
    ''' throws.
    ''' </summary>
    Public Shared Function SelectGeoObjects(listIDs As List(Of String), ByRef gOverlay As GMap.NET.WindowsForms.GMapOverlay) As List(Of GMap.NET.PointLatLng)

        Dim result As New List(Of GMap.NET.PointLatLng)
        'Polygons
        Dim lstGMapPolygon As List(Of GMap.NET.WindowsForms.GMapPolygon) = (From p In gOverlay.Polygons Where listIDs.Contains(CType(p.Tag, ZenroRa.GeoTag).ID_TABLE) Select p).ToList
        ' Selected items are removed before the remaining ones are set to the inactive look, then
        ' added back with the active look, so they end up last in each collection.
        For j = 0 To lstGMapPolygon.Count - 1
            result.AddRange(lstGMapPolygon(j).Points)
            gOverlay.Polygons.Remove(lstGMapPolygon(j))
        Next
        'Routes
        Dim lstGMapRoutes As List(Of GMap.NET.WindowsForms.GMapRoute) = (From r In gOverlay.Routes Where listIDs.Contains(CType(r.Tag, ZenroRa.GeoTag).ID_TABLE) Select r).ToList
        For j = 0 To lstGMapRoutes.Count - 1
            result.AddRange(lstGMapRoutes(j).Points)
            gOverlay.Routes.Remove(lstGMapRoutes(j))
        Next
        'Poi
        Dim lstGMarker As List(Of GMap.NET.WindowsForms.GMapMarker) = (From m In gOverlay.Markers Where listIDs.Contains(CType(m.Tag, ZenroRa.GeoTag).ID_TABLE) Select m).ToList
        For j = 0 To lstGMarker.Count - 1
            gOverlay.Markers.Remove(lstGMarker(j))
        Next

        For j = 0 To gOverlay.Polygons.Count - 1
            SetPolygonAppearance(gOverlay.Polygons(j), False)
        Next
        For j = 0 To gOverlay.Routes.Count - 1
            SetLineAppearance(gOverlay.Routes(j), False)
        Next
        ' Only labels and GMarkerGoogle markers change appearance; other marker types keep their
        ' look.
        For j = 0 To gOverlay.Markers.Count - 1
            If TypeOf (gOverlay.Markers(j)) Is GMap.NET.WindowsForms.Markers.GMapMarkerLabel Then
                SetTextAppearance(CType(gOverlay.Markers(j), GMap.NET.WindowsForms.Markers.GMapMarkerLabel), False)
            ElseIf TypeOf (gOverlay.Markers(j)) Is GMap.NET.WindowsForms.Markers.GMarkerGoogle Then
                SetPoiAppearance(gOverlay.Markers(j), False)
            End If
        Next

        'Highlighted Objects
        For j = 0 To lstGMapPolygon.Count - 1
            SetPolygonAppearance(lstGMapPolygon(j), True)
            gOverlay.Polygons.Add(lstGMapPolygon(j))
        Next
        For j = 0 To lstGMapRoutes.Count - 1
            SetLineAppearance(lstGMapRoutes(j), True)
            gOverlay.Routes.Add(lstGMapRoutes(j))
        Next
        For j = 0 To lstGMarker.Count - 1
            result.Add(lstGMarker(j).Position)
            gOverlay.Markers.Add(lstGMarker(j))
            If TypeOf (lstGMarker(j)) Is GMap.NET.WindowsForms.Markers.GMapMarkerLabel Then
                SetTextAppearance(CType(lstGMarker(j), GMap.NET.WindowsForms.Markers.GMapMarkerLabel), True)
            ElseIf TypeOf (lstGMarker(j)) Is GMap.NET.WindowsForms.Markers.GMarkerGoogle Then
                SetPoiAppearance(lstGMarker(j), True)
            End If
        Next

        Return result
    End Function


    ''' <summary>
    ''' Same as the list overload, but matches ID_TABLE against the single value id_Kopf.
    ''' </summary>
    Public Shared Function SelectGeoObjects(id_Kopf As Integer, ByRef gOverlay As GMap.NET.WindowsForms.GMapOverlay) As List(Of GMap.NET.PointLatLng)
        Dim result As New List(Of GMap.NET.PointLatLng)
        'Polygons
        Dim lstGMapPolygon As List(Of GMap.NET.WindowsForms.GMapPolygon) = (From p In gOverlay.Polygons Where CType(p.Tag, ZenroRa.GeoTag).ID_TABLE = id_Kopf Select p).ToList
        For j = 0 To lstGMapPolygon.Count - 1
            result.AddRange(lstGMapPolygon(j).Points)
            gOverlay.Polygons.Remove(lstGMapPolygon(j))
        Next
        'Routes
        Dim lstGMapRoutes As List(Of GMap.NET.WindowsForms.GMapRoute) = (From r In gOverlay.Routes Where CType(r.Tag, ZenroRa.GeoTag).ID_TABLE = id_Kopf Select r).ToList
        For j = 0 To lstGMapRoutes.Count - 1
            result.AddRange(lstGMapRoutes(j).Points)
            gOverlay.Routes.Remove(lstGMapRoutes(j))
        Next
        'Poi
        Dim lstGMarker As List(Of GMap.NET.WindowsForms.GMapMarker) = (From m In gOverlay.Markers Where CType(m.Tag, ZenroRa.GeoTag).ID_TABLE = id_Kopf Select m).ToList
        For j = 0 To lstGMarker.Count - 1
            gOverlay.Markers.Remove(lstGMarker(j))
        Next

        For j = 0 To gOverlay.Polygons.Count - 1
            SetPolygonAppearance(gOverlay.Polygons(j), False)
        Next
        For j = 0 To gOverlay.Routes.Count - 1
            SetLineAppearance(gOverlay.Routes(j), False)
        Next
        For j = 0 To gOverlay.Markers.Count - 1
            If TypeOf (gOverlay.Markers(j)) Is GMap.NET.WindowsForms.Markers.GMapMarkerLabel Then
                SetTextAppearance(CType(gOverlay.Markers(j), GMap.NET.WindowsForms.Markers.GMapMarkerLabel), False)
            ElseIf TypeOf (gOverlay.Markers(j)) Is GMap.NET.WindowsForms.Markers.GMarkerGoogle Then
                SetPoiAppearance(gOverlay.Markers(j), False)
            End If
        Next
        'Highlighted Objects
        For j = 0 To lstGMapPolygon.Count - 1
            SetPolygonAppearance(lstGMapPolygon(j), True)
            gOverlay.Polygons.Add(lstGMapPolygon(j))
        Next
        For j = 0 To lstGMapRoutes.Count - 1
            SetLineAppearance(lstGMapRoutes(j), True)
            gOverlay.Routes.Add(lstGMapRoutes(j))
        Next
        For j = 0 To lstGMarker.Count - 1
            result.Add(lstGMarker(j).Position)
            gOverlay.Markers.Add(lstGMarker(j))
            If TypeOf (lstGMarker(j)) Is GMap.NET.WindowsForms.Markers.GMapMarkerLabel Then
                SetTextAppearance(CType(lstGMarker(j), GMap.NET.WindowsForms.Markers.GMapMarkerLabel), True)
            ElseIf TypeOf (lstGMarker(j)) Is GMap.NET.WindowsForms.Markers.GMarkerGoogle Then
                SetPoiAppearance(lstGMarker(j), True)
            End If
        Next
        Return result
    End Function


    ''' <summary>
    ''' Draws each geometry row of dt onto gOverlay as label, POI marker, polygons or routes,
    ''' converted to WGS84, with a GeoTag built from ID_TABLE_GEO, ID_TABLE and ID_GEO_POSITION.
    ''' </summary>
    Public Shared Sub AddGeoObjects(dt As DataTable, ByRef gOverlay As GMap.NET.WindowsForms.GMapOverlay)
        ' Expected columns: GEO_BINARY, SRID, TYP, INFO, ID_TABLE_GEO, ID_TABLE, ID_GEO_POSITION,
        ' and ID for the error message; SYMBOL is optional.
        Dim intSrid As Integer = C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")
        Dim bolPOIsymbol = dt.Columns.Contains("SYMBOL")

        Dim ii As Integer = 0
        Try
            For i = 0 To dt.Rows.Count - 1
                ii = i ' für die Fehlermeldung

                ' Rows without geometry are skipped; each geometry is converted from its own row
                ' SRID to WGS84.
                If IsDBNull(dt.Rows(i).Item("GEO_BINARY")) = False Then
                    Dim ptGeoData As New GalleZa.C_GeoData(intSrid)
                    Dim ptGeo As GalleZa.GeoObject = ptGeoData.ConvertToWGS84(dt.Rows(i).Item("GEO_BINARY"), dt.Rows(i).Item("SRID"))
                    If ptGeo.IsEmpty = False Then
                        ' A POINT uses only the first point of its first element; TYP TEXT makes a
                        ' text label, any other TYP a POI marker.
                        If ptGeo.GeoTyp = "POINT" Then
                            Dim ptCenter As GMap.NET.PointLatLng = New GMap.NET.PointLatLng(ptGeo.GeoElements(0).geoPoints.Item(0).Wgs84_Latit, ptGeo.GeoElements(0).geoPoints.Item(0).Wgs84_Longit)
                            If dt.Rows(i).Item("TYP").ToString = "TEXT" Then
                                Dim ptText As GMap.NET.WindowsForms.Markers.GMapMarkerLabel = ZenroRa.C_GMapComm.SetTextfield(ptCenter, dt.Rows(i).Item("INFO").ToString, New ZenroRa.GeoTag("TEXT", dt.Rows(i).Item("ID_TABLE_GEO").ToString, dt.Rows(i).Item("ID_TABLE").ToString, dt.Rows(i).Item("ID_GEO_POSITION").ToString), gOverlay)
                                SetTextAppearance(ptText, False)
                            Else
                                Dim geoTagP As New ZenroRa.GeoTagPOI("POINT", dt.Rows(i).Item("ID_TABLE_GEO").ToString, dt.Rows(i).Item("ID_TABLE").ToString, dt.Rows(i).Item("ID_GEO_POSITION").ToString)
                                geoTagP.PoiSymbol = GetPoiMarkerIcon(True)
                                geoTagP.PoiSymbolInactive = GetPoiMarkerIcon(False)
                                ' A non-empty SYMBOL replaces only the inactive symbol, looked up
                                ' by name; the active symbol stays the configured one.
                                If bolPOIsymbol Then
                                    If dt.Rows(i).Item("SYMBOL").ToString <> "" Then

                                        geoTagP.SymbolName = dt.Rows(i).Item("SYMBOL").ToString
                                        geoTagP.PoiSymbolInactive = GMap.NET.WindowsForms.Markers.GMarkerGoogle.GetGMarkerTypeByName(dt.Rows(i).Item("SYMBOL").ToString)
                                    End If
                                End If
                                Dim ptText As GMap.NET.WindowsForms.GMapMarker = ZenroRa.C_GMapComm.SetPoint(ptCenter, dt.Rows(i).Item("INFO").ToString, geoTagP, gOverlay)
                                SetPoiAppearance(ptText, False)
                                Dim mkrTed As GMap.NET.WindowsForms.Markers.GMarkerGoogle = CType(ptText, GMap.NET.WindowsForms.Markers.GMarkerGoogle)
                            End If

                        ElseIf ptGeo.GeoTyp = "POLYGON" Then
                            ' Each element of a multi-part polygon becomes its own GMapPolygon
                            ' with an identical tag, so selecting by ID_TABLE picks up all parts.
                            For j = 0 To ptGeo.GeoElements.Count - 1
                                Dim lstPL As New List(Of GMap.NET.PointLatLng)
                                For k = 0 To ptGeo.GeoElements(j).geoPoints.Count - 1
                                    Dim ptPgn As New GMap.NET.PointLatLng
                                    ptPgn.Lat = ptGeo.GeoElements(j).geoPoints.Item(k).Wgs84_Latit
                                    ptPgn.Lng = ptGeo.GeoElements(j).geoPoints.Item(k).Wgs84_Longit
                                    lstPL.Add(ptPgn)
                                Next

                                Dim ptROUTE_Verbindung As New GMap.NET.WindowsForms.GMapPolygon(lstPL, "VerbindungsPolygon")
                                ptROUTE_Verbindung.Tag = New ZenroRa.GeoTag("POLYGON", dt.Rows(i).Item("ID_TABLE_GEO").ToString, dt.Rows(i).Item("ID_TABLE").ToString, dt.Rows(i).Item("ID_GEO_POSITION").ToString)
                                ' A numeric ID_TABLE_GEO gets the inactive look; an empty or
                                ' non-numeric one is drawn active from the start.
                                If IsNumeric(dt.Rows(i).Item("ID_TABLE_GEO").ToString) Then
                                    SetPolygonAppearance(ptROUTE_Verbindung, False)
                                Else
                                    SetPolygonAppearance(ptROUTE_Verbindung, True)
                                End If

                                ptROUTE_Verbindung.IsHitTestVisible = True
                                gOverlay.Polygons.Add(ptROUTE_Verbindung)

                            Next

                        ElseIf ptGeo.GeoTyp = "LINE" Then
                            For j = 0 To ptGeo.GeoElements.Count - 1
                                Dim lstPL As New List(Of GMap.NET.PointLatLng)
                                For k = 0 To ptGeo.GeoElements(j).geoPoints.Count - 1
                                    Dim ptPgn As New GMap.NET.PointLatLng
                                    ptPgn.Lat = ptGeo.GeoElements(j).geoPoints.Item(k).Wgs84_Latit
                                    ptPgn.Lng = ptGeo.GeoElements(j).geoPoints.Item(k).Wgs84_Longit
                                    lstPL.Add(ptPgn)
                                Next

                                Dim ptROUTE_Verbindung As New GMap.NET.WindowsForms.GMapRoute(lstPL, "VerbindungsPolygon")
                                ' Line parts get ID_GEO_POSITION suffixed with _ and the part
                                ' index, e.g. 42_0 and 42_1, so each route tag is distinct;
                                ' CloneMap removes them by matching that prefix.
                                ptROUTE_Verbindung.Tag = New ZenroRa.GeoTag(
                                    "LINESTRING",
                                    dt.Rows(i).Item("ID_TABLE_GEO").ToString,
                                    dt.Rows(i).Item("ID_TABLE").ToString,
                                    dt.Rows(i).Item("ID_GEO_POSITION").ToString & "_" & j)
                                If IsNumeric(dt.Rows(i).Item("ID_TABLE_GEO").ToString) Then
                                    SetLineAppearance(ptROUTE_Verbindung, False)
                                Else
                                    SetLineAppearance(ptROUTE_Verbindung, True)
                                End If

                                ptROUTE_Verbindung.IsHitTestVisible = True
                                gOverlay.Routes.Add(ptROUTE_Verbindung)

                            Next
                        End If
                    End If
                End If
            Next
        Catch wex As Exception
            wex.ToString()
            ' The first failing row ends the loop: objects from earlier rows stay on the overlay,
            ' and the message names the failing row's ID.
            Call C_MssgBox.ucMssgBox("Fehler Geoobjekte [ ID: " & dt.Rows(ii).Item("ID").ToString & "]: " & vbNewLine & wex.Message, ucMssgBoxTyp.err, "", "")
        End Try

    End Sub

#End Region

#Region "Default Appearance"
    ''' <summary>
    ''' Takes fill and stroke from the PolygonActive settings when active, otherwise from Polygon.
    ''' </summary>
    Public Shared Sub SetPolygonAppearance(ByRef _pol As GMap.NET.WindowsForms.GMapPolygon, IsActive As Boolean)
        Dim poSet As LanreTo.C_SettingsPolygon
        If IsActive Then
            poSet = C_AppSettings.PolygonActive
            _pol.Fill = poSet.Background
            _pol.Stroke = poSet.Border
        Else
            poSet = C_AppSettings.Polygon
            _pol.Fill = poSet.Background
            _pol.Stroke = poSet.Border
        End If
        poSet = Nothing
    End Sub
    ''' <summary>
    ''' A single pen of width 7, green at alpha 144 of 255 (about 56% opaque), shared by every
    ''' active route, so no single route may dispose it.
    ''' </summary>
    Private Shared ReadOnly ActiveLineStroke As New Pen(Color.FromArgb(144, Color.Green), 7)
    ''' <summary>
    ''' Active routes get the shared green pen, inactive ones GMapRoute.DefaultStroke.
    ''' </summary>
    Public Shared Sub SetLineAppearance(ByRef _route As GMap.NET.WindowsForms.GMapRoute, IsActive As Boolean)
        If IsActive Then
            _route.Stroke = ActiveLineStroke
        Else
            _route.Stroke = GMap.NET.WindowsForms.GMapRoute.DefaultStroke
        End If
    End Sub
    ''' <summary>
    ''' A marker whose tag is a GeoTagPOI takes its PoiSymbol or PoiSymbolInactive directly when
    ''' set; that path casts to GMarkerGoogle and leaves the tooltip font unchanged. All other
    ''' markers, and empty symbols, go to SetPoiAppearanceDefault.
    ''' </summary>
    Public Shared Sub SetPoiAppearance(ByRef _marker As GMap.NET.WindowsForms.GMapMarker, IsActive As Boolean)

        If _marker.Tag IsNot Nothing AndAlso TypeOf _marker.Tag Is ZenroRa.GeoTagPOI Then
            If IsActive Then
                If String.IsNullOrEmpty(CType(_marker.Tag, ZenroRa.GeoTagPOI).PoiSymbol) Then
                    Call SetPoiAppearanceDefault(_marker, IsActive)
                Else
                    CType(_marker, GMap.NET.WindowsForms.Markers.GMarkerGoogle).Type = CType(_marker.Tag, ZenroRa.GeoTagPOI).PoiSymbol
                End If
            Else
                If String.IsNullOrEmpty(CType(_marker.Tag, ZenroRa.GeoTagPOI).PoiSymbolInactive) Then
                    Call SetPoiAppearanceDefault(_marker, IsActive)
                Else
                    CType(_marker, GMap.NET.WindowsForms.Markers.GMarkerGoogle).Type = CType(_marker.Tag, ZenroRa.GeoTagPOI).PoiSymbolInactive
                End If

            End If
        Else
            Call SetPoiAppearanceDefault(_marker, IsActive)
        End If

    End Sub
    ''' <summary>
    ''' Gives a marker without tooltip its WGS84 coordinates as tooltip text, which the font
    ''' assignments below rely on; then applies the POIActive or POI tooltip font and, for
    ''' GMarkerGoogle, the configured icon.
    ''' </summary>
    Private Shared Sub SetPoiAppearanceDefault(ByRef _marker As GMap.NET.WindowsForms.GMapMarker, IsActive As Boolean)
        If _marker.ToolTip Is Nothing Then
            _marker.ToolTipText = New GalleZa.C_CoordWGS84(CStr(_marker.Position.Lat), CStr(_marker.Position.Lng)).ToString()
        End If
        If IsActive Then
            Dim poSet As LanreTo.C_SettingsPOI = C_AppSettings.POIActive
            _marker.ToolTip.Font = poSet.ToolTipFont
            poSet = Nothing
        Else
            Dim poSet As LanreTo.C_SettingsPOI = C_AppSettings.POI
            _marker.ToolTip.Font = poSet.ToolTipFont
            poSet = Nothing
        End If
        If TypeOf _marker Is GMap.NET.WindowsForms.Markers.GMarkerGoogle Then
            CType(_marker, GMap.NET.WindowsForms.Markers.GMarkerGoogle).Type = GetPoiMarkerIcon(IsActive)
        End If
    End Sub
    Public Shared Sub SetTextAppearance(ByRef _markertext As GMap.NET.WindowsForms.Markers.GMapMarkerLabel, Optional IsActive As Boolean = True)
        If IsActive Then
            ' A new semi-transparent green brush (alpha 155) is created per call; inactive labels
            ' go back to the library default fill.
            _markertext.Fill = New SolidBrush(Color.FromArgb(155, Color.Green))
        Else
            _markertext.Fill = GMap.NET.WindowsForms.Markers.GMapMarkerLabel.DefaultFill
        End If
    End Sub

    Public Shared Function GetPoiMarker(markerPosition As GMap.NET.PointLatLng) As GMap.NET.WindowsForms.GMapMarker
        ' Markers built by this overload start active.
        Return GetPoiMarker(markerPosition, True)
    End Function
    Public Shared Function GetPoiMarker(markerPosition As GMap.NET.PointLatLng, IsActive As Boolean) As GMap.NET.WindowsForms.GMapMarker
        ' yellow_pushpin is only a starting value: the marker has no tag, so SetPoiAppearance
        ' replaces it with the configured icon for IsActive.
        Dim marker As GMap.NET.WindowsForms.GMapMarker = New GMap.NET.WindowsForms.Markers.GMarkerGoogle(markerPosition, GMap.NET.WindowsForms.Markers.GMarkerGoogleType.yellow_pushpin)
        Call SetPoiAppearance(marker, IsActive)
        Return CType(marker, GMap.NET.WindowsForms.Markers.GMarkerGoogle)
    End Function
    Public Shared Function GetPoiMarkerIcon(IsActive As Boolean) As GMap.NET.WindowsForms.Markers.GMarkerGoogleType
        If IsActive Then
            ' The icon is looked up by the configured name, with yellow_pushpin for active and
            ' green_small for inactive passed as the default types.
            Return GMap.NET.WindowsForms.Markers.GMarkerGoogle.GetGMarkerTypeByName(C_AppSettings.POIActive.MarkerIconName, GMap.NET.WindowsForms.Markers.GMarkerGoogleType.yellow_pushpin)
        Else
            Return GMap.NET.WindowsForms.Markers.GMarkerGoogle.GetGMarkerTypeByName(C_AppSettings.POI.MarkerIconName, GMap.NET.WindowsForms.Markers.GMarkerGoogleType.green_small)
        End If
    End Function

#End Region

#Region "Copy Layers"
    ''' <summary>
    ''' Builds an overlay whose Id is the original's plus _COPY, holding new markers, routes and
    ''' polygons rebuilt from the originals' positions, points, tags and tooltip texts. With
    ''' bolPreserveIcons the original fills, strokes and icons are kept; without it polygons get the
    ''' inactive Polygon settings and POI icons follow the tag rules below. Items are collected
    ''' first and added as markers, routes, polygons.
    ''' </summary>
    Public Shared Function CopyOverlay(origOveraly As GMap.NET.WindowsForms.GMapOverlay, bolPreserveIcons As Boolean) As GMap.NET.WindowsForms.GMapOverlay

        Dim rtnMarkers As New List(Of GMap.NET.WindowsForms.GMapMarker)
        Dim rtnLine As New List(Of GMap.NET.WindowsForms.GMapRoute)
        Dim rtnPolygon As New List(Of GMap.NET.WindowsForms.GMapPolygon)

        Dim overlay As New GMap.NET.WindowsForms.GMapOverlay(origOveraly.Id & "_COPY")
        'POIs

        For i = 0 To origOveraly.Markers.Count - 1
            If TypeOf origOveraly.Markers(i) Is GMap.NET.WindowsForms.Markers.GMapMarkerLabel Then 'Text

                Dim tmpMarkerText As New GMap.NET.WindowsForms.Markers.GMapMarkerLabel(origOveraly.Markers(i).Position, origOveraly.Markers(i).ToolTipText)
                tmpMarkerText.Tag = origOveraly.Markers(i).Tag
                If bolPreserveIcons Then
                    tmpMarkerText.Fill = CType(origOveraly.Markers(i), GMap.NET.WindowsForms.Markers.GMapMarkerLabel).Fill
                End If
                rtnMarkers.Add(tmpMarkerText)

            ElseIf TypeOf origOveraly.Markers(i) Is GMap.NET.WindowsForms.Markers.GMapMarkerInfo Then
                'Für die Olverlay Mitarbeiter als Label
                Dim mark As GMap.NET.WindowsForms.Markers.GMapMarkerInfo = CType(origOveraly.Markers(i), GMap.NET.WindowsForms.Markers.GMapMarkerInfo)
                ' Info markers are rebuilt around the original's InnerMarker object and take its
                ' tag and tooltip text, not those of the outer marker.
                Dim tmpMarkerText As New GMap.NET.WindowsForms.Markers.GMapMarkerInfo(mark.InnerMarker, origOveraly.Markers(i).Position, mark.InnerMarker.ToolTipText)
                tmpMarkerText.Tag = mark.InnerMarker.Tag
                If bolPreserveIcons Then
                    tmpMarkerText.TextFill = CType(origOveraly.Markers(i), GMap.NET.WindowsForms.Markers.GMapMarkerInfo).TextFill
                    tmpMarkerText.Fill = CType(origOveraly.Markers(i), GMap.NET.WindowsForms.Markers.GMapMarkerInfo).Fill
                End If
                rtnMarkers.Add(tmpMarkerText)

            Else                                                 'POI
                'bolPreserveIcons = false | Icons nach MarkerTag bestimmen oder RedPin nehmen
                'bolPreserveIcons = True  | Immer Original übernehmen
                Dim markerGoogleType As GMap.NET.WindowsForms.Markers.GMarkerGoogleType = GetPoiMarkerIcon(False)
                ' Icon rules without preservation: the inactive POI icon, blue_dot for a GeoTagPOI
                ' of GeoTyp PICTURE, arrow for another GeoTag whose GeoTyp is not POINT. GeoTagPOI
                ' is tested first, so POI tags never reach the arrow rule.
                If TypeOf origOveraly.Markers(i).Tag Is ZenroRa.GeoTagPOI Then
                    If CType(origOveraly.Markers(i).Tag, ZenroRa.GeoTag).GeoTyp = "PICTURE" Then
                        markerGoogleType = GMap.NET.WindowsForms.Markers.GMarkerGoogleType.blue_dot
                    End If
                ElseIf TypeOf origOveraly.Markers(i).Tag Is ZenroRa.GeoTag Then
                    If CType(origOveraly.Markers(i).Tag, ZenroRa.GeoTag).GeoTyp <> "POINT" Then
                        markerGoogleType = GMap.NET.WindowsForms.Markers.GMarkerGoogleType.arrow
                    End If
                End If

                If bolPreserveIcons Then
                    ' With preservation the original type overrides the tag rules; this cast
                    ' requires every marker that is neither label nor info marker to be a
                    ' GMarkerGoogle.
                    markerGoogleType = CType(origOveraly.Markers(i), GMap.NET.WindowsForms.Markers.GMarkerGoogle).Type
                End If


                Dim tmpMarkerPoi As New GMap.NET.WindowsForms.Markers.GMarkerGoogle(origOveraly.Markers(i).Position, markerGoogleType)
                tmpMarkerPoi.Tag = origOveraly.Markers(i).Tag
                tmpMarkerPoi.ToolTipText = origOveraly.Markers(i).ToolTipText
                tmpMarkerPoi.ToolTipMode = origOveraly.Markers(i).ToolTipMode

                rtnMarkers.Add(tmpMarkerPoi)
            End If
        Next


        For i = 0 To origOveraly.Routes.Count - 1
            Dim pts As List(Of GMap.NET.PointLatLng) = origOveraly.Routes(i).Points
            Dim tmpRoute As New GMap.NET.WindowsForms.GMapRoute(pts, origOveraly.Routes(i).Name)
            tmpRoute.Tag = origOveraly.Routes(i).Tag
            If bolPreserveIcons Then
                ' Without preservation the route keeps the stroke the GMapRoute constructor gave
                ' it.
                tmpRoute.Stroke = origOveraly.Routes(i).Stroke
            End If
            rtnLine.Add(tmpRoute)
        Next
        For i = 0 To origOveraly.Polygons.Count - 1
            Dim pts As List(Of GMap.NET.PointLatLng) = origOveraly.Polygons(i).Points
            Dim tmpPolygon As New GMap.NET.WindowsForms.GMapPolygon(pts, origOveraly.Polygons(i).Name)
            tmpPolygon.Tag = origOveraly.Polygons(i).Tag
            ' The TextPolygon text is carried over in both modes.
            tmpPolygon.TextPolygon = origOveraly.Polygons(i).TextPolygon
            If bolPreserveIcons Then
                tmpPolygon.Fill = origOveraly.Polygons(i).Fill
                tmpPolygon.Stroke = origOveraly.Polygons(i).Stroke
            Else
                Dim poSet As LanreTo.C_SettingsPolygon = C_AppSettings.Polygon
                tmpPolygon.Fill = poSet.Background
                tmpPolygon.Stroke = poSet.Border
                poSet = Nothing
            End If
            rtnPolygon.Add(tmpPolygon)
        Next


        For i = 0 To rtnMarkers.Count - 1
            overlay.Markers.Add(rtnMarkers(i))
        Next
        For i = 0 To rtnLine.Count - 1
            overlay.Routes.Add(rtnLine(i))
        Next
        For i = 0 To rtnPolygon.Count - 1
            overlay.Polygons.Add(rtnPolygon(i))
        Next

        Return overlay

    End Function


    Public Shared Function CopyOverlay(origOveraly As GMap.NET.WindowsForms.GMapOverlay) As GMap.NET.WindowsForms.GMapOverlay

        Return CopyOverlay(origOveraly, False)

    End Function
#End Region

#Region "Map structure Copy"
    ''' <summary>
    ''' Captures the map's zoom, center, provider, layers and access mode plus copies of all
    ''' overlays with icons preserved into a MapSettings; a non-empty GeoPosID_ignore leaves that
    ''' geo position's objects out of the copies. Zoom goes through CInt, which rounds halves to
    ''' even, e.g. 12.5 gives 12 and 13.5 gives 14.
    ''' </summary>
    Public Shared Function CloneMap(ucMap As ZenroRa.ucGMap, GeoPosID_ignore As String) As MapSettings

        Dim rtnMap As New MapSettings
        With ucMap.Map
            rtnMap.MapZoom = CInt(.Zoom)
            rtnMap.MapCenterPoint = .Position
            rtnMap.Map = .MapProvider
            rtnMap.Layers = .MapProvider.Layers
            ' Only CacheOnly and ServerOnly are named; any other access mode is stored as an empty
            ' string.
            rtnMap.MapMode = If(.Manager.Mode = GMap.NET.AccessMode.CacheOnly, "CACHE",
                              If(.Manager.Mode = GMap.NET.AccessMode.ServerOnly, "SERVER",
                              ""))
        End With
        For i = 0 To ucMap.Map.Overlays.Count - 1
            Dim newOverlay As GMap.NET.WindowsForms.GMapOverlay = CopyOverlay(ucMap.Map.Overlays(i), True)

            If GeoPosID_ignore <> "" Then 'Alle Objekte der gegebenen ID entfernen
                ' Loops run backwards so a removal does not shift items still to be checked.
                ' Routes also match the part suffix from AddGeoObjects, e.g. ignoring 42 removes
                ' 42, 42_0 and 42_1 but not 420; every tag must convert to GeoTag.
                For js = newOverlay.Routes.Count - 1 To 0 Step -1
                    If CType(newOverlay.Routes(js).Tag, ZenroRa.GeoTag).ID_GEO_POSITION = GeoPosID_ignore OrElse CType(newOverlay.Routes(js).Tag, ZenroRa.GeoTag).ID_GEO_POSITION.StartsWith(GeoPosID_ignore & "_", StringComparison.Ordinal) Then
                        newOverlay.Routes.Remove(newOverlay.Routes(js))
                    End If
                Next
                For jp = newOverlay.Polygons.Count - 1 To 0 Step -1
                    If CType(newOverlay.Polygons(jp).Tag, ZenroRa.GeoTag).ID_GEO_POSITION = GeoPosID_ignore Then
                        newOverlay.Polygons.Remove(newOverlay.Polygons(jp))
                    End If
                Next
                For jM = newOverlay.Markers.Count - 1 To 0 Step -1
                    If CType(newOverlay.Markers(jM).Tag, ZenroRa.GeoTag).ID_GEO_POSITION = GeoPosID_ignore Then
                        newOverlay.Markers.Remove(newOverlay.Markers(jM))
                    End If
                Next
            End If

            rtnMap.Overlays.Add(newOverlay)
        Next
        Return rtnMap

    End Function
    Public Shared Function CloneMap(ucMap As ZenroRa.ucGMap) As MapSettings
        Return CloneMap(ucMap, "")
    End Function


    ''' <summary>
    ''' Snapshot returned by CloneMap; Layers and Overlays start as empty lists and MapMode as an
    ''' empty string, so a new instance has no Nothing collections before CloneMap fills it.
    ''' </summary>
    Public Class MapSettings
        Public Property MapMode As String = ""
        Public Property MapCenterPoint As GMap.NET.PointLatLng
        Public Property MapZoom As Integer
        Public Property Map As GMap.NET.MapProviders.GMapProvider
        Public Property Layers As New List(Of GMap.NET.MapProviders.GMapProvider)
        Public Property Overlays As New List(Of GMap.NET.WindowsForms.GMapOverlay)
    End Class

#End Region

End Class
