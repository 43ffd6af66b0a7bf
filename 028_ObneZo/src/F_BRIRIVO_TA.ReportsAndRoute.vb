' Builds the print-template menus of the transport order form and handles its ribbon commands.
' InitReportsList fills bsiRepTemplate from the order's assigned template and the
' BRIRIVO_TA_*.repx files, then mirrors those entries into the preview popup.
' DruckTemplate_Changed keeps the chosen template path in bsiRepTemplate.Tag and bbiDruck.Tag.
' Route calculation reads start and end points for IdTranspAuftrag, converts them to WGS84 and
' hands them to the map form. The route it returns is written back as geometry and distance. The
' other handlers delegate to helper classes and embedded controls, and several reload the form
' afterwards.
Imports System.IO
Imports System.Math
Imports Microsoft.VisualBasic.Collection
Imports GMap.NET.WindowsForms
Imports GMap.NET
Imports LanviVo
Imports DorlaVex
Imports DevExpress.XtraBars
Imports GalleZa
Imports JaldeRio
Imports CalneRio
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraNavBar.ViewInfo
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Commands
Imports DevExpress.XtraScheduler.iCalendar.Components

Partial Public Class F_BRIRIVO_TA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Reports"
    ''' <summary>
    ''' Rebuilds the template submenu and picks the active entry: the assigned template if its file
    ''' exists, otherwise the first entry. Example: assigned X.repx exists, folder holds
    ''' BRIRIVO_TA_A and BRIRIVO_TA_B, so the items are X, A, B and X is selected. If X is missing,
    ''' the items are A and B, and A is selected.
    ''' </summary>
    Private Sub InitReportsList()
        Dim bolReportFound = False

        ' The old items are passed to C_Menu.DisposeItems with the handler they were wired to
        ' before Clear drops the links, so each call rebuilds the menu from scratch.
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf DruckTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()
        Dim sReportFile = C_BririvoTransport.ReportTemplateTransport(IdTranspAuftrag)

        ' If the template folder is missing, no item is added, not even the assigned template; the
        ' submenu then stays hidden and the preview Tag stays "".
        If IO.Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim diReportDirectory As New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim aFiles() As IO.FileInfo = diReportDirectory.GetFiles("BRIRIVO_TA_*.repx")
            ' Clearing an unusable assigned path makes the matching loop below skip it, so
            ' selection falls back to the first entry.
            If sReportFile = "" OrElse IO.File.Exists(sReportFile) = False Then
                sReportFile = ""
                ' A placeholder with an empty Tag appears only when there is neither an assigned
                ' template nor any BRIRIVO_TA_*.repx file.
                If aFiles.Length = 0 Then
                    Dim biDroLP = New BarButtonItem(rcTransAuft.Manager, CStr(ColString("1419")), 85)
                    biDroLP.Name = "bbiR_" & biDroLP.Caption
                    biDroLP.Tag = ""
                    AddHandler biDroLP.ItemClick, AddressOf DruckTemplate_Changed
                    bsiRepTemplate.AddItem(biDroLP)
                End If
            Else
                Dim biDrodrop = New BarButtonItem(rcTransAuft.Manager, Path.GetFileNameWithoutExtension(sReportFile), 85)
                biDrodrop.Name = "bbiR_" & biDrodrop.Caption
                biDrodrop.Tag = sReportFile
                AddHandler biDrodrop.ItemClick, AddressOf DruckTemplate_Changed
                bsiRepTemplate.AddItem(biDrodrop)
            End If
            For Each rdirec As IO.FileInfo In aFiles

                ' Skips the folder entry that is the assigned template, since that one was already
                ' added at the top.
                If sReportFile <> rdirec.FullName Then
                    Dim biDrodrop = New BarButtonItem(rcTransAuft.Manager, Path.GetFileNameWithoutExtension(rdirec.FullName), 85)
                    biDrodrop.Name = "bbiR_" & biDrodrop.Caption
                    biDrodrop.Tag = rdirec.FullName
                    AddHandler biDrodrop.ItemClick, AddressOf DruckTemplate_Changed
                    bsiRepTemplate.AddItem(biDrodrop)
                End If
            Next rdirec
        End If
        ' An assigned template that exists was added first, so this search normally stops at index
        ' 0.
        If sReportFile <> "" Then
            For i = 0 To bsiRepTemplate.ItemLinks.Count - 1
                If bsiRepTemplate.ItemLinks.Item(i).Item.Tag = sReportFile Then
                    ' Passing e as Nothing makes DruckTemplate_Changed read the values through
                    ' sender.Item; here sender is the item link.
                    DruckTemplate_Changed(bsiRepTemplate.ItemLinks.Item(i), Nothing)
                    bolReportFound = True
                    Exit For
                End If
            Next
        End If
        ' Fallback selection, which may be the placeholder with an empty Tag.
        If Not bolReportFound And bsiRepTemplate.ItemLinks.Count > 0 Then
            DruckTemplate_Changed(bsiRepTemplate.ItemLinks.Item(0), Nothing)
        End If

        ' The submenu is shown only when there is more than one template to choose from.
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)

        CalneRio.C_Menu.DisposeItems(pmReportPreview.ItemLinks, AddressOf bbiRepPreview_ItemClick)

        pmReportPreview.ItemLinks.Clear()
        ' Detaching first keeps repeated calls from attaching this handler twice when it is
        ' re-added below.
        RemoveHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        bbiReportPreview.Tag = ""

        ' Each template is copied into the preview popup with the same caption and the same path
        ' in Tag.
        For i As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
            Dim bbi As New BarButtonItem(rcTransAuft.Manager, bsiRepTemplate.ItemLinks.Item(i).Caption, 85)
            bbi.Tag = bsiRepTemplate.ItemLinks.Item(i).Item.Tag
            AddHandler bbi.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReportPreview.ItemLinks.Add(bbi)
        Next

        ' With several templates the preview button opens the dropdown and has no click handler of
        ' its own. With exactly one, the button's Tag holds that path; with none, Tag stays "".
        If bsiRepTemplate.ItemLinks.Count > 1 Then
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportPreview.ButtonStyle = BarButtonStyle.Default
            If bsiRepTemplate.ItemLinks.Count = 1 Then
                bbiReportPreview.Tag = bsiRepTemplate.ItemLinks.Item(0).Item.Tag
            End If
            AddHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        End If
    End Sub

    ''' <summary>
    ''' Called from a menu click (e set) or from InitReportsList (e Nothing, sender a link). Either
    ''' way caption, path and name move to the submenu, and the path also goes to bbiDruck.Tag for
    ''' printing.
    ''' </summary>
    Private Sub DruckTemplate_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If

        bbiDruck.Tag = bsiRepTemplate.Tag
    End Sub

#End Region

#Region "Commandsteuerung"

    Private Sub bbiNeuAbfOrt_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeuAbfOrt.ItemClick
        ' A new storage location needs a supplier; without one a message naming the supplier field
        ' is shown instead.
        If ucControlsTA.uchLieferant.ValueID = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & ucControlsTA.uchLieferant.ValueCaption & "}", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If
        C_Adr.RunAdrFormTab(Me, CStr(0) & ucControlsTA.uchLieferant.ValueID, C_Rights.IsNodeReadOnly("ADR"), "Lager", 0, "NEW")
    End Sub

    Private Sub bbiRouteCalculate_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiRouteCalculate.ItemClick
        ' Both points start as default PointLatLng values (0,0) and keep them when no usable POINT
        ' is found.
        Dim geoStart, geoEnde As PointLatLng
        geoStart = New PointLatLng
        geoEnde = New PointLatLng

        ' A stored route supplies both endpoints; otherwise start is the order's own position and
        ' end is the delivery address position. SRID comes from the route, else the order's
        ' position, and is used to convert both points. Example: no route, order at P, address at
        ' Q gives start P and end Q.
        Dim dtGeo As DataTable = C_Data.Table(" SELECT " &
                                                " ISNULL(GEO_ROUTE.GEO,GEO_TA.GEO ).STSrid SRID, " &
                                                " ISNULL(GEO_ROUTE.GEO.MakeValid().STStartPoint(),GEO_TA.GEO ).STAsBinary() AS START_GEO , " &
                                                " ISNULL(GEO_ROUTE.GEO.MakeValid().STEndPoint(),GEO_ADR.GEO ).STAsBinary() AS ZIEL_GEO  " &
                                                " FROM TRANSPORTAUFTRAG " &
                                                " LEFT JOIN ADR ON ADR.ID = TRANSPORTAUFTRAG.ID_ADR_LIEFERUNG " &
                                                " LEFT JOIN GEO_POSITION GEO_ROUTE ON GEO_ROUTE.ID = TRANSPORTAUFTRAG.ID_GEO_POSITION_ROUTE " &
                                                " LEFT JOIN GEO_POSITION GEO_TA ON GEO_TA.ID = TRANSPORTAUFTRAG.ID_GEO_POSITION " &
                                                " LEFT JOIN GEO_POSITION GEO_ADR ON GEO_ADR.ID = ADR.ID_GEO_POSITION " &
                                                " WHERE TRANSPORTAUFTRAG.ID =0" & IdTranspAuftrag)
        If dtGeo.Rows.Count > 0 Then
            Dim geoData As New C_GeoData(4326)
            ' Startpunkt convert WGS84 und in geoStart übertregen

            If Not IsDBNull(dtGeo.Rows(0)("START_GEO")) Then
                With CType(geoData.ConvertToWGS84(dtGeo.Rows(0)("START_GEO"), dtGeo.Rows(0)("SRID")), GeoObject)
                    If Not .IsEmpty Then
                        ' Only POINT geometries are taken, using the first point of the first
                        ' element.
                        If .GeoTyp = "POINT" Then
                            geoStart.Lat = .GeoElements(0).geoPoints(0).Wgs84_Latit
                            geoStart.Lng = .GeoElements(0).geoPoints(0).Wgs84_Longit
                        End If
                    End If
                End With

            End If
            ' Ziel-Punkt convert WGS84 und in geoEnde übertragen

            If Not IsDBNull(dtGeo.Rows(0)("ZIEL_GEO")) Then
                With CType(geoData.ConvertToWGS84(dtGeo.Rows(0)("ZIEL_GEO"), dtGeo.Rows(0)("SRID")), GeoObject)
                    If Not .IsEmpty Then
                        If .GeoTyp = "POINT" Then
                            geoEnde.Lat = .GeoElements(0).geoPoints(0).Wgs84_Latit
                            geoEnde.Lng = .GeoElements(0).geoPoints(0).Wgs84_Longit
                        End If
                    End If
                End With
            End If
        End If
        dtGeo = Nothing

        Dim frmGMap As New F_GMap
        ' The map form computes the route between the two points; when it returns Nothing, nothing
        ' is saved.
        Dim MapRoute As GMapRoute = frmGMap.RunRoute(False, geoStart, geoEnde)
        If MapRoute IsNot Nothing Then
            ' The route is stored in the SRID configured under STANDART_SRID, not in the WGS84
            ' used for the map.
            Dim geoData As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
            Dim geoPoints As New List(Of GeoPoint)
            For i = 0 To MapRoute.Points.Count - 1
                geoPoints.Add(New GeoPoint(CStr(MapRoute.Points.Item(i).Lat), CStr(MapRoute.Points.Item(i).Lng)))
            Next
            ' An empty result means the order has no route yet, so a new geometry row is inserted
            ' and linked. Otherwise the linked row is overwritten and the link is kept.
            Dim routeID As String = C_Data.Table("SELECT ID_GEO_POSITION_ROUTE FROM TRANSPORTAUFTRAG WHERE ID=0" & IdTranspAuftrag).Rows(0)(0).ToString
            If routeID = "" Then
                ' Insert and link run as one batch. SCOPE_IDENTITY() supplies the new
                ' row's ID, so ID_GEO_POSITION_ROUTE points at the geometry just written.
                C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (" &
                                   "ID_USERS_ANDERUNG," &
                                   "ID_USERS," &
                                   "DATUM," &
                                   "DATUM_ANDERUNG " &
                                   ",GEO" & ")  " &
                                   "VALUES (" &
                                   C_SharedData.ID_User & "," & C_SharedData.ID_User & "," &
                                   "GETDATE() , GETDATE() , " & (geoData.GetSQL_Geometry_Line(geoPoints)) & ") " &
                                   "UPDATE TRANSPORTAUFTRAG Set ID_GEO_POSITION_ROUTE = (Select SCOPE_IDENTITY()) WHERE ID = " & IdTranspAuftrag)
            Else
                ' Replaces the route geometry in place, so ID_GEO_POSITION_ROUTE needs no change.
                C_Data.ExecuteSQL("UPDATE GEO_POSITION Set  " &
                                   "ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " ,  " &
                                   "DATUM_ANDERUNG = GETDATE() ,  " &
                                    " GEO = " & (geoData.GetSQL_Geometry_Line(geoPoints)) & " WHERE ID =" & routeID)
            End If
            ' set Distance
            C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET DISTANCE_KM =" & Replace(CStr(MapRoute.Distance), ",", ".") & " WHERE ID =0" & IdTranspAuftrag)
        End If
        ' The form is reloaded whether or not a route was saved.
        frmGMap.Dispose()
        RefreshData()
        RefreshStatus()
    End Sub

    Private Sub bbiCreateVorlage_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCreateVorlage.ItemClick
        ' The info message appears only when the helper returns a value above zero.
        If C_BririvoTransport.CreateTransportVorlage(IdTranspAuftrag) > 0 Then C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Info, "", "")
    End Sub

    Private Sub bbiCreateLieferschein_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCreateLieferschein.ItemClick
        ' A delivery note form opens only for a positive ID returned by the helper.
        Dim idLieferschein As Integer = C_BririvoLieferschein.CreateLieferscheinFromTransport(IdTranspAuftrag)
        If idLieferschein > 0 Then
            c_mdiRun.RunF_BRIRIVO_LSCH(Me, idLieferschein, "LIEFERSCHEIN", True)
        End If
    End Sub

    Private Sub bbiSubTransport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSubTransport.ItemClick
        ' The helper returns the new sub-transport ID as text, or "" when none was created.
        Dim str = C_BririvoTransport.CreateSubTransport(Me, CStr(IdTranspAuftrag))
        If str <> "" Then
            ' Marks the form as changed, opens the sub-transport modally with the same read-only
            ' state, then reloads.
            bolChange = True
            Dim f As New F_BRIRIVO_TA
            f.RunModal(str, bolReadonly)
            f.Dispose()
            RefreshData()
        End If
    End Sub

    ' Eudr
    Private Sub bbiEUDR_Add_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_Add.ItemClick
        ' EUDR relations can be added only to an order that already has an ID.
        If IdTranspAuftrag <> 0 Then ucEudrData.RelationEUDR_Add()
    End Sub

    Private Sub bbiEUDR_Del_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_Del.ItemClick
        ucEudrData.RelationEUDR_Remove()
    End Sub

    Private Sub bbiEUDR_New_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_New.ItemClick
        ' The read-only check comes first, so a read-only user gets the message even for an
        ' unsaved order.
        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If
        If IdTranspAuftrag = 0 Then Exit Sub
        ucEudrData.RelationEUDR_CreateAdd()
    End Sub

    ' Doc Control
    Private Sub bbiDocNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        ' Document commands are passed straight to the embedded controls, which handle the
        ' document itself.
        ucControlsTA.OnDocAdd()
    End Sub
    Private Sub bbiDocOpen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        ucControlsTA.OnDocOpen()
    End Sub
    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        ucControlsTA.OnDocDel()
    End Sub

#End Region

End Class
