' Manages the storage locations of one address in a user control: the grid gvLager lists them, and
' the detail fields show the focused row. ActionEdit marks a new or existing row through
' bbiNeu.Tag and switches to edit mode. ActionSave reads that marker, creates the row through a
' stored procedure if needed, writes the fields, then inserts, updates or deletes the linked
' GEO_POSITION row. Coordinates are entered as decimal WGS84 values, shown again as
' degrees-minutes-seconds, and can be picked on a map. Lookup helpers for postal code, place and
' federal state, plus grid export and print, complete the toolbar.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports GalleZa
Imports ZenroRa

Partial Public Class ucAdrTabLagerplatz
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

#Region " Überladene Props "
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave

        Dim _IdAdrLagerPlatz As Integer = 0 ' Entweder 0 oder bleibt immer 0 Keine Nachträgliche änderung möglich

        If Not Me.ValidateChildren Then Return 0
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcLagerplatz) Then Return 0

        ' At least one of place, postal code or street must be filled, or else both coordinates.
        ' For example, with no address and only latitude entered, this warns and the save stops.
        If uctLagerOrt.Value = String.Empty _
                AndAlso uctLagerPLZ.Value = String.Empty _
                AndAlso uctLagerStrasse.Value = String.Empty _
                AndAlso (uctLagerGeoPositionLat.Value = String.Empty Or uctLagerGeoPositionLng.Value = String.Empty) _
        Then
            C_MssgBox.Meldung("FE-AD-06",
                              ucMssgBoxTyp.Warnung, "", "")
            uctLagerStrasse.Focus()
            Return 0
        End If

        ' A coordinate pair is checked only when both halves are present; a single half passes
        ' here and is later treated as no position.
        If uctLagerGeoPositionLat.Value <> String.Empty And uctLagerGeoPositionLng.Value <> String.Empty Then
            Dim _Coord As New C_CoordWGS84(uctLagerGeoPositionLat.Value, uctLagerGeoPositionLng.Value)

            'Prüfen auf gültige Werte 4650102
            If Not _Coord.IsValidWGS84 Then
                C_MssgBox.Meldung("FE-GM-08",
                                  ucMssgBoxTyp.Warnung, "", "")
                uctLagerGeoPositionLat.Focus()
                Return 0
            End If

        End If


        ' ActionEdit writes "NEW" into this tag, so the tag tells an insert from an edit of the
        ' focused grid row.
        If bbiNeu.Tag = "NEW" Then
            _IdAdrLagerPlatz = 0
        Else
            _IdAdrLagerPlatz = gvLager.GetDataRow(gvLager.FocusedRowHandle)("ID").ToString
        End If


        ' A new row first gets only its name through wfp_ADR_LAGER_INS, which returns the new ID
        ' in the first cell of its result. The general update below then fills every other column,
        ' the same as for an existing row.
        If _IdAdrLagerPlatz = 0 Then
            Dim _Sql As String = "wfp_ADR_LAGER_INS"
            Dim _Params() As SqlParameter = {C_Data.ParBindInt32("ID_ADR", IdAdr),
                                             C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                             C_Data.ParBindNVarCh("NAME", 40, uctLagerName.Value)}
            _IdAdrLagerPlatz = C_Data.Table(_Sql, _Params).Rows(0)(0)
        End If

        Const SQL_TABNAME As String = "ADR_LAGERPLATZ"
        Const SQL_FIELD_KEY As String = "ID"

        With Me
            ' Each pair is a column name and a control or value, handed to ExecuteFormatSQL for
            ' the ADR_LAGERPLATZ row whose ID matches.
            Dim _Values(,) = {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                               {"DATUM_ANDERUNG", "GETDATE()"},
                               {"LAGERNAME", uctLagerName},
                               {"STRASSE", uctLagerStrasse},
                               {"PLZ", uctLagerPLZ},
                               {"ORT", uctLagerOrt},
                               {"TECH_EMAIL", uctLagerTechEmail},
                               {"ID_T_NATIONEN", uchLagerNationen},
                               {"ID_T_BUNDESLAND", uchLagerBundesland},
                               {"UNZULASSIG", uccUnzulassig}}

            LanviVo.C_Layout.ExecuteFormatSQL(SQL_TABNAME, SQL_FIELD_KEY, _IdAdrLagerPlatz, _Values)

            'ANR:1835 Geoposition hinzufügen
            'Neu 10.10.2016: Standortdaten übernehmen

            Dim _Coord As New GalleZa.C_CoordWGS84("", "")

            If uctLagerGeoPositionLng.Value <> String.Empty And uctLagerGeoPositionLat.Value <> String.Empty Then
                _Coord = New C_CoordWGS84(uctLagerGeoPositionLat.Value, uctLagerGeoPositionLng.Value)
            End If

            Dim _Sql As String
            ' ToString turns a NULL ID_GEO_POSITION into an empty string, which is how "no
            ' position linked yet" is detected below.
            Dim _IdGeoPosition As String = C_Data.Table("SELECT ID_GEO_POSITION FROM ADR_LAGERPLATZ WHERE ID = " & _IdAdrLagerPlatz).Rows(0)(0).ToString

            ' There are three outcomes: no coordinate with an existing link unlinks and then
            ' deletes the position; a coordinate without a link inserts one; a coordinate with a
            ' link updates it.
            If _Coord.Latitude_D = String.Empty Then
                'Geoposition löschen sofern vorhanden
                If _IdGeoPosition <> String.Empty Then
                    ' The link is cleared before the GEO_POSITION row is deleted, so the storage
                    ' location never points at a removed row.
                    _Sql = "UPDATE ADR_LAGERPLATZ SET ID_GEO_POSITION = NULL WHERE ID = " & _IdAdrLagerPlatz
                    _Sql &= " DELETE FROM GEO_POSITION WHERE ID = " & _IdGeoPosition
                    C_Data.ExecuteSQL(_Sql)
                End If
            Else 'Geoposition hinzufügen
                ' The point is written in the SRID set by the STANDART_SRID option.
                ' gvLager_FocusedRowChanged converts it back to WGS84 using the row's SRID.
                Dim sGeoPoint As String = New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).GetSQL_Geometry_Point(New GalleZa.GeoPoint(_Coord.Latitude, _Coord.Longitude))
                ' Insert and link run in one batch, so SCOPE_IDENTITY returns the ID of the
                ' GEO_POSITION row just inserted.
                If _IdGeoPosition = String.Empty Then
                    'Geoposition einfügen
                    _Sql = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                            " VALUES (" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & sGeoPoint & ")" &
                            " UPDATE ADR_LAGERPLATZ Set ID_GEO_POSITION = (Select SCOPE_IDENTITY()) WHERE ID = " & _IdAdrLagerPlatz
                    C_Data.ExecuteSQL(_Sql)
                Else
                    'Geoposition haben wir bereits, also updaten
                    _Sql = "UPDATE GEO_POSITION Set  ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " ,  DATUM_ANDERUNG = GETDATE() ,   GEO = " & sGeoPoint & " WHERE ID =" & _IdGeoPosition
                    C_Data.ExecuteSQL(_Sql)
                End If
            End If


            ' Updates the parent address's sub-data change date so the address shows that its
            ' storage locations changed.
            C_Data.ExecuteSQL(" UPDATE ADR SET " &
                              " DATUM_ANDERUNG_SUBDATA  = GETDATE() " &
                              " WHERE ID = " & IdAdr)


            _IsChanged = True

            ' The custom check runs after every write above. If it fails, the method returns 0
            ' without re-enabling the buttons.
            If Not C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) Then
                Return 0
            Else
                EnableButtons(True)
                RefreshData(_IdAdrLagerPlatz)
                C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", gvLager)
                ' Subscribers receive the saved ID, and the same ID is returned; 0 always means
                ' the save did not finish.
                RaiseEvent OnButtonSaveClick(_IdAdrLagerPlatz)

                Return _IdAdrLagerPlatz
            End If
        End With

    End Function

    Public Function ActionEdit(pNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit

        ' The tag is set before the read-only check, so it already holds the requested mode even
        ' when editing is refused.
        bbiNeu.Tag = If(pNew, "NEW", "")

        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25",
                              ucMssgBoxTyp.Warnung, "", "")
            Return False
        End If

        If pNew Then
            ' A new entry starts from empty detail fields instead of the values of the focused
            ' row.
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcLagerplatz)
        Else
            ' Editing needs a focused data row, since ActionSave later reads the ID from it.
            If gvLager.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01",
                                  ucMssgBoxTyp.Warnung, "", "")
                Return False
            End If

            If Not C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) Then
                Return False
            End If
        End If

        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", gvLager)
        uctLagerName.Focus()
        ' EnableButtons(False) switches the toolbar into edit mode; ActionSave switches it back
        ' with EnableButtons(True).
        EnableButtons(False)

        Return True

    End Function
#End Region


#Region "Grid Methods"

    ''' <summary>
    ''' Keeps the degrees-minutes-seconds display fields in step with the decimal latitude and
    ''' longitude inputs.
    ''' </summary>
    Private Sub uctLagerGeoPosition_ValueChanged() Handles uctLagerGeoPositionLng.ValueChanged, uctLagerGeoPositionLat.ValueChanged

        Dim _Coord As New C_CoordWGS84(uctLagerGeoPositionLat.Value, uctLagerGeoPositionLng.Value)

        uctLagerPositionLat.Value = _Coord.Latitude_DMS
        uctLagerPositionLng.Value = _Coord.Longitude_DMS

    End Sub

    ''' <summary>
    ''' Ctrl on either coordinate field opens the map picker through the same path as its toolbar
    ''' button.
    ''' </summary>
    Private Sub uctLagerGeoPosition_ValuePressCtrl() Handles uctLagerGeoPositionLng.ValuePressCtrl, uctLagerGeoPositionLat.ValuePressCtrl

        bbiKoordinaten.PerformClick()

    End Sub

    Private Sub uctLagerOrt_ValuePressCtrl() Handles uctLagerOrt.ValuePressCtrl
        Dim _Sql As String
        Dim _Id As Integer = 0

        ' ISNULL(NULL, PLZ) matches every row when no postal code is entered; with '8000' entered,
        ' only places with that code are offered. Single quotes are doubled, and captions serve as
        ' column headings.
        _Sql = " SELECT TSP_PLZ_ORT.ID ," &
               "TSP_PLZ_ORT.PLZ AS '" & uctLagerPLZ.ValueCaption & "'," &
               "TSP_PLZ_ORT.ORT AS '" & uctLagerOrt.ValueCaption & "'" &
               " FROM TSP_PLZ_ORT " &
               " WHERE TSP_PLZ_ORT.PLZ=ISNULL(" &
               If(uctLagerPLZ.Value = "", "NULL",
                  "'" & Replace(uctLagerPLZ.Value, "'", "''") & "'") &
               ",TSP_PLZ_ORT.PLZ) ORDER BY TSP_PLZ_ORT.ORT"

        ' The lookup dialog opens only when at least one row exists.
        If C_Data.Table(_Sql).Rows.Count = 0 Then
            C_MssgBox.ucMssgBox("Die Auswahl enthält keine Werte.",
                                ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If

        ' _Id stays 0 unless GridHelp sets it to the ID of the chosen row; 0 means nothing was
        ' picked.
        C_Position.GridHelp(ParentForm, uctLagerOrt.ValueCaption, _Id, _Sql)

        If _Id <> 0 Then
            _Sql = " SELECT TSP_PLZ_ORT.ID ,TSP_PLZ_ORT.PLZ,TSP_PLZ_ORT.ORT" &
                   " FROM TSP_PLZ_ORT " &
                   " WHERE TSP_PLZ_ORT.ID =" & _Id
            With C_Data.Table(_Sql)
                uctLagerPLZ.Value = .Rows(0)("PLZ").ToString
                uctLagerOrt.Value = .Rows(0)("ORT").ToString
            End With
        End If
    End Sub

    Private Sub uctLagerPLZ_ValuePressCtrl() Handles uctLagerPLZ.ValuePressCtrl
        Dim _Sql As String
        Dim _Id As Integer = 0
        ' Unlike the place lookup, this one lists every postal code and place without a filter.
        _Sql = " SELECT TSP_PLZ_ORT.ID ," &
               "TSP_PLZ_ORT.PLZ AS '" & uctLagerPLZ.ValueCaption & "'," &
               "TSP_PLZ_ORT.ORT AS '" & uctLagerOrt.ValueCaption & "'" &
               " FROM TSP_PLZ_ORT " &
               " ORDER BY TSP_PLZ_ORT.ORT"

        If C_Data.Table(_Sql).Rows.Count = 0 Then
            C_MssgBox.ucMssgBox("Die Auswahl enthält keine Werte.$",
                                ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If

        C_Position.GridHelp(Me.ParentForm, uctLagerOrt.ValueCaption, _Id, _Sql)

        If _Id <> 0 Then
            _Sql = " SELECT TSP_PLZ_ORT.ID ,TSP_PLZ_ORT.PLZ,TSP_PLZ_ORT.ORT" &
                   " FROM TSP_PLZ_ORT " &
                   " WHERE TSP_PLZ_ORT.ID =" & _Id
            With C_Data.Table(_Sql)
                uctLagerPLZ.Value = .Rows(0)("PLZ").ToString
                uctLagerOrt.Value = .Rows(0)("ORT").ToString
            End With
        End If
    End Sub

    Private Sub uchLagerBundesland_ValueDataSource() Handles uchLagerBundesland.ValueDataSource
        Dim _Sql As String
        ' Prefixing "0" makes an empty nation ID compare against 0, and "5" becomes 05, which
        ' equals 5. Only permitted states of the chosen nation are listed.
        _Sql = "SELECT T_BUNDESLAND.ID,T_BUNDESLAND.KURZ,T_BUNDESLAND.LANG FROM T_BUNDESLAND WHERE T_BUNDESLAND.UNZULASSIG=0 AND ID_T_NATIONEN = 0" & uchLagerNationen.ValueID & " ORDER BY T_BUNDESLAND.LDNR "
        C_Comm.uchSQL(uchLagerBundesland, _Sql)
    End Sub

    ''' <summary>
    ''' A double-click edits only when editing is allowed and the click hit a data row, not a header
    ''' or empty space.
    ''' </summary>
    Private Sub gvLager_DoubleClick(sender As Object, e As EventArgs) Handles gvLager.DoubleClick

        If bbiBearbeitenEnabled() And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim View As GridView = CType(sender, GridView)
            Dim pt As Point = View.GridControl.PointToClient(MousePosition)
            Dim info As GridHitInfo = View.CalcHitInfo(pt)

            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The focused row cannot change while bbiClose is disabled, so the detail fields stay bound to
    ''' the row being edited.
    ''' </summary>
    Private Sub gvLager_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvLager.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' After the row count changes, as on a reload, the focus handler is run again so the details
    ''' match the focused row.
    ''' </summary>
    Private Sub gvLager_RowCountChanged(sender As Object, e As EventArgs) Handles gvLager.RowCountChanged

        'Zweiter FokusRowChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvLager_FocusedRowChanged(gvLager, Nothing)
        End If

    End Sub

    Private Sub gvLager_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvLager.FocusedRowChanged

        'Fokuszeile
        Dim _Row As DataRow = gvLager.GetDataRow(gvLager.FocusedRowHandle)

        ' A negative handle means no data row is focused, so the details are cleared.
        If gvLager.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcLagerplatz)
        Else
            uctLagerName.Value = _Row("LAGERNAME").ToString
            uctLagerStrasse.Value = _Row("STRASSE").ToString
            uctLagerPLZ.Value = _Row("PLZ").ToString
            uctLagerOrt.Value = _Row("ORT").ToString
            uctLagerTechEmail.Value = _Row("TECH_EMAIL").ToString
            uchLagerNationen.ValueID = _Row("ID_T_NATIONEN").ToString
            uchLagerNationen.Value = _Row("T_NATIONEN_KURZ_NATIO").ToString
            uchLagerNationen.ValueLong = _Row("T_NATIONEN_LANG").ToString
            uchLagerBundesland.ValueID = _Row("ID_T_BUNDESLAND").ToString
            uchLagerBundesland.Value = _Row("T_BUNDESLAND_KURZ").ToString
            uchLagerBundesland.ValueLong = _Row("T_BUNDESLAND_LANG").ToString

            ' The coordinates are cleared first so that a row without a stored position does not
            ' keep the previous row's values.
            uctLagerGeoPositionLat.Value = ""                       'ANR:1835 Geoposition hinzufügen
            uctLagerGeoPositionLng.Value = ""

            'Neu 10.10.2016: Standortdaten übernehmen

            If _Row("LATITUDE").ToString <> String.Empty And _Row("LONGITUDE").ToString <> String.Empty Then
                ' The stored point is converted from the row's own SRID to WGS84 and shown only if
                ' the conversion gives a non-empty point.
                Dim _GeoPoint = New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).ConvertToWGS84(New GalleZa.GeoPoint(_Row("LATITUDE"), _Row("LONGITUDE")), _Row("SRID").ToString)
                If _GeoPoint.IsEmpty = False Then
                    uctLagerGeoPositionLat.Value = _GeoPoint.Wgs84_Latit                'ANR:1835 Geoposition hinzufügen
                    uctLagerGeoPositionLng.Value = _GeoPoint.Wgs84_Longit
                End If
            End If

            ' Called directly so the degrees-minutes-seconds fields always match the coordinates
            ' just loaded.
            uctLagerGeoPosition_ValueChanged()

            ' An empty or NULL UNZULASSIG shows as unchecked; CBool is applied only to a non-empty
            ' value.
            uccUnzulassig.ValueChecked = If(_Row("UNZULASSIG").ToString <> String.Empty AndAlso CBool(_Row("UNZULASSIG")), True, False)

        End If

        _Row = Nothing

        EnableButtons(True)

    End Sub

#End Region

#Region " Event-Handler "
    ''' <summary>
    ''' Editing is allowed only when the button is enabled, the control is not read-only and a data
    ''' row is focused.
    ''' </summary>
    Private Function bbiBearbeitenEnabled() As Boolean
        Return bbiBearbeiten.Enabled AndAlso Not IsReadOnly AndAlso gvLager.FocusedRowHandle >= 0
    End Function


    ''' <summary>
    ''' Deletes one storage location through wfp_ADR_LAGER_DEL after a yes/no confirmation. Returns
    ''' False on No or when the call throws, and shows the exception text after a line break.
    ''' </summary>
    Private Function ADR_LAGERPLATZ(pIdAdrLagerPlatz As Integer) As Boolean

        ADR_LAGERPLATZ = False

        If C_MssgBox.Meldung("SI-GL-01",
                             ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then
            Exit Function
        End If
        Try

            Dim _Sql = "wfp_ADR_LAGER_DEL"
            Dim _Params() As SqlParameter = {C_Data.ParBindInt32("ID", pIdAdrLagerPlatz),
                                             C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
            C_Data.ExecuteSQL(_Sql, _Params)
            ADR_LAGERPLATZ = True

        Catch _Ex As Exception
            C_MssgBox.Meldung("FE-GL-34{" & Chr(13) & Chr(10) & _Ex.Message & "}",
                              ucMssgBoxTyp.Warnung, "", "")
        End Try
    End Function

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        ' The close follows only if bbiSpeichern is disabled once the save has run, so the button
        ' state left by ActionSave decides whether the control closes.
        If Not bbiSpeichern.Enabled Then bbiClose.PerformClick()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' A subscribed container handles closing itself; otherwise the hosting form is closed, if
        ' there is one.
        If OnButtonCloseClickEvent IsNot Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            If ParentForm IsNot Nothing Then
                ParentForm.Close()
            End If
        End If
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim _F As New F_Alert
        _F.RunInForm("ADR", IdAdr)
        _F.Dispose()
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        C_Adr.RunAdrInfo(IdAdr, AdrTab, gvLager)
    End Sub

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick

        ' The clicked menu item, e.Item, tells the shared export routine which format to produce.
        LanviVo.c_grid.Export(gcLager, gcLager.MainView, e.Item)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        C_PrintXtra.DruckPreview(gcLager, Me.Text & "      ", 1)

    End Sub

    Private Sub bbiKoordinaten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKoordinaten.ItemClick

        Dim _GmapPoint As New C_GmapPoint
        Dim pLatitude As String = ""
        Dim pLongitude As String = ""
        ' The map needs a starting point: a coordinate, a street, or both place and postal code.
        ' With only the place filled, for example, the warning appears.
        If uctLagerGeoPositionLat.Value = String.Empty And uctLagerGeoPositionLng.Value = String.Empty And
                uctLagerStrasse.Value = String.Empty And (uctLagerOrt.Value = String.Empty Or uctLagerPLZ.Value = String.Empty) Then
            C_MssgBox.Meldung("FE-AD-06", ucMssgBoxTyp.Warnung, "", "")
            Exit Sub
        End If

        _GmapPoint.Name = uctLagerName.Value
        _GmapPoint.AdressLand = uchLagerNationen.Value
        _GmapPoint.AdressOrt = uctLagerOrt.Value
        _GmapPoint.AdressPLZ = uctLagerPLZ.Value
        _GmapPoint.AdressStrasse = uctLagerStrasse.Value
        _GmapPoint.Latitude = CDbl(C_format.to_decimal(uctLagerGeoPositionLat.Value))
        _GmapPoint.Longtitude = CDbl(C_format.to_decimal(uctLagerGeoPositionLng.Value))

        Dim _F As New F_GMap

        ' The map opens in editable mode only when editing is allowed. Its returned coordinates
        ' are applied if at least one is non-empty, and the display fields are then refreshed.
        If _F.Run(bbiBearbeitenEnabled(), _GmapPoint, pLatitude, pLongitude) Then
            If pLatitude <> "" Or pLongitude <> "" Then
                uctLagerGeoPositionLat.Value = pLatitude
                uctLagerGeoPositionLng.Value = pLongitude

                uctLagerGeoPosition_ValueChanged()
            End If
        End If

        _F.Dispose()

    End Sub

    Private Function GetIdAdrText() As String
        Return IdAdr
    End Function

    ''' <summary>
    ''' The item ID is ignored; a full reload runs with no row to refocus.
    ''' </summary>
    Private Sub ReloadFromItem(pIdItem As Integer)
        ReloadData()
    End Sub

    Private Sub ReloadData()
        EnableButtons(True)
        RefreshData(0)
    End Sub

#End Region

End Class
