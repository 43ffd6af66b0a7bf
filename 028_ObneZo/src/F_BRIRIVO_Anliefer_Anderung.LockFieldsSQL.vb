' Locks or unlocks the fields of the bulk-change form and builds the SQL that applies a bulk
' change. LockFields and GenUpdSQL both walk arlFields and use the same test: an entry counts as
' unlocked only when its key at index 3 is in arlUnlockFileds. LockFields sets each control's lock
' state, can clear its value, and then keeps the geo-position and time controls in step with their
' partners. GenUpdSQL turns every unlocked entry into a column assignment inside one UPDATE on
' ANLIEFERBESTAETIGUNG, limited to the IDs in #tmp_Ander. Unlocked GEO_POSITION fields add
' statements that update, insert or delete linked positions. GenUpdSQL queries #tmp_Ander while it
' builds the statements, so that table must exist on the connection.
Imports System.ComponentModel
Imports LanviVo
Imports CalbeTra
Imports DevExpress.XtraRichEdit

Partial Public Class F_BRIRIVO_Anliefer_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' With pIsClear True, every entry is also emptied, not only locked.
    ''' </summary>
    Private Sub LockFields(pIsClear As Boolean)
        For liIndex As Integer = 0 To arlFields.Count - 1
            ' For example, if arlUnlockFileds holds only one key, every entry with a different key
            ' is locked.
            Dim lbLock As Boolean = arlUnlockFileds.IndexOf(arlFields.Item(liIndex).Item(3)) = -1

            ' The match is on the exact runtime type name, so a derived control type falls through
            ' to Case Else.
            Select Case arlFields.Item(liIndex).Item(0).GetType().FullName
                Case "ObraBex.ucText"
                    DirectCast(arlFields.Item(liIndex).Item(0), ObraBex.ucText).ValueLock = lbLock
                    If pIsClear Then
                        DirectCast(arlFields.Item(liIndex).Item(0), ObraBex.ucText).Value = ""
                    End If
                Case "ObraBex.ucNumber"
                    DirectCast(arlFields.Item(liIndex).Item(0), ObraBex.ucNumber).ValueLock = lbLock
                    If pIsClear Then
                        DirectCast(arlFields.Item(liIndex).Item(0), ObraBex.ucNumber).Value = ""
                    End If
                Case "ObraBex.ucRTF"
                    DirectCast(arlFields.Item(liIndex).Item(0), ObraBex.ucRTF).ValueLock = lbLock
                    If pIsClear Then
                        DirectCast(arlFields.Item(liIndex).Item(0), ObraBex.ucRTF).Value = ""
                    End If
                Case "ObraBex.ucHelp"
                    DirectCast(arlFields.Item(liIndex).Item(0), ObraBex.ucHelp).ValueLock = lbLock
                    If pIsClear Then
                        DirectCast(arlFields.Item(liIndex).Item(0), ObraBex.ucHelp).Value = ""
                    End If
                Case "ObraBex.ucDate"
                    DirectCast(arlFields.Item(liIndex).Item(0), ObraBex.ucDate).ValueLock = lbLock
                    If pIsClear Then
                        DirectCast(arlFields.Item(liIndex).Item(0), ObraBex.ucDate).Value = ""
                    End If
                Case "ObraBex.ucCheckbox"
                    DirectCast(arlFields.Item(liIndex).Item(0), ObraBex.ucCheckbox).ValueLock = lbLock
                    If pIsClear Then
                        DirectCast(arlFields.Item(liIndex).Item(0), ObraBex.ucCheckbox).ValueChecked = False
                    End If
                Case "DevExpress.XtraEditors.TimeEdit"
                    ' TimeEdit and CheckedListBoxItem have no ValueLock, so Enabled is set to the
                    ' opposite of lbLock instead.
                    DirectCast(arlFields.Item(liIndex).Item(0), DevExpress.XtraEditors.TimeEdit).Enabled = lbLock = False
                    If pIsClear Then
                        DirectCast(arlFields.Item(liIndex).Item(0), DevExpress.XtraEditors.TimeEdit).EditValue = Nothing
                    End If

                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                    DirectCast(arlFields.Item(liIndex).Item(0), DevExpress.XtraEditors.Controls.CheckedListBoxItem).Enabled = lbLock = False
                    If pIsClear Then
                        DirectCast(arlFields.Item(liIndex).Item(0), DevExpress.XtraEditors.Controls.CheckedListBoxItem).CheckState = CheckState.Unchecked
                    End If

                ' For DataRow entries the lock is stored in the row's VALUE_LOCK column, and
                ' clearing sets ID_T_HABART to DBNull.
                Case "System.Data.DataRow"
                    DirectCast(arlFields.Item(liIndex).Item(0), Data.DataRow).SetField("VALUE_LOCK", lbLock)
                    If pIsClear Then
                        DirectCast(arlFields.Item(liIndex).Item(0), Data.DataRow).SetField("ID_T_HABART", DBNull.Value)
                    End If
                Case Else
                    ' An unknown type shows a message, and the loop goes on with the next entry.
                    MsgBox("ERROR")
            End Select
        Next liIndex

        '' GEO_POSITION
        ucALB.uctGeoPositionLong.ValueLock = ucALB.uctGeoPositionLat.ValueLock And ucALB.uctGeoPositionLong.ValueLock
        ' After the line above, Long stays locked only if both were locked. Copying it to Lat
        ' gives the pair one shared state, so unlocking either coordinate unlocks both.
        ucALB.uctGeoPositionLat.ValueLock = ucALB.uctGeoPositionLong.ValueLock


        ' Each time editor is enabled only when its date control is unlocked. This runs after the
        ' loop, so it decides the final state.
        ucALB.teDatumVon.Enabled = (ucALB.ucdDatumVon.ValueLock = False)
        If ucALB.teDatumVon.Enabled = False Then
            ucALB.teDatumVon.EditValue = Nothing
        Else
            ucALB.teDatumVon.EditValue = DateTime.Now.Date.AddDays(1)
        End If

        ucALB.teDatumBis.Enabled = (ucALB.ucdDatumBis.ValueLock = False)
        If ucALB.teDatumBis.Enabled = False Then
            ucALB.teDatumBis.EditValue = Nothing
        Else
            ucALB.teDatumBis.EditValue = DateTime.Now.Date.AddDays(1).AddMinutes(-1)
        End If

        ' The number field is always locked, whatever arlUnlockFileds contains.
        ucALB.uctNummer.ValueLock = True
    End Sub

    ''' <summary>
    ''' Returns the statements in the order they must run. The list is empty when no unlocked field
    ''' belongs to ANLIEFERBESTAETIGUNG or GEO_POSITION.
    ''' </summary>
    Private Function GenUpdSQL() As ArrayList
        '********************************************************
        'Generierts den SQL-Ausdruck zum Update verändeter Daten
        '********************************************************
        Dim lsUpold As String
        ' Set when any unlocked field is a GEO_POSITION column. The coordinates themselves are
        ' read from the lat/long controls further down.
        Dim lbGeoPos As Boolean = False
        Dim lsUpd As String = ""
        'Fields Updaten
        For liIndex As Integer = 0 To arlFields.Count - 1
            ' Only unlocked entries are written. Locked fields keep their stored values.
            If arlUnlockFileds.IndexOf(arlFields.Item(liIndex).Item(3)) >= 0 Then
                lsUpold = ""
                ''Übergabeparameter
                '' 0 Feld
                '' 1 ID_T_HABART
                '' 2 NAME_DB_FIELD
                '' 3 Field Lock Schlüssel
                '' 4 Field
                Select Case arlFields.Item(liIndex).Item(0).GetType().FullName
                    Case "ObraBex.ucText", "ObraBex.ucRTF"
                        ' An empty text becomes NULL. Any other text is quoted with its single
                        ' quotes doubled, so O'Brien becomes 'O''Brien'.
                        lsUpold = arlFields.Item(liIndex).Item(2) & " = " & IIf(arlFields.Item(liIndex).Item(0).Value.ToString = "", "NULL", "'" & arlFields.Item(liIndex).Item(0).Value.Replace("'", "''") & "'")

                    Case "ObraBex.ucHelp"
                        ' The help field writes its ValueID without quotes, or NULL when the
                        ' ValueID is empty.
                        lsUpold = arlFields.Item(liIndex).Item(2) & " = " & IIf(arlFields.Item(liIndex).Item(0).ValueID.ToString = "", "NULL", arlFields.Item(liIndex).Item(0).ValueID)

                    Case "ObraBex.ucDate"
                        Select Case arlFields.Item(liIndex).Item(2)
                            ' For the from and to columns, the date from the date control and the
                            ' time editor's text are joined as "dd.MM.yyyy time" before
                            ' conversion. Whether to write NULL still depends only on the entry's
                            ' own Value.
                            Case "ANLIEFERBESTAETIGUNG.DATUM_VON"
                                lsUpold = arlFields.Item(liIndex).Item(2) & " = " &
                                              IIf(arlFields.Item(liIndex).Item(0).Value.ToString = "", "NULL", c_format.TransDateTime_toSQL(c_format.to_string(ucALB.ucdDatumVon.Value, "dd.MM.yyyy") & " " & ucALB.teDatumVon.Text))
                            Case "ANLIEFERBESTAETIGUNG.DATUM_BIS"
                                lsUpold = arlFields.Item(liIndex).Item(2) & " = " &
                                              IIf(arlFields.Item(liIndex).Item(0).Value.ToString = "", "NULL", c_format.TransDateTime_toSQL(c_format.to_string(ucALB.ucdDatumBis.Value, "dd.MM.yyyy") & " " & ucALB.teDatumBis.Text))
                            Case Else
                                lsUpold = arlFields.Item(liIndex).Item(2) & " = " &
                                              IIf(arlFields.Item(liIndex).Item(0).Value.ToString = "", "NULL", c_format.TransDate_toSQL(arlFields.Item(liIndex).Item(0).Value))
                        End Select

                    Case "ObraBex.ucCheckbox"
                        ' A checkbox always writes 1 or 0, never NULL.
                        lsUpold = arlFields.Item(liIndex).Item(2) & " = " & IIf(arlFields.Item(liIndex).Item(0).ValueChecked, 1, 0)


                    Case "ObraBex.ucNumber"
                        ' The decimal comma becomes a dot, so "12,5" is written unquoted as 12.5.
                        lsUpold = arlFields.Item(liIndex).Item(2) & " = " &
                                      IIf(arlFields.Item(liIndex).Item(0).Value.ToString = "", "NULL", Replace(arlFields.Item(liIndex).Item(0).Value, ",", "."))

                    Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                        ' For a CheckedListBoxItem, lsUpold takes only the ID of the item's Value.
                        lsUpold = arlFields.Item(liIndex).Item(0).value.ID


                    Case Else
                        ' The message is shown, and lsUpold stays empty.
                        MsgBox("Error")
                End Select

                ' Only columns with this prefix join the UPDATE. Each one starts with a comma, so
                ' it follows the fixed DATUM_ANDERUNG assignment.
                If arlFields.Item(liIndex).Item(2).ToString.StartsWith("ANLIEFERBESTAETIGUNG.") Then
                    lsUpd = lsUpd & "," & lsUpold
                ElseIf arlFields.Item(liIndex).Item(2).ToString.StartsWith("GEO_POSITION.") Then
                    lbGeoPos = True
                End If
            End If
        Next liIndex

        GenUpdSQL = New ArrayList

        ' The UPDATE is also emitted when only geo fields are unlocked. The records then still get
        ' the change user and date, with no other columns changed.
        If lsUpd <> "" Or lbGeoPos Then
            GenUpdSQL.Add(ControlChars.NewLine & "UPDATE ANLIEFERBESTAETIGUNG Set ANLIEFERBESTAETIGUNG.ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",ANLIEFERBESTAETIGUNG.DATUM_ANDERUNG = GETDATE() " & lsUpd & ControlChars.NewLine &
                          " WHERE ANLIEFERBESTAETIGUNG.ID IN ( SELECT ID FROM #tmp_Ander) ")
        End If


        If lbGeoPos Then
            Dim lsSQL As String

            ' Both coordinates are needed. If either one is empty, the else branch detaches and
            ' deletes the existing positions.
            If ucALB.uctGeoPositionLat.Value <> "" And ucALB.uctGeoPositionLong.Value <> "" Then
                Dim loCoordWGS84 As New GalleZa.C_CoordWGS84(ucALB.uctGeoPositionLat.Value, ucALB.uctGeoPositionLong.Value)
                ' The spatial reference ID comes from the STANDART_SRID option.
                Dim loGeoData As New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
                ' Overwrites the positions that are already linked to the selected records.
                lsSQL = "UPDATE GEO_POSITION SET DATUM_ANDERUNG =GETDATE(), ID_USERS_ANDERUNG = " & C_SharedData.ID_User &
                     ", GEO = " & loGeoData.GetSQL_Geometry_Point(New GalleZa.GeoPoint(loCoordWGS84.Latitude, loCoordWGS84.Longitude)) &
                   " WHERE ID IN (SELECT ID_GEO_POSITION FROM ANLIEFERBESTAETIGUNG WHERE ID IN (SELECT ID FROM #tmp_Ander)  AND ID_GEO_POSITION IS NOT NULL)"
                GenUpdSQL.Add(ControlChars.NewLine & lsSQL)

                ' This runs while the statements are built, before any of them executes, so it
                ' finds the records that have no position yet.
                Dim lod = DorlaVex.C_Data.Table("SELECT ID FROM ANLIEFERBESTAETIGUNG WHERE ID IN (SELECT ID FROM #tmp_Ander)  AND ID_GEO_POSITION IS NULL")
                '' dort wo noch keine GEO_POSITION vorhanden ist
                For liIndex As Integer = 0 To lod.Rows.Count - 1
                    ' The INSERT and the linking UPDATE share one batch, so SCOPE_IDENTITY returns
                    ' the row inserted just before it.
                    lsSQL = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG, ID_USERS, DATUM, DATUM_ANDERUNG, GEO) " &
                           " VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE() , GETDATE() , " & loGeoData.GetSQL_Geometry_Point(New GalleZa.GeoPoint(loCoordWGS84.Latitude, loCoordWGS84.Longitude)) & ") " &
                           " UPDATE ANLIEFERBESTAETIGUNG SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & lod.Rows(liIndex)("ID")
                    GenUpdSQL.Add(ControlChars.NewLine & lsSQL)
                Next

                lod = Nothing
            Else
                ''  Löschen
                Dim lsIn As String = ""
                ' The IDs are collected first, because the detach statement below sets them to
                ' NULL.
                Dim lod = DorlaVex.C_Data.Table("SELECT ID_GEO_POSITION FROM ANLIEFERBESTAETIGUNG WHERE ID IN (SELECT ID FROM #tmp_Ander)  AND ID_GEO_POSITION IS NOT NULL")

                For liIndex As Integer = 0 To lod.Rows.Count - 1
                    lsIn &= If(lsIn = "", "", ",") & lod.Rows(liIndex)("ID_GEO_POSITION")
                Next
                lod = Nothing
                ' The detach comes before the DELETE in the same batch, so the deleted rows are no
                ' longer referenced.
                lsSQL = " UPDATE ANLIEFERBESTAETIGUNG SET ID_GEO_POSITION = NULL WHERE ID IN ( SELECT ID FROM #tmp_Ander) "
                ' If no selected record had a position, only the detach runs.
                If lsIn <> "" Then
                    lsSQL &= " DELETE FROM GEO_POSITION WHERE ID IN (" & lsIn & ")"
                End If
                GenUpdSQL.Add(lsSQL)
            End If
        End If

    End Function

End Class
