' Shows a form's journal documents and map objects and lets the user open, add and locate them.
' Stored documents and journal mails are read as bytes from the database, written to the Windows
' temp folder and opened from there. Opened documents are also noted in alOpenFile. New files are
' read from disk and inserted against the focused journal row. RefreshGMap fills the gvFlache grid
' and the olPoints overlay from one query. The grid's Tag flag keeps focus changes made by code
' from zooming the map, while focus changes made by the user zoom to the chosen object.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports LanreTo
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_A_GTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Fetches the document bytes and its stored name by journal document id, writes them into the
    ''' temp folder under that name and opens the file. Nothing is written if the temp folder is
    ''' unset or missing, or if the bytes are Nothing.
    ''' </summary>
    Private Sub OpenJournalDokumente(ByVal pIdJournalDokumente As Integer)

        Dim bteDate As Byte()

        Dim strPath As String = ""
        Dim strName As String = ""
        Dim strFile As String

        bteDate = C_Data.VarBinaryValue("SELECT DOKUMENT FROM GEO_GTO_JOURNAL_DOKUMENTE WHERE ID = " & pIdJournalDokumente)

        If Not bteDate Is Nothing Then

            strPath = C_SharedData.WindowsTempPath
            If strPath = "" Or Not IO.Directory.Exists(strPath) Then
                C_MssgBox.Meldung("FE-GL-47{" & strPath & "}", ucMssgBoxTyp.Critical, "", "")
                Return
            End If

            ' The trailing backslash is stripped so that joining with "\" gives one separator,
            ' e.g. "C:\Temp\" becomes "C:\Temp" and then "C:\Temp\report.pdf".
            If Microsoft.VisualBasic.Strings.Right(strPath, 1) = "\" Then strPath = strPath.Substring(0, strPath.Length - 1)

            ' Hole Dokument Name
            Dim dt As DataTable = C_Data.Table("SELECT DOKUMENTE_NAME FROM GEO_GTO_JOURNAL_DOKUMENTE WHERE ID = " & pIdJournalDokumente)

            strFile = strPath & "\" & dt.Rows(0).Item("DOKUMENTE_NAME").ToString()

            Try
                ' A copy left from an earlier open of the same name is removed before the new
                ' bytes are written.
                If IO.File.Exists(strFile) Then
                    IO.File.Delete(strFile)
                End If
                ' Daei in Path Schreiben.
                Dim file As New IO.FileStream(strFile, IO.FileMode.Create, IO.FileAccess.Write)
                file.Write(bteDate, 0, UBound(bteDate))
                file.Close()

                Dim fi As New IO.FileInfo(strFile)
                ' Runs backwards so that removing an entry does not shift the indexes still to be
                ' checked, leaving at most one entry for this path.
                For i As Integer = alOpenFile.Count - 1 To 0 Step -1
                    If alOpenFile(i)(0) = strFile Then
                        alOpenFile.Remove(alOpenFile(i))
                    End If
                Next i

                ' Each entry holds the path, the file's last write time to the second, the
                ' document id and a table tag.
                Dim objOpenFile(3) As Object
                objOpenFile(0) = strFile
                objOpenFile(1) = CalbeTra.c_format.to_string(fi.LastWriteTime, "dd.MM.yyyy HH:mm:ss")
                objOpenFile(2) = pIdJournalDokumente
                objOpenFile(3) = "GEO_GTO_JOURNAL_DOCUMENT"
                alOpenFile.Add(objOpenFile)

                JalviVia.C_PrintXtra.OpenFile(strFile)

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Else
            C_MssgBox.Meldung("FE-AD-21", ucMssgBoxTyp.Critical, "", "")
        End If

    End Sub

    ''' <summary>
    ''' Reads the chosen file completely into memory and stores it under the focused journal row,
    ''' with the current user as creator and changer. It then stamps the journal row itself as
    ''' changed and reloads the journal on that row.
    ''' </summary>
    Private Sub bbiNeuesDokument_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeuesDokument.ItemClick


        ' Common Dialog Datei

        If ofdDatei.ShowDialog = DialogResult.OK Then

            Dim fs_read As New IO.FileStream(ofdDatei.FileName, IO.FileMode.Open, IO.FileAccess.Read)
            Dim myFile As New IO.FileInfo(ofdDatei.FileName)

            ' The array gets exactly the stream length, so a 0-byte file gives an empty array.
            ' ReadExactly fills it fully or throws.
            Dim by(fs_read.Length - 1) As Byte
            fs_read.ReadExactly(by, 0, fs_read.Length)
            fs_read.Close()


            ' The file name and content are sent as parameters, while the journal id and user ids
            ' are joined into the SQL text.
            C_Data.ExecuteSQL("INSERT INTO GEO_GTO_JOURNAL_DOKUMENTE (ID_GEO_GTO_JOURNAL, DOKUMENTE_NAME,ID_USERS, ID_USERS_ANDERUNG,DATUM, DATUM_ANDERUNG, DOKUMENT) VALUES(" & gvJournal.GetDataRow(gvJournal.FocusedRowHandle).Item("ID").ToString() & ", @DOKUMENTE_NAME," & C_SharedData.ID_User & " , " & C_SharedData.ID_User & " , GETDATE() , GETDATE() ,  @DOKUMENT)", C_Data.ParBindVarBinary("DOKUMENT", by), New Microsoft.Data.SqlClient.SqlParameter("@DOKUMENTE_NAME", myFile.Name.ToString()))

            ' The id is appended after a literal 0, so id 42 becomes 042, which SQL Server reads
            ' as 42. An empty id still leaves a valid statement, ID = 0.
            C_Data.ExecuteSQL(" UPDATE GEO_GTO_JOURNAL SET ID_USERS_ANDERUNG =" & C_SharedData.ID_User & " , DATUM_ANDERUNG = GETDATE() WHERE ID =0" & gvJournal.GetDataRow(gvJournal.FocusedRowHandle).Item("ID").ToString())

            C_MssgBox.Meldung("IN-AD-03", ucMssgBoxTyp.Information, "", "")

            RefreshJournal(gvJournal.GetDataRow(gvJournal.FocusedRowHandle).Item("ID").ToString())

        End If
    End Sub

    ''' <summary>
    ''' Views(0) is the grid's main journal view. When it has focus, the journal row's stored mail
    ''' is opened as mail&lt;ID&gt;.msg. Otherwise the focused detail view's row id is passed on to
    ''' OpenJournalDokumente.
    ''' </summary>
    Private Sub gcJournal_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gcJournal.DoubleClick
        Dim gc As DevExpress.XtraGrid.GridControl = sender

        If gc.Views(0).IsFocusedView = True Then

            Dim bteDate As Byte()
            bteDate = C_Data.VarBinaryValue("SELECT FILE_MSG FROM GEO_GTO_JOURNAL WHERE ID = " & gvJournal.GetDataRow(gvJournal.FocusedRowHandle).Item("ID").ToString())
            If Not bteDate Is Nothing Then

                Dim strPath As String = C_SharedData.WindowsTempPath
                If strPath = "" Or Not IO.Directory.Exists(strPath) Then
                    LanviVo.C_MssgBox.Meldung("FE-GL-47{" & strPath & "}", ucMssgBoxTyp.Critical, "", "")
                    Return
                End If

                If Microsoft.VisualBasic.Strings.Right(strPath, 1) = "\" Then strPath = strPath.Substring(0, strPath.Length - 1)

                Dim strFile As String = strPath & "\" & "mail" & gvJournal.GetDataRow(gvJournal.FocusedRowHandle).Item("ID").ToString() & ".msg"


                Try

                    If IO.File.Exists(strFile) Then
                        IO.File.Delete(strFile)
                    End If
                    ' Datei in Path schreiben.
                    Dim file As New IO.FileStream(strFile, IO.FileMode.Create, IO.FileAccess.Write)
                    ' Unlike the document path, this writes the whole byte array.
                    file.Write(bteDate, 0, bteDate.Length)
                    file.Close()


                    JalviVia.C_PrintXtra.OpenFile(strFile)

                Catch ex As Exception
                    C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & strFile.ToString() & vbCrLf & vbCrLf & ex.Message, ucMssgBoxTyp.Critical, "", "")
                End Try

            End If


        Else

            Dim Err As Integer

            Dim viewGrid As GridView = gc.FocusedView
            With viewGrid
                ' Negative handles mean no data row is focused, so nothing is opened.
                If .FocusedRowHandle >= 0 Then
                    Err = .GetRow(.FocusedRowHandle)("ID")
                    Call OpenJournalDokumente(Err)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Clearing the end date clears and locks its time. Setting it unlocks the time and, while
    ''' saving is possible and the time is empty, fills in the current time.
    ''' </summary>
    Private Sub deBis_EditValueChanged(sender As Object, e As EventArgs) Handles deTo.EditValueChanged

        If deTo.Text = "" Then
            teTimeTo.EditValue = Nothing
            teTimeTo.Enabled = False
            teTimeTo.Text = ""
        Else
            teTimeTo.Enabled = True
            If teTimeTo.Text = "" And bbiSpeichern.Enabled = True Then
                teTimeTo.Time = Now
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rule as for the end date, but the text of the time field is not cleared here.
    ''' </summary>
    Private Sub deVon_EditValueChanged(sender As Object, e As EventArgs) Handles deFrom.EditValueChanged

        If deFrom.Text = "" Then
            teTimeFrom.EditValue = Nothing
            teTimeFrom.Enabled = False
        Else
            teTimeFrom.Enabled = True
            If teTimeFrom.Text = "" And bbiSpeichern.Enabled = True Then
                teTimeFrom.Time = Now
            End If
        End If

    End Sub

    ''' <summary>
    ''' The reminder time only follows its date's presence. No default time is filled in.
    ''' </summary>
    Private Sub deZeit_EditValueChanged(sender As Object, e As EventArgs) Handles deTimeRemember.EditValueChanged

        If deTimeRemember.Text = "" Then
            teTimeRemember.EditValue = Nothing
            teTimeRemember.Enabled = False
        Else
            teTimeRemember.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' While saving is disabled, focus is pushed to the layout item, so the date and time editors
    ''' cannot be entered for editing.
    ''' </summary>
    Private Sub deVon_Enter(sender As Object, e As EventArgs) Handles deFrom.Enter
        If Not bbiSpeichern.Enabled Then lcTimeFrom.Focus()
    End Sub

    Private Sub teTimeFrom_Enter(sender As Object, e As EventArgs) Handles teTimeFrom.Enter
        If Not bbiSpeichern.Enabled Then lcTimeFrom.Focus()
    End Sub

    Private Sub deBis_Enter(sender As Object, e As EventArgs) Handles deTo.Enter
        If Not bbiSpeichern.Enabled Then lcTimeTo.Focus()
    End Sub

    Private Sub teTimeTo_EditValueChanged(sender As Object, e As EventArgs) Handles teTimeTo.EditValueChanged

    End Sub

    Private Sub teTimeTo_Enter(sender As Object, e As EventArgs) Handles teTimeTo.Enter
        If Not bbiSpeichern.Enabled Then lcTimeTo.Focus()
    End Sub

    Private Sub deZeit_Enter(sender As Object, e As EventArgs) Handles deTimeRemember.Enter
        If Not bbiSpeichern.Enabled Then lcTimeRemember.Focus()
    End Sub

    Private Sub teTimeRemember_EditValueChanged(sender As Object, e As EventArgs) Handles teTimeRemember.EditValueChanged

    End Sub

    Private Sub teTimeRemember_Enter(sender As Object, e As EventArgs) Handles teTimeRemember.Enter
        If Not bbiSpeichern.Enabled Then lcTimeRemember.Focus()
    End Sub

    ''' <summary>
    ''' For an existing entry, whose bbiNeu.Tag is empty, only the focused journal id is passed on.
    ''' For a new entry, ID_Journal is joined with the from and to date and time, subject and note,
    ''' using "||*||" as separator. With id 15 and no extra data the scheduler gets "15". Nothing
    ''' runs when no id is found.
    ''' </summary>
    Private Sub bbiErinnTermin_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiErinnTermin.ItemClick
        Dim IdTable As String = ""
        Dim strData As String = ""

        If bbiNeu.Tag = "" Then ' Termin zu einem GTO Journaleitrag 
            If gvJournal.FocusedRowHandle >= 0 Then
                IdTable = gvJournal.GetDataRow(gvJournal.FocusedRowHandle).Item("ID").ToString()
            End If
        Else ' Neuanlage GTO Journaleitrag
            strData = deFrom.Text & "||*||" & teTimeFrom.Text & "||*||" & deTo.Text &
                              "||*||" & teTimeTo.Text &
                              "||*||" & uctBetreff.Value &
                              "||*||" & ucrNotiz.Value
            IdTable = ID_Journal

        End If

        If IdTable <> "" Then
            ' The separator is added only when data follows, so the id always comes first.
            strData = IdTable & IIf(strData = "", "", "||*||" & strData)
            c_mdiRun.RunF_Scheduler("GTO_JOURNAL", strData)
        End If

    End Sub
#Region "Round polygon"
    ''' <summary>
    ''' The map is reloaded only when the KML import reports success.
    ''' </summary>
    Private Sub bbiKMLFlaeche_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKMLFlaeche.ItemClick
        If c_geo_typ_object.ImportGeoData_KML(Me, IdGTO, TableName) Then
            RefreshGMap()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The journal tab shows info for the focused journal row. Every other tab shows it for the
    ''' current record, whose table name is prefixed with "GTO_". The form is disposed right after
    ''' Run returns.
    ''' </summary>
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim f As New F_DetailInfo
        If xtcGTO.SelectedTabPage.Name = xtpJournal.Name Then
            f.Run(gvJournal.GetFocusedRowCellValue("ID"), "GEO_GTO_JOURNAL")
        Else
            f.Run(IdGTO, "GTO_" & TableName)
        End If

        f.Dispose()
    End Sub

#Region "GMAP"

    ''' <summary>
    ''' Registers the point overlay, reads the user's saved map provider and prepares the map
    ''' control. The provider lists are loaded before that provider is selected. Later tooltip
    ''' toggles are written back to the shared setting, and provider changes are handed to C_Map.
    ''' </summary>
    Private Sub InitGMap()


        ' Grid Layer hinzufügen
        MapControl.Overlays.Add(olPoints)


        Dim user_gmap_provider As String = ""

        Dim sqlCmd As String = "wfp_USERS_SEL"
        Dim dt As DataTable = C_Data.Table(sqlCmd, {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})

        ' With no user row the provider name stays empty.
        If dt.Rows.Count <> 0 Then
            user_gmap_provider = dt.Rows(0).Item("GMAP_PROVIDER").ToString
        End If

        dt = Nothing

        ucMap.InitMapProvider(C_Map.GetGmapProviders)
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders)
        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(user_gmap_provider)
        MapControl.Position = C_Map.GetDefaultPosition()

        ucMap.IsTooltipVisible = LanviVo.C_SharedData.WindowsTooltipGeo
        AddHandler ucMap.Map_TooltipVisibilityChanged, Sub(b As Boolean)
                                                           LanviVo.C_SharedData.WindowsTooltipGeo = b
                                                       End Sub

        AddHandler ucMap.Map_ProviderChanged, Sub(map As GMap.NET.MapProviders.GMapProvider) C_Map.SetUserMapProvider(map)

    End Sub

    ''' <summary>
    ''' Rebuilds the grid and the map overlay from the same result set. Only map rows with geometry
    ''' that belong to this record and table name are selected. Each row gets a display type chosen
    ''' in order: picture, symbol, then TYP, then the geometry type, with any other case as 'none'.
    ''' Area is divided by 10000 for the HEKTAR column.
    ''' </summary>
    Private Sub RefreshGMap()


        olPoints.Clear()

        ' Get Daten
        Dim strSQL As String = " SELECT A.ID, A.ID ID_TABLE_GEO, " & IdGTO & " ID_TABLE, A.ID_GEO_POSITION , A.BESCHREIBUNG NAME, ISNULL(A.TOOLTIP,T_GEO_SIGNATURE.LANG) INFO, A.TYP , A.SYMBOL  , UPPER(GP.GEO.MakeValid().STGeometryType()) TYP_GEO , GP.GEO.STAsBinary() GEO_BINARY , GP.GEO.STSrid  AS SRID , CASE WHEN A.SYMBOL IS NOT NULL THEN 1 ELSE 0 END IS_SYMBOL, CASE WHEN A.POI_PICTURE IS NOT NULL THEN 1 ELSE 0 END AS IS_IMAGE, A.POI_PICTURE , A.ID_T_GEO_SIGNATURE , dbo.GetPolygonArea(GP.GEO) /10000 HEKTAR , dbo.GetGeometryDistance(GP.GEO)  LANGE,GEO_TYP=CASE WHEN A.POI_PICTURE IS NOT NULL THEN 'Bild'
									WHEN A.SYMBOL IS NOT NULL THEN 'Symbol'
									WHEN A.TYP ='TEXT' then 'Text'
									WHEN A.TYP ='POI' then 'POI'
									WHEN A.TYP ='POLYGON' then 'Polygon'
									WHEN A.TYP ='LINESTRING' then 'Strecke'
									WHEN UPPER(GP.GEO.MakeValid().STGeometryType()) = upper('Point') then 'POI'
									WHEN UPPER(GP.GEO.MakeValid().STGeometryType()) =upper('LineString') then 'Strecke'
									WHEN UPPER(GP.GEO.MakeValid().STGeometryType()) =upper('Polygon') then 'Polygon'
									WHEN UPPER(GP.GEO.MakeValid().STGeometryType()) =upper('MultiPolygon') then 'Polygon'
									ELSE 'none' end  " &
            " FROM GEO_GTO_KARTE A  " &
                " LEFT JOIN GEO_POSITION GP ON GP.ID = A.ID_GEO_POSITION  " &
                " LEFT JOIN T_GEO_SIGNATURE  ON T_GEO_SIGNATURE.ID = A.ID_T_GEO_SIGNATURE " &
            " WHERE GP.GEO IS NOT NULL AND GTO_ID = 0" _
                & IdGTO & " AND  GTO_TABLE_NAME = '" & TableName & "'"

        Dim dt As DataTable = C_Data.Table(strSQL)
        With gvFlache
            ' Tag True makes gvFlache_FocusedRowChanged ignore the focus changes caused by
            ' rebinding, so loading does not zoom to the first row.
            .Tag = True ' Bedeutet , dass Selected Row Changed ist disablet
            gcFlache.DataSource = dt
            .Tag = False

            ' Only name, info, type, hectare and length columns stay visible with captions. Every
            ' other column, ID included, is hidden and removed from the customization form.
            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).OptionsColumn.AllowEdit = IIf(.Columns(i).FieldName = "ID", True, False)
                Select Case .Columns(i).FieldName

                    Case "NAME"
                        .Columns(i).Caption = ColStringGrid("3151")

                    Case "INFO"
                        .Columns(i).Caption = ColStringGrid("5056")

                    Case "GEO_TYP"
                        .Columns(i).Caption = ColStringGrid("3152")

                    Case "HEKTAR"
                        .Columns(i).Caption = ColStringGrid("325")
                        C_GridDX.gvColumnFormat(.Columns(i), "0.0000")

                    Case "LANGE"
                        .Columns(i).Caption = ColStringGrid("3396")
                        C_GridDX.gvColumnFormat(.Columns(i), "0.0")

                    Case Else ' Spalte unsichtbar , sofern sie nicht bearbeitet wird
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False

                End Select
            Next i

            .ClearGrouping()
            .Columns.ColumnByFieldName("NAME").OptionsColumn.FixedWidth = True
            .Columns.ColumnByFieldName("NAME").OptionsColumn.AllowEdit = True
            gcFlache.ForceInitialize()
            .OptionsSelection.EnableAppearanceFocusedCell = False
        End With


        ' The overlay is filled from the same DataTable, so grid rows and map objects share their
        ' ID values.
        c_geo_typ_object.LoadGeoObjects(dt, olPoints)

        MapControl.ZoomAllGeoObjects()

    End Sub

    Private Sub gvFlache_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvFlache.FocusedRowChanged

        ' Tag True marks focus changes made by code. Only user changes zoom the map.
        If gvFlache.Tag Is Nothing OrElse gvFlache.Tag <> True Then
            If gvFlache.FocusedRowHandle >= 0 Then
                ZoomSelectedObject(gvFlache.GetDataRow(gvFlache.FocusedRowHandle).Item("ID").ToString, olPoints)
            Else
                ' Without a focused data row, 0 is passed as the id, which becomes the string "0".
                ZoomSelectedObject(0, olPoints)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Finds the grid row whose ID display text matches and focuses it under the Tag flag, so the
    ''' map is not zoomed again. Integer.MinValue means no row matched, and focus is then left
    ''' alone.
    ''' </summary>
    Private Sub FocusRowByGeoobject(ByVal strID As String)
        Dim rowHandle As Integer
        rowHandle = gvFlache.LocateByDisplayText(rowHandle, gvFlache.Columns("ID"), strID)
        If rowHandle <> [Integer].MinValue Then
            gvFlache.Tag = True
            If rowHandle <> gvFlache.FocusedRowHandle Then
                gvFlache.FocusedRowHandle = rowHandle
            End If
            gvFlache.Tag = False
        End If
    End Sub

    ''' <summary>
    ''' Gets the points of the objects matching strID. Two or more points are wrapped in a temporary
    ''' route only to zoom to their bounds. A single point is centered, with zoom raised to 12 when
    ''' it was below 9. No match shows all objects. An empty overlay changes nothing.
    ''' </summary>
    Private Sub ZoomSelectedObject(strID As String, gOverlay As GMap.NET.WindowsForms.GMapOverlay)

        If Not gOverlay.IsEmpty Then

            Dim gRoute As GMap.NET.WindowsForms.GMapRoute
            Dim lRoute As List(Of GMap.NET.PointLatLng) = SelectGeoObjects(strID, gOverlay)

            If lRoute.Count > 1 Then
                gRoute = New GMap.NET.WindowsForms.GMapRoute(lRoute, "helproute")
                MapControl.ZoomAndCenterRoute(gRoute)
            ElseIf lRoute.Count = 1 Then
                MapControl.Position = lRoute(0)
                If MapControl.Zoom < 9 Then
                    MapControl.Zoom = 12D
                End If
            Else
                MapControl.ZoomAllGeoObjects()
            End If
        End If
    End Sub
#End Region

End Class
