' Handles closing the site form, totals polygon areas, checks entered values for duplicates in
' T_QUASATOR, and serves the export and print buttons. FormClosing treats an enabled save button
' as unsaved edits, since EnableButtons enables it only in edit mode, and asks before the layout
' and map toggle are stored. UniqueID, UniqueValue and UniqueValue_Lang each build a COUNT query
' from the current input controls. While editing an existing row, they leave out the focused grid
' row so the record does not match itself. When bbiNeu or bbiCopy carries the tag "NEW", nothing
' is left out.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports ObraBex
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GalleZa
Imports CyvaTra

Partial Public Class F_A_T_QUASATOR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "TAB FORM"

    Private Sub F_A_T_QUASATOR_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Select Case True
            Case Me.bbiSpeichern.Enabled = True
                ' Yes triggers a save. No discards the edits through the cancel button. Cancel
                ' keeps the form open.
                Select Case C_MsgboxMeldung.Show("SI-GL-22")
                    Case Microsoft.VisualBasic.MsgBoxResult.Yes
                        Me.bbiSpeichern.PerformClick()
                        ' If the save button is still enabled after the click, the save did not
                        ' finish, so closing is stopped to keep the edits.
                        If Me.bbiSpeichern.Enabled = True Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    Case Microsoft.VisualBasic.MsgBoxResult.No
                        Me.bbiAbbrechen.PerformClick()
                    Case Microsoft.VisualBasic.MsgBoxResult.Cancel
                        e.Cancel = True
                        Exit Sub
                End Select
            Case Else
        End Select

        'Help
        If bolHelp = True Then
            ' In selection mode, filters and find text are cleared before the layout is saved. The
            ' name is set to F_QUASATOR_HELP so SaveFormDX stores under the same name that
            ' LoadFormDX used in Run.
            Me.gvQuasator.ClearColumnsFilter()
            Me.gvQuasator.FindFilterText = ""
            Me.Name = "F_QUASATOR_HELP"
        End If

        'Positiondaten
        C_Position.SaveFormDX(Me, {gcQuasator})

        ' Anzeige Karte - geerbter Wert
        C_LetzteWerte.setBitUser("GMAP_QUASATOR_SHOW", tgsShowMap.Checked, C_SharedData.ID_User)

    End Sub

#End Region

#Region "TAB FORM LOKAL"

    ''' <summary>
    ''' Sums the areas of the polygons that belong to the site pstrIDs and divides the total by
    ''' 10000, with four decimals; a total of 25000 becomes 2.5000. If the overlay holds any
    ''' polygon, only overlay polygons whose tag ID_TABLE equals pstrIDs are counted, and the
    ''' database is not read. Only when the overlay is empty, and pstrIDs is not "NEW", are stored
    ''' polygons read. With nothing to count, the result is 0.
    ''' </summary>
    Private Function GetSumPolygonArea(ByVal pstrIDs As String) As Decimal
        'pstrIDs = ID Gemente, den die Polygone gehören

        GetSumPolygonArea = 0

        If gOverlay.Polygons.Count > 0 Then
            For i As Integer = 0 To gOverlay.Polygons.Count - 1


                ' Every overlay polygon must be a MapRoute whose Tag is a GeoTag, or this cast
                ' throws.
                If CType(CType(gOverlay.Polygons.Item(i), GMap.NET.MapRoute).Tag, ZenroRa.GeoTag).ID_TABLE = pstrIDs Then
                    Dim llst As List(Of PointLatLng) = CType(gOverlay.Polygons.Item(i), GMap.NET.MapRoute).Points
                    ' A WKT polygon ring must end on its start point, so an open ring A,B,C is
                    ' closed to A,B,C,A.
                    If llst.Item(0).Lat <> llst.Item(llst.Count - 1).Lat Or llst.Item(0).Lng <> llst.Item(llst.Count - 1).Lng Then
                        llst.Add(New PointLatLng(llst.Item(0).Lat, llst.Item(0).Lng))
                    End If
                    Dim strgeom As String = "geometry::STGeomFromText('POLYGON(("
                    For j As Integer = 0 To llst.Count - 1
                        ' ToString follows the current culture, so a decimal comma is replaced by
                        ' a dot: 8,5 becomes 8.5. WKT wants longitude before latitude. Every point
                        ' but the last is followed by a comma, for example POLYGON((8.5 47.1, 8.6
                        ' 47.1, 8.5 47.1 )).
                        strgeom = strgeom & Replace(llst.Item(j).Lng.ToString, ",", ".") & " " & Replace(llst.Item(j).Lat.ToString, ",", ".") & IIf(j <> llst.Count - 1, ",", "") & " "
                    Next
                    strgeom = strgeom & "))', 4326).MakeValid() "

                    Try
                        ' If the area query fails, that polygon adds nothing. A message appears
                        ' only when the Debug key in the ini file is "1".
                        Dim ltblGeo As DataTable = C_Data.Table("SELECT  dbo.GetPolygonArea (" & strgeom & " )")
                        If ltblGeo.Rows.Count > 0 Then
                            GetSumPolygonArea += ltblGeo.Rows(0).Item(0)
                        End If
                        ltblGeo = Nothing
                    Catch ex As Exception
                        If C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1" Then
                            C_MssgBox.ucMssgBox("Fehler in  dbo.GetPolygonArea" & vbCrLf & "SQL geomtry: " & strgeom, ucMssgBoxTyp.Critical, "", "")
                        End If
                    End Try
                End If
            Next

        ElseIf pstrIDs <> "NEW" Then
            'Fläche berechnen... Korrektur Flächengröße 2.5.2017
            'Map polygon besitzt keine Information in db zu der anderen Gemeine und es werden auch die Polygonen, die noch nicht gespeichert sind.
            'Es funktioniert NUR wen mit noch nicht geänderte Polygone gerechnet wird, da von DB gelesen wird.
            Dim strDelIDs As String = ""

            ' Collects the numeric ID_GEO_POSITION values of objects removed on the map, for
            ' example "12,15". Non-numeric values are skipped. The query below turns this into NOT
            ' IN (012,15), or NOT IN (0) when the list is empty.
            For i As Integer = 0 To Me.alDelMapObj.Count - 1
                If IsNumeric(CType(alDelMapObj.Item(i), ZenroRa.GeoTag).ID_GEO_POSITION) Then 'Polygone, die noch nicht gespeichert sind - gelöscht werden können obwohl sie schon im Map angezeichnet sind
                    strDelIDs = strDelIDs & IIf(strDelIDs = "", "", ",") & CType(alDelMapObj.Item(i), ZenroRa.GeoTag).ID_GEO_POSITION 'alle IDs, die im Map nicht angezeichnet sind
                End If
            Next
            ' Prefixing "0" makes the site ID numeric text: "42" becomes 042. Only geometries of
            ' type Polygon are returned, as text together with their SRID.
            Dim tblGeoTag As DataTable = C_Data.Table(" SELECT GP.GEO.STAsText() as GEO_TEXT, GP.GEO.STSrid  AS SRID " & _
                 " FROM T_QUASATOR_GEO " & _
                 " LEFT JOIN GEO_POSITION GP ON GP.ID = T_QUASATOR_GEO.ID_GEO_POSITION " & _
                 " WHERE T_QUASATOR_GEO.ID_T_QUASATOR = 0" & pstrIDs & _
                 " AND T_QUASATOR_GEO.ID NOT IN (0" & strDelIDs & ") " & _
                 " AND GP.GEO.STGeometryType() ='Polygon' ")  'Gemeinden von DB ausgewählt, wo die Polygone, die geändert wurden, nicht gehören

            ' Each stored geometry is converted from its own SRID to WGS84, so the same lon/lat
            ' WKT can be built as for map polygons. The STANDART_SRID option goes to the
            ' converter's constructor.
            Dim fGeoData As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))

            For i As Integer = 0 To tblGeoTag.Rows.Count - 1

                Dim GeoTMP As GeoObject = fGeoData.ConvertToWGS84(tblGeoTag.Rows(i).Item("GEO_TEXT").ToString, tblGeoTag.Rows(i).Item("SRID").ToString)
                If GeoTMP.GeoTyp = "POLYGON" Then
                    ' The area of every element of a converted polygon is added separately.
                    For k As Integer = 0 To GeoTMP.GeoElements.Count - 1
                        Dim llst As List(Of GeoPoint) = GeoTMP.GeoElements(k).geoPoints
                        If llst.Item(0).Wgs84_Latit <> llst.Item(llst.Count - 1).Wgs84_Latit Or llst.Item(0).Wgs84_Longit <> llst.Item(llst.Count - 1).Wgs84_Longit Then
                            llst.Add(New GeoPoint(CStr(llst.Item(0).Wgs84_Latit), CStr(llst.Item(0).Wgs84_Longit)))
                        End If
                        Dim strgeom As String = "geometry::STGeomFromText('POLYGON(("
                        For j As Integer = 0 To llst.Count - 1
                            strgeom = strgeom & Replace(llst.Item(j).Wgs84_Longit.ToString, ",", ".") & " " & Replace(llst.Item(j).Wgs84_Latit.ToString, ",", ".") & IIf(j <> llst.Count - 1, ",", "") & " "
                        Next

                        strgeom = strgeom & "))', 4326).MakeValid() "

                        Try
                            Dim ltblGeo As DataTable = C_Data.Table("SELECT  dbo.GetPolygonArea (" & strgeom & " )")
                            If ltblGeo.Rows.Count > 0 Then
                                GetSumPolygonArea += ltblGeo.Rows(0).Item(0)
                            End If
                            ltblGeo = Nothing
                        Catch ex As Exception
                            If C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1" Then
                                C_MssgBox.ucMssgBox("Fehler in  dbo.GetPolygonArea" & vbCrLf & "SQL geomtry: " & strgeom, ucMssgBoxTyp.Critical, "", "")
                            End If
                        End Try

                    Next

                End If
            Next
        End If

        ' The division by 10000 happens once, on the whole sum.
        GetSumPolygonArea = c_format.to_string(GetSumPolygonArea / 10000, "0.0000")
    End Function

    ''' <summary>
    ''' Returns True when another T_QUASATOR row already has the ID typed in ucnID. An empty ID or
    ''' no focused row gives False. The count is converted to Boolean, so any count above 0 means
    ''' taken. ucnID.Value is placed straight into the SQL, so it has to be numeric text.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False

        If ucnID.Value = "" Or Me.gvQuasator.FocusedRowHandle < 0 Then Exit Function

        Dim strIDAus As String
        If Me.bbiNeu.Tag = "NEW" Or Me.bbiCopy.Tag = "NEW" Then
            strIDAus = ""
        Else
            strIDAus = " AND T_QUASATOR.ID <> " & Me.gvQuasator.GetDataRow(Me.gvQuasator.FocusedRowHandle).Item("ID").ToString
        End If

        UniqueID = C_Data.Table("SELECT COUNT(T_QUASATOR.ID) AS POCET " & _
                    " FROM T_QUASATOR " & _
                    " WHERE T_QUASATOR.ID =" & Me.ucnID.Value & strIDAus).Rows(0).Item("POCET")

    End Function
    ''' <summary>
    ''' Returns True when another valid row has the same ACL organisation, owner and WO1 to WO6.
    ''' Valid means UNZULASSIG is NULL or 0. An empty field matches NULL. Single quotes are doubled
    ''' inside the literals. An empty ACL, or a record marked as not allowed, skips the check. An
    ''' owner ID "7" is written as ID_ADR_WB =07.
    ''' </summary>
    Private Function UniqueValue() As Boolean
        UniqueValue = False

        If uchACL.ValueID = "" Then Exit Function

        If uccUnzulassig.ValueChecked = True Then Exit Function

        Dim strIDAus As String
        If Me.bbiNeu.Tag = "NEW" Or Me.bbiCopy.Tag = "NEW" Then
            strIDAus = ""
        Else
            strIDAus = " AND T_QUASATOR.ID <> " & Me.gvQuasator.GetDataRow(Me.gvQuasator.FocusedRowHandle).Item("ID").ToString
        End If

        UniqueValue = C_Data.Table("SELECT COUNT(T_QUASATOR.ID) AS POCET " & _
                    " FROM T_QUASATOR " & _
                    " WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) = 0 AND T_QUASATOR.ID_ACL_ORG =" & uchACL.ValueID & " AND " & _
                    If(uchWaldbesitzer.ValueID = "", " ID_ADR_WB  IS NULL", "ID_ADR_WB =0" & uchWaldbesitzer.ValueID) & _
                    "  AND T_QUASATOR.WO1 " & IIf(uctWO1.Value = "", " IS NULL", " = '" & Replace(uctWO1.Value, "'", "''") & "'") & _
                    " AND T_QUASATOR.WO2 " & IIf(uctWO2.Value = "", " IS NULL", " = '" & Replace(uctWO2.Value, "'", "''") & "'") & _
                    " AND T_QUASATOR.WO3 " & IIf(uctWO3.Value = "", " IS NULL", " = '" & Replace(uctWO3.Value, "'", "''") & "'") & _
                    " AND T_QUASATOR.WO4 " & IIf(uctWO4.Value = "", " IS NULL", " = '" & Replace(uctWO4.Value, "'", "''") & "'") & _
                    " AND T_QUASATOR.WO5 " & IIf(uctWO5.Value = "", " IS NULL", " = '" & Replace(uctWO5.Value, "'", "''") & "'") & _
                    " AND T_QUASATOR.WO6 " & IIf(uctWO6.Value = "", " IS NULL", " = '" & Replace(uctWO6.Value, "'", "''") & "'") & _
                    strIDAus).Rows(0).Item("POCET")

    End Function
    ''' <summary>
    ''' Returns the first level, 1 to 3, whose long name is already used by a different value at
    ''' that level, under the same ACL, owner and higher levels. It returns 0 when none is. For
    ''' example, with WO1 "A" and long name "North", level 1 is reported if a valid row has WO1_LANG
    ''' "North" but a WO1 other than "A".
    ''' </summary>
    Private Function UniqueValue_Lang() As Byte
        UniqueValue_Lang = 0

        If uccUnzulassig.ValueChecked = True Then Exit Function

        Dim strIDAus As String = ""

        If uctWO1LangName.Value <> "" Then
            strIDAus = "SELECT COUNT(T_QUASATOR.ID) AS POCET" &
                    " FROM T_QUASATOR " &
                    " WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) = 0 AND T_QUASATOR.ID_ACL_ORG =" & uchACL.ValueID & " AND " &
                    If(uchWaldbesitzer.ValueID = "", " ID_ADR_WB  IS NULL", "ID_ADR_WB =0" & uchWaldbesitzer.ValueID) &
                    "  AND T_QUASATOR.WO1 " & IIf(uctWO1.Value = "", " IS NOT NULL", " <> '" & Replace(uctWO1.Value, "'", "''") & "'") &
                    " AND T_QUASATOR.WO1_LANG " & " = '" & Replace(uctWO1LangName.Value, "'", "''") & "'"
        End If
        If strIDAus <> "" AndAlso C_Data.Table(strIDAus).Rows(0).Item("POCET") > 0 Then
            UniqueValue_Lang = 1
        Else
            ' A level is queried only when its long name is filled in.
            If uctWO2LangName.Value <> "" Then
                strIDAus = "SELECT COUNT(T_QUASATOR.ID) AS POCET" &
                        " FROM T_QUASATOR " &
                        " WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) = 0 AND T_QUASATOR.ID_ACL_ORG =" & uchACL.ValueID & " AND " &
                        If(uchWaldbesitzer.ValueID = "", " ID_ADR_WB  IS NULL", "ID_ADR_WB =0" & uchWaldbesitzer.ValueID) &
                        "  AND T_QUASATOR.WO1 " & IIf(uctWO1.Value = "", " IS NULL", " = '" & Replace(uctWO1.Value, "'", "''") & "'") &
                        " AND T_QUASATOR.WO2 " & IIf(uctWO2.Value = "", " IS NOT NULL", " <> '" & Replace(uctWO2.Value, "'", "''") & "'") &
                        " AND T_QUASATOR.WO2_LANG " & " = '" & Replace(uctWO2LangName.Value, "'", "''") & "'"
            End If
            ' When the level-2 name is empty, strIDAus still holds the level-1 query. That query
            ' already counted 0, so this test fails again and the check moves on.
            If strIDAus <> "" AndAlso C_Data.Table(strIDAus).Rows(0).Item("POCET") > 0 Then
                UniqueValue_Lang = 2
            Else
                If uctWO3LangName.Value <> "" Then
                    strIDAus = "SELECT COUNT(T_QUASATOR.ID) AS POCET" &
                            " FROM T_QUASATOR " &
                            " WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) = 0 AND T_QUASATOR.ID_ACL_ORG =" & uchACL.ValueID & " AND " &
                            If(uchWaldbesitzer.ValueID = "", " ID_ADR_WB  IS NULL", "ID_ADR_WB =0" & uchWaldbesitzer.ValueID) &
                            "  AND T_QUASATOR.WO1 " & IIf(uctWO1.Value = "", " IS NULL", " = '" & Replace(uctWO1.Value, "'", "''") & "'") &
                            " AND T_QUASATOR.WO2 " & IIf(uctWO2.Value = "", " IS NULL", " = '" & Replace(uctWO2.Value, "'", "''") & "'") &
                            " AND T_QUASATOR.WO3 " & IIf(uctWO3.Value = "", " IS NOT NULL", " <> '" & Replace(uctWO3.Value, "'", "''") & "'") &
                            " AND T_QUASATOR.WO3_LANG " & " = '" & Replace(uctWO3LangName.Value, "'", "''") & "'"
                End If
                If strIDAus <> "" AndAlso C_Data.Table(strIDAus).Rows(0).Item("POCET") > 0 Then
                    UniqueValue_Lang = 3
                Else
                    UniqueValue_Lang = UniqueValue_Lang
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' A taken ID raises FE-GL-03 and moves the focus to the ACL field.
    ''' </summary>
    Private Sub ucnQuasatorID_ValueChanged() Handles ucnID.ValueChanged

        If Me.UniqueID = True Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            Me.uchACL.Focus()
        End If

    End Sub
    ''' <summary>
    ''' One handler serves every export format button. The clicked item is passed on to
    ''' c_grid.Export together with the grid.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToRTF.ItemClick, bbiExportToPDF.ItemClick, bbiexportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToXLS.ItemClick, bbiExportToMHT.ItemClick, bbiExportToText.ItemClick

        c_grid.Export(Me.gcQuasator, Me.gvQuasator, e.Item)

    End Sub
    Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        C_PrintXtra.DruckPreview(Me.gcQuasator, Me.Text, 1)

    End Sub
    Private Sub rpgExport_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export menu opens at the mouse position.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub
    Private Sub uctComponent_Req() Handles uctWO3.ValueChanged, uctWO4.ValueChanged, uctWO5.ValueChanged, uctWO6.ValueChanged

        WO_Required()

    End Sub
    ''' <summary>
    ''' A level is required as soon as any lower level has a value, so the levels can have no gaps.
    ''' If only WO5 is filled, WO2, WO3 and WO4 become required. Only changes to WO3 through WO6
    ''' call this method.
    ''' </summary>
    Private Sub WO_Required()

        uctWO2.ValueRequired = (Me.uctWO3.Value <> "" Or Me.uctWO4.Value <> "" Or Me.uctWO5.Value <> "" Or Me.uctWO6.Value <> "")
        uctWO3.ValueRequired = (Me.uctWO4.Value <> "" Or Me.uctWO5.Value <> "" Or Me.uctWO6.Value <> "")
        uctWO4.ValueRequired = (Me.uctWO5.Value <> "" Or Me.uctWO6.Value <> "")
        uctWO5.ValueRequired = (Me.uctWO6.Value <> "")

    End Sub

    ''' <summary>
    ''' Without an owner, the three long-name fields are emptied and locked. Choosing an owner
    ''' unlocks them.
    ''' </summary>
    Private Sub OnWaldbesitzer_Changed()

        If uchWaldbesitzer.ValueID = "" Then
            uctWO1LangName.Value = ""
            uctWO2LangName.Value = ""
            uctWO3LangName.Value = ""
        End If
        uctWO1LangName.ValueLock = (uchWaldbesitzer.ValueID = "")
        uctWO2LangName.ValueLock = (uchWaldbesitzer.ValueID = "")
        uctWO3LangName.ValueLock = (uchWaldbesitzer.ValueID = "")

    End Sub
    Private Sub F_A_T_QUASATOR_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        If IdGeoPosition = "" Then
            Dim RowHandle As Integer
            ' RowHandle is still 0 here, so the search starts at the first row. When the row for
            ' IdTQuasator is found, it is scrolled to the top. With a geo position set, the focus
            ' goes to the ACL field instead.
            RowHandle = Me.gvQuasator.LocateByDisplayText(RowHandle, Me.gvQuasator.Columns("ID"), IdTQuasator)
            If RowHandle <> DevExpress.XtraGrid.GridControl.InvalidRowHandle Then Me.gvQuasator.TopRowIndex = Me.gvQuasator.GetVisibleIndex(RowHandle)
        Else
            Me.uchACL.Focus()
        End If

    End Sub
    Private Sub uctOrtsname_Leave() Handles uctOrtsname.Leave

        ' The place name is copied only into an empty uctLang, so a value already typed there is
        ' kept.
        If uctLang.Value = "" Then uctLang.Value = uctOrtsname.Value

    End Sub
#End Region


End Class
