' Manages the documents attached to a contract header and fills the ES address fields. Files
' arrive through the file dialog or by drag-and-drop; both paths go through DokumenteSave, which
' inserts a row first and then writes the file's bytes into it. Opening a document copies those
' bytes into a temp file, and deleting one renumbers ORDNUNG inside a single transaction. Choosing
' a uchErfullungsort type clears every ES field and then prefills them from the default nation,
' from PrefillKunde_ES or from an address. Address and storage-place lookups fill nation,
' Bundesland, PLZ, Ort and coordinates, and the PLZ and Ort lookups read TSP_PLZ_ORT for the
' selected nation.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports LanviVo
Imports DorlaVex
Imports ObraBex
Imports System.IO
Imports JalviVia
Imports CalbeTra
Imports CalneRio

Partial Public Class ucVertragKopf_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Dokumente"

    ''' <summary>
    ''' Returns the new document ID, or 0 when the file cannot be opened for reading. Callers treat
    ''' 0 as the failure signal. A nonzero ID means the row exists and its bytes have been written.
    ''' </summary>
    Private Function DokumenteSave(ByVal pFilePath As String) As Integer
        Dim id As Integer = 0
        Dim file As New FileInfo(pFilePath)
        Dim strpfad As String = file.FullName
        ' The file is opened before its row is inserted, so a file that cannot be read leaves no
        ' empty row behind.
        Dim stream As FileStream
        Try
            stream = New FileStream(strpfad, FileMode.Open, FileAccess.Read)
        Catch ex As Exception
            C_MssgBox.Meldung("FE-GL-66{" & strpfad & "}{" & vbNewLine & ex.ToString & "}", ucMssgBoxTyp.Critical, "", "")
            Return 0
        End Try
        ' OUTPUT INSERTED.ID returns the new key as the first cell of a one-row result. ORDNUNG
        ' follows the grid's current row count, so with 3 rows shown the new document gets 4.
        ' Single quotes in the file name are doubled, so a name like O'Neil.pdf becomes
        ' 'O''Neil.pdf' in the SQL. Only the name is stored, without its folder.
        id = C_Data.Table("INSERT INTO VERTRAG_KOPF_DOKUMENTE (ID_VERTRAG_KOPF,DOKUMENT,ORDNUNG) " &
                            "OUTPUT INSERTED.ID " &
                              " VALUES(" & IdVertragKopf & ", '" & file.Name.ToString.Replace("'", "''") & "'," & gvKopfDoc.RowCount + 1 & ")").Rows(0)(0)

        'Datei in ein Byte-Array einlesen
        Dim dokument(stream.Length - 1) As Byte
        stream.ReadExactly(dokument, 0, CInt(stream.Length))
        'FileStream schließen
        stream.Close()
        'Datei shreiben
        C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF_DOKUMENTE SET DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID = " & id,
                                C_Data.ParBindVarBinary("DOKUMENT_FILE", dokument))
        Return id
    End Function

    ''' <summary>
    ''' The effect check runs only while bbiDocNeu is visible and enabled. In that case, any drop
    ''' that is neither Copy nor Move is ignored.
    ''' </summary>
    Private Sub gcDokumente_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles gcKopfDoc.DragDrop

        If bbiDocNeu.Visibility = BarItemVisibility.Always AndAlso bbiDocNeu.Enabled Then
            Select Case e.Effect
                Case DragDropEffects.Copy, DragDropEffects.Move
                Case Else
                    Exit Sub
            End Select
        End If

        ' GetData returns Nothing when the data being dropped is not a file list, and the check
        ' below skips such drops.
        Dim MeinStrArr As String() = e.Data.GetData(DataFormats.FileDrop)

        If MeinStrArr IsNot Nothing AndAlso MeinStrArr.Length > 0 Then
            For Each File As String In MeinStrArr
                ' The loop stops at the first file that cannot be opened, and files already saved
                ' in this drop stay saved. The refresh afterwards runs whether or not that
                ' happens.
                If DokumenteSave(File) = 0 Then
                    Exit For
                End If
            Next
            RefreshHabKopfDoc(0)
        End If
    End Sub

    Private Sub gcDokumente_DragEnter(sender As Object, e As DragEventArgs) Handles gcKopfDoc.DragEnter

        If bbiDocNeu.Visibility = BarItemVisibility.Always AndAlso bbiDocNeu.Enabled Then
            ' In WinForms, KeyState 2 is the right mouse button alone. So a right-button drag with
            ' no modifier keys becomes Move, and every other combination becomes Copy.
            If e.KeyState = 2 Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.Copy
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub bbiDocNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        Dim iDokId As Integer = 0
        Dim dialog As New OpenFileDialog With {
            .Multiselect = True
        }
        ' The read-only check comes before the dialog, so a read-only header never shows the file
        ' picker.
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If dialog.ShowDialog() = DialogResult.OK Then
            ' Each selected file is saved on its own. Here the return value is ignored, so a file
            ' that cannot be opened is reported and the rest are still saved.
            For i As Integer = 0 To dialog.FileNames.Length - 1
                DokumenteSave(dialog.FileNames(i))
            Next
            ' iDokId is never changed from 0 in this method.
            RefreshHabKopfDoc(iDokId)
            EnableButtons(True)
            istChange = True
        End If
    End Sub

    Private Sub bbiDocOpen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        ' A negative FocusedRowHandle means no data row is focused, for example in an empty grid.
        If gvKopfDoc.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim IdDokument As Integer = gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)("ID")
        Dim tempfilePfad = C_SharedData.WindowsTempPath
        Dim FileData As Byte()
        ' Only the bytes are read here. The stored file name comes from a second query, and it
        ' decides the temp file's name and extension.
        FileData = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM VERTRAG_KOPF_DOKUMENTE WHERE ID = " & IdDokument)
        ' When no bytes come back, nothing is opened and no message is shown.
        If FileData IsNot Nothing Then
            Dim ds As DataTable = C_Data.Table("SELECT DOKUMENT FROM VERTRAG_KOPF_DOKUMENTE WHERE ID = " & IdDokument)

            ' The temp file is named after the stored document name. Two documents both called
            ' report.pdf therefore share one temp path, and opening the second overwrites the
            ' first copy.
            Dim tempfile As String = System.IO.Path.Combine(tempfilePfad, ds.Rows(0)("DOKUMENT").ToString)
            Try
                ' Any older temp copy is deleted first, so the new copy starts empty.
                If File.Exists(tempfile) Then
                    File.Delete(tempfile)
                End If
                Dim inStream As New FileStream(tempfile, FileMode.Create, FileAccess.Write)
                ' DokumenteSave stores the file's bytes exactly, so all of them are written.
                inStream.Write(FileData, 0, FileData.Length)
                inStream.Close()

                C_PrintXtra.OpenFile(tempfile)

            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-66{" & tempfile & "}{" & vbNewLine & ex.ToString & "}", ucMssgBoxTyp.Critical, "", "")
            End Try

        End If

    End Sub

    ''' <summary>
    ''' The read-only check comes before the focus check, so a read-only header shows only the
    ''' read-only message.
    ''' </summary>
    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If gvKopfDoc.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim Ergebnis As MsgBoxResult = MsgBoxResult.Yes
        Ergebnis = C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo, "", "")

        If Ergebnis = MsgBoxResult.Yes Then
            Dim IdDokument As Integer = gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)("ID")

            ' The delete and the renumbering run in one transaction, so ORDNUNG is never left with
            ' a gap that has been committed.
            C_Data.BeginTransaction()
            Try

                C_Data.ExecuteSQL("DELETE FROM VERTRAG_KOPF_DOKUMENTE WHERE ID = @ID", C_Data.ParBindInt32("ID", IdDokument))
                ' Renumbers the contract's remaining documents to 1..n, keeping their order by
                ' ORDNUNG and breaking ties by ID. For example, ORDNUNG 1,2,3,4 with the second
                ' document deleted becomes 1,3,4 and then 1,2,3.
                C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF_DOKUMENTE SET ORDNUNG = A.RANK FROM VERTRAG_KOPF_DOKUMENTE INNER JOIN (SELECT ID,ROW_NUMBER() OVER (PARTITION BY ID_VERTRAG_KOPF ORDER BY ORDNUNG, ID) AS RANK FROM VERTRAG_KOPF_DOKUMENTE WHERE ID_VERTRAG_KOPF = " & IdVertragKopf & ") A ON A.ID = VERTRAG_KOPF_DOKUMENTE.ID")
                C_Data.Commit()

                ' The grid row is removed locally instead of being reloaded. DoEvents lets the
                ' grid process that removal before the focus handler reads the newly focused row.
                gvKopfDoc.GetFocusedDataRow.Delete()
                Application.DoEvents()

                ' The focus handler is called directly with Nothing for both sender and e, so it
                ' must not depend on either argument.
                gvKopfDoc_FocusedRowChanged(Nothing, Nothing)

                istChange = True

            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                C_Data.Rollback()
            End Try


        End If

    End Sub

#End Region

    ''' <summary>
    ''' Every ES field is cleared first, so the fields hold no values from the previous type before
    ''' the type-specific prefill runs.
    ''' </summary>
    Private Sub uchErfullungsort_ValueChanged() Handles uchErfullungsort.ValueChanged


        uchAdressES.ValueID = ""
        uchAdressES.Value = ""
        uchLagerplatzES.ValueID = ""
        uchLagerplatzES.Value = ""
        uchNationenES.ValueID = ""
        uchNationenES.Value = ""
        uchBundeslandES.ValueID = ""
        uchBundeslandES.Value = ""

        uctPLZES.Value = ""
        uctORTES.Value = ""

        uctGeoPositionLatES.Value = ""
        uctGeoLongES.Value = ""
        uctGeoPositionLongES.Value = ""
        uctGeoLatES.Value = ""
        uctNuts.Value = ""
        uctNuts.Tag = ""

        ' This runs after the fields are cleared and before any prefill, so whatever it does to
        ' the fields applies to an empty state.
        LockedFields_ES()
        ' Passes the opposite of the save button's current enabled state.
        EnableButtons(Not bbiSpeichern.Enabled)


        ' An empty ValueID means no type was chosen, and the ES fields are left empty.
        If uchErfullungsort.ValueID <> "" Then
            Dim KopfTyp As String = ""
            ' Prefixing "0" means the literal is always numeric; for example, ValueID 12 gives
            ' 012, which SQL reads as 12. With no matching row, KopfTyp stays empty, and no Case
            ' matches it.
            Dim dt As DataTable = C_Data.Table("SELECT TYP FROM T_ERFUELLUNGSORT_TYP WHERE ID = 0" & uchErfullungsort.ValueID)
            If dt.Rows.Count > 0 Then
                KopfTyp = dt.Rows(0)(0).ToString
            End If
            dt = Nothing

            Select Case KopfTyp
                Case "ORT"
                    'Daten aus aktuellem Erfüllungsort auswählen
                    Dim dts As DataTable
                    'als Standart muss das Standardland vorbelegt sein
                    dts = C_Data.Table("SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.STANDART = 1 AND T_NATIONEN.UNZULASSIG=0")
                    ' Only the first row is used if several nations are flagged STANDART. Without
                    ' any such row, the nation stays empty.
                    If dts.Rows.Count > 0 Then
                        uchNationenES.ValueID = dts.Rows(0)("ID").ToString
                        uchNationenES.Value = dts.Rows(0)("KURZ_NATIO").ToString
                        uchNationenES.ValueLong = dts.Rows(0)("LANG").ToString
                    End If
                    dts = Nothing

                Case "ADR"
                    ' Return skips everything after the Select; the other cases also reach the end
                    ' of the method.
                    PrefillKunde_ES()
                    Return
                Case "ZUGEORD"
                    ' Calling the address handler with an empty ValueID queries ID 0. Its one-row
                    ' LEFT JOIN result holds only NULLs, so nation, Bundesland, PLZ, Ort and
                    ' coordinates all end up empty.
                    uchAdressES.Value = ""
                    uchAdressES_ValueChanged()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' The derived table KOPF always has one row, and the LEFT JOINs keep it. So Rows(0) exists
    ''' even when ValueID is empty or unknown, and the DBNull columns then read as empty strings
    ''' through ToString.
    ''' </summary>
    Private Sub uchLagerplatzES_ValueChanged() Handles uchLagerplatzES.ValueChanged

        Dim dt As DataTable
        dt = C_Data.Table("SELECT ADR_LAGERPLATZ.PLZ,ADR_LAGERPLATZ.ORT,T_NATIONEN.ID AS ID_T_NATIONEN,T_NATIONEN.KURZ_NATIO As T_NATIONENKURZ_NATIO, " &
                      "T_NATIONEN.LANG As T_NATIONENLANG,T_NATIONEN.EU, T_BUNDESLAND.ID AS ID_T_BUNDESLAND, T_BUNDESLAND.KURZ  As T_BUNDESLAND_KURZ, T_BUNDESLAND.LANG As T_BUNDESLAND_LANG, " &
                      "GEO_POSITION.GEO.STY As LATITUDE, GEO_POSITION.GEO.STX as LONGITUDE,GEO_POSITION.GEO.STSrid  AS SRID " &
                      " FROM (SELECT 0" & uchLagerplatzES.ValueID & " AS ID) KOPF" &
                      " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = KOPF.ID" &
                      " LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = ADR_LAGERPLATZ.ID_T_NATIONEN" &
                      " LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = ADR_LAGERPLATZ.ID_T_BUNDESLAND" &
                      " Left Join GEO_POSITION ON GEO_POSITION.ID = ADR_LAGERPLATZ.ID_GEO_POSITION")
        ' The nation is set before the Bundesland. uchNationen_ValueChanged empties the
        ' Bundesland, so the reverse order would lose it whenever that handler runs on this
        ' assignment.
        uchNationenES.ValueID = dt.Rows(0)("ID_T_NATIONEN").ToString
        uchNationenES.Value = dt.Rows(0)("T_NATIONENKURZ_NATIO").ToString
        uchNationenES.ValueLong = dt.Rows(0)("T_NATIONENLANG").ToString
        uchBundeslandES.ValueID = dt.Rows(0)("ID_T_BUNDESLAND").ToString
        uchBundeslandES.Value = dt.Rows(0)("T_BUNDESLAND_KURZ").ToString
        uchBundeslandES.ValueLong = dt.Rows(0)("T_BUNDESLAND_LANG").ToString

        ' The PLZ is set before the Ort. If uctPLZ_ValueChanged runs on this assignment, its
        ' lookup may change the Ort and Bundesland, and the line after it writes back the stored
        ' Ort.
        uctPLZES.Value = dt.Rows(0)("PLZ").ToString
        uctORTES.Value = dt.Rows(0)("ORT").ToString


        uctGeoPositionLatES.Value = ""
        uctGeoPositionLongES.Value = ""
        ' The coordinates are converted when either one is present. They are taken as STY for
        ' latitude and STX for longitude in the stored SRID, and converted to WGS84 with the
        ' STANDART_SRID option as the default. An empty conversion result leaves both fields
        ' blank.
        If dt.Rows(0)("LATITUDE").ToString <> "" Or dt.Rows(0)("LONGITUDE").ToString <> "" Then
            Dim GeoData As New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
            Dim GeoPosition = GeoData.ConvertToWGS84(New GalleZa.GeoPoint(dt.Rows(0)("LATITUDE"), dt.Rows(0)("LONGITUDE")),
                                                     dt.Rows(0)("SRID").ToString)
            If GeoPosition.IsEmpty = False Then
                uctGeoPositionLatES.Value = GeoPosition.Wgs84_Latit
                uctGeoPositionLongES.Value = GeoPosition.Wgs84_Longit

            End If
        End If

        dt = Nothing

        ' Called after the coordinate fields hold their final values, whether converted or blank.
        uctGeoPosition_ValueChanged()
    End Sub

    ''' <summary>
    ''' Works like uchLagerplatzES_ValueChanged but reads from ADR. The same one-row LEFT JOIN
    ''' guarantee applies, and the same nation-before-Bundesland order is kept.
    ''' </summary>
    Private Sub uchAdressES_ValueChanged() Handles uchAdressES.ValueChanged
        Dim dt As DataTable
        dt = C_Data.Table("SELECT  ADR.PLZ,ADR.ORT,T_NATIONEN.ID AS ID_T_NATIONEN,T_NATIONEN.KURZ_NATIO As T_NATIONENKURZ_NATIO, T_NATIONEN.LANG As T_NATIONENLANG, " &
                      "T_BUNDESLAND.ID AS ID_T_BUNDESLAND, T_BUNDESLAND.KURZ  As T_BUNDESLAND_KURZ, T_BUNDESLAND.LANG As T_BUNDESLAND_LANG, " &
                      "GEO_POSITION.GEO.STY As LATITUDE, GEO_POSITION.GEO.STX as LONGITUDE,GEO_POSITION.GEO.STSrid  AS SRID " &
                      " FROM (SELECT 0" & uchAdressES.ValueID & " AS ID) KOPF" &
                      " LEFT JOIN ADR ON ADR.ID = KOPF.ID" &
                      " Left Join T_NATIONEN ON T_NATIONEN.ID = ADR.ID_T_NATIONEN" &
                      " Left Join T_BUNDESLAND ON T_BUNDESLAND.ID = ADR.ID_T_BUNDESLAND" &
                      " Left Join GEO_POSITION ON GEO_POSITION.ID = ADR.ID_GEO_POSITION")

        uchNationenES.ValueID = dt.Rows(0)("ID_T_NATIONEN").ToString
        uchNationenES.Value = dt.Rows(0)("T_NATIONENKURZ_NATIO").ToString
        uchNationenES.ValueLong = dt.Rows(0)("T_NATIONENLANG").ToString
        uchBundeslandES.ValueID = dt.Rows(0)("ID_T_BUNDESLAND").ToString
        uchBundeslandES.Value = dt.Rows(0)("T_BUNDESLAND_KURZ").ToString
        uchBundeslandES.ValueLong = dt.Rows(0)("T_BUNDESLAND_LANG").ToString
        uctPLZES.Value = dt.Rows(0)("PLZ").ToString
        uctORTES.Value = dt.Rows(0)("ORT").ToString
        uctGeoPositionLatES.Value = ""
        uctGeoPositionLongES.Value = ""
        If dt.Rows(0)("LATITUDE").ToString <> "" Or dt.Rows(0)("LONGITUDE").ToString <> "" Then
            Dim GeoData As New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
            Dim GeoPosition = GeoData.ConvertToWGS84(New GalleZa.GeoPoint(dt.Rows(0)("LATITUDE"), dt.Rows(0)("LONGITUDE")),
                                                     dt.Rows(0)("SRID").ToString)
            If GeoPosition.IsEmpty = False Then
                uctGeoPositionLatES.Value = GeoPosition.Wgs84_Latit
                uctGeoPositionLongES.Value = GeoPosition.Wgs84_Longit
            End If
        End If
        dt = Nothing

        uctGeoPosition_ValueChanged()
    End Sub

    ''' <summary>
    ''' A Bundesland belongs to a nation, so any nation change empties the Bundesland, including one
    ''' made by the lookups above.
    ''' </summary>
    Private Sub uchNationen_ValueChanged() Handles uchNationenES.ValueChanged

        uchBundeslandES.ValueID = ""
        uchBundeslandES.Value = ""
        uchBundeslandES.ValueLong = ""

    End Sub

    Private Sub uctPLZ_ValueChanged() Handles uctPLZES.ValueChanged

        ' Both values are needed because the lookup embeds the nation ID unquoted and filters on
        ' the PLZ. And evaluates both sides, which is harmless here.
        If uctPLZES.Value <> "" And uchNationenES.ValueID <> "" Then
            GetOrtBundeslandLandkreis()
        End If

    End Sub

    ''' <summary>
    ''' Looks up the postcode for the current nation. With one match it fills Ort and Bundesland;
    ''' with several it lets the user pick one; with none it changes nothing, so the previous Ort
    ''' and Bundesland stay.
    ''' </summary>
    Private Sub GetOrtBundeslandLandkreis()
        Dim sql As String
        sql = " SELECT TSP_PLZ_ORT.ID ,TSP_PLZ_ORT.ORT, TSP_PLZ_ORT.ID_T_BUNDESLAND, T_BUNDESLAND.KURZ AS BUNDES_KURZ, T_BUNDESLAND.LANG AS BUNDES_LANG, " &
                      "  TSP_PLZ_ORT.ID_T_LANDKREIS, T_LANDKREIS.NUMMER AS LAND_NUM, T_LANDKREIS.LANG AS LAND_LANG " &
                      " FROM TSP_PLZ_ORT " &
                      " LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = TSP_PLZ_ORT.ID_T_BUNDESLAND" &
                      " LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = TSP_PLZ_ORT.ID_T_LANDKREIS" &
                      " WHERE TSP_PLZ_ORT.ID_T_NATIONEN =" & uchNationenES.ValueID & " AND TSP_PLZ_ORT.PLZ='" & Replace(uctPLZES.Value, "'", "''") & "' ORDER BY TSP_PLZ_ORT.ORT"
        Dim dt As DataTable

        dt = C_Data.Table(sql)

        If dt.Rows.Count = 1 Then
            uctORTES.Value = dt.Rows(0)("ORT").ToString
            ' When the postcode has no Bundesland, the Bundesland is emptied.
            If dt.Rows(0)("ID_T_BUNDESLAND").ToString = "" Then
                uchBundeslandES.ValueID = dt.Rows(0)("ID_T_BUNDESLAND").ToString
                uchBundeslandES.Value = ""
                uchBundeslandES.ValueLong = ""
            Else
                uchBundeslandES.ValueID = dt.Rows(0)("ID_T_BUNDESLAND").ToString
                uchBundeslandES.Value = dt.Rows(0)("BUNDES_KURZ").ToString
                uchBundeslandES.ValueLong = dt.Rows(0)("BUNDES_LANG").ToString
            End If
        ElseIf dt.Rows.Count > 1 Then
            Dim id As Integer = 0
            ' The column aliases are the field captions, so the picker's grid headers match the
            ' labels on the form.
            sql = " SELECT TSP_PLZ_ORT.ID ,TSP_PLZ_ORT.ORT AS '" & uctORTES.ValueCaption & "', " &
                            " T_BUNDESLAND.LANG AS '" & uchBundeslandES.ValueCaption & "' " &
                                           " FROM TSP_PLZ_ORT " &
                                          " LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = TSP_PLZ_ORT.ID_T_BUNDESLAND" &
                                          " LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = TSP_PLZ_ORT.ID_T_LANDKREIS" &
                                          " WHERE TSP_PLZ_ORT.ID_T_NATIONEN =" & uchNationenES.ValueID & " AND TSP_PLZ_ORT.PLZ='" & Replace(uctPLZES.Value, "'", "''") & "' ORDER BY TSP_PLZ_ORT.ORT"
            ' id stays 0 unless GridHelp sets it to the chosen row's ID.
            C_Position.GridHelp(ParentForm, uctORTES.ValueCaption, id, sql)

            ' 0 means no row was picked, and Ort and Bundesland keep their values.
            If id <> 0 Then
                ' The chosen row is read again by its ID to get the Bundesland short and long
                ' names, which the picker list does not carry.
                sql = " SELECT TSP_PLZ_ORT.ID ,TSP_PLZ_ORT.ORT, TSP_PLZ_ORT.ID_T_BUNDESLAND, T_BUNDESLAND.KURZ AS BUNDES_KURZ, T_BUNDESLAND.LANG AS BUNDES_LANG, " &
                                  "  TSP_PLZ_ORT.ID_T_LANDKREIS, T_LANDKREIS.NUMMER AS LAND_NUM, T_LANDKREIS.LANG AS LAND_LANG " &
                           " FROM TSP_PLZ_ORT " &
                           " LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = TSP_PLZ_ORT.ID_T_BUNDESLAND" &
                  " LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = TSP_PLZ_ORT.ID_T_LANDKREIS" &
                  " WHERE TSP_PLZ_ORT.ID =" & id
                dt = C_Data.Table(sql)
                uctORTES.Value = dt.Rows(0)("ORT").ToString
                If dt.Rows(0)("ID_T_BUNDESLAND").ToString = "" Then
                    uchBundeslandES.ValueID = dt.Rows(0)("ID_T_BUNDESLAND").ToString
                    uchBundeslandES.Value = ""
                    uchBundeslandES.ValueLong = ""
                Else
                    uchBundeslandES.ValueID = dt.Rows(0)("ID_T_BUNDESLAND").ToString
                    uchBundeslandES.Value = dt.Rows(0)("BUNDES_KURZ").ToString
                    uchBundeslandES.ValueLong = dt.Rows(0)("BUNDES_LANG").ToString
                End If
                dt = Nothing
            End If
        End If


    End Sub

    ''' <summary>
    ''' Unlike GetOrtBundeslandLandkreis, this picker changes only the Ort and leaves the Bundesland
    ''' unchanged.
    ''' </summary>
    Private Sub uctORT_ValuePressCtrl() Handles uctORTES.ValuePressCtrl
        Dim sql As String = ""
        Dim id As Integer = 0

        sql = " SELECT TSP_PLZ_ORT.ID ,TSP_PLZ_ORT.ORT AS '" & uctORTES.ValueCaption & "' " &
                  " FROM TSP_PLZ_ORT " &
                  " WHERE TSP_PLZ_ORT.ID_T_NATIONEN =" & uchNationenES.ValueID & " AND TSP_PLZ_ORT.PLZ='" & Replace(uctPLZES.Value, "'", "''") & "' ORDER BY TSP_PLZ_ORT.ORT"

        ' An empty selection is reported before the picker is opened. A missing nation counts as an
        ' empty choice, and the SQL, which would be invalid without one, is not run.
        If uchNationenES.ValueID = "" OrElse C_Data.Table(sql).Rows.Count = 0 Then
            C_MssgBox.ucMssgBox("Die Auswahl enthält keine Werte.$", ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If

        C_Position.GridHelp(ParentForm, uctORTES.ValueCaption, id, sql)

        If id <> 0 Then
            ' The chosen ID is read again to get the plain Ort, because the list's column carries
            ' the caption alias.
            sql = " SELECT TSP_PLZ_ORT.ID ,TSP_PLZ_ORT.ORT" &
                               " FROM TSP_PLZ_ORT " &
                               " WHERE TSP_PLZ_ORT.ID =" & id
            Dim dt As DataTable = C_Data.Table(sql)
            uctORTES.Value = dt.Rows(0)("ORT").ToString

            dt = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Both coordinate fields send Ctrl-press to the map button, so the map dialog has a single
    ''' code path.
    ''' </summary>
    Private Sub uctGeoPositionLat_ValuePressCtrl() Handles uctGeoPositionLatES.ValuePressCtrl
        bbiKoordinaten.PerformClick()
    End Sub

    Private Sub uctGeoPositionLong_ValuePressCtrl() Handles uctGeoPositionLongES.ValuePressCtrl
        bbiKoordinaten.PerformClick()
    End Sub

    ''' <summary>
    ''' Builds a map point from the current number, nation, PLZ, Ort and coordinates. Run gets the
    ''' opposite of the save button's enabled state and returns the new coordinates through
    ''' newLatitude and newLongtitude.
    ''' </summary>
    Private Sub bbiKoordinaten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKoordinaten.ItemClick
        Dim myGmapPoint As New ZenroRa.C_GmapPoint With {
                .Name = uctNummer.Value,
                .AdressLand = uchNationenES.Value,
                .AdressOrt = uctORTES.Value,
                .AdressPLZ = uctPLZES.Value,
                .Latitude = C_format.to_decimal(uctGeoPositionLatES.Value),
                .Longtitude = C_format.to_decimal(uctGeoPositionLongES.Value)
            }

        Dim newLatitude As String = ""
        Dim newLongtitude As String = ""

        Dim frmGmap As New F_GMap()
        Dim res As Boolean
        res = frmGmap.Run(Not bbiSpeichern.Enabled, myGmapPoint, newLatitude, newLongtitude)

        If res = True Then
            ' New values are taken only when the dialog succeeds and returns at least one
            ' coordinate. Both fields are then overwritten, so a coordinate that came back empty
            ' clears its field.
            If newLatitude <> "" Or newLongtitude <> "" Then
                uctGeoPositionLatES.Value = newLatitude
                uctGeoPositionLongES.Value = newLongtitude
                uctGeoPosition_ValueChanged()
            End If
        End If
        frmGmap.Dispose()
        frmGmap = Nothing
    End Sub

    Private Sub uchAdrAnsprechKU_ValueChanged() Handles uchAdrAnsprechKU.ValueChanged

    End Sub

#Region "RelTable Pos 1 - 4"
    ''' <summary>
    ''' Lists the active T_RELTABLE entries whose type EINST_REL_POS assigns to VERTRAG_KOPF
    ''' position 1. A NULL UNZULASSIG counts as 0, and a NULL STANDART reads as 0. The ACL clause
    ''' follows the closing parenthesis directly, so it must bring its own connector. CInt("0" &amp;
    ''' ValueID) turns an empty organisation into 0 and "15" into 15.
    ''' </summary>
    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        Dim sql As String = "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                           "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(" &
                           "SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'VERTRAG_KOPF' AND POS = 1)" & MidetorNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & uchACLorg.ValueID)) & " ORDER BY T_RELTABLE.LDNR"

        C_Comm.uchSQL(uchRelTable1, sql)
    End Sub

    ''' <summary>
    ''' Same as position 1, filtered to position 2 and bound to uchRelTable2.
    ''' </summary>
    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        Dim sql As String = "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                           "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(" &
                           "SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'VERTRAG_KOPF' AND POS = 2)" & MidetorNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & uchACLorg.ValueID)) & " ORDER BY T_RELTABLE.LDNR"

        C_Comm.uchSQL(uchRelTable2, sql)
    End Sub

    ''' <summary>
    ''' Same as position 1, filtered to position 3 and bound to uchRelTable3.
    ''' </summary>
    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        Dim sql As String = "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                           "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(" &
                           "SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'VERTRAG_KOPF' AND POS = 3)" & MidetorNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & uchACLorg.ValueID)) & " ORDER BY T_RELTABLE.LDNR"

        C_Comm.uchSQL(uchRelTable3, sql)
    End Sub

    ''' <summary>
    ''' Same as position 1, filtered to position 4 and bound to uchRelTable4.
    ''' </summary>
    Private Sub uchRelTable4_ValueDataSource() Handles uchRelTable4.ValueDataSource
        Dim sql As String = "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                           "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(" &
                           "SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'VERTRAG_KOPF' AND POS = 4)" & MidetorNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & uchACLorg.ValueID)) & " ORDER BY T_RELTABLE.LDNR"

        C_Comm.uchSQL(uchRelTable4, sql)
    End Sub
#End Region

End Class
