' Locks, and can clear, the form's editable controls by which field keys are unlocked, and turns
' the unlocked fields into SQL that updates every BEREITSMELDUNG row listed in the temp table
' #tmp_Ander. Both methods walk arlFields, whose entries hold the control at index 0, the column
' name at 2 and the key matched against arlUnlockFileds at 3. A field is written back only when
' LockFields left it editable. GenUpdSQL returns the statements in order for a caller to run, with
' the main UPDATE first and the geo-position statements after it. FormatSQLfield turns one value
' into an SQL literal by its runtime type.
Partial Public Class F_BRIRIVO_BM_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' A field is locked unless its key at index 3 is in arlUnlockFileds, and with pIsClear True
    ''' each value is emptied too. ObraBex controls are locked through ValueLock, while the
    ''' DevExpress editors and list items are disabled instead, so their Enabled is the inverse of
    ''' the lock.
    ''' </summary>
    Private Sub LockFields(pIsClear As Boolean)
        'Felder locken bzw. entlocken
        For i As Integer = 0 To arlFields.Count - 1
            Dim IsLocked As Boolean = arlUnlockFileds.IndexOf(arlFields(i)(3)) = -1
            Select Case arlFields(i)(0).GetType().FullName
                Case "ObraBex.ucText" 'Control holen und locken
                    Dim p As ObraBex.ucText = arlFields(i)(0)
                    p.ValueLock = IsLocked
                    If pIsClear Then
                        p.Value = ""
                    End If
                    p = Nothing
                Case "ObraBex.ucNumber" 'Control holen und locken
                    Dim p As ObraBex.ucNumber = arlFields(i)(0)
                    p.ValueLock = IsLocked
                    If pIsClear Then
                        p.Value = ""
                    End If
                    p = Nothing
                Case "ObraBex.ucRTF" 'Control holen und locken
                    Dim p As ObraBex.ucRTF = arlFields(i)(0)
                    p.ValueLock = IsLocked
                    If pIsClear Then
                        p.Value = ""
                    End If
                    p = Nothing
                Case "ObraBex.ucHelp" 'Control holen und locken
                    Dim p As ObraBex.ucHelp = arlFields(i)(0)
                    p.ValueLock = IsLocked
                    If pIsClear Then
                        p.Value = ""
                    End If
                    p = Nothing
                Case "ObraBex.ucDate" 'Control holen und locken
                    Dim p As ObraBex.ucDate = arlFields(i)(0)
                    p.ValueLock = IsLocked
                    If pIsClear Then
                        p.Value = ""
                    End If
                    p = Nothing
                Case "ObraBex.ucCheckbox" 'Control holen und locken
                    Dim p As ObraBex.ucCheckbox = arlFields(i)(0)
                    p.ValueLock = IsLocked
                    If pIsClear Then
                        p.ValueChecked = False
                    End If
                    p = Nothing
                Case "DevExpress.XtraEditors.TimeEdit" 'Control holen und locken
                    Dim p As DevExpress.XtraEditors.TimeEdit = arlFields(i)(0)
                    p.Enabled = Not (IsLocked)
                    If pIsClear Then
                        p.EditValue = Nothing
                    End If
                    p = Nothing
                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem" 'Control holen und locken
                    Dim p As DevExpress.XtraEditors.Controls.CheckedListBoxItem = arlFields(i)(0)
                    p.Enabled = Not (IsLocked)
                    If pIsClear Then
                        p.CheckState = CheckState.Unchecked
                    End If
                    p = Nothing

                Case Else
                    MsgBox("ERROR")
            End Select
        Next

        ' Long stays locked only if both coordinates are locked, and Lat then copies it, so
        ' unlocking either unlocks the pair. For example, Lat unlocked (False) with Long locked
        ' (True) gives False for both.
        ucBM.uctGeoPositionLong.ValueLock = ucBM.uctGeoPositionLat.ValueLock And ucBM.uctGeoPositionLong.ValueLock
        ucBM.uctGeoPositionLat.ValueLock = ucBM.uctGeoPositionLong.ValueLock

        'Datum
        ucBM.teDatumVon.Enabled = Not (ucBM.ucdDatumVon.ValueLock)
        ' A locked date clears its time editor. An editable one gets a default time tomorrow,
        ' 00:00 for the start and, through AddMinutes(-1), 23:59 for the end.
        If ucBM.teDatumVon.Enabled = False Then
            ucBM.teDatumVon.EditValue = Nothing
        Else
            ucBM.teDatumVon.EditValue = Date.Now.Date.AddDays(1)
        End If
        ucBM.teDatumBis.Enabled = Not (ucBM.ucdDatumBis.ValueLock)
        If ucBM.teDatumBis.Enabled = False Then
            ucBM.teDatumBis.EditValue = Nothing
        Else
            ucBM.teDatumBis.EditValue = Date.Now.Date.AddDays(1).AddMinutes(-1)
        End If

        ' Set after the loop, so it overrides any unlock entry for this field.
        ucBM.uctNummer.ValueLock = True

    End Sub

    ''' <summary>
    ''' BEREITSMELDUNG columns become "column = value" pairs appended to sets. Each pair takes a
    ''' leading comma that joins it onto the fixed audit columns of the UPDATE. GEO_POSITION fields
    ''' only set usereSQL and add no pair, and a field with any other prefix is dropped.
    ''' </summary>
    Private Function GenUpdSQL() As ArrayList
        Dim sets As String = ""
        Dim usereSQL As Boolean = False 'wird true wenn auf der Form etwas verändert wurde was neue x,y Koordinaten ergibt
        For i As Integer = 0 To arlFields.Count - 1

            If arlUnlockFileds.IndexOf(arlFields(i)(3)) <> -1 Then 'Das Feld wurde entlockt, muss in UPDATE aufgenommen werden
                Dim value As String = ""
                Select Case arlFields(i)(0).GetType().FullName
                    Case "ObraBex.ucText", "ObraBex.ucRTF"
                        ' Empty text becomes NULL. Otherwise quotes are doubled, so O'Neil is
                        ' written as 'O''Neil'.
                        value = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).Value.ToString = "", "NULL", "'" & arlFields(i)(0).Value.Replace("'", "''") & "'")
                    Case "ObraBex.ucHelp"
                        ' Writes the selected ID, not the shown text, and NULL when none is
                        ' chosen.
                        value = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).ValueID.ToString = "", "NULL", arlFields(i)(0).ValueID)
                    Case "ObraBex.ucDate"
                        ' The two validity dates join the date, formatted dd.MM.yyyy, with the
                        ' time editor's text, so the stored value carries a time. Other dates are
                        ' written date-only.
                        If arlFields(i)(2) = "BEREITSMELDUNG.DATUM_VON" Then
                            value = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).Value.ToString = "", "NULL", CalbeTra.c_format.TransDateTime_toSQL(CalbeTra.c_format.to_string(ucBM.ucdDatumVon.Value, "dd.MM.yyyy") & " " & ucBM.teDatumVon.Text))
                        ElseIf arlFields(i)(2) = "BEREITSMELDUNG.DATUM_BIS" Then
                            value = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).Value.ToString = "", "NULL", CalbeTra.c_format.TransDateTime_toSQL(CalbeTra.c_format.to_string(ucBM.ucdDatumBis.Value, "dd.MM.yyyy") & " " & ucBM.teDatumBis.Text))
                        Else
                            value = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).Value.ToString = "", "NULL", CalbeTra.c_format.TransDate_toSQL(arlFields(i)(0).Value))
                        End If
                    Case "ObraBex.ucCheckbox"
                        ' A checkbox is written as 1 or 0 and is never NULL.
                        value = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).ValueChecked, 1, 0)
                    Case "ObraBex.ucNumber"
                        ' A decimal comma becomes a dot, so 3,5 is written as 3.5.
                        value = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).Value.ToString = "", "NULL", Replace(arlFields(i)(0).Value, ",", "."))
                    Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                        value = arlFields(i)(0).value.ID
                    Case Else
                        MsgBox("Error")
                End Select

                If arlFields(i)(2).ToString().StartsWith("BEREITSMELDUNG.") = True Then

                    sets = sets & "," & value
                ElseIf arlFields(i)(2).ToString().StartsWith("GEO_POSITION.") = True Then
                    usereSQL = True
                End If

            End If
        Next
        Dim res As New ArrayList()
        ' Runs even when only coordinates changed, so the audit user and change date are updated
        ' then too.
        If sets <> "" Or usereSQL Then
            'Update
            res.Add(vbCrLf & "UPDATE BEREITSMELDUNG Set BEREITSMELDUNG.ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User & ",BEREITSMELDUNG.DATUM_ANDERUNG = GETDATE() " & sets & vbCrLf & " WHERE BEREITSMELDUNG.ID IN ( SELECT ID FROM #tmp_Ander) ")
        End If

        If usereSQL Then
            Dim AktCoord As GalleZa.C_CoordWGS84 = Nothing
            Dim Geo As GalleZa.C_GeoData = Nothing
            Dim sql As String = ""

            'Neu und Geändert
            'GeoSpalten werden in eigene Datenbanktabellen gespeichert
            'Sofern Koordinaten vorhanden sind muss die ID_GEO_POSITION umgesetzt werden
            'bei BM kann es aber auch sein das keine Koordinaten aufgenommen wurden
            'daher werden geänderte Einträge mit Koordinaten, solche ohne Koordinate und solche ohne Koordinate aber mit Verknüpfung
            'hier getrennt abgearbeitet

            If ucBM.uctGeoPositionLat.Value <> "" And ucBM.uctGeoPositionLong.Value <> "" Then
                'Bereits mit Koordinaten verknüpft
                AktCoord = New GalleZa.C_CoordWGS84(ucBM.uctGeoPositionLat.Value, ucBM.uctGeoPositionLong.Value)
                ' Both coordinates are filled here. The SRID from the STANDART_SRID option is used
                ' for every point this branch writes.
                Geo = New GalleZa.C_GeoData(LanviVo.C_Optionen.GetNumber("STANDART_SRID"))
                ' Rows already linked to a position have that position moved in place.
                sql = "UPDATE GEO_POSITION SET DATUM_ANDERUNG =GETDATE(), ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User & ", " &
                        "GEO = " & Geo.GetSQL_Geometry_Point(New GalleZa.GeoPoint(AktCoord.Latitude, AktCoord.Longitude)) &
                      " WHERE ID IN (SELECT ID_GEO_POSITION FROM BEREITSMELDUNG WHERE ID IN (SELECT ID FROM #tmp_Ander)  " &
                      "AND ID_GEO_POSITION IS NOT NULL)"

                res.Add(vbCrLf & sql)


                ' The unlinked rows are read now, while the list is built, and not when it runs.
                ' #tmp_Ander must therefore already hold the selection at this point.
                Dim dt1 As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM BEREITSMELDUNG " &
                "WHERE ID IN (SELECT ID FROM #tmp_Ander) " &
                " AND ID_GEO_POSITION IS NULL")
                ' Each unlinked row gets its own new position and is linked to it in the same
                ' batch. SCOPE_IDENTITY there returns the ID from that batch's INSERT.
                For i As Integer = 0 To dt1.Rows.Count - 1
                    'GeoSpalten werden in eigene Datenbanktabellen gespeichert
                    sql = "INSERT INTO GEO_POSITION " &
                            "(ID_USERS_ANDERUNG, " &
                            "ID_USERS, " &
                            "DATUM, " &
                            "DATUM_ANDERUNG, " &
                            "GEO)  " &
                            "VALUES(" & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & ", " &
                            "GETDATE() , " &
                            "GETDATE() , " &
                            Geo.GetSQL_Geometry_Point(New GalleZa.GeoPoint(AktCoord.Latitude, AktCoord.Longitude)) & ")" &
                            "  UPDATE BEREITSMELDUNG SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & dt1.Rows(i).Item("ID")

                    res.Add(vbCrLf & sql)

                Next
                dt1 = Nothing

            Else
                ' With a coordinate missing, every linked position is removed. Its IDs are
                ' gathered as a list such as "4,9" for the DELETE.
                Dim ids As String = ""
                'Verknüpfte Koordinate löschen
                Dim dt2 As DataTable = DorlaVex.C_Data.Table("SELECT ID_GEO_POSITION FROM BEREITSMELDUNG " &
                "WHERE ID IN (SELECT ID FROM #tmp_Ander) " &
                " AND ID_GEO_POSITION IS NOT NULL")
                For i As Integer = 0 To dt2.Rows.Count - 1
                    ids &= If(ids = "", "", ",") & dt2.Rows(i).Item("ID_GEO_POSITION")
                Next
                dt2 = Nothing


                ' Unlinking comes first in the batch, so no selected row still points at a deleted
                ' position. With no linked rows, only the unlink runs.
                sql = " UPDATE BEREITSMELDUNG SET ID_GEO_POSITION = NULL WHERE ID IN ( SELECT ID FROM #tmp_Ander) "
                If ids <> "" Then
                    sql &= " DELETE FROM GEO_POSITION WHERE ID IN (" & ids & ")"
                End If

                res.Add(sql)
            End If
        End If


        ' The list is empty when no unlocked field had a BEREITSMELDUNG or GEO_POSITION column.
        Return res
    End Function

    ''' <summary>
    ''' Picks the literal by the value's runtime type name, and DBNull or any unlisted type yields
    ''' NULL. Strings double their quotes, DateTime keeps only the date, Decimal and Double swap a
    ''' comma for a dot, and Boolean becomes 1 or 0.
    ''' </summary>
    Private Function FormatSQLfield(obj As Object) As String
        Dim sql As String = "NULL"

        Select Case obj.GetType().Name
            Case "String"
                sql = IIf(obj.ToString() = "", "NULL", String.Format("'{0}'", Replace(obj, "'", "''")))
            Case "DateTime"
                sql = If(obj.ToString() = "", "NULL", CalbeTra.c_format.TransDate_toSQL(CalbeTra.c_format.to_string(obj, "dd.MM.yyyy")))
            Case "Int32", "Int64"
                sql = IIf(obj.ToString() = "", "NULL", obj)
            Case "Decimal", "Double"
                sql = IIf(obj.ToString() = "", "NULL", obj.ToString().Replace(",", "."))
            Case "Boolean"
                sql = IIf(obj = True, 1, 0)
            Case "DBNull"
                sql = "NULL"

        End Select
        Return sql
    End Function


End Class
