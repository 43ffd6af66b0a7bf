' Shows the areas, sites (Quasator) and districts (Gemarkung) linked to one plan head, each in its
' own grid and, when enabled, as its own overlay on an embedded GMap.NET map. Run stores the head
' ID and the type string, derives the foreign-key column, loads localized texts, builds the three
' overlays and then fills each grid; every grid refresh also redraws its overlay. The Add, Edit
' and Delete functions write to the table family that strTYP selects, through SQL text or stored
' procedures, and then call the matching Refresh. Run must come before any other member, because
' the overlays, strTYP, strField_FK and the text collections are only set there. WOGem_Search
' links sites and districts whose polygons intersect the head's areas, either directly on the
' server or after converting every geometry to SRID 4326.
Imports System.Drawing.Image
Imports System.IO
Imports DevExpress.XtraBars
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports LanviVo
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports GalleZa
Imports ZenroRa
Imports WfpLocCore
Imports CalneRio

Public Class ucOBRINO_Flache
    ''' <summary>
    ''' Head ID that every query filters on. While it is 0, nearly all public functions show a
    ''' message and return False without touching the database.
    ''' </summary>
    Dim _Id_Kopf As Integer = 0      'ID Kopf 
    Dim _Id_AclOrg As Integer = 0
    ''' <summary>
    ''' Gates all overlay drawing. _showWO and _showGEM further gate the site and district overlays
    ''' and the zoom on grid focus.
    ''' </summary>
    Dim _showMap As Boolean
    Dim _showWO As Boolean
    Dim _showGEM As Boolean


    ''' <summary>
    ''' Hidden keeps the designer from writing this value into InitializeComponent, so it is only
    ''' ever set at runtime by the host.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ShowMap As Boolean      'mit Kartendarstellung
        Get
            Return _showMap
        End Get
        Set(ByVal value As Boolean)
            _showMap = value
            ' False shows only Panel1, the grids, and hides the map panel. The setter does not
            ' redraw anything. RefreshGmap_OBRINO exits early while this is False, so after
            ' switching it on, call a refresh to fill the map.
            sccSpliter.PanelVisibility = If(Not _showMap, DevExpress.XtraEditors.SplitPanelVisibility.Panel1, DevExpress.XtraEditors.SplitPanelVisibility.Both)
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ShowWO As Boolean       'mit Kartendarstellung Quasator
        Get
            Return _showWO
        End Get
        Set(ByVal value As Boolean)
            ' Only stored here. RefreshGmap_Quasator and ZoomSelectedObject read it the next time
            ' they run, so a change takes effect on the next refresh.
            _showWO = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ShowGEM As Boolean      'mit Kartendarstellung Gemarkung
        Get
            Return _showGEM
        End Get
        Set(ByVal value As Boolean)
            ' Same as ShowWO, for the district overlay read by RefreshGmap_Gemarkung and
            ' ZoomSelectedObject.
            _showGEM = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_AclOrg As Integer      'Id_ACL_ORG Kopf 
        Get
            Return _Id_AclOrg
        End Get
        Set(ByVal value As Integer)
            ' WOGem_Add hands this to the owner address search and to the site picker; nothing
            ' else in this control reads it.
            _Id_AclOrg = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf As Integer      'ID Kopf 
        Get
            Return _Id_Kopf
        End Get
        Set(ByVal value As Integer)
            ' Setting this does not reload anything. Call RefreshData afterwards so the grids and
            ' overlays follow the new head.
            _Id_Kopf = value
        End Set
    End Property

    ''' <summary>
    ''' Shortcut to the GMapControl inside ucMap. Overlays, position, zoom and the image capture in
    ''' MapImage_Save all go through it.
    ''' </summary>
    Private ReadOnly Property MapControl As GMapControl
        Get
            Return ucMap.Map
        End Get
    End Property

#Region "Ereignis: Click Tabpage"
    ''' <summary>
    ''' Raised on every page change of xtcEinsatzflache. WOGem_Add and WOGem_Del act on whichever
    ''' page is selected, so the host can use this event to update its commands.
    ''' </summary>
    Public Event OnXtraTabClick()
#End Region


#Region "Globalen Variable"
    ''' <summary>
    ''' Set to True whenever a link, import or deletion is written. It is never reset, so WOGem_Add
    ''' and WOGem_Del report True if any change happened since construction, not only in the current
    ''' call.
    ''' </summary>
    Dim _bolChange As Boolean
    Dim Id_Massnahme As Integer = 0         'Id T_OBRINO_Massnahme
    Dim ReadOnly bolEditMode As Boolean
    ''' <summary>
    ''' The three overlays are created in InitGMap and added to the map in the order districts,
    ''' sites, areas. Each refresh clears its own overlay and reloads it.
    ''' </summary>
    Dim goOBRINO As GMapOverlay
    Dim goWO As GMapOverlay
    Dim goGEM As GMapOverlay
    ''' <summary>
    ''' Keeps InitGMap from attaching the map's tooltip and provider handlers a second time when Run
    ''' is called again on the same control.
    ''' </summary>
    Dim bolMapHandlers As Boolean

#End Region
#Region "ColString"
    ''' <summary>
    ''' Localized texts keyed by number strings, filled in Run. colString feeds captions, messages
    ''' and menu items; colStringGrid feeds grid column captions. Any indexer call before Run fails
    ''' because the collections are still Nothing.
    ''' </summary>
    Dim colString As Collection
    Dim colStringGrid As Collection
#End Region
#Region "Standart"

    Public Sub New()
        InitializeComponent()
        ' The scroll container's minimum size is taken from the splitter's designer size minus 30
        ' pixels each way. A splitter of 800 x 600 gives 770 x 570, so smaller windows scroll
        ' instead of squeezing the grids and map.
        xsc.AutoScrollMinSize = New Size(Me.sccSpliter.Size.Width - 30, Me.sccSpliter.Size.Height - 30)

    End Sub

    ''' <summary>
    ''' Starts with head ID 0. Until Id_Kopf is set and the data is refreshed, the grids load for
    ''' head 0 and the add and search functions refuse with a message.
    ''' </summary>
    Public Sub Run(pIdMassnahme As Integer, pTyp As String)
        Run(0, pIdMassnahme, pTyp)
    End Sub

    ''' <summary>
    ''' Both are set by Run. strField_FK is spliced straight into WHERE clauses and column lists, so
    ''' an empty value produces invalid SQL in every refresh and link function.
    ''' </summary>
    Dim strTYP As String = ""
    Dim strField_FK As String = ""

    ''' <summary>
    ''' Sets the plan context. pTyp selects the table family ("OBRINO", "AA" or "VV"), and strField_FK
    ''' names the head foreign-key column in those tables. "OBRINO" and "VV" both use ID_OBRINO_KOPF. Any
    ''' other value leaves strField_FK empty.
    ''' </summary>
    Public Sub Run(pIdKopf As Integer, pIdMassnahme As Integer, pTyp As String)
        Id_Massnahme = pIdMassnahme
        _Id_Kopf = pIdKopf
        strTYP = pTyp
        ' There is no Case Else here, so a later Run with an unknown type keeps the column name
        ' left by the previous call.
        Select Case strTYP
            Case "OBRINO"
                strField_FK = "ID_OBRINO_KOPF"
            Case "AA"
                strField_FK = "ID_OBRINO_AA_KOPF"
            Case "VV"
                strField_FK = "ID_OBRINO_KOPF"
        End Select

        ' Localizes the control's own captions before the grids are filled. The refreshes then
        ' overwrite the tab and column captions from the collections loaded next.
        C_Loc.LoadFormStrings(Me, "ucOBRINO_Flache", True)
        ' Every key used later with colString or colStringGrid must appear in these lists, for
        ' example "325" for the hectare captions and "311" for the wait form title.
        colString = C_Loc.LoadColString(0, "62,300,3005,2698,998,326,311,205,325,1111,3805,3806,3807,3808,8,11,3809,3151,4158", "")
        colStringGrid = C_Loc.LoadColString(2, "11,3087,3731,3090,3101,3084,2806,2807,317,318,319,320,321,322,325,611,721,619,366,328,324,3143,3151,3152,3396,3752,3753,2763,5056", "")

        ' InitGMap must run before the refreshes, because each refresh clears goOBRINO, goGEM or
        ' goWO, and those stay Nothing until InitGMap creates them.
        InitGMap()
        RefreshFlache()
        RefreshGemarkung()
        RefreshQuasator()

    End Sub

    ''' <summary>
    ''' Reloads all three grids and overlays with the current Id_Kopf and strTYP. It does not
    ''' rebuild the map or reload texts, so it is only valid after Run.
    ''' </summary>
    Public Sub RefreshData()
        RefreshFlache()
        RefreshGemarkung()
        RefreshQuasator()
    End Sub


#End Region

#Region "Flächen"
    ''' <summary>
    ''' Bound to the button in the ID column of the area grid. It returns False only when the grid
    ''' is not editable or no row is focused. If the user answers No, nothing is deleted and the
    ''' function still returns True.
    ''' </summary>
    Public Function Delete_Flache() As Boolean
        Delete_Flache = False
        If Not gvFlache.OptionsBehavior.Editable OrElse gvFlache.FocusedRowHandle < 0 Then Return Delete_Flache

        If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.Yes_No) = MsgBoxResult.Yes Then
            ' The row ID is read as a string and bound as an Int32 parameter for the stored
            ' procedure of the active type.
            Dim idDEL As String = gvFlache.GetDataRow(gvFlache.FocusedRowHandle)("ID").ToString
            ' AA and VV have their own delete procedures. Every other type, including OBRINO, uses
            ' the base area procedure.
            Select Case strTYP
                Case "AA"
                    C_Data.ExecuteSQLsp("wfp_OBRINO_AA_EINSATZFLAECHE_DEL", C_Data.ParBindInt32("pID", idDEL))
                Case "VV"
                    C_Data.ExecuteSQLsp("wfp_OBRINO_VOLLZUG_EINSATZFLAECHE_DEL", C_Data.ParBindInt32("pID", idDEL))
                Case Else
                    C_Data.ExecuteSQLsp("wfp_OBRINO_EINSATZFLAECHE_DEL", C_Data.ParBindInt32("pID", idDEL))

            End Select

            ' Reloads the grid without re-selecting a row, and clears and redraws the area
            ' overlay.
            RefreshFlache()
        End If

        Delete_Flache = True
    End Function

    ''' <summary>
    ''' Funktion um Geo Symbol in der Tabelle zu speichern
    ''' </summary>
    Public Function Geo_AddSymbol() As Boolean
        ' All six Geo_Add functions follow the same path: clone the current map view, let the
        ' editor draw one kind of object, save what came back under this head, then reload the
        ' area grid and overlay.
        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If
        Dim MAP As C_Map.MapSettings
        ' Cloning passes the current provider and view to the editor dialog, so drawing starts
        ' where the user is looking.
        MAP = C_Map.CloneMap(ucMap)

        ' The string tells the editor which kind of object to draw. Here it is "SYMBOL"; the
        ' sibling functions pass the other kinds.
        Dim F As New F_GMapEditGeo("SYMBOL")
        ' The result is a collection of drawn objects. The form is disposed right after, but ob
        ' stays usable because it is held separately.
        Dim ob = F.Run(MAP)
        F.Dispose()
        If ob.Count > 0 Then
            ' The second argument is 0 here. The popup edit handlers instead pass the existing geo
            ' position ID of the clicked object.
            C_OBRINO.Save_GeoData_Map(Id_Kopf, 0, strTYP, "SYMBOL", ob)
            RefreshFlache()
            Return True
        Else
            ' An empty result means the user drew nothing or cancelled. Nothing is saved and the
            ' grid is not reloaded.
            Return False
        End If

    End Function

    ''' <summary>
    ''' Funktion um BildPin in der Tabelle zu speichern
    ''' </summary>
    Public Function Geo_AddBild() As Boolean


        ' Same flow as Geo_AddSymbol with the editor kind "PICTURE", the kind whose rows later
        ' show the image item in the marker popup.
        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If
        Dim MAP As C_Map.MapSettings
        MAP = C_Map.CloneMap(ucMap)

        Dim F As New F_GMapEditGeo("PICTURE")
        ' Only a non-empty collection is saved under the kind "PICTURE"; anything else returns
        ' False without a database write.
        Dim ob = F.Run(MAP)
        F.Dispose()
        If ob.Count > 0 Then
            C_OBRINO.Save_GeoData_Map(Id_Kopf, 0, strTYP, "PICTURE", ob)
            RefreshFlache()
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Funktion um Geo Point zu die Tabelle zu speichern
    ''' </summary>
    Public Function Geo_AddPoint() As Boolean

        ' Same flow as Geo_AddSymbol with the editor kind "POINT".
        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If
        Dim MAP As C_Map.MapSettings
        MAP = C_Map.CloneMap(ucMap)

        Dim F As New F_GMapEditGeo("POINT")
        Dim ob = F.Run(MAP)
        F.Dispose()
        ' Points are saved under the kind "POINT" and the grid reloads with the map redrawn.
        If ob.Count > 0 Then
            C_OBRINO.Save_GeoData_Map(Id_Kopf, 0, strTYP, "POINT", ob)
            RefreshFlache()
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Funktion um Geo Text zu die Tabelle zu speichern
    ''' </summary>
    Public Function Geo_AddText() As Boolean


        ' Same flow as Geo_AddSymbol with the editor kind "TEXT". Note that WOGem_Search ignores
        ' TEXT areas when it looks for intersections.
        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If
        Dim MAP As C_Map.MapSettings
        MAP = C_Map.CloneMap(ucMap)

        Dim F As New F_GMapEditGeo("TEXT")
        Dim ob = F.Run(MAP)
        F.Dispose()
        If ob.Count > 0 Then
            C_OBRINO.Save_GeoData_Map(Id_Kopf, 0, strTYP, "TEXT", ob)
            RefreshFlache()
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Funktion um Geo Linie zu die Tabelle zu speichern
    ''' </summary>
    Public Function Geo_AddLine() As Boolean

        ' Same flow as Geo_AddSymbol with the editor kind "LINE", the same kind the route popup's
        ' edit handler uses.
        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If
        Dim MAP As C_Map.MapSettings
        MAP = C_Map.CloneMap(ucMap)

        Dim F As New F_GMapEditGeo("LINE")
        Dim ob = F.Run(MAP)
        F.Dispose()
        If ob.Count > 0 Then
            C_OBRINO.Save_GeoData_Map(Id_Kopf, 0, strTYP, "LINE", ob)
            RefreshFlache()
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Funktion um Geo Polygon zu die Tabelle zu speichern
    ''' </summary>
    Public Function Geo_AddPolygon() As Boolean

        ' Same flow as Geo_AddSymbol with the editor kind "POLYGON". Polygons are among the area
        ' types WOGem_Search intersects with sites and districts.
        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If
        Dim MAP As C_Map.MapSettings
        MAP = C_Map.CloneMap(ucMap)

        Dim F As New F_GMapEditGeo("POLYGON")
        Dim ob = F.Run(MAP)
        F.Dispose()
        If ob.Count > 0 Then
            C_OBRINO.Save_GeoData_Map(Id_Kopf, 0, strTYP, "POLYGON", ob)
            RefreshFlache()
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Funktion um Text-Beschreibung oder Tooltip zu einem Pin einzufügen
    ''' </summary>
    Public Function Geo_SetBeschreibungText() As Boolean

        ' Edits the description and tooltip of the focused area row in place with a plain UPDATE.
        ' The same message appears for both the missing head and the missing row.
        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If
        If gvFlache.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If


        ' The "0" prefix keeps the WHERE clause numeric even for an empty ID. For ID 17 this gives
        ' "017", so the SQL reads "WHERE ID=0017" and the later refresh receives the number 17.
        Dim idDEL As String = "0" & gvFlache.GetDataRow(gvFlache.FocusedRowHandle)("ID").ToString
        Dim strBesch As String = gvFlache.GetDataRow(gvFlache.FocusedRowHandle)("BESCHREIBUNG").ToString
        Dim strTip As String = gvFlache.GetDataRow(gvFlache.FocusedRowHandle)("TOOLTIP").ToString
        Dim strTBL As String
        ' AA and VV have their own area tables. OBRINO and every other type fall to
        ' OBRINO_EINSATZFLAECHE.
        Select Case strTYP
            Case "AA"
                strTBL = "OBRINO_AA_EINSATZFLAECHE"
            Case "VV"
                strTBL = "OBRINO_VOLLZUG_EINSATZFLAECHE"
            Case Else
                strTBL = "OBRINO_EINSATZFLAECHE"
        End Select


        Dim bolSuchen As Boolean = False
        Dim F As New F_GMapBeschreibung
        ' The UPDATE writes strBesch and strTip as they stand after the dialog returns True. The
        ' dialog is disposed whether or not it returned True.
        If F.Run(strTip, strBesch) Then
            ' Also stamps the change date and the current user. The target table name and the ID
            ' are spliced into the statement text, not bound as parameters.
            C_Data.ExecuteSQL(String.Format("UPDATE {0} SET DATUM_ANDERUNG = getdate(), ID_USERS_ANDERUNG={1} 
            ,  BESCHREIBUNG = {2}
            ,  TOOLTIP = {3} 
            WHERE ID=0{4} ", strTBL, C_SharedData.ID_User, strBesch.ToSQL(), strTip.ToSQL(), idDEL))
            bolSuchen = True
        End If
        F.Dispose()
        If bolSuchen Then
            ' Re-selects the edited row; the string ID is converted to the Integer parameter of
            ' RefreshFlache.
            RefreshFlache(idDEL)
        End If

        Return bolSuchen

    End Function

#End Region
#Region "Quasator - Gemarkung"

    ''' <summary>
    ''' Funktion um Quasator als Fläche einzufügen
    ''' </summary>
    Public Function CopyWOtoFlache() As Boolean


        ' Copies every polygon geometry of the focused site into new GEO_POSITION rows and links
        ' each copy to this head as a POLYGON area. Later edits to these areas do not touch the
        ' site's own geometry.
        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If
        If gvQuasator.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If

        Dim IdWO As Integer
        ' CInt throws if the ID cell is empty, because "" cannot be converted.
        IdWO = CInt(gvQuasator.GetFocusedRowCellValue("ID").ToString())

        Dim FieldNameFK As String = ""
        Dim TBL_Quasator As String = ""
        ' Unlike most mappings in this control, an unknown type is refused here rather than
        ' treated as OBRINO.
        Select Case strTYP
            Case "OBRINO"
                TBL_Quasator = "OBRINO_EINSATZFLAECHE"
                FieldNameFK = "ID_OBRINO_KOPF"
            Case "AA"
                TBL_Quasator = "OBRINO_AA_EINSATZFLAECHE"
                FieldNameFK = "ID_OBRINO_AA_KOPF"
            Case "VV"
                TBL_Quasator = "OBRINO_VOLLZUG_EINSATZFLAECHE"
                FieldNameFK = "ID_OBRINO_KOPF"
            Case Else
                Return False

        End Select

        ' Only POLYGON and MULTIPOLYGON rows of the site are copied. The "0" prefix yields, for
        ' example, "T_QUASATOR.ID = 042", which the server reads as 42.
        Dim dt As DataTable = C_Data.Table(" SELECT T_QUASATOR_GEO.ID_T_QUASATOR, T_QUASATOR.WO_KURZ , T_QUASATOR_GEO.ID_GEO_POSITION " &
                                         " FROM T_QUASATOR_GEO " &
                                         " INNER JOIN GEO_POSITION on GEO_POSITION.ID = T_QUASATOR_GEO.ID_GEO_POSITION " &
                                         " INNER JOIN T_QUASATOR ON T_QUASATOR.ID = T_QUASATOR_GEO.ID_T_QUASATOR " &
                                         " WHERE T_QUASATOR_GEO.TYP IN ('POLYGON','MULTIPOLYGON' ) AND T_QUASATOR.ID = 0" & IdWO)


        Dim ID_Flaeche As Integer = 0


        ' A site with no polygon geometry shows a message and nothing is written.
        If dt.Rows.Count = 0 Then
            C_MssgBox.Meldung("FE-GM-12", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If

        For i = 0 To dt.Rows.Count - 1
            ' INSERT ... SELECT duplicates the source GEO value into a new row with the current
            ' user and timestamps. OUTPUT INSERTED.ID returns the new key, which is read from the
            ' first cell of the returned table.
            ID_Flaeche = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) " &
                                          " OUTPUT INSERTED.ID " &
                                          " SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE(),GETDATE(), GEO FROM GEO_POSITION WHERE ID = 0" & dt.Rows(i)("ID_GEO_POSITION").ToString).Rows(0)(0)
            ' The short site label becomes the description. With several polygons each gets a
            ' 1-based suffix: "A1 (1)", "A1 (2)"; a single polygon keeps "A1".
            Dim strWO As String = dt.Rows(i)("WO_KURZ").ToString & If(dt.Rows.Count > 1, " (" & i + 1 & ")", "")
            ' Single quotes in the label are doubled so it fits inside the SQL literal. Format
            ' item {0} fills both user columns.
            C_Data.ExecuteSQL(String.Format("INSERT INTO " & TBL_Quasator & " (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,ID_GEO_POSITION,TYP, BESCHREIBUNG, " & FieldNameFK & ") " &
            " VALUES ({0},{0},GETDATE(), GETDATE(),{1}, 'POLYGON', '{2}', {3} ) ", C_SharedData.ID_User, ID_Flaeche, strWO.Replace("'", "''"), Id_Kopf))

        Next

        dt = Nothing

        ' The new areas appear in the grid and on the map; no row is focused.
        RefreshFlache()

        Return True

    End Function

    ''' <summary>
    ''' Funktion Quasator Gemarkung automatisch suchen
    ''' 1. Suche alle Quasatore innerhalb der Fläche
    ''' 2. Suche alle Gemarkung innerhalb der Fläche
    ''' </summary>
    Public Function WOGem_Search() As Boolean


        ' Needs a head and at least one loaded area row. DataRowCount counts the rows in the grid,
        ' not in the database.
        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If

        If gvFlache.DataRowCount = 0 Then
            C_MssgBox.Meldung("FE-MP-02", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If


        Dim tblFlach As String        'Tabelle Einsatfläche
        Dim tblWalton As String         'Tabelle Quasator
        Dim tblGemarkung As String      'Tabelle Gemarkung
        ' Each type has its own area, site-link and district-link tables. An unknown type returns
        ' False before any query runs.
        Select Case strTYP
            Case "OBRINO"
                tblFlach = "OBRINO_EINSATZFLAECHE"
                tblWalton = "OBRINO_T_QUASATOR"
                tblGemarkung = "OBRINO_T_GEMARKUNG"
            Case "AA"
                tblFlach = "OBRINO_AA_EINSATZFLAECHE"
                tblWalton = "OBRINO_AA_T_QUASATOR"
                tblGemarkung = "OBRINO_AA_T_GEMARKUNG"
            Case "VV"
                tblFlach = "OBRINO_VOLLZUG_EINSATZFLAECHE"
                tblWalton = "OBRINO_VOLLZUG_T_QUASATOR"
                tblGemarkung = "OBRINO_VOLLZUG_T_GEMARKUNG"
            Case Else
                Return False

        End Select

        Dim strSQL As String = ""
        Dim strReturn As String = ""
        ' Starts the set of allowed organisations with the user's own ACL row. The loop below may
        ' widen it with one level of the head's organisation.
        Dim ACLString As String = "SELECT ID FROM ACL WHERE ACL.ID = " & C_SharedData.ID_ACL

        ' Reads the five ACL level columns of the head's organisation. The placeholder takes
        ' either the head ID or a subquery, depending on the type.
        strSQL = "SELECT ACL.ID_ACL_0,ACL.ID_ACL_1,ACL.ID_ACL_2,ACL.ID_ACL_3,ACL.ID_ACL_4" &
            " FROM OBRINO_KOPF" &
            " INNER JOIN ACL ON ACL.ID = OBRINO_KOPF.ID_ACL_ORG WHERE OBRINO_KOPF.ID IN ({0})"
        Select Case strTYP
            Case "OBRINO", "VV"
                strSQL = String.Format(strSQL, Id_Kopf)
            Case "AA"
                ' For AA the head is an OBRINO_AA_KOPF row, so its parent OBRINO_KOPF is reached through
                ' the subquery. OBRINO and VV use Id_Kopf directly as an OBRINO_KOPF ID.
                strSQL = String.Format(strSQL, "SELECT ID_OBRINO_KOPF FROM OBRINO_AA_KOPF WHERE ID = " & Id_Kopf)
        End Select


        Dim dt As DataTable = C_Data.Table(strSQL)
        If dt.Rows.Count <> 0 Then
            ' Takes the first non-empty level, checked from 0 to 4, and stops there. With ID_ACL_0
            ' empty and ID_ACL_1 = 7, the set becomes "... WHERE ACL.ID = user OR ACL.ID_ACL_1 =
            ' 7". DBNull reads as "" and is skipped.
            For i = 0 To 4
                If dt.Rows(0)("ID_ACL_" & i).ToString <> "" Then
                    ACLString = ACLString & " OR ACL.ID_ACL_" & i & " = " & dt.Rows(0)("ID_ACL_" & i).ToString
                    Exit For
                End If
            Next
        End If

        dt = Nothing

        'Suchstring
        Dim strsqlWO As String = " FROM GEO_POSITION " &
            " INNER JOIN T_QUASATOR_GEO On T_QUASATOR_GEO.ID_GEO_POSITION = GEO_POSITION.ID " &
            " INNER JOIN T_QUASATOR On T_QUASATOR.ID = T_QUASATOR_GEO.ID_T_QUASATOR " &
            " WHERE T_QUASATOR_GEO.TYP IN ('POLYGON','MULTIPOLYGON' ) AND T_QUASATOR.UNZULASSIG = 0 AND T_QUASATOR.ID_ACL_ORG IN (" & ACLString & ")"

        ' Same fragment for candidate districts, with the same polygon, UNZULASSIG and ACL
        ' filters.
        Dim strsqlGemar As String = " FROM GEO_POSITION " &
            " INNER JOIN T_GEMARKUNG_GEO On T_GEMARKUNG_GEO.ID_GEO_POSITION = GEO_POSITION.ID " &
            " INNER JOIN T_GEMARKUNG On T_GEMARKUNG.ID = T_GEMARKUNG_GEO.ID_T_GEMARKUNG " &
            " WHERE T_GEMARKUNG_GEO.TYP IN ('POLYGON','MULTIPOLYGON' ) AND T_GEMARKUNG.UNZULASSIG = 0 AND T_GEMARKUNG.ID_ACL_ORG IN (" & ACLString & ")"


        ' These lists collect the IDs found by whichever branch runs. The direct branch selects
        ' without DISTINCT, so an ID can appear once per intersecting area. The existence check
        ' before each insert keeps the link tables free of repeats.
        Dim LstID_GemarkungOK As New List(Of Integer)
        Dim LstID_QuasatorOK As New List(Of Integer)
        ' Counts the distinct SRIDs among this head's areas and the candidate site and district
        ' geometries. The direct server-side intersection below runs only if sites, districts and
        ' this head's areas together have at most one SRID. SQL Server geometry methods return NULL
        ' when operands have different SRIDs, so mixed data goes through the conversion branch
        ' further down.
        strReturn = "Select count(DISTINCT( S.SRID)  ) CNT FROM (SELECT GEO_POSITION.GEO.STSrid SRID " &
          " FROM GEO_POSITION " &
          " INNER JOIN " & tblFlach & " FL On FL.ID_GEO_POSITION = GEO_POSITION.ID " &
          " WHERE FL." & strField_FK & " =0" & Id_Kopf &
          " UNION SELECT GEO_POSITION.GEO.STSrid " & strsqlWO &
          " UNION SELECT GEO_POSITION.GEO.STSrid " & strsqlGemar & ") S"

        ' True when one SRID or none occurs. For example, areas and sites in one SRID and
        ' districts in 4326 give a count of 2, so the conversion branch runs. The flag name
        ' mentions 4326, but only the number of distinct SRIDs is tested.
        Dim bolSREID_4326 As Boolean = C_Data.Table(strReturn).Rows(0)("CNT") <= 1


        Dim strsqlCond As String        'String für SQG Suche
        If bolSREID_4326 Then
            '******************************************************************************************************************
            '** Suche über SQL
            '** Ist alle Flächenobjekt in der Fläche des QUASATOR und GEMARKUNG
            '******************************************************************************************************************
            WaitFormDialog.ShowForm(MyBase.ParentForm, colString("311"), colString("3808") & " " & colString("3806") & "...")


            ' Made-valid geometries of the head's POLYGON, POI and LINESTRING areas. Other area
            ' types, such as TEXT or SYMBOL, take no part in the search.
            strsqlCond = "Select  GEO_POSITION.GEO.MakeValid() FL_GEO  " &
                " FROM GEO_POSITION " &
                " INNER JOIN " & tblFlach & " FL On FL.ID_GEO_POSITION = GEO_POSITION.ID " &
                " WHERE FL.TYP In ( 'POLYGON','POI','LINESTRING') AND " &
                " FL." & strField_FK & " =0" & Id_Kopf

            '*****************
            '*** Quasator
            '*****************
            Try
                ' Each site ID whose made-valid geometry intersects any of the head's areas. A
                ' site with two intersecting areas or two polygons comes back twice.
                Dim dtWO As DataTable = C_Data.Table("SELECT M.ID  " &
                                                     " FROM ( SELECT T_QUASATOR.ID , GEO_POSITION.GEO.MakeValid() GEO " & strsqlWO & ") M " &
                                                     " INNER JOIN (" & strsqlCond & ") F ON F.FL_GEO.STIntersects(M.GEO) = 1 " &
                                                     " ")

                For intRow = 0 To dtWO.Rows.Count - 1
                    LstID_QuasatorOK.Add(dtWO.Rows(intRow)("ID"))
                Next
            Catch ex As Exception
                ' The wait form is closed before the message so it does not stay on screen. The
                ' search stops here and nothing is linked, even if some sites had already been
                ' found.
                WaitFormDialog.CloseForm()
                C_MssgBox.ucMssgBox("Fehler Quasator geometry" & vbCrLf & ex.Message, ucMssgBoxTyp.Achtung_OK)
                Return False
            End Try

            Try
                '*****************
                '*** Gemarkung
                '*****************
                Dim dtGe As DataTable = C_Data.Table("SELECT M.ID  " &
                                                     " FROM (SELECT T_GEMARKUNG.ID , " &
                                                     " GEO_POSITION.GEO.MakeValid() GEO " & strsqlGemar & ") M " &
                                                     " INNER JOIN (" & strsqlCond & ") F ON F.FL_GEO.STIntersects(M.GEO) = 1 " &
                                                     " ")

                For intRow = 0 To dtGe.Rows.Count - 1
                    LstID_GemarkungOK.Add(dtGe.Rows(intRow)("ID"))
                Next
            Catch ex As Exception
                WaitFormDialog.CloseForm()
                C_MssgBox.ucMssgBox("Fehler Gemarkung geometry" & vbCrLf & ex.Message, ucMssgBoxTyp.Achtung_OK)
                Return False
            End Try
            ' Only reached when both queries succeed; the error paths above close the form
            ' themselves.
            WaitFormDialog.CloseForm()
        Else



            ' Holds one SQL geometry expression per area, converted to SRID 4326 on the client so
            ' that all operands share one SRID.
            Dim lstFLGEO As New List(Of String)

            ' Raw binary and SRID of each relevant area, ordered by area ID, for the client-side
            ' conversion.
            strReturn = " SELECT FL.ID ,  " &
              " FL.TYP, " &
              " GEO.STAsBinary() GEO_BINARY, " &
              " GEO.STSrid SRID " &
              " FROM " & tblFlach & " FL " &
              " LEFT JOIN GEO_POSITION " &
              " ON GEO_POSITION.ID = FL.ID_GEO_POSITION " &
              " WHERE FL.TYP IN ( 'POLYGON','POI','LINESTRING') AND " &
              " FL." & strField_FK & " =0" & Id_Kopf & " ORDER BY FL.ID "

            dt = C_Data.Table(strReturn)

            Dim objFl As GeoObject
            ' Target SRID 4326. Every area, site and district geometry in this branch passes
            ' through this converter.
            Dim objGEO As New C_GeoData(4326)


            For intRow = 0 To dt.Rows.Count - 1
                objFl = objGEO.ConvertToWGS84(dt.Rows(intRow)("GEO_BINARY"), dt.Rows(intRow)("SRID"))
                ' SQL_Geometry is a text expression that is later spliced verbatim into the VALUES
                ' clause of the temp-table insert.
                lstFLGEO.Add(objFl.SQL_Geometry)
            Next
            ' No convertible area: the message shows before any wait form opens, so there is
            ' nothing to close.
            If lstFLGEO.Count = 0 Then
                C_MssgBox.Meldung("FE-MP-02", ucMssgBoxTyp.Achtung_OK)
                Return False
            End If
            '***********************************************************************************
            '** Daten Initialisiern
            '***********************************************************************************


            WaitFormDialog.ShowForm(MyBase.ParentForm, colString("311"), "Dateninitialisierung...")
            ' The Catch closes the wait form and rethrows. The Finally drops both temp tables on
            ' every path, including the early Return below.
            Try

            ' Each entry pairs a converted geometry expression (Name) with the site or district ID
            ' (ID). Both are read back when filling #tmp_GEO.
            Dim LstID_GemarkungNichtOK As New List(Of MyList)
            Dim LstID_QuasatorNichtOK As New List(Of MyList)

            WaitFormDialog.SetWaitFormDescription(colString("3808") & " " & colString("3805") & "...")
            strReturn = " SELECT T_GEMARKUNG_GEO.ID , T_GEMARKUNG_GEO.ID_T_GEMARKUNG, " &
            "    GEO.STAsBinary() GEO_BINARY, " &
            " GEO.STSrid SRID " &
            strsqlGemar & " ORDER BY T_GEMARKUNG_GEO.ID "

            ' All candidate district geometries, one row per geometry, so a district with several
            ' polygons adds several entries with the same ID.
            dt = C_Data.Table(strReturn)

            If dt.Rows.Count > 0 Then
                For intRow = 0 To dt.Rows.Count - 1
                    objFl = objGEO.ConvertToWGS84(dt.Rows(intRow)("GEO_BINARY"), dt.Rows(intRow)("SRID"))
                    LstID_GemarkungNichtOK.Add(New MyList(objFl.SQL_Geometry, dt.Rows(intRow)("ID_T_GEMARKUNG")))
                Next
            End If

            strReturn = " SELECT T_QUASATOR_GEO.ID, T_QUASATOR_GEO.ID_T_QUASATOR, " &
            " GEO.STAsBinary() GEO_BINARY, " &
            " GEO.STSrid SRID " &
            strsqlWO & " ORDER BY T_QUASATOR_GEO.ID "

            dt = C_Data.Table(strReturn)

            ' The wait text only changes when there are sites to convert.
            If dt.Rows.Count > 0 Then
                WaitFormDialog.SetWaitFormDescription(colString("3807") & " " & colString("3805") & "...")
                For intRow = 0 To dt.Rows.Count - 1
                    objFl = objGEO.ConvertToWGS84(dt.Rows(intRow)("GEO_BINARY"), dt.Rows(intRow)("SRID"))
                    LstID_QuasatorNichtOK.Add(New MyList(objFl.SQL_Geometry, dt.Rows(intRow)("ID_T_QUASATOR")))
                Next
            End If

            ' Nothing to test against. The temp tables were not created yet; the OBJECT_ID guards
            ' in the Finally handle that.
            If LstID_QuasatorNichtOK.Count = 0 And LstID_GemarkungNichtOK.Count = 0 Then
                WaitFormDialog.CloseForm()
                C_MssgBox.Meldung("FE-MP-02", ucMssgBoxTyp.Achtung_OK)
                Return False
            End If

            '***********************************************************************************
            '** Suchaktion
            '***********************************************************************************

            C_Data.ExecuteSQL("CREATE TABLE #tmp_OBRINO (GEO GEOMETRY)")
            ' One INSERT per area. Temp tables live only in the database session, so these
            ' statements and the queries below must run in the same session.
            For i = 0 To lstFLGEO.Count - 1
                C_Data.ExecuteSQL("INSERT INTO #tmp_OBRINO (GEO )  VALUES (" & lstFLGEO(i) & ")")
            Next
            ' A single scratch table serves districts first and then sites; it is emptied in
            ' between.
            C_Data.ExecuteSQL("CREATE TABLE #tmp_GEO (ID INT, GEO GEOMETRY)")

            '*****************
            '*** Gemarkung
            '*****************
            If LstID_GemarkungNichtOK.Count > 0 Then
                WaitFormDialog.SetWaitFormDescription(colString("3808") & " " & colString("3806") & "...")
                For i = 0 To LstID_GemarkungNichtOK.Count - 1
                    ' MakeValid is applied on the way in. The STIsValid filter in the join then
                    ' drops any geometry that is still invalid.
                    C_Data.ExecuteSQL("INSERT INTO #tmp_GEO (ID, GEO )  VALUES (" & LstID_GemarkungNichtOK(i).ID & ", " & LstID_GemarkungNichtOK(i).Name & ".MakeValid())")
                Next

                Try
                    ' DISTINCT collapses a district that touches several areas, or has several
                    ' polygons, into one ID (ID_T_GEMARKUNG).
                    Dim dtGe As DataTable = C_Data.Table("SELECT DISTINCT A.ID FROM #tmp_GEO A " &
                                                         " INNER JOIN #tmp_OBRINO b ON b.GEO.STIntersects(A.GEO) = 1 WHERE b.GEO.STIsValid() =1 AND A.GEO.STIsValid() =1 " &
                                                         " ")
                    For intRow = 0 To dtGe.Rows.Count - 1
                        LstID_GemarkungOK.Add(dtGe.Rows(intRow)("ID"))
                    Next
                Catch ex As Exception
                    ' Unlike the direct branch, an error here shows a message and the search goes
                    ' on with the sites.
                    C_MssgBox.ucMssgBox("Fehler Gemarkung geometry" & vbCrLf & ex.Message, ucMssgBoxTyp.Achtung_OK)
                End Try

            End If

            ' Emptied so that district rows are not reported as sites in the next query.
            C_Data.ExecuteSQL("DELETE FROM #tmp_GEO")
            '*****************
            '*** Quasator
            '*****************
            If LstID_QuasatorNichtOK.Count > 0 Then
                WaitFormDialog.SetWaitFormDescription(colString("3807") & " " & colString("3806") & "...")
                For i = 0 To LstID_QuasatorNichtOK.Count - 1
                    C_Data.ExecuteSQL("INSERT INTO #tmp_GEO (ID, GEO )  VALUES (" & LstID_QuasatorNichtOK(i).ID & ", " & LstID_QuasatorNichtOK(i).Name & ".MakeValid())")
                Next

                Try
                    ' Same join for sites. IDs are ID_T_QUASATOR values, deduplicated by DISTINCT.
                    Dim dtWO As DataTable = C_Data.Table("SELECT DISTINCT A.ID FROM #tmp_GEO A " &
                                                         " INNER JOIN #tmp_OBRINO b ON b.GEO.STIntersects(A.GEO) = 1 WHERE b.GEO.STIsValid() =1 AND A.GEO.STIsValid() =1 " &
                                                         " ")
                    For intRow = 0 To dtWO.Rows.Count - 1
                        LstID_QuasatorOK.Add(dtWO.Rows(intRow)("ID"))
                    Next
                Catch ex As Exception
                    C_MssgBox.ucMssgBox("Fehler Quasator geometry" & vbCrLf & ex.Message, ucMssgBoxTyp.Achtung_OK)
                End Try
            End If

            ' Closes the form on normal completion; the Catch below covers the exception path.
            WaitFormDialog.CloseForm()
            Catch
                WaitFormDialog.CloseForm()
                Throw
            Finally
                ' Dropped explicitly on every path. A later search in the same session would
                ' otherwise fail at CREATE TABLE because the tables still exist.
                C_Data.ExecuteSQL("IF OBJECT_ID('tempdb..#tmp_GEO') IS NOT NULL DROP TABLE #tmp_GEO")
                C_Data.ExecuteSQL("IF OBJECT_ID('tempdb..#tmp_OBRINO') IS NOT NULL DROP TABLE #tmp_OBRINO")
            End Try

        End If

        ' Reached by both branches; without any hit nothing is linked and the function returns
        ' False.
        If LstID_QuasatorOK.Count = 0 And LstID_GemarkungOK.Count = 0 Then
            C_MssgBox.Meldung("FE-MP-02", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If

        WaitCursor.Show(Me)
        Dim i_GE As Integer
        For idx As Integer = 0 To LstID_GemarkungOK.Count - 1
            i_GE = LstID_GemarkungOK(idx)

            '*******************************************
            '** Check ob die Input schon vorhanden ist
            '*******************************************

            Dim intResult As Integer = C_Data.Table("SELECT ID FROM " & tblGemarkung & " WHERE " & strField_FK & " = " & Id_Kopf & " AND ID_T_GEMARKUNG = " & i_GE).Rows.Count
            If intResult = 0 Then

                intResult = 0
                ' Called with ID 0 and the column/value pairs to write the link row.
                ' DATUM_ANDERUNG receives the text "GETDATE()" rather than a client time.
                LanviVo.C_Layout.ExecuteFormatSQL(tblGemarkung, "ID", intResult, {{"ID_USERS", C_SharedData.ID_User},
                                                                          {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                          {"DATUM_ANDERUNG", "GETDATE()"},
                                                                          {strField_FK, Id_Kopf},
                                                                          {"ID_T_GEMARKUNG", i_GE}})
                _bolChange = True


            End If

        Next

        Dim i_WO As Integer
        For idx As Integer = 0 To LstID_QuasatorOK.Count - 1
            i_WO = LstID_QuasatorOK(idx)
            ' Same existence check for sites against the site-link table.
            Dim intResult As Integer = C_Data.Table("SELECT ID FROM " & tblWalton & " WHERE " & strField_FK & " = " & Id_Kopf & " AND ID_T_QUASATOR = " & i_WO).Rows.Count
            If intResult = 0 Then
                intResult = 0
                LanviVo.C_Layout.ExecuteFormatSQL(tblWalton, "ID", intResult, {{"ID_USERS", C_SharedData.ID_User},
                                                                       {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                       {"DATUM_ANDERUNG", "GETDATE()"},
                                                                       {strField_FK, Id_Kopf},
                                                                       {"ID_T_QUASATOR", i_WO}})
                _bolChange = True
            End If

        Next
        WaitCursor.Close()

        ' The two counts go into the braces of the message key, sites first. For 3 sites and 1
        ' district the key reads "IN-MP-01{3}{1}". The counts include IDs that were already linked
        ' or found twice.
        C_MssgBox.Meldung("IN-MP-01{" & LstID_QuasatorOK.Count & "}{" & LstID_GemarkungOK.Count & "}", ucMssgBoxTyp.Info)

        ' Only the grids that had candidates are reloaded, and each reload also redraws its
        ' overlay.
        If LstID_GemarkungOK.Count > 0 Then RefreshGemarkung()

        If LstID_QuasatorOK.Count > 0 Then RefreshQuasator()


        Return True

    End Function

    ''' <summary>
    '''Funktion um Quasator oder Gemarkungs hinzuzufügen
    ''' </summary>
    Public Function WOGem_Add() As Boolean
        ' Owner address ID as text; "" means no owner is known yet.
        Dim _IdAdrWBF As String = ""


        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If

        '*************************************
        '*** Waldbesitzer -- check 
        '*************************************
        Dim strSQL As String = "SELECT OBRINO_KOPF.ID_ADR_WALDBESITZER FROM OBRINO_KOPF "
        ' For AA, the owner is reached through the parent OBRINO_KOPF row.
        Select Case strTYP
            Case "AA"
                strSQL = strSQL & " INNER JOIN OBRINO_AA_KOPF ON OBRINO_AA_KOPF.ID_OBRINO_KOPF = OBRINO_KOPF.ID " &
                            " WHERE OBRINO_AA_KOPF.ID =0" & Id_Kopf

            Case Else
                ' For OBRINO, VV and any other type, the head ID is used directly as an
                ' OBRINO_KOPF key.
                strSQL = strSQL & " WHERE OBRINO_KOPF.ID =0" & Id_Kopf
        End Select

        Dim dt As DataTable = C_Data.Table(strSQL)
        ' A NULL owner reads as "" through ToString, which leads to the search dialog below.
        If dt.Rows.Count > 0 Then _IdAdrWBF = dt.Rows(0)("ID_ADR_WALDBESITZER").ToString
        dt = Nothing

        ' Without an owner the user picks one in the address search. If _IdAdrWBF is still empty
        ' afterwards, nothing is added.
        If _IdAdrWBF = "" Then
            Dim F As New F_Adresse_Suchen
            F.Run(_IdAdrWBF, "ADR_WALDB_HELP", Id_AclOrg)
            F.Dispose()
        End If

        If _IdAdrWBF = "" Then Return False


        ' The selected tab decides whether a district or a site is added. Any other tab adds
        ' nothing and returns the unchanged _bolChange.
        Select Case xtcEinsatzflache.SelectedTabPage.Name

            Case xtpFlacheGemarkung.Name
                Dim tblNAME As String
                Select Case strTYP
                    Case "AA"
                        tblNAME = "OBRINO_AA_T_GEMARKUNG"
                    Case "VV"
                        tblNAME = "OBRINO_VOLLZUG_T_GEMARKUNG"
                    Case Else
                        tblNAME = "OBRINO_T_GEMARKUNG"

                End Select

                Dim F = New F_A_T_GEMARKUNG
                Dim IDGemarkung As String = ""


                ' The district picker gets the owner and the literal "OBRINO", while the site
                ' picker below gets Id_AclOrg.
                If F.RunHelp(IDGemarkung, _IdAdrWBF, "OBRINO") Then
                    If IDGemarkung <> "" Then
                        ' The picked ID is spliced into the check. If the link already exists, a
                        ' warning appears and nothing is written.
                        Dim intResult As Integer = C_Data.Table("SELECT ID FROM " & tblNAME & " WHERE " & strField_FK & " = " & Id_Kopf & " AND ID_T_GEMARKUNG = " & IDGemarkung).Rows.Count
                        If intResult = 0 Then
                            intResult = 0
                            LanviVo.C_Layout.ExecuteFormatSQL(tblNAME, "ID", intResult, {{"ID_USERS", C_SharedData.ID_User},
                                                                                 {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                                 {"DATUM_ANDERUNG", "GETDATE()"},
                                                                                 {strField_FK, Id_Kopf},
                                                                                 {"ID_T_GEMARKUNG", CInt(IDGemarkung)}})
                            ' Focuses the new row. The grid's ID column holds the district ID,
                            ' which WOGem_Del relies on as well.
                            RefreshGemarkung(IDGemarkung)
                            _bolChange = True
                        Else
                            C_MssgBox.Meldung("FE-AD-12", ucMssgBoxTyp.Achtung_OK)
                        End If

                    End If

                End If
                F.Dispose()

            Case xtpFlacheQuasator.Name
                Dim tblNAME As String
                Select Case strTYP
                    Case "AA"
                        tblNAME = "OBRINO_AA_T_QUASATOR"
                    Case "VV"
                        tblNAME = "OBRINO_VOLLZUG_T_QUASATOR"
                    Case Else
                        tblNAME = "OBRINO_T_QUASATOR"
                End Select


                Dim IDQuasator As String = ""
                Dim F = New F_A_T_QUASATOR

                ' Site picker filtered by owner and Id_AclOrg; it returns the chosen site ID as
                ' text.
                If F.RunHelp(IDQuasator, _IdAdrWBF, Id_AclOrg) Then
                    If IDQuasator <> "" Then
                        Dim intResult As Integer = C_Data.Table("SELECT ID FROM " & tblNAME & " WHERE " & strField_FK & " = " & Id_Kopf & " AND ID_T_QUASATOR = " & IDQuasator).Rows.Count
                        If intResult = 0 Then
                            intResult = 0
                            LanviVo.C_Layout.ExecuteFormatSQL(tblNAME, "ID", intResult, {{"ID_USERS", C_SharedData.ID_User},
                                                                                 {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                                 {"DATUM_ANDERUNG", "GETDATE()"},
                                                                                 {strField_FK, Id_Kopf},
                                                                                 {"ID_T_QUASATOR", CInt(IDQuasator)}})
                            ' Focuses the newly linked site, whose grid ID column holds
                            ' ID_T_QUASATOR.
                            RefreshQuasator(IDQuasator)
                            _bolChange = True
                        Else
                            C_MssgBox.Meldung("FE-AD-11", ucMssgBoxTyp.Achtung_OK)
                        End If
                    End If
                End If
                F.Dispose()
        End Select

        ' True if anything was added in this call or at any earlier time, because _bolChange is
        ' never reset.
        Return _bolChange


    End Function

    ''' <summary>
    ''' Opens the first stored PDF of the focused site. Id_Kopf is not checked because only the site
    ''' grid's focus matters.
    ''' </summary>
    Public Function DruckQuasator() As Boolean
        If gvQuasator.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If
        Dim dt As DataTable
        Dim IdWO As Integer

        IdWO = CInt(gvQuasator.GetFocusedRowCellValue("ID").ToString())
        ' TOP 1 without ORDER BY: when several documents exist, the server may return any of them.
        dt = C_Data.Table("SELECT TOP 1 D.ID ,D.DOKUMENT, D.DOKUMENT_FILE FROM T_QUASATOR_DOKUMENTE D WHERE D.DOKUMENT_FILE IS NOT NULL AND  D.ID_T_QUASATOR =0" & IdWO)
        If dt.Rows.Count > 0 Then
            Dim f As New F_ViewerPdf
            ' The stored file content goes straight to the PDF viewer, which is disposed after it
            ' closes.
            f.Run(dt.Rows(0)("DOKUMENT_FILE"))
            f.Dispose()
            Return True
        End If
        ' A site without a stored file shows a message and returns False.
        C_MssgBox.Meldung("FE-MP-07", ucMssgBoxTyp.Achtung_OK)
        Return False
    End Function

    Public Function WOGem_Del() As Boolean


        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If

        ' Acts on the grid of the selected tab. On any other tab nothing is deleted.
        Select Case xtcEinsatzflache.SelectedTabPage.Name
            Case xtpFlacheGemarkung.Name
                If gvGemarkung.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
                ElseIf C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Yes_No) = MsgBoxResult.Yes Then
                    Try
                        Dim ID As Integer
                        Dim tblName As String
                        Select Case strTYP
                            Case "AA"
                                tblName = "OBRINO_AA_T_GEMARKUNG"
                            Case "VV"
                                tblName = "OBRINO_VOLLZUG_T_GEMARKUNG"
                            Case Else
                                tblName = "OBRINO_T_GEMARKUNG"

                        End Select

                        ' The grid ID is the district ID, so every link row of this head to that
                        ' district is removed.
                        ID = CInt(gvGemarkung.GetFocusedRowCellValue("ID").ToString())
                        C_Data.ExecuteSQL("DELETE FROM " & tblName & " WHERE " & strField_FK & "=0" & Id_Kopf & " AND ID_T_GEMARKUNG = 0" & ID)
                        _bolChange = True
                        ' The row is also deleted from the local table before the full reload
                        ' below.
                        gvGemarkung.GetFocusedDataRow().Delete()
                        If gvGemarkung.FocusedRowHandle < 0 Then
                            ID = 0
                        Else
                            ID = CInt(gvGemarkung.GetFocusedRowCellValue("ID").ToString())
                        End If
                        ' Reloads from the database and redraws the district overlay.
                        RefreshGemarkung()
                    Catch ex As Exception
                        ' The exception text goes into the braces of the message key. _bolChange
                        ' can already be True if the DELETE succeeded before the error.
                        C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Achtung_OK)
                    End Try
                End If

            Case xtpFlacheQuasator.Name
                If gvQuasator.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
                ElseIf C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Yes_No) = MsgBoxResult.Yes Then


                    Try
                        Dim ID As Integer
                        ' The grid ID is the site ID (ID_T_QUASATOR).
                        ID = CInt(gvQuasator.GetFocusedRowCellValue("ID").ToString())
                        Dim SqlString As String = ""

                        Dim tblName As String = "OBRINO_T_QUASATOR"
                        Select Case strTYP
                            Case "AA"
                                tblName = "OBRINO_AA_T_QUASATOR"
                            Case "VV"
                                tblName = "OBRINO_VOLLZUG_T_QUASATOR"
                            Case Else
                                tblName = "OBRINO_T_QUASATOR"

                                ' Types other than AA and VV first clear the assortment references
                                ' to the link being deleted. Planting measures (IST_PFLANZUNG = 1)
                                ' use OBRINO_PLAN_PFLANZUNG_SORTIMENT, others OBRINO_PLAN_SORTIMENT. The
                                ' check expects exactly one head row.
                                If C_Data.Table("SELECT T_OBRINO_MASSNAHMEN.IST_PFLANZUNG FROM OBRINO_KOPF INNER JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN WHERE T_OBRINO_MASSNAHMEN.IST_PFLANZUNG = 1 AND OBRINO_KOPF.ID = " & Id_Kopf).Rows.Count = 1 Then
                                    SqlString = "UPDATE OBRINO_PLAN_PFLANZUNG_SORTIMENT SET ID_OBRINO_T_QUASATOR = NULL WHERE ID_OBRINO_T_QUASATOR IN (SELECT ID FROM OBRINO_T_QUASATOR WHERE " & strField_FK & "=0" & Id_Kopf & "  AND ID_T_QUASATOR = 0" & ID & ")"
                                Else
                                    SqlString = "UPDATE OBRINO_PLAN_SORTIMENT SET ID_OBRINO_T_QUASATOR = NULL WHERE ID_OBRINO_T_QUASATOR IN (SELECT ID FROM OBRINO_T_QUASATOR WHERE " & strField_FK & "=0" & Id_Kopf & "  AND ID_T_QUASATOR = 0" & ID & ")"
                                End If
                        End Select


                        ' The optional UPDATE and the DELETE go to the server as one batch. ID is
                        ' the site ID (ID_T_QUASATOR).
                        SqlString = SqlString & IIf(SqlString = "", "", vbNewLine) & "DELETE FROM " & tblName & " WHERE " & strField_FK & "=0" & Id_Kopf & "  AND ID_T_QUASATOR = 0" & ID
                        ' When the UPDATE fails, the DELETE in the same batch may still have run
                        ' or not, depending on the server's batch rules; the Catch only shows the
                        ' message.
                        C_Data.ExecuteSQL(SqlString)
                        _bolChange = True
                        gvQuasator.GetFocusedDataRow().Delete()
                        If gvQuasator.FocusedRowHandle < 0 Then
                            ID = 0
                        Else
                            ID = CInt(gvQuasator.GetFocusedRowCellValue("ID").ToString())
                        End If
                        ' Reloads the site grid and redraws the site overlay.
                        RefreshQuasator()
                    Catch ex As Exception
                        C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Achtung_OK)
                    End Try
                End If
        End Select


        Return _bolChange


    End Function
#End Region


    ''' <summary>
    ''' Funktion um geo-Datei zu importieren
    ''' </summary>
    Public Function ImportGeoFile() As Boolean

        ' Imports shapes from a KML or shapefile as areas of this head. Which importer runs
        ' depends only on the file extension.
        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If

        ' One file only; the filter offers shapefiles and KML files.
        Dim ofd As New OpenFileDialog With {.Multiselect = False}
        With ofd
            .Filter = "Geo Data (*.shp, *.kml)| *.shp; *.kml"
            .Title = "Bitte wählen Sie Geo Data"
        End With

        'Show open file dialog box 
        Dim result As DialogResult = ofd.ShowDialog()
        ' Cancelling the dialog returns False with no change.
        If result <> DialogResult.OK Then Return False

        Dim path As String = ofd.FileName
        Dim bolUPD As Boolean = False

        ' Case-insensitive, so "Plan.KML" and "plan.kml" both go to the KML importer.
        If System.IO.Path.GetExtension(path).Equals(".kml", StringComparison.CurrentCultureIgnoreCase) Then
            bolUPD = C_OBRINO.ImportGeo_KML(MyBase.ParentForm, Id_Kopf, strTYP, path)
        ElseIf System.IO.Path.GetExtension(path).Equals(".shp", StringComparison.CurrentCultureIgnoreCase) Then
            bolUPD = C_OBRINO.ImportGeo_Shp(MyBase.ParentForm, Id_Kopf, strTYP, path)
        End If
        ' Only a successful import reloads the areas and marks the control as changed.
        If bolUPD Then
            RefreshFlache()
            _bolChange = True
        End If

        Return bolUPD

    End Function

    ''' <summary>
    ''' Saves the current map view as a JPEG row under this head in the map table of the active
    ''' type.
    ''' </summary>
    Public Function MapImage_Save() As Boolean

        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If

        ' Captures what the map shows right now, including every visible overlay and the current
        ' zoom.
        Dim _image As Image = MapControl.ToImage
        Dim _stream As New MemoryStream
        ' The JPEG bytes stay in memory and are bound as the @KARTE parameter.
        _image.Save(_stream, System.Drawing.Imaging.ImageFormat.Jpeg)

        Select Case strTYP
            Case "AA"
                ' The image is bound as a VARBINARY parameter. The name follows
                ' "Karte_yyyyMMdd_HHmmss" in local time. AA rows key on ID_OBRINO_AA_KOPF, others on
                ' ID_OBRINO_KOPF.
                C_Data.ExecuteSQL($"INSERT INTO OBRINO_AA_KOPF_KARTE (ID_OBRINO_AA_KOPF,ID_USERS,KARTE,NAME) VALUES ({Id_Kopf},{C_SharedData.ID_User},@KARTE,'{"Karte_" & Now.ToString("yyyyMMdd_HHmmss")}')", C_Data.ParBindVarBinary("KARTE", _stream.ToArray))
            Case "VV"
                C_Data.ExecuteSQL($"INSERT INTO OBRINO_VOLLZUG_KARTE (ID_OBRINO_KOPF,ID_USERS,KARTE,NAME)  VALUES ({Id_Kopf},{C_SharedData.ID_User},@KARTE,'{"Karte_" & Now.ToString("yyyyMMdd_HHmmss")}')", C_Data.ParBindVarBinary("KARTE", _stream.ToArray))
            Case Else
                C_Data.ExecuteSQL($"INSERT INTO OBRINO_KOPF_KARTE (ID_OBRINO_KOPF,ID_USERS,KARTE,NAME) VALUES ({Id_Kopf},{C_SharedData.ID_User},@KARTE,'{"Karte_" & Now.ToString("yyyyMMdd_HHmmss")}')", C_Data.ParBindVarBinary("KARTE", _stream.ToArray))
        End Select
        ' Disposed only after the insert. If the insert throws, the stream and image are not
        ' disposed here.
        _stream.Dispose()
        _image.Dispose()
        ' An information box with one OK button that closes by itself after 1500 milliseconds.
        Dim Args = New DevExpress.XtraEditors.XtraMessageBoxArgs(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, DevExpress.Utils.DefaultBoolean.Default, Nothing)
        With Args
            .AutoCloseOptions.Delay = 1500
            .AutoCloseOptions.ShowTimerOnDefaultButton = False
            .DefaultButtonIndex = 0
            .Caption = colString("300")
            .Text = C_Loc.MeldungText("IN-MP-02")
            .Buttons = {DialogResult.OK}
            .Icon = SystemIcons.Information
        End With
        ' The dialog result is turned into text and discarded; the function always returns True
        ' once the insert has passed.
        DevExpress.XtraEditors.XtraMessageBox.Show(Args).ToString()
        Return True

    End Function

    ''' <summary>
    ''' Opens the saved map images of this head and returns whatever the viewer form reports.
    ''' </summary>
    Public Function MapImage_Show() As Boolean

        If Id_Kopf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Achtung_OK)
            Return False
        End If

        Dim bolRet As Boolean = False
        Dim f As New F_OBRINO_MassnahmeMapImg
        bolRet = f.Run(Id_Kopf, strTYP)
        f.Dispose()

        Return bolRet
    End Function

#Region "Refresh"

    ''' <summary>
    ''' SelID is the district ID to focus after loading; 0 leaves the focus to the grid.
    ''' </summary>
    Private Sub RefreshGemarkung(Optional SelID As Integer = 0)
        goGEM.Clear()
        Dim dt As DataTable
        ' The stored procedure takes the head ID and the type, the type bound as NVARCHAR(20).
        dt = C_Data.Table("wfp_OBRINO_T_GEMARKUNG_SEL", {C_Data.ParBindInt32("pID_KOPF", Id_Kopf), C_Data.ParBindNVarCh("pTYP", 20, strTYP)})

        Dim HEKTAR_SUM As Decimal = 0

        ' Empty or NULL hectare values count as 0. Values 1.25, NULL and 0.5 sum to 1.75, shown as
        ' "1.7500" in the tab caption.
        For i = 0 To dt.Rows.Count - 1
            HEKTAR_SUM += If(dt.Rows(i)("HEKTAR").ToString = "", 0, CDec(dt.Rows(i)("HEKTAR")))
        Next

        ' The tab text combines the district label, the hectare label and the sum, separated by
        ' four spaces.
        xtpFlacheGemarkung.Text = String.Format("{0}    ({1}: {2})", colString("998"), colString("325"), c_format.to_string(HEKTAR_SUM, "0.0000"))

        gcGemarkung.DataSource = dt

        With gvGemarkung

            ' Only the listed columns stay visible. All others are hidden and also kept out of the
            ' column chooser, so users cannot bring them back.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "WALDBESITZER"
                        .Columns(i).Caption = colStringGrid("611")
                    Case "GEMEINDE"
                        .Columns(i).Caption = colStringGrid("619")
                    Case "GEMARKUNGSKENNZAHL"
                        .Columns(i).Caption = colStringGrid("366")
                    Case "GEMARKUNG"
                        .Columns(i).Caption = colStringGrid("328")
                    Case "ORTSNAME"
                        .Columns(i).Caption = colStringGrid("324")
                    Case "HEKTAR"
                        .Columns(i).Caption = colStringGrid("325")
                        C_GridDX.gvColumnFormat(.Columns(i), "0.0000")
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        ' Removes any grouping the user made, then forces the grid to build its rows before a row
        ' is located.
        gvGemarkung.ClearGrouping()
        gcGemarkung.ForceInitialize()

        gvGemarkung.OptionsSelection.EnableAppearanceFocusedCell = False        ' Focus abschalten

        Dim intRowHandle As Integer

        If SelID <> 0 Then          'Focus setzen
            ' Searches from row handle 0 for SelID's display text in the ID column. DevExpress
            ' returns Integer.MinValue (InvalidRowHandle) when nothing matches, and the focus then
            ' stays where it was.
            intRowHandle = gvGemarkung.LocateByDisplayText(intRowHandle, gvGemarkung.Columns("ID"), SelID)
            If intRowHandle <> Integer.MinValue Then gvGemarkung.FocusedRowHandle = intRowHandle
        End If

        ' Redraws the districts and fits the map to all objects instead of centring on the
        ' districts.
        RefreshGmap_Gemarkung(False)

    End Sub
    ''' <summary>
    ''' Same steps as RefreshGemarkung for the site grid and site overlay; SelID is a site ID.
    ''' </summary>
    Private Sub RefreshQuasator(Optional SelID As Integer = 0)
        goWO.Clear()

        Dim dt As DataTable
        dt = C_Data.Table("wfp_OBRINO_T_QUASATOR_SEL", {C_Data.ParBindInt32("pID_KOPF", Id_Kopf), C_Data.ParBindNVarCh("pTYP", 20, strTYP)})

        Dim HEKTAR_SUM As Decimal = 0


        For i = 0 To dt.Rows.Count - 1
            ' NULL hectares count as 0 here too before the sum goes into the tab caption.
            HEKTAR_SUM += If(dt.Rows(i)("HEKTAR").ToString = "", 0, CDec(dt.Rows(i)("HEKTAR")))
        Next
        xtpFlacheQuasator.Text = String.Format("{0}    ({1}: {2})", colString("326"), colString("325"), c_format.to_string(HEKTAR_SUM, "0.0000"))

        gcQuasator.DataSource = dt
        With gvQuasator

            ' Site grid columns: the six hierarchy levels WO1 to WO6, short and long labels,
            ' hectares and owner columns stay visible; all others are hidden.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "WO1"
                        .Columns(i).Caption = colStringGrid("317")
                    Case "WO2"
                        .Columns(i).Caption = colStringGrid("318")
                    Case "WO3"
                        .Columns(i).Caption = colStringGrid("319")
                    Case "WO4"
                        .Columns(i).Caption = colStringGrid("320")
                    Case "WO5"
                        .Columns(i).Caption = colStringGrid("321")
                    Case "WO6"
                        .Columns(i).Caption = colStringGrid("322")
                    Case "WO_KURZ"
                        .Columns(i).Caption = colStringGrid("2806")
                    Case "WO_LANG"
                        .Columns(i).Caption = colStringGrid("2807")
                    Case "HEKTAR"
                        .Columns(i).Caption = colStringGrid("325")
                        C_GridDX.gvColumnFormat(.Columns(i), "0.0000")
                    Case "ADR_WBFBG_KURZBEZEICHNUNG"
                        .Columns(i).Caption = colStringGrid("2763")
                    Case "ADR_NUMMER"
                        ' The caption joins two grid texts with a space.
                        .Columns(i).Caption = colStringGrid("611") & " " & colStringGrid("721")
                    Case "ADR_LANG"
                        .Columns(i).Caption = colStringGrid("611")

                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        gvQuasator.ClearGrouping()
        gcQuasator.ForceInitialize()

        gvQuasator.OptionsSelection.EnableAppearanceFocusedCell = False        ' Focus abschalten

        Dim intRowHandle As Integer

        If SelID <> 0 Then          'Focus setzen
            ' Focus by site ID; if the ID is not found, the focus stays where it was.
            intRowHandle = gvQuasator.LocateByDisplayText(intRowHandle, gvQuasator.Columns("ID"), SelID)
            If intRowHandle <> Integer.MinValue Then gvQuasator.FocusedRowHandle = intRowHandle
        End If

        ' Redraws the site overlay and fits the map to all objects.
        RefreshGmap_Quasator(False)
    End Sub


    ''' <summary>
    ''' Default form used by the add functions: reload the grid and redraw the area overlay.
    ''' </summary>
    Private Sub RefreshFlache(Optional SelID As Integer = 0)
        RefreshFlache(SelID, True)
    End Sub
    ''' <summary>
    ''' The popup delete handlers pass False because they have already removed the clicked object
    ''' from the overlay, so only the grid is reloaded.
    ''' </summary>
    Private Sub RefreshFlache(SelID As Integer, bolRefreshMap As Boolean)
        If bolRefreshMap Then goOBRINO.Clear()
        gcFlache.DataSource = C_Data.Table("wfp_OBRINO_EINSATZFLAECHE_SEL", {C_Data.ParBindInt32("pID_KOPF", Id_Kopf), C_Data.ParBindNVarCh("pTYP", 20, strTYP)})
        ' The view is editable but only the ID column allows editing, so its delete button can be
        ' clicked while every other cell stays read-only.
        gvFlache.OptionsBehavior.Editable = True
        With gvFlache
            For i = 0 To .Columns.Count - 1
                .Columns(i).OptionsColumn.AllowEdit = (.Columns(i).FieldName = "ID")
                Select Case .Columns(i).FieldName
                    Case "ID"
                        ' Each reload assigns a button editor that calls Delete_Flache for the
                        ' focused row.
                        .Columns(i).Caption = colStringGrid("11") : .Columns(i).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE", AddressOf Delete_Flache)
                    Case "POS"
                        .Columns(i).Caption = colStringGrid("3143")
                    Case "BESCHREIBUNG"
                        .Columns(i).Caption = colStringGrid("3151")
                    Case "TOOLTIP"
                        .Columns(i).Caption = colStringGrid("5056")
                    Case "GEO_TYP"
                        .Columns(i).Caption = colStringGrid("3152")
                    Case "HEKTAR"
                        .Columns(i).Caption = colStringGrid("325")
                        C_GridDX.gvColumnFormat(.Columns(i), "0.0000")
                    Case "LANGE"
                        .Columns(i).Caption = colStringGrid("3396")
                        ' Lengths show one decimal; hectares show four.
                        C_GridDX.gvColumnFormat(.Columns(i), "0.0")

                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        gvFlache.ClearGrouping()
        gcFlache.ForceInitialize()

        gvFlache.OptionsSelection.EnableAppearanceFocusedCell = False        ' Focus abschalten

        Dim intRowHandle As Integer

        ' Used by Geo_SetBeschreibungText to keep the edited row focused after the reload.
        If SelID <> 0 Then          'Focus setzen
            intRowHandle = gvFlache.LocateByDisplayText(intRowHandle, gvFlache.Columns("ID"), SelID)
            If intRowHandle <> Integer.MinValue Then gvFlache.FocusedRowHandle = intRowHandle
        End If

        ' Skipped when the caller already changed the overlay itself.
        If bolRefreshMap Then RefreshGmap_OBRINO()     'Karte aktualisieren
    End Sub

    ''' <summary>
    ''' Loads every geometry of the sites linked to this head into goWO. The overlay is cleared
    ''' before the gate, so switching the flags off leaves it empty.
    ''' </summary>
    Public Sub RefreshGmap_Quasator(ByVal zoom As Boolean)

        goWO.Clear()
        If Not (ShowMap AndAlso ShowWO) Then Exit Sub

        Dim TBL_Quasator As String = ""
        Select Case strTYP
            Case "AA"
                TBL_Quasator = "OBRINO_AA_T_QUASATOR"
            Case "VV"
                TBL_Quasator = "OBRINO_VOLLZUG_T_QUASATOR"
            Case Else
                TBL_Quasator = "OBRINO_T_QUASATOR"

        End Select
        ' The link table is joined to the site geometries by site ID. ID_TABLE is the site ID,
        ' which is what the site grid's focus handler looks for. The LEFT JOIN keeps geometry rows
        ' that have no GEO_POSITION row.
        C_OBRINO.LoadGeoObjects(C_Data.Table(String.Format(" SELECT T_QUASATOR_GEO.ID AS ID_TABLE_GEO, T_QUASATOR_GEO.ID_T_QUASATOR AS ID_TABLE , T_QUASATOR_GEO.ID_GEO_POSITION ,   T_QUASATOR_GEO.TYP, " &
                                                        " UPPER(GEO_POSITION.GEO.MakeValid().STGeometryType()) TYP_GEO , " &
                                                        " GEO.STAsBinary() GEO_BINARY, " &
                                                        " GEO.STSrid SRID, " &
                                                        " T_QUASATOR_GEO.INFO  INFO " &
                                                        " FROM {0} " &
                                                        "   INNER JOIN  T_QUASATOR_GEO ON T_QUASATOR_GEO.ID_T_QUASATOR = {0}.ID_T_QUASATOR " &
                                                        " LEFT JOIN GEO_POSITION " &
                                                        " ON GEO_POSITION.ID = T_QUASATOR_GEO.ID_GEO_POSITION " &
                                                        " WHERE {0}.{1} =0" & Id_Kopf & " ORDER BY T_QUASATOR_GEO.ID ", TBL_Quasator, strField_FK)), goWO, True)
        If goWO.IsEmpty Then Exit Sub

        ' True centres on this overlay's polygons; False fits all loaded objects. Every caller in
        ' this control passes False.
        If zoom Then
            MapControl.ZoomAndCenterPolygons(goWO.Id)
        Else
            MapControl.ZoomAllGeoObjects
        End If

    End Sub
    ''' <summary>
    ''' Loads every geometry of the districts linked to this head into goGEM, with ID_TABLE holding
    ''' the district ID.
    ''' </summary>
    Public Sub RefreshGmap_Gemarkung(ByVal zoom As Boolean)
        goGEM.Clear()
        ' Same rules as RefreshGmap_Quasator, for districts.
        If Not (ShowMap AndAlso ShowGEM) Then Exit Sub
        Dim TBL_Gemarkung As String = ""
        Select Case strTYP
            Case "AA"
                TBL_Gemarkung = "OBRINO_AA_T_GEMARKUNG"
            Case "VV"
                TBL_Gemarkung = "OBRINO_VOLLZUG_T_GEMARKUNG"
            Case Else
                TBL_Gemarkung = "OBRINO_T_GEMARKUNG"

        End Select

        C_OBRINO.LoadGeoObjects(C_Data.Table(String.Format(" SELECT T_GEMARKUNG_GEO.ID AS ID_TABLE_GEO, T_GEMARKUNG_GEO.ID_T_GEMARKUNG AS ID_TABLE , T_GEMARKUNG_GEO.ID_GEO_POSITION ,   T_GEMARKUNG_GEO.TYP, " &
                                                        " UPPER(GEO_POSITION.GEO.MakeValid().STGeometryType()) TYP_GEO , " &
                                                         " GEO.STAsBinary() GEO_BINARY, " &
                                                        " GEO.STSrid SRID, " &
                                                        " T_GEMARKUNG_GEO.INFO  INFO " &
                                                        " FROM {0} " &
                                                        "   INNER JOIN  T_GEMARKUNG_GEO ON T_GEMARKUNG_GEO.ID_T_GEMARKUNG = {0}.ID_T_GEMARKUNG " &
                                                        " LEFT JOIN GEO_POSITION " &
                                                        " ON GEO_POSITION.ID = T_GEMARKUNG_GEO.ID_GEO_POSITION " &
                                                        " WHERE {0}.{1} =0" & Id_Kopf & " ORDER BY T_GEMARKUNG_GEO.ID ", TBL_Gemarkung, strField_FK)), goGEM, False)
        ' A head without district geometries leaves the view unchanged.
        If goGEM.IsEmpty Then Exit Sub

        If zoom Then
            MapControl.ZoomAndCenterPolygons(goGEM.Id)
        Else
            MapControl.ZoomAllGeoObjects
        End If

    End Sub

    ''' <summary>
    ''' Loads all area objects of this head into goOBRINO and fits the map to all objects. Unlike
    ''' the other two overlays, this one only depends on ShowMap.
    ''' </summary>
    Public Sub RefreshGmap_OBRINO()

        goOBRINO.Clear()
        If Not ShowMap Then Exit Sub

        Dim TBL_OBRINO As String = ""
        Select Case strTYP
            Case "AA"
                TBL_OBRINO = "OBRINO_AA_EINSATZFLAECHE"
            Case "VV"
                TBL_OBRINO = "OBRINO_VOLLZUG_EINSATZFLAECHE"
            Case Else
                TBL_OBRINO = "OBRINO_EINSATZFLAECHE"

        End Select

        ' ID_TABLE and ID_TABLE_GEO are both the area row ID, matching the area grid's ID and the
        ' delete procedures. NAME comes from BESCHREIBUNG, INFO from TOOLTIP, and two flags mark
        ' rows with a symbol or a picture.
        C_OBRINO.LoadGeoObjectsOBRINO(C_Data.Table(String.Format(" SELECT FL.ID AS ID_TABLE_GEO, FL.ID AS ID_TABLE , FL.ID_GEO_POSITION ,   FL.TYP, " &
                                                        " UPPER(GEO_POSITION.GEO.MakeValid().STGeometryType()) TYP_GEO , " &
                                                       " GEO.STAsBinary() GEO_BINARY, " &
                                                       " GEO.STSrid SRID " &
                                                       ", FL.BESCHREIBUNG  NAME " &
                                                       ", FL.TOOLTIP  INFO, FL.SYMBOL " &
                                                       ", CASE WHEN SYMBOL IS NOT NULL THEN 1 ELSE 0 END IS_SYMBOL " &
                                                       ", CASE WHEN POI_PICTURE IS NOT NULL THEN 1 ELSE 0 END AS IS_IMAGE, POI_PICTURE " &
                                                        " FROM {0} FL " &
                                                        " LEFT JOIN GEO_POSITION " &
                                                        " ON GEO_POSITION.ID = FL.ID_GEO_POSITION " &
                                                        " WHERE FL.{1} =0" & Id_Kopf & " ORDER BY FL.ID ", TBL_OBRINO, strField_FK)), goOBRINO)

        If goOBRINO.IsEmpty Then Exit Sub

        ' Fits to every object on the map, including sites and districts, not only the areas.
        MapControl.ZoomAllGeoObjects
    End Sub

    Private Sub InitGMap()

        ' Removes any overlays left from an earlier Run, so the new overlays are the only ones on
        ' the map.
        MapControl.Overlays.Clear()

        goOBRINO = New GMapOverlay("OBRINO")
        goGEM = New GMapOverlay("GEM")
        goWO = New GMapOverlay("WO")

        MapControl.Overlays.Add(goGEM)
        MapControl.Overlays.Add(goWO)
        MapControl.Overlays.Add(goOBRINO)

        Dim MapZOOM As String = ""
        ' The user's saved provider name; "" when no user row exists.
        Dim dt As DataTable = C_Data.Table("wfp_USERS_SEL", {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})
        If dt.Rows.Count <> 0 Then
            MapZOOM = dt.Rows(0)("GMAP_PROVIDER").ToString
        End If
        dt = Nothing

        ' Providers and layers must be registered before SetMapProvider picks one by name.
        ucMap.InitMapProvider(C_Map.GetGmapProviders)
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders)
        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))

        ucMap.SetMapProvider(MapZOOM)
        ' Every initialisation starts at the default position with dragging on; the refreshes that
        ' follow then fit the view to the objects.
        MapControl.Position = C_Map.GetDefaultPosition
        MapControl.CanDragMap = True
        ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility

        If Not bolMapHandlers Then
            ' Keeps the stored tooltip setting and the user's provider choice in step with the map
            ' control.
            AddHandler ucMap.Map_TooltipVisibilityChanged, Sub() C_Map.SetTooltipVisibility(ucMap.IsTooltipVisible)
            AddHandler ucMap.Map_ProviderChanged, AddressOf C_Map.SetUserMapProvider
            bolMapHandlers = True
        End If

    End Sub


#End Region

#Region "GMap - Menu"
    ''' <summary>
    ''' Builds a new popup on each right click on an area marker. The parent form must be a
    ''' RibbonForm, otherwise CType throws InvalidCastException.
    ''' </summary>
    Private Sub ShowPopuMenuMarker(ByVal item As GMapMarker)
        Dim pmGMap As New PopupMenu
        pmGMap.Ribbon = CType(MyBase.ParentForm, DevExpress.XtraBars.Ribbon.RibbonForm).Ribbon
        Dim _GeoTagPOI As GeoTagPOI = CType(item.Tag, GeoTagPOI)

        Dim biEdit As BarButtonItem = New DevExpress.XtraBars.BarButtonItem With {.Tag = ""}
        biEdit.Caption = colString("8")
        Dim biDelete As BarButtonItem = New DevExpress.XtraBars.BarButtonItem With {.Tag = ""}
        biDelete.Caption = colString("11")
        Dim biLOAD_IMAGE As BarButtonItem = New DevExpress.XtraBars.BarButtonItem With {.Tag = ""}
        biLOAD_IMAGE.Caption = colString("3809")

        biEdit.ImageOptions.ImageKey = "actions_edit"
        biDelete.ImageOptions.ImageKey = "actions_trash"
        biLOAD_IMAGE.ImageOptions.ImageKey = "loadimage"
        ' The image item is only added for picture markers, and its handler also does nothing when
        ' the image is Nothing.
        AddHandler biLOAD_IMAGE.ItemClick, Sub()


                                               If _GeoTagPOI.Image Is Nothing Then Exit Sub
                                               Dim f As New F_ViewerImage
                                               f.Run(_GeoTagPOI.Image)
                                               f.Dispose()
                                           End Sub
        ' Opens the editor on a clone focused on this marker's geo position, limited to a single
        ' object of the marker's own kind. The save passes the existing geo position ID instead of
        ' the 0 used by the Geo_Add functions.
        AddHandler biEdit.ItemClick, Sub()
                                         Dim clone As C_Map.MapSettings
                                         clone = C_Map.CloneMap(ucMap, _GeoTagPOI.ID_GEO_POSITION)

                                         Dim F As New F_GMapEditGeo(_GeoTagPOI.GeoTyp)
                                         F.AllowSinglePoiOnly = True
                                         Dim ob = F.Run(clone, item)
                                         F.Dispose()
                                         If ob.Count > 0 Then
                                             C_OBRINO.Save_GeoData_Map(Id_Kopf, CInt(CType(item.Tag, GeoTag).ID_GEO_POSITION), strTYP, _GeoTagPOI.GeoTyp, ob)
                                             RefreshFlache()
                                         End If

                                     End Sub
        ' Deletes the area row by ID_TABLE_GEO, which RefreshGmap_OBRINO fills with the area row
        ' ID. The marker is then removed locally and only the grid is reloaded.
        AddHandler biDelete.ItemClick, Sub()
                                           If C_MssgBox.Meldung("SI-GM-04", ucMssgBoxTyp.Yes_No) = MsgBoxResult.Yes Then
                                               Dim gt As GeoTag = CType(item.Tag, GeoTag)
                                               Select Case strTYP
                                                   Case "AA"
                                                       C_Data.ExecuteSQLsp("wfp_OBRINO_AA_EINSATZFLAECHE_DEL", C_Data.ParBindInt32("pID", gt.ID_TABLE_GEO))
                                                   Case "VV"
                                                       C_Data.ExecuteSQLsp("wfp_OBRINO_VOLLZUG_EINSATZFLAECHE_DEL", C_Data.ParBindInt32("pID", gt.ID_TABLE_GEO))
                                                   Case Else
                                                       C_Data.ExecuteSQLsp("wfp_OBRINO_EINSATZFLAECHE_DEL", C_Data.ParBindInt32("pID", gt.ID_TABLE_GEO))
                                               End Select

                                               goOBRINO.Markers.Remove(item)
                                               RefreshFlache(0, False)
                                           End If
                                       End Sub

        ' Order in the menu: image (picture markers only), edit, delete.
        If _GeoTagPOI.IsImage Then pmGMap.AddItem(biLOAD_IMAGE)
        pmGMap.AddItem(biEdit)
        pmGMap.AddItem(biDelete)

        ' Opens where the mouse is, which is where the user right-clicked.
        pmGMap.ShowPopup(System.Windows.Forms.Control.MousePosition)
    End Sub
    ''' <summary>
    ''' Same menu for lines. The editor and the save always use the kind "LINE".
    ''' </summary>
    Private Sub ShowPopuMenuRoute(ByVal item As GMapRoute)
        Dim pmGMap As New PopupMenu
        pmGMap.Ribbon = CType(MyBase.ParentForm, DevExpress.XtraBars.Ribbon.RibbonForm).Ribbon
        Dim _GeoTagPOI As GeoTagPOI = CType(item.Tag, GeoTagPOI)

        Dim biEdit As BarButtonItem = New DevExpress.XtraBars.BarButtonItem With {.Tag = ""}
        biEdit.Caption = colString("8")
        Dim biDelete As BarButtonItem = New DevExpress.XtraBars.BarButtonItem With {.Tag = ""}
        biDelete.Caption = colString("11")

        biEdit.ImageOptions.ImageKey = "actions_edit"
        biDelete.ImageOptions.ImageKey = "actions_trash"
        AddHandler biEdit.ItemClick, Sub()

                                         Dim clone As C_Map.MapSettings
                                         clone = C_Map.CloneMap(ucMap, _GeoTagPOI.ID_GEO_POSITION)

                                         Dim F As New F_GMapEditGeo("LINE")
                                         Dim ob = F.Run(clone, item)
                                         F.Dispose()
                                         If ob.Count > 0 Then
                                             C_OBRINO.Save_GeoData_Map(Id_Kopf, CInt(CType(item.Tag, GeoTag).ID_GEO_POSITION), strTYP, "LINE", ob)
                                             RefreshFlache()
                                         End If

                                     End Sub
        AddHandler biDelete.ItemClick, Sub()
                                           ' Confirmed deletion removes the area row, takes the
                                           ' route off the overlay and reloads the grid without
                                           ' redrawing.
                                           If C_MssgBox.Meldung("SI-GL-25", ucMssgBoxTyp.Yes_No) = MsgBoxResult.Yes Then
                                               Dim gt As GeoTag = CType(item.Tag, GeoTag)
                                               Select Case strTYP
                                                   Case "AA"
                                                       C_Data.ExecuteSQLsp("wfp_OBRINO_AA_EINSATZFLAECHE_DEL", C_Data.ParBindInt32("pID", gt.ID_TABLE_GEO))
                                                   Case "VV"
                                                       C_Data.ExecuteSQLsp("wfp_OBRINO_VOLLZUG_EINSATZFLAECHE_DEL", C_Data.ParBindInt32("pID", gt.ID_TABLE_GEO))
                                                   Case Else
                                                       C_Data.ExecuteSQLsp("wfp_OBRINO_EINSATZFLAECHE_DEL", C_Data.ParBindInt32("pID", gt.ID_TABLE_GEO))
                                               End Select
                                               goOBRINO.Routes.Remove(item)
                                               RefreshFlache(0, False)
                                           End If
                                       End Sub

        pmGMap.AddItem(biEdit)
        pmGMap.AddItem(biDelete)

        pmGMap.ShowPopup(System.Windows.Forms.Control.MousePosition)
    End Sub
    ''' <summary>
    ''' Same menu for polygons, using the kind "POLYGON" for editing and the polygon list of the
    ''' overlay for removal.
    ''' </summary>
    Private Sub ShowPopuMenuPolygon(ByVal item As GMapPolygon)
        Dim pmGMap As New PopupMenu
        pmGMap.Ribbon = CType(MyBase.ParentForm, DevExpress.XtraBars.Ribbon.RibbonForm).Ribbon


        Dim biEdit As BarButtonItem = New DevExpress.XtraBars.BarButtonItem With {.Tag = ""}
        biEdit.Caption = colString("8")
        Dim biDelete As BarButtonItem = New DevExpress.XtraBars.BarButtonItem With {.Tag = ""}
        biDelete.Caption = colString("11")

        biEdit.ImageOptions.ImageKey = "actions_edit"
        biDelete.ImageOptions.ImageKey = "actions_trash"

        Dim _GeoTagPOI As GeoTagPOI = CType(item.Tag, GeoTagPOI)
        AddHandler biEdit.ItemClick, Sub()

                                         Dim clone As C_Map.MapSettings
                                         clone = C_Map.CloneMap(ucMap, _GeoTagPOI.ID_GEO_POSITION)

                                         Dim F As New F_GMapEditGeo("POLYGON")
                                         Dim ob = F.Run(clone, item)
                                         F.Dispose()
                                         If ob.Count > 0 Then
                                             C_OBRINO.Save_GeoData_Map(Id_Kopf, CInt(CType(item.Tag, GeoTag).ID_GEO_POSITION), strTYP, "POLYGON", ob)
                                             RefreshFlache()
                                         End If

                                     End Sub
        AddHandler biDelete.ItemClick, Sub()
                                           ' Confirmed deletion removes the area row, takes the
                                           ' polygon off the overlay and reloads the grid without
                                           ' redrawing.
                                           If C_MssgBox.Meldung("SI-GM-03", ucMssgBoxTyp.Yes_No) = MsgBoxResult.Yes Then
                                               Dim gt As GeoTag = CType(item.Tag, GeoTag)
                                               Select Case strTYP
                                                   Case "AA"
                                                       C_Data.ExecuteSQLsp("wfp_OBRINO_AA_EINSATZFLAECHE_DEL", C_Data.ParBindInt32("pID", gt.ID_TABLE_GEO))
                                                   Case "VV"
                                                       C_Data.ExecuteSQLsp("wfp_OBRINO_VOLLZUG_EINSATZFLAECHE_DEL", C_Data.ParBindInt32("pID", gt.ID_TABLE_GEO))
                                                   Case Else
                                                       C_Data.ExecuteSQLsp("wfp_OBRINO_EINSATZFLAECHE_DEL", C_Data.ParBindInt32("pID", gt.ID_TABLE_GEO))

                                               End Select
                                               goOBRINO.Polygons.Remove(item)
                                               RefreshFlache(0, False)

                                           End If
                                       End Sub

        pmGMap.AddItem(biEdit)
        pmGMap.AddItem(biDelete)

        pmGMap.ShowPopup(System.Windows.Forms.Control.MousePosition)
    End Sub
#End Region

#Region "Events Gmap"
    ''' <summary>
    ''' Only right clicks on objects of the area overlay open a menu. Sites and districts cannot be
    ''' edited from the map.
    ''' </summary>
    Private Sub gmcGMap_OnMarkerClick(ByVal item As GMapMarker, e As MouseEventArgs) Handles ucMap.Map_OnMarkerClick
        If item.Overlay.Id <> goOBRINO.Id Then Exit Sub
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        ShowPopuMenuMarker(item)
    End Sub
    ''' <summary>
    ''' Same filter for lines: area overlay only, right button only.
    ''' </summary>
    Private Sub gmcGMap_OnRouteClick(ByVal item As GMapRoute, e As MouseEventArgs) Handles ucMap.Map_OnRouteClick
        If item.Overlay.Id <> goOBRINO.Id Then Exit Sub
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        ShowPopuMenuRoute(item)
    End Sub

    ''' <summary>
    ''' Same filter for polygons: area overlay only, right button only.
    ''' </summary>
    Private Sub gmcGMap_OnPolygonClick(ByVal item As GMapPolygon, e As MouseEventArgs) Handles ucMap.Map_OnPolygonClick
        If item.Overlay.Id <> goOBRINO.Id Then Exit Sub
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        ShowPopuMenuPolygon(item)
    End Sub

#End Region

#Region "Events Grid"
    ''' <summary>
    ''' Moving the focus in the area grid zooms to that area. With no focused row the ID 0 is
    ''' passed, and when nothing matches the map fits all objects.
    ''' </summary>
    Private Sub gvFlache_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvFlache.FocusedRowChanged

        If gvFlache.FocusedRowHandle >= 0 Then
            ZoomSelectedObject(gvFlache.GetDataRow(gvFlache.FocusedRowHandle)("ID").ToString, goOBRINO)
        Else
            ZoomSelectedObject(0, goOBRINO)
        End If

    End Sub
    ''' <summary>
    ''' The site grid ID is the site ID, which matches ID_TABLE in the site overlay.
    ''' </summary>
    Private Sub gvQuasator_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvQuasator.FocusedRowChanged
        If gvQuasator.FocusedRowHandle >= 0 Then
            ZoomSelectedObject(gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)("ID").ToString, goWO)
        Else
            ZoomSelectedObject(0, goWO)
        End If

    End Sub
    ''' <summary>
    ''' The district grid ID is the district ID, which matches ID_TABLE in the district overlay.
    ''' </summary>
    Private Sub gvGemarkung_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvGemarkung.FocusedRowChanged
        If gvGemarkung.FocusedRowHandle >= 0 Then
            ZoomSelectedObject(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID").ToString, goGEM)
        Else
            ZoomSelectedObject(0, goGEM)
        End If

    End Sub
    ''' <summary>
    ''' Funktion um Karte auf den entsprechanden Geo-Objekt zu zoomen
    ''' </summary>
    Private Sub ZoomSelectedObject(ByVal strID As String, ByVal gOverlay As GMapOverlay)

        ' Each overlay obeys its own flag. The site and district checks do not test ShowMap, but
        ' their overlays are empty while it is False, so the IsEmpty check ends the call.
        If gOverlay.Id = goOBRINO.Id And Not ShowMap Then Exit Sub
        If gOverlay.Id = goGEM.Id And Not ShowGEM Then Exit Sub
        If gOverlay.Id = goWO.Id And Not ShowWO Then Exit Sub
        If gOverlay.IsEmpty Then Exit Sub


        Dim lstPoint As List(Of PointLatLng) = SelectGeoObjects(strID, gOverlay)

        ' With two or more points, a throw-away route gives the bounds to zoom to. A single point
        ' only recentres, raising the zoom to 12 when it is below 9: zoom 5 becomes 12, zoom 10
        ' stays. No point at all fits the whole map.
        If lstPoint.Count > 1 Then

            Dim r As New GMapRoute(lstPoint, "helproute")
            MapControl.ZoomAndCenterRoute(r)
        ElseIf lstPoint.Count = 1 Then
            MapControl.Position = lstPoint(0)
            If MapControl.Zoom < 9 Then MapControl.Zoom = 12
        Else
            MapControl.ZoomAllGeoObjects
        End If

    End Sub


    ''' <summary>
    ''' Collects the points of every polygon, route and marker in the overlay whose tag's ID_TABLE
    ''' equals strID, in that order. A site with two polygons returns the points of both, so the
    ''' zoom covers them together.
    ''' </summary>
    Private Function SelectGeoObjects(ByVal strID As String, ByRef gOverlay As GMapOverlay) As List(Of PointLatLng)
        Dim ret As New List(Of PointLatLng)
        Dim lstPolygon As List(Of GMapPolygon) = (From p In gOverlay.Polygons Where CType(p.Tag, GeoTag).ID_TABLE = strID Select p).ToList
        Dim lstRoute As List(Of GMapRoute)
        Dim lstMarker As List(Of GMapMarker)
        For i = 0 To lstPolygon.Count - 1
            ret.AddRange(lstPolygon(i).Points)
        Next
        lstRoute = (From r In gOverlay.Routes Where CType(r.Tag, GeoTag).ID_TABLE = strID Select r).ToList
        For i = 0 To lstRoute.Count - 1
            ret.AddRange(lstRoute(i).Points)
        Next
        lstMarker = (From m In gOverlay.Markers Where CType(m.Tag, GeoTag).ID_TABLE = strID Select m).ToList
        For i = 0 To lstMarker.Count - 1
            ret.Add(lstMarker(i).Position)
        Next
        Return ret

    End Function

#End Region

    Private Sub xtcEinsatzflache_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcEinsatzflache.SelectedPageChanged
        ' Forwards the page change to the host without any arguments; the host reads the selected
        ' page itself if it needs it.
        RaiseEvent OnXtraTabClick()
    End Sub

End Class
