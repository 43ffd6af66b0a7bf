' Reads an owner CSV, a parcel CSV and a parcel shapefile from two directories and turns them into
' C_BEVData records, one per merged parcel and owner, each carrying a reprojected SQL Server
' geometry literal. The constructor locates the three files and reports through IsValid and
' ErrMessage whether it found each one. ProcessBEVFiles then parses both CSVs, merges parcel rows
' per KG_NR, GST_NR and EZ, and joins them to owners on KG_NR and EZ. It then attaches geometry
' from the shapefile features matched on their KG and GNR attributes. MapTable_Benutzungsart must
' be set before ProcessBEVFiles for usage codes to be translated, and the results are read from
' GeoDataList, GeometryList and sourceEPSG afterwards.
Imports DotSpatial.Data
Imports DotSpatial.Projections
Imports Microsoft.VisualBasic.FileIO

Public Class C_BEVGeoData
    ''' <summary>
    ''' Target spatial reference id: points are reprojected into it and it is written as the SRID
    ''' argument of every STGeomFromText literal.
    ''' </summary>
    Private ReadOnly SRID As Integer

    ''' <summary>
    ''' Starts True and is only ever set to False: by the constructor when a file is missing, or by
    ''' ProcessBEVFiles when a CSV line cannot be parsed.
    ''' </summary>
    Private _bolIsValid As Boolean = True
    Public ReadOnly Property IsValid As Boolean
        Get
            Return _bolIsValid
        End Get
    End Property

    ''' <summary>
    ''' Holds the message of the most recent failure; when several files are missing, the later
    ''' check's text replaces the earlier one.
    ''' </summary>
    Private _strErrMessage As String
    Public ReadOnly Property ErrMessage As String
        Get
            Return _strErrMessage
        End Get
    End Property

    ''' <summary>
    ''' Defaults to an empty list, in which case usage text is built from the raw BA and NU codes;
    ''' it is read only inside ProcessBEVFiles, so it must be assigned before that call.
    ''' </summary>
    Private _mapTable_Benutzungsart As List(Of Mapping_BENUTZUNGSART) = New List(Of Mapping_BENUTZUNGSART)
    Public WriteOnly Property MapTable_Benutzungsart As List(Of Mapping_BENUTZUNGSART)
        Set(value As List(Of Mapping_BENUTZUNGSART))
            _mapTable_Benutzungsart = value
        End Set
    End Property

    ''' <summary>
    ''' Replaced wholesale only at the very end of a successful ProcessBEVFiles run; if CSV parsing
    ''' aborts early, the previous list is kept.
    ''' </summary>
    Private _lObject As List(Of C_BEVData) = New List(Of C_BEVData)
    Public ReadOnly Property GeoDataList As List(Of C_BEVData)
        Get
            Return _lObject
        End Get
    End Property

    ''' <summary>
    ''' Collects the raw text of every shapefile feature in feature order; nothing here clears it,
    ''' so each ProcessBEVFiles call appends all features again.
    ''' </summary>
    Private ReadOnly _lGeometry As List(Of String) = New List(Of String)
    Public ReadOnly Property GeometryList As List(Of String)
        Get
            Return _lGeometry
        End Get
    End Property

    ''' <summary>
    ''' EPSG code derived from the shapefile's projection name; it stays 0 until ProcessBEVFiles has
    ''' opened the shapefile.
    ''' </summary>
    Private _sourceEPSG As Integer
    Public ReadOnly Property sourceEPSG As Integer
        Get
            Return _sourceEPSG
        End Get
    End Property

    ''' <summary>
    ''' Each path is set only when its search found at least one file; otherwise it stays Nothing
    ''' and IsValid is False.
    ''' </summary>
    Private ReadOnly pathEigentuemerCSV As String
    Private ReadOnly pathGrundstueckeCSV As String
    Private ReadOnly pathDkmGSTSHP As String

    ''' <summary>
    ''' Only locates the input files and does no parsing; callers should check IsValid before
    ''' calling ProcessBEVFiles, because a path that was not found stays Nothing.
    ''' </summary>
    Public Sub New(ByVal pStandardSRID As Integer, ByVal pDirPathGeoCSV As String, ByVal pDirPathGeoObject As String)
        SRID = pStandardSRID

        ' When several files match a pattern, the first entry returned by GetFiles is taken; the
        ' order is whatever the file system returns.
        Dim pCSVFiles() As String = System.IO.Directory.GetFiles(pDirPathGeoCSV, "*_Eigentuemer.CSV")
        If pCSVFiles.Length = 0 Then
            _bolIsValid = False
            _strErrMessage = "Datei [*_Eigentuemer.CSV] ist nicht gefunden"
        Else
            pathEigentuemerCSV = pCSVFiles(0)
        End If

        ' The ? wildcard matches exactly one character, so a name such as X_Grundstuecke_V2.csv
        ' matches and X_Grundstuecke_V10.csv does not.
        pCSVFiles = System.IO.Directory.GetFiles(pDirPathGeoCSV, "*_Grundstuecke_V?.csv")
        If pCSVFiles.Length = 0 Then
            _bolIsValid = False
            _strErrMessage = "Datei [*_Grundstuecke_V?.csv] ist nicht gefunden"
        Else
            pathGrundstueckeCSV = pCSVFiles(0)
        End If

        ' The shapefile is searched in the second directory, unlike the two CSVs, which are
        ' searched in the first.
        Dim pSHPFiles() As String = System.IO.Directory.GetFiles(pDirPathGeoObject, "*_dkmGST_V?.shp")
        If pSHPFiles.Length = 0 Then
            _bolIsValid = False
            _strErrMessage = "Datei [*_dkmGST_V?.shp] ist nicht gefunden"
            Return
        Else
            pathDkmGSTSHP = pSHPFiles(0)
        End If
    End Sub
    ''' <summary>
    ''' Runs three stages in order: parse both CSVs, merge parcel rows and join them to owners, then
    ''' reproject each shapefile feature and attach it to the matching records. A malformed CSV line
    ''' stops the run with IsValid False and leaves GeoDataList unchanged. Any other exception, such
    ''' as a short line whose index is out of range or a failure opening the shapefile, propagates
    ''' to the caller.
    ''' </summary>
    Public Sub ProcessBEVFiles()
        ' ----------------------------------------------------------------------------------------------------
        ' BENUTZER.CSV in Objekte überführen. Dient zum Linken der EIGENTÜMER mit Grundstücken und mit Geometrie
        ' ----------------------------------------------------------------------------------------------------

        Dim _lObject_TMP = New List(Of C_BEVData)
        Dim _lCSV_Eigentuemer = New List(Of CSV_Eigentuemer)
        ' Counts every line read, including the first one, so the test iCount > 0 skips the header
        ' row.
        Dim iCount As Integer
        Using MyReader As New FileIO.TextFieldParser(pathEigentuemerCSV)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(";")
            Do While Not MyReader.EndOfData
                Try
                    Dim pCSVLine As String() = MyReader.ReadFields()
                    ' Every data line must have at least 17 semicolon-separated fields, mapped by
                    ' position to columns 0 to 16; a shorter line throws IndexOutOfRangeException,
                    ' which the handler below does not catch.
                    If iCount > 0 Then
                        Dim p = New CSV_Eigentuemer With {
                            .KG_NR = pCSVLine(0),
                            .KG_EZ = pCSVLine(1),
                            .EZ = pCSVLine(2),
                            .LNR = pCSVLine(3),
                            .Z = pCSVLine(4),
                            .N = pCSVLine(5),
                            .TITEL_VOR = pCSVLine(6),
                            .NN = pCSVLine(7),
                            .VN = pCSVLine(8),
                            .TITEL_NACH = pCSVLine(9),
                            .GEB = pCSVLine(10),
                            .V = pCSVLine(11),
                            .JUR = pCSVLine(12),
                            .BEZ = pCSVLine(13),
                            .RA = pCSVLine(14),
                            .RC = pCSVLine(15),
                            .ADR = pCSVLine(16)
                        }

                        _lCSV_Eigentuemer.Add(p)
                    End If
                    iCount += 1
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' On a line the parser cannot split, the method returns at once; owners parsed
                    ' so far are discarded and no parcel or geometry work happens.
                    _strErrMessage = ex.Message
                    _bolIsValid = False
                    Return
                End Try
            Loop
        End Using

        ' -----------------------------------------------------------------------
        ' Grundstuecke.CSV in Objekte überführen. Dient zum Beziehen der Materie
        ' -----------------------------------------------------------------------
        Dim _lCSV_GrundStueck As List(Of CSV_GrundStueck) = New List(Of CSV_GrundStueck)
        ' Reset so that the header of the second file is skipped the same way as the first.
        iCount = 0
        Using MyReader As New FileIO.TextFieldParser(pathGrundstueckeCSV)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(";")
            Do While Not MyReader.EndOfData
                Try
                    Dim pCSVLine As String() = MyReader.ReadFields()
                    If iCount > 0 Then
                        Dim p = New CSV_GrundStueck With {
                            .KG_NR = pCSVLine(0),
                            .GST_NR = pCSVLine(1),
                            .G = pCSVLine(2),
                            .BA = pCSVLine(3),
                            .NU = pCSVLine(4),
                            .TIND = pCSVLine(5),
                            .IND = pCSVLine(6),
                            .FLAECHE = C_GeoComm.ConvertStringToDecimal(pCSVLine(7)),
                            .EMZ = pCSVLine(8),
                            .GFN = pCSVLine(9),
                            .GFT = pCSVLine(10),
                            .KG_EZ = pCSVLine(11),
                            .EZ = pCSVLine(12)
                        }
                        _lCSV_GrundStueck.Add(p)
                    End If
                    iCount += 1
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    _strErrMessage = ex.Message
                    _bolIsValid = False
                    Return
                End Try
            Loop
        End Using

        ' -----------------------------------------------------------------------------------
        ' für die benötigten 2 Sachen alles raussuchen und übernehmen
        ' -----------------------------------------------------------------------------------
        Dim _lCSV_GrundStueck_New As List(Of CSV_GrundStueck) = New List(Of CSV_GrundStueck)
        ' Groups parcel rows by cadastral community, parcel number and EZ, so one parcel listed
        ' with several usage types becomes a single group; rows that differ in any of the three
        ' keys stay separate.
        Dim _lCSV_GrundStueck_Gruppe = From g In _lCSV_GrundStueck Group By vKG_NR = g.KG_NR, vGST_NR = g.GST_NR, vEZ = g.EZ Into dataList = Group, Count()

        ' Materialises each group as a list so that it can be indexed and counted repeatedly in
        ' the loop below.
        Dim _lGrundStueckList = _lCSV_GrundStueck_Gruppe.Select(Function(c) New With {.KG_NR = c.vKG_NR, .GST_NR = c.vGST_NR, .EZ = c.vEZ, .Data = c.dataList.ToList()}).ToList()

        For z = 0 To _lGrundStueckList.Count - 1
            Dim _list = _lGrundStueckList(z).Data

            If _list.Count > 0 Then
                ' Sums the areas of all rows in the group; for example, rows of 800 and 1200 give
                ' a merged FLAECHE of 2000.
                Dim sumFlaeche As Decimal = _list.Select(Function(d) d).Sum(Function(s) s.FLAECHE)
                ' Keeps the raw codes of every row, in row order, joined with semicolons; for
                ' example, BA values A and B become "A;B", so duplicates are kept.
                Dim StrBAJoin As String = Join(_list.Select(Function(d) d).Select(Function(s) s.BA).ToArray(), ";")
                Dim StrNUJoin As String = Join(_list.Select(Function(d) d).Select(Function(s) s.NU).ToArray(), ";")

                ' -------------------------------------------------------------------------------------------------------------------------
                ' In der Benutzer.csv ist pro Benutzungsart ein Objekt. wenn die Benutzungsart identisch sein sollte dann zusammenfassen.
                ' jede Benutzungsart muss eine Fläche haben
                ' -------------------------------------------------------------------------------------------------------------------------
                Dim sumOutput As String = ""
                Dim mapBenutzung As Mapping_BENUTZUNGSART

                For i = 0 To _list.Count - 1
                    Dim strNU As String = _list(i).NU
                    Dim strBA As String = _list(i).BA
                    ' Divides the area by 10000 and formats it with four decimals; for example,
                    ' 12345 becomes 1.2345, which may show a comma as the decimal separator
                    ' depending on the current culture.
                    Dim strFlaeche As String = (_list(i).FLAECHE / 10000).ToString("0.0000")

                    ' Mapping-Tabelle leer?
                    If _mapTable_Benutzungsart.Count = 0 Then
                        ' Each usage entry is appended with a comma separator, so a group of two
                        ' rows yields text such as "1.2345 ha A (x),0.5000 ha B (y)".
                        sumOutput = sumOutput & If(sumOutput = "", "", ",") & FormatNutzung(strBA, strNU, strFlaeche)
                    Else
                        ' Takes the first mapping row whose BA and NU both equal the parcel row's
                        ' codes; if none matches, the raw codes are used as in the empty-table
                        ' case.
                        mapBenutzung = _mapTable_Benutzungsart.Select(Function(d) d).Where(Function(w) w.BA = strBA And w.NU = strNU).FirstOrDefault
                        If mapBenutzung IsNot Nothing Then
                            sumOutput = sumOutput & If(sumOutput = "", "", ",") & FormatNutzung(mapBenutzung.BENUTZUNGSART, mapBenutzung.NUTZUNG, strFlaeche)
                        Else
                            sumOutput = sumOutput & If(sumOutput = "", "", ",") & FormatNutzung(strBA, strNU, strFlaeche)
                        End If
                    End If
                Next

                ' The merged record takes its non-aggregated fields from the first row of the
                ' group, while FLAECHE, BA, NU and NUTZUNG combine all rows.
                Dim c As New CSV_GrundStueck With {
                    .KG_NR = _list(0).KG_NR,
                    .GST_NR = _list(0).GST_NR,
                    .NUTZUNG = sumOutput,
                    .G = _list(0).G,
                    .BA = StrBAJoin,
                    .NU = StrNUJoin,
                    .TIND = _list(0).TIND,
                    .IND = _list(0).IND,
                    .FLAECHE = sumFlaeche,
                    .EMZ = _list(0).EMZ,
                    .GFN = _list(0).GFN,
                    .GFT = _list(0).GFT,
                    .KG_EZ = _list(0).KG_EZ,
                    .EZ = _list(0).EZ
                }

                _lCSV_GrundStueck_New.Add(c)
            End If
        Next

        ' -----------------------------------------------------------------------------------
        ' die _lOutput über Join zusammensetzen
        ' -----------------------------------------------------------------------------------
        Dim _lOutput = From gs In _lCSV_GrundStueck_New, e In _lCSV_Eigentuemer
                       Where gs.EZ = e.EZ And e.KG_NR = gs.KG_NR
        ' The query above pairs every merged parcel with every owner that has the same EZ and
        ' KG_NR, so a parcel with three owners yields three records and an owner with no parcel
        ' yields none. ToList fixes the objects, so the geometry assignments further down change
        ' these same instances. FLAECHE is turned into text with CStr and follows the current
        ' culture.
        Dim _bev = _lOutput.Select(Function(c) New C_BEVData With {
                                                    .KATASTRALGEMEINDE = c.e.KG_NR,
                                                    .EINLAGEZAHL = c.e.EZ,
                                                    .KG_EZ = c.e.KG_EZ,
                                                    .NUTZUNG = c.gs.NUTZUNG,
                                                    .ZAEHLER = c.e.Z,
                                                    .NENNER = c.e.N,
                                                    .TITEL = c.e.TITEL_VOR,
                                                    .NACHNAME = c.e.NN,
                                                    .VORNAME = c.e.VN,
                                                    .TITEL_NACH = c.e.TITEL_NACH,
                                                    .DATUM_GEBURT = c.e.GEB,
                                                    .VERTRETUNG = c.e.V,
                                                    .JURISTISCH = c.e.JUR,
                                                    .BEZEICHNUNG = c.e.BEZ,
                                                    .ADRESSE = c.e.ADR,
                                                    .FLAECHE = CStr(c.gs.FLAECHE),
                                                    .GRUNDST_NR = c.gs.GST_NR
                                               }).ToList

        ' --------------------------------------------------------------------------------------
        ' die Geometrie auslesen aus dem DotSpatial-Objekt
        ' --------------------------------------------------------------------------------------
        Using _shapeGeo As Shapefile = Shapefile.OpenFile(pathDkmGSTSHP)

        ' Also used further down: GetProjection(CStr(SRID)) supplies the target projection for
        ' every feature.
        Dim _oC_GeoData As C_GeoData = New C_GeoData(SRID)
        ' Must be set before the feature loop, since every ReprojectPoints call builds the source
        ' projection from this code.
        Me._sourceEPSG = C_GeoData.GetEPSGByName(_shapeGeo.Projection.Name)

        ' Each feature is handled on its own, and its geometry is written to every joined record
        ' whose KG and parcel number match its attribute row.
        For i = 0 To _shapeGeo.Features.Count - 1
            ' -----------------------------------------------------------------------
            ' für Geometrie nutzen wir nur TEXT. Dieser wird in das geforderte SRID 
            ' READONLY Mengenliste
            Me._lGeometry.Add(_shapeGeo.Features(i).Geometry.ToString)

            ' alle Datensätze im Object zusammensammeln aus dem DotSpatial-Objekt
            ' -----------------------------------------------------------------------
            Dim pRow = _shapeGeo.Features(i).DataRow
            ' Geometrien zerlegen und als WKT (Flächen) auslesen und umwandeln in UTM
            ' -----------------------------------------------------------------------
            Dim _lSplit() As String = Split(Replace(_shapeGeo.Features(i).Geometry.ToString, "), (", ")|("), "|")
            ' Collects one parenthesised coordinate list per part, for example "(x1 y1, x2 y2),
            ' (x3 y3, x4 y4)".
            Dim sqlString As String = ""
            For i1 = 0 To _lSplit.Length - 1
                ' The resulting array is used as interleaved x,y pairs: the point count is taken
                ' as half its length and x and y are read at indexes i3*2 and i3*2+1.
                Dim _lPoints() As Double = C_GeoComm.GetPointsFromString(_lSplit(i1), ",")
                ' Elevation array with one zero per point, as ReprojectPoints takes z values
                ' alongside the xy array.
                Dim _alt(0 To _lPoints.Length / 2 - 1) As Double
                For i2 = 0 To _alt.Length - 1
                    _alt(i2) = 0.0#
                Next

                ' DotSpatial rewrites the xy array in place, so after this call _lPoints holds
                ' coordinates in the target SRID.
                Reproject.ReprojectPoints(_lPoints, _alt, ProjectionInfo.FromEpsgCode(Me._sourceEPSG), _oC_GeoData.GetProjection(CStr(SRID)), 0, _lPoints.Length / 2)
                Dim _strPoints As String = ""
                For i3 As Integer = 0 To _lPoints.Length / 2 - 1
                    ' Doubles are turned into text by implicit conversion and follow the current
                    ' culture, so a comma decimal is replaced with a dot; for example, 456123,45
                    ' becomes 456123.45.
                    _strPoints = _strPoints & IIf(_strPoints = "", "", ", ") & Replace(_lPoints(i3 * 2), ",", ".") & " " & Replace(_lPoints(i3 * 2 + 1), ",", ".")
                Next

                ' Every part becomes one ring of the same POLYGON, so a feature with several parts
                ' yields a single polygon with several rings, not a multipolygon.
                sqlString = sqlString & IIf(sqlString = "", "", ", ") & "(" & _strPoints & ")"
            Next

            ' Produces a SQL Server expression such as geometry::STGeomFromText('POLYGON((...))',
            ' SRID), or the literal NULL when no part text was built.
            sqlString = IIf(sqlString = "", "NULL", "geometry::STGeomFromText('POLYGON(" & sqlString & ")', " & SRID & ") ")

            ' Compares the record fields with the feature's KG and GNR attribute values; the query
            ' is lazy and runs again on each Count and index access below.
            Dim _lFilter = _bev.Where(Function(o) o.KATASTRALGEMEINDE = pRow("KG") And o.GRUNDST_NR = pRow("GNR"))

            For i1 = 0 To _lFilter.Count - 1
                ' Because the filtered objects belong to _bev, the assignment lands in the final
                ' list; if several features match one record, the last feature processed wins.
                _lFilter(i1).SQL_GEOMETRY = sqlString

                _lFilter(i1).GEOMETRY_ORIG = _shapeGeo.Features(i).Geometry.ToString
            Next

        Next
        End Using
        ' Published only after every feature has been processed; records that no feature matched
        ' keep Nothing in SQL_GEOMETRY and GEOMETRY_ORIG.
        Me._lObject = _bev

        ' ----------------------------------------------------------------------------------------------------
        ' Ende der Bearbeitung
        ' ----------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Builds one usage entry from the hectare text, the usage type and the code; an empty type
    ''' drops the parentheses. For example, ("B", "N", "1,2345") gives "1.2345 ha B (N)", and ("",
    ''' "N", "1,2345") gives "1.2345 ha N".
    ''' </summary>
    Private Shared Function FormatNutzung(pStrBa As String, pStrNU As String, pStrFlache As String) As String
        Return Replace(pStrFlache, ",", ".") & " ha" & If(pStrBa = "", " " & pStrNU, " " & pStrBa & " (" & pStrNU & ")")
    End Function
    ''' <summary>
    ''' Builds one record per owner row rather than per parcel and owner pair, without merging
    ''' parcel rows and without usage text; the CSV and shapefile steps otherwise follow
    ''' ProcessBEVFiles.
    ''' </summary>
    Private Sub ProcessBEVFiles_Old()
        ' ----------------------------------------------------------------------------------------------------
        ' BENUTZER.CSV in Objekte überführen. Dient zum Linken der EIGENTÜMER mit Grundstücken und mit Geometrie
        ' ----------------------------------------------------------------------------------------------------

        Dim _lObject_TMP = New List(Of C_BEVData)

        Dim _lCSV_Eigentuemer = New List(Of CSV_Eigentuemer)
        Dim iCount As Integer
        Using MyReader As New FileIO.TextFieldParser(pathEigentuemerCSV)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(";")
            Do While Not MyReader.EndOfData
                Try
                    Dim pCSVLine As String() = MyReader.ReadFields()
                    If iCount > 0 Then
                        Dim p = New CSV_Eigentuemer With {
                            .KG_NR = pCSVLine(0),
                            .KG_EZ = pCSVLine(1),
                            .EZ = pCSVLine(2),
                            .LNR = pCSVLine(3),
                            .Z = pCSVLine(4),
                            .N = pCSVLine(5),
                            .TITEL_VOR = pCSVLine(6),
                            .NN = pCSVLine(7),
                            .VN = pCSVLine(8),
                            .TITEL_NACH = pCSVLine(9),
                            .GEB = pCSVLine(10),
                            .V = pCSVLine(11),
                            .JUR = pCSVLine(12),
                            .BEZ = pCSVLine(13),
                            .RA = pCSVLine(14),
                            .RC = pCSVLine(15),
                            .ADR = pCSVLine(16)
                        }

                        _lCSV_Eigentuemer.Add(p)
                    End If
                    iCount += 1
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    _strErrMessage = ex.Message
                    _bolIsValid = False
                    Return
                End Try
            Loop
        End Using

        ' -----------------------------------------------------------------------
        ' Grundstuecke.CSV in Objekte überführen. Dient zum Beziehen der Materie
        ' -----------------------------------------------------------------------
        Dim _lCSV_GrundStueck As List(Of CSV_GrundStueck) = New List(Of CSV_GrundStueck)
        iCount = 0
        Using MyReader As New FileIO.TextFieldParser(pathGrundstueckeCSV)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(";")
            Do While Not MyReader.EndOfData
                Try
                    Dim pCSVLine As String() = MyReader.ReadFields()
                    If iCount > 0 Then
                        ' FLAECHE here is assigned the raw field text, which is converted
                        ' implicitly to Decimal using the current culture.
                        Dim p = New CSV_GrundStueck With {
                            .KG_NR = pCSVLine(0),
                            .GST_NR = pCSVLine(1),
                            .G = pCSVLine(2),
                            .BA = pCSVLine(3),
                            .NU = pCSVLine(4),
                            .TIND = pCSVLine(5),
                            .IND = pCSVLine(6),
                            .FLAECHE = pCSVLine(7),
                            .EMZ = pCSVLine(8),
                            .GFN = pCSVLine(9),
                            .GFT = pCSVLine(10),
                            .KG_EZ = pCSVLine(11),
                            .EZ = pCSVLine(12)
                        }
                        _lCSV_GrundStueck.Add(p)
                    End If
                    iCount += 1
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    _strErrMessage = ex.Message
                    _bolIsValid = False
                    Return
                End Try
            Loop
        End Using

        ' -----------------------------------------------------------------------------------
        ' die _lOutput über Join zusammensetzen
        ' -----------------------------------------------------------------------------------
        Dim _output As List(Of C_BEVData) = _lCSV_Eigentuemer.Select(
            Function(e As CSV_Eigentuemer)
                ' Copies the owner fields only; the parcel-derived fields are filled in the two
                ' steps below.
                Dim o = New C_BEVData With {
                    .KATASTRALGEMEINDE = e.KG_NR,
                    .EINLAGEZAHL = e.EZ,
                    .KG_EZ = e.KG_EZ,
                    .ZAEHLER = e.Z,
                    .NENNER = e.N,
                    .TITEL = e.TITEL_VOR,
                    .NACHNAME = e.NN,
                    .VORNAME = e.VN,
                    .TITEL_NACH = e.TITEL_NACH,
                    .DATUM_GEBURT = e.GEB,
                    .VERTRETUNG = e.V,
                    .JURISTISCH = e.JUR,
                    .BEZEICHNUNG = e.BEZ,
                    .ADRESSE = e.ADR
                   }

                ' Sums the areas of every parcel row with the owner's KG_NR and EZ, across all
                ' parcel numbers in that EZ.
                o.FLAECHE = CStr(_lCSV_GrundStueck.Where(Function(gs) gs.KG_NR = e.KG_NR And gs.EZ = e.EZ).Select(Function(gs) gs.FLAECHE).Sum())
                ' Takes only the first parcel number found for the owner's KG_NR and EZ, or
                ' Nothing when there is none; the geometry match below depends on this value.
                o.GRUNDST_NR = _lCSV_GrundStueck.Where(Function(gs) gs.KG_NR = e.KG_NR And gs.EZ = e.EZ).Select(Function(gs) gs.GST_NR).FirstOrDefault
                Return o
            End Function).ToList

        ' --------------------------------------------------------------------------------------
        ' die Geometrie auslesen aus dem DotSpatial-Objekt
        ' --------------------------------------------------------------------------------------
        Dim _shapeGeo As Shapefile = Shapefile.OpenFile(pathDkmGSTSHP)
        ' Same reprojection setup as in ProcessBEVFiles; the EPSG code is stored before any points
        ' are converted.
        Dim _oC_GeoData As C_GeoData = New C_GeoData(SRID)
        Me._sourceEPSG = C_GeoData.GetEPSGByName(_shapeGeo.Projection.Name)

        For i = 0 To _shapeGeo.Features.Count - 1
            ' -----------------------------------------------------------------------
            ' für Geometrie nutzen wir nur TEXT. Dieser wird in das geforderte SRID 
            ' READONLY Mengenliste
            Me._lGeometry.Add(_shapeGeo.Features(i).Geometry.ToString)

            ' alle Datensätze im Object zusammensammeln aus dem DotSpatial-Objekt
            ' -----------------------------------------------------------------------
            Dim pRow = _shapeGeo.Features(i).DataRow

            ' Geometrien zerlegen und als WKT (Flächen) auslesen und umwandeln in UTM
            ' -----------------------------------------------------------------------
            Dim _lSplit() As String = Split(Replace(_shapeGeo.Features(i).Geometry.ToString, "), (", ")|("), "|")
            Dim sqlString As String = ""
            For i1 = 0 To _lSplit.Length - 1
                Dim _lPoints() As Double = C_GeoComm.GetPointsFromString(_lSplit(i1), ",")
                Dim _alt(0 To _lPoints.Length / 2 - 1) As Double
                For i2 = 0 To _alt.Length - 1
                    _alt(i2) = 0.0#
                Next

                Reproject.ReprojectPoints(_lPoints, _alt, ProjectionInfo.FromEpsgCode(Me._sourceEPSG), _oC_GeoData.GetProjection(CStr(SRID)), 0, _lPoints.Length / 2)
                Dim _strPoints As String = ""
                For i3 As Integer = 0 To _lPoints.Length / 2 - 1
                    _strPoints = _strPoints & IIf(_strPoints = "", "", ", ") & Replace(_lPoints(i3 * 2), ",", ".") & " " & Replace(_lPoints(i3 * 2 + 1), ",", ".")
                Next

                sqlString = sqlString & IIf(sqlString = "", "", ", ") & "(" & _strPoints & ")"
            Next

            sqlString = IIf(sqlString = "", "NULL", "geometry::STGeomFromText('POLYGON(" & sqlString & ")', " & SRID & ") ")
            ' Matches on the single parcel number chosen per owner, so geometry is attached only
            ' for that parcel.
            Dim _lFilter = _output.Where(Function(o) o.KATASTRALGEMEINDE = pRow("KG") And o.GRUNDST_NR = pRow("GNR"))

            For i1 = 0 To _lFilter.Count - 1
                _lFilter(i1).SQL_GEOMETRY = sqlString

                _lFilter(i1).GEOMETRY_ORIG = _shapeGeo.Features(i).Geometry.ToString
            Next
        Next
        ' Unlike ProcessBEVFiles, the records produced here have NUTZUNG left unset.
        Me._lObject = _output

        ' ----------------------------------------------------------------------------------------------------
        ' Ende der Bearbeitung
        ' ----------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' One output row combining owner fields with the merged parcel area, usage text and geometry;
    ''' every value is held as text.
    ''' </summary>
    Public Class C_BEVData
        Public Property KATASTRALGEMEINDE As String

        Public Property EINLAGEZAHL As String

        Public Property KG_EZ As String

        Public Property GRUNDST_NR As String

        Public Property ZAEHLER As String

        Public Property NENNER As String

        Public Property TITEL As String

        Public Property NACHNAME As String

        Public Property VORNAME As String
        Public Property TITEL_NACH As String

        Public Property DATUM_GEBURT As String

        Public Property VERTRETUNG As String

        Public Property JURISTISCH As String

        Public Property BEZEICHNUNG As String

        Public Property ADRESSE As String

        Public Property NUTZUNG As String

        Public Property FLAECHE As String

        Public Property SQL_GEOMETRY As String

        Public Property GEOMETRY_ORIG As String

    End Class

    ''' <summary>
    ''' One data line of the owner CSV, with properties in the same order as the columns 0 to 16
    ''' they are read from.
    ''' </summary>
    Private Class CSV_Eigentuemer

        Public Property KG_NR As String

        Public Property KG_EZ As String

        Public Property EZ As String

        Public Property LNR As String

        Public Property Z As String

        Public Property N As String

        Public Property TITEL_VOR As String

        Public Property NN As String

        Public Property VN As String

        Public Property TITEL_NACH As String

        Public Property GEB As String

        Public Property V As String

        Public Property JUR As String

        Public Property BEZ As String

        Public Property RA As String

        Public Property RC As String

        Public Property ADR As String

    End Class

    ''' <summary>
    ''' One data line of the parcel CSV, or one merged record built from a group of such lines.
    ''' </summary>
    Private Class CSV_GrundStueck

        Public Property KG_NR As String

        Public Property GST_NR As String

        Public Property G As String

        ''' <summary>
        ''' Filled only on merged records; parsed CSV lines leave it Nothing.
        ''' </summary>
        Public Property NUTZUNG As String

        Public Property BA As String

        Public Property NU As String

        Public Property TIND As String

        Public Property IND As String

        ''' <summary>
        ''' Area as a Decimal so that a group's rows can be summed and divided into hectares without
        ''' floating-point rounding.
        ''' </summary>
        Public Property FLAECHE As Decimal

        Public Property EMZ As String

        Public Property GFN As String

        Public Property GFT As String

        Public Property KG_EZ As String

        Public Property EZ As String

    End Class

    ''' <summary>
    ''' One translation row: a parcel row whose BA and NU both match is described with BENUTZUNGSART
    ''' and NUTZUNG instead of its raw codes.
    ''' </summary>
    Public Class Mapping_BENUTZUNGSART
        Public Property BA As String
        Public Property NU As String
        Public Property BENUTZUNGSART As String
        Public Property NUTZUNG As String

        Public Sub New(_BA As String, _NU As String, _BENUTZUNGSART As String, _NUTZUNG As String)
            Me.BA = _BA
            Me.NU = _NU
            Me.BENUTZUNGSART = _BENUTZUNGSART
            Me.NUTZUNG = _NUTZUNG
        End Sub
    End Class

End Class
