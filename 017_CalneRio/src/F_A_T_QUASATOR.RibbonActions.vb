' Handles the ribbon commands of the site form: edit, copy, save, cancel, delete, close, pick,
' removal of a site's map areas and drawing of new map objects. Edit state is kept in shared
' fields. bbiNeu.Tag or bbiCopy.Tag set to "NEW" marks an insert, and alDelMapObj collects map
' objects removed during the edit. Save reads both tags to choose between insert-then-update and a
' plain update, deletes the collected objects, then resets tags and list. Cancel resets them and
' reloads the focused row.
Imports DevExpress.XtraBars
Imports LanviVo
Imports DorlaVex
Imports ZenroRa

Partial Public Class F_A_T_QUASATOR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ' The ribbon items' handlers that no piece held: edit, save, cancel, delete, copy, close, pick and the removal of a
    ' site's areas (as F_A_T_GEMARKUNG and the other catalogue forms of this part).

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Both tags are cleared so save updates the focused row instead of inserting, and a fresh
        ' list starts collecting map objects removed in this edit.
        EnableButtons(False)
        bbiNeu.Tag = ""
        bbiCopy.Tag = ""
        alDelMapObj = New ArrayList
        uchACL.Focus()
    End Sub

    ''' <summary>
    ''' A copy of the focused site under the next free number: its fields are kept, to be changed before it is saved.
    ''' </summary>
    Private Sub bbiCopy_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCopy.ItemClick
        ' The detail fields are not cleared, so the focused row's shown values become the new
        ' record's values and only the ID changes. The next number is the highest ID plus one, so
        ' 57 gives 58 and an empty table gives 1.
        If gvQuasator.FocusedRowHandle < 0 Then Exit Sub
        EnableButtons(False)
        bbiCopy.Tag = "NEW"
        alDelMapObj = New ArrayList
        ucnID.Value = C_Data.Table(" SELECT CASE WHEN MAX(T_QUASATOR.ID) IS NULL THEN 1 ELSE MAX(T_QUASATOR.ID)+1 END AS NEW_ID FROM T_QUASATOR ").Rows(0)("NEW_ID").ToString
        ucnID.ValueLock = False
        uchACL.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Both group boxes must pass the required-field check before any uniqueness check or write
        ' runs.
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcQuasators) Then Exit Sub
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcFrei) Then Exit Sub

        ' A True result from UniqueID is treated as a conflict: the save stops with a message and
        ' the ID field gets focus.
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
            ucnID.Focus()
            Exit Sub
        End If
        If UniqueValue() Then
            C_MssgBox.Meldung("FE-SD-01{" & uctWO1.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
            uctWO1.Focus()
            Exit Sub
        End If
        ' A long name may name one part of the site only once for the organisation and owner.
        Select Case UniqueValue_Lang()
            ' The result picks the long-name field to report and focus. Any value other than 1, 2
            ' or 3 lets the save go on.
            Case 1
                C_MssgBox.Meldung("FE-SD-01{" & uctWO1LangName.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
                uctWO1LangName.Focus()
                Exit Sub
            Case 2
                C_MssgBox.Meldung("FE-SD-01{" & uctWO2LangName.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
                uctWO2LangName.Focus()
                Exit Sub
            Case 3
                C_MssgBox.Meldung("FE-SD-01{" & uctWO3LangName.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
                uctWO3LangName.Focus()
                Exit Sub
        End Select

        Dim intID As Integer
        ' For a new or copied record, only ID and ACL are inserted first, so that a row exists.
        ' ExecuteFormatSQL below then fills every column by ID, the same path an edit takes.
        If bbiNeu.Tag = "NEW" Or bbiCopy.Tag = "NEW" Then
            C_Data.ExecuteSQL("INSERT INTO T_QUASATOR (ID, ID_ACL_ORG) VALUES (@ID, @ID_ACL_ORG)",
                              {C_Data.ParBindInt32("ID", ucnID.Value), C_Data.ParBindInt32("ID_ACL_ORG", uchACL.ValueID)})
            intID = CInt(ucnID.Value)
        Else
            ' In an edit, the row to update is found by the ID of the focused grid row.
            intID = CInt(gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)("ID"))
        End If

        ' The row whose ID is intID receives each listed column from its paired control. The
        ' change-user and change-date columns get a user ID and the text GETDATE() instead of a
        ' control.
        LanviVo.C_Layout.ExecuteFormatSQL("T_QUASATOR", "ID", intID, {
                                  {"ID", ucnID},
                                  {"ID_ACL_ORG", uchACL},
                                  {"ID_ADR_WB", uchWaldbesitzer},
                                  {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                  {"DATUM_ANDERUNG", "GETDATE()"},
                                  {"WO1", uctWO1},
                                  {"WO2", uctWO2},
                                  {"WO3", uctWO3},
                                  {"WO4", uctWO4},
                                  {"WO5", uctWO5},
                                  {"WO6", uctWO6},
                                  {"WO1_LANG", uctWO1LangName},
                                  {"WO2_LANG", uctWO2LangName},
                                  {"WO3_LANG", uctWO3LangName},
                                  {"ORTSNAME", uctOrtsname},
                                  {"LANG", uctLang},
                                  {"HEKTAR", ucnHektar},
                                  {"LDNR", ucnLDNR},
                                  {"UNZULASSIG", uccUnzulassig},
                                  {"STANDART", uccStandart},
                                  {"NICHTHOLZBODEN", uccNichtholzboden},
                                  {"UNPRODUKTIV", uccUnproduktiv},
                                  {"FREIDATUM1", ucdFreiDatum1},
                                  {"FREIDATUM2", ucdFreiDatum2},
                                  {"FREIDATUM3", ucdFreiDatum3},
                                  {"FREIDATUM4", ucdFreiDatum4},
                                  {"FREIDATUM5", ucdFreiDatum5},
                                  {"FREITEXT1", uctFreiText1},
                                  {"FREITEXT2", uctFreiText2},
                                  {"FREITEXT3", uctFreiText3},
                                  {"FREITEXT4", uctFreiText4},
                                  {"FREITEXT5", uctFreiText5},
                                  {"FREINUM1", ucnFreiNum1},
                                  {"FREINUM2", ucnFreiNum2},
                                  {"FREINUM3", ucnFreiNum3},
                                  {"FREINUM4", ucnFreiNum4},
                                  {"FREINUM5", ucnFreiNum5},
                                  {"FREIBIT1", uccFreiBit1},
                                  {"FREIBIT2", uccFreiBit2},
                                  {"FREIBIT3", uccFreiBit3},
                                  {"FREIBIT4", uccFreiBit4},
                                  {"FREIBIT5", uccFreiBit5}})

        ' Map objects removed on the map while editing are deleted with their positions now.
        For Each tag As GeoTag In alDelMapObj
            ' Only tags with a numeric ID_TABLE_GEO reach the database; each one deletes a single
            ' object by its ID, together with its positions.
            If IsNumeric(tag.ID_TABLE_GEO) Then DeleteGeo("ID", CInt(tag.ID_TABLE_GEO))
        Next
        ' The list is emptied after the deletes, so a later cancel does not redraw objects that
        ' are already gone.
        alDelMapObj = New ArrayList

        bbiNeu.Tag = ""
        bbiCopy.Tag = ""
        EnableButtons(True)
        ' The grid is reloaded with the saved ID passed in.
        RefreshGrid(intID)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        bbiCopy.Tag = ""
        ' Objects removed on the map are only dropped from the overlay, so they are drawn again.
        If alDelMapObj.Count > 0 Then
            alDelMapObj = New ArrayList
            ' Rebuilding the overlay from the stored data brings the removed objects back without
            ' changing the zoom.
            RefreshGmap(False)
        End If
        ' Calling the focus handler directly works because it uses neither sender nor e. It
        ' reloads the detail controls from the focused row, or clears them, which discards unsaved
        ' edits.
        gvQuasator_FocusedRowChanged(Nothing, Nothing)
        ' Relocks the ID field, which only the new and copy commands unlock.
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If gvQuasator.FocusedRowHandle < 0 Then Exit Sub
        Dim intID As Integer = CInt(gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)("ID"))
        ' The grid row is removed only when the delete call returns True.
        If C_Delete.T_QUASATOR(CStr(intID)) Then
            gvQuasator.GetFocusedDataRow.Delete()
            ' Pending messages are processed before the focused handle is read again.
            Application.DoEvents()

            ' Stays 0 when no focused row is left after the delete.
            Dim intNextID As Integer = 0
            If gvQuasator.FocusedRowHandle >= 0 Then
                intNextID = CInt(gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)("ID"))
            End If
            RefreshGrid(intNextID)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picks the focused site; Run hands its ID back to the caller.
    ''' </summary>
    Private Sub bbiAuswahl_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        If gvQuasator.FocusedRowHandle < 0 Then Exit Sub
        ' The flag is set before Close, so it is already True while the form closes.
        bAusWahl = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Removes all map areas of the focused site with their positions.
    ''' </summary>
    Private Sub bbiFlaecheDel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiFlaecheDel.ItemClick
        ' Without a focused row there is no site whose areas could be removed, so an error message
        ' is shown.
        If gvQuasator.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-50", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim intID As Integer = CInt(gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)("ID"))
        If C_MssgBox.Meldung("SI-SD-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
            ' Both kinds of delete run in one transaction. On any exception the exception text is
            ' shown and everything is rolled back. RefreshGrid runs in either case.
            C_Data.BeginTransaction()
            Try
                DeleteGeo("ID_T_QUASATOR", intID)
                C_Data.Commit()
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                C_Data.Rollback()
            End Try
            RefreshGrid(intID)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the map objects of T_QUASATOR_GEO whose column pColumn (ID: one object, ID_T_QUASATOR: a site's) is pID,
    ''' with their positions.
    ''' </summary>
    Private Sub DeleteGeo(ByVal pColumn As String, ByVal pID As Integer)
        ' The position IDs are read before the geo rows are deleted, because afterwards they could
        ' no longer be found. pColumn is joined into the SQL text, while the ID is passed as a
        ' parameter.
        Dim dtGeoPos As DataTable = C_Data.Table("SELECT ID_GEO_POSITION FROM T_QUASATOR_GEO WHERE " & pColumn & " = @ID", {C_Data.ParBindInt32("ID", pID)})
        C_Data.ExecuteSQL("DELETE FROM T_QUASATOR_GEO WHERE " & pColumn & " = @ID", {C_Data.ParBindInt32("ID", pID)})
        For Each drPos As DataRow In dtGeoPos.Rows
            ' drPos(0) is ID_GEO_POSITION, so each position row takes its own delete.
            C_Data.ExecuteSQL("DELETE FROM GEO_POSITION WHERE ID = @ID", {C_Data.ParBindInt32("ID", drPos(0))})
        Next
    End Sub

    ''' <summary>
    ''' The map drawing tools: the object drawn in F_GMapAddGeo over a copy of the map is stored with the focused site
    ''' (SaveGeoData, which draws the map again).
    ''' </summary>
    Private Sub bbiAddPOI_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddPOI.ItemClick
        AddGeoObject("POINT")
    End Sub

    Private Sub bbiAddText_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddText.ItemClick
        AddGeoObject("TEXT")
    End Sub

    Private Sub bbiAddLine_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddLine.ItemClick
        AddGeoObject("LINE")
    End Sub

    Private Sub bbiAddPolygon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddPolygon.ItemClick
        AddGeoObject("POLYGON")
    End Sub

    Private Sub AddGeoObject(ByVal geoTyp As String)
        ' Without a focused row, a drawn object would have no site to belong to.
        If gvQuasator.FocusedRowHandle < 0 Then Exit Sub
        Dim intID As Integer = CInt(gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)("ID"))

        Dim ff As New F_GMapAddGeo(geoTyp)
        ' The dialog opens at the map's current position and zoom, and Run returns the drawn
        ' points.
        Dim InList As List(Of C_GmapPoint) = ff.Run(MapControl.Position, CInt(MapControl.Zoom), C_Map.CopyOverlay(gOverlay))
        ff.Dispose()
        ' An empty list means nothing was drawn, and nothing is saved.
        If InList.Count > 0 Then
            SaveGeoData(intID, geoTyp, InList)
        End If
    End Sub

End Class
