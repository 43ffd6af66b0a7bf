' Builds the SQL statements that apply one bulk change to every transport order whose ID is in the
' temporary table #tmp_Ander. GenUpdSQL goes through arlFields and keeps only entries whose
' protection index is in arlUnlockFileds. It turns each control's value into a "column = literal"
' piece by control type and joins the TRANSPORTAUFTRAG pieces into one UPDATE that also stamps the
' changing user and time. An unlocked GEO_POSITION field adds statements that either set the point
' or unlink and delete the positions. #tmp_Ander must already be filled before GenUpdSQL runs,
' because C_Data.Table reads it here. FormatSQLfield turns a single value into an SQL literal
' based on its runtime type.
Imports System.Collections.Concurrent
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data
Imports DevExpress.XtraEditors.TextEdit
Imports ObraBex.c_SearchControls
Imports GalleZa
Imports CalbeTra.c_errors
Imports CalbeTra.c_format
Imports JalviVia
Imports CalbeTra
Imports CalbeTra.C_Rep_Builder
Imports MidetorDevCommCore
Imports MidetorDevCommDxCore

Imports LanviVo
Imports DorlaVex
Imports ObraBex
Imports ValvaLia
Imports MidetorCommDxCore
Imports DevExpress.DataProcessing.Helpers
Imports ZenroRa
Imports MidetorControlGMapFrmCore
Imports MidetorGMapFrmCore
Imports GMap.NET

Partial Public Class F_BRIRIVO_TA_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns the statements as strings in the order they must run; the list is empty when no
    ''' unlocked field maps to either table.
    ''' </summary>
    Private Function GenUpdSQL() As ArrayList
        Dim lintIndex As Integer
        Dim lstrFields As String = ""
        Dim lstrTmp As String

        ' GEO_POSITION fields add no SET piece; they only set this flag, and the coordinates are
        ' later read from uctGeoPositionLat and uctGeoPositionLong.
        Dim lblnGeo_Position As Boolean = False

        For lintIndex = 0 To arlFields.Count - 1
            ' Fields whose protection index is not in arlUnlockFileds are skipped entirely.
            If arlUnlockFileds.IndexOf(arlFields(lintIndex).Item(3)) <> -1 Then
                lstrTmp = ""
                Select Case arlFields(lintIndex).Item(0).GetType.FullName
                    Case "ObraBex.ucText", "ObraBex.ucRTF"
                        ' An empty text becomes NULL, and single quotes are doubled, e.g. O'Neil
                        ' is written as 'O''Neil'.
                        lstrTmp = arlFields(lintIndex).Item(2) & " = " & IIf(arlFields(lintIndex).Item(0).Value.ToString = "", "NULL", "'" & arlFields(lintIndex).Item(0).Value.Replace("'", "''") & "'")
                    Case "ObraBex.ucHelp"
                        ' The selected ID is written without quotes.
                        lstrTmp = arlFields(lintIndex).Item(2) & " = " & IIf(arlFields(lintIndex).Item(0).ValueID.ToString = "", "NULL", arlFields(lintIndex).Item(0).ValueID)
                    Case "ObraBex.ucDate"
                        Select Case arlFields(lintIndex).Item(2)
                            Case "TRANSPORTAUFTRAG.DATUM_VON"
                                ' The date comes from ucdAbfuhrVon and the time text from
                                ' teDatumVon, e.g. "14.03.2024" and "08:30" give "14.03.2024
                                ' 08:30" for TransDateTime_toSQL.
                                lstrTmp = arlFields(lintIndex).Item(2) & " = " & IIf(arlFields(lintIndex).Item(0).Value.ToString = "", "NULL", TransDateTime_toSQL(to_string(ucdAbfuhrVon.Value, "dd.MM.yyyy") & " " & teDatumVon.Text))
                            Case "TRANSPORTAUFTRAG.DATUM_BIS"
                                lstrTmp = arlFields(lintIndex).Item(2) & " = " & IIf(arlFields(lintIndex).Item(0).Value.ToString = "", "NULL", TransDateTime_toSQL(to_string(ucdAbfuhrBis.Value, "dd.MM.yyyy") & " " & teDatumBis.Text))
                            Case Else
                                lstrTmp = arlFields(lintIndex).Item(2) & " = " & IIf(arlFields(lintIndex).Item(0).Value.ToString = "", "NULL", TransDate_toSQL(arlFields(lintIndex).Item(0).Value))
                        End Select
                    Case "ObraBex.ucCheckbox"
                        ' A checkbox never gives NULL, only 1 or 0.
                        lstrTmp = arlFields(lintIndex).Item(2) & " = " & IIf(arlFields(lintIndex).Item(0).ValueChecked, 1, 0)
                    Case "ObraBex.ucNumber"
                        ' A decimal comma becomes a point, e.g. "12,5" is written as 12.5.
                        lstrTmp = arlFields(lintIndex).Item(2) & " = " & IIf(arlFields(lintIndex).Item(0).Value.ToString = "", "NULL", Replace(arlFields(lintIndex).Item(0).Value, ",", "."))
                    Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                        lstrTmp = arlFields(lintIndex).Item(0).value.ID
                    Case Else
                        MsgBox("Error")
                End Select

                ' Each piece starts with a comma, which joins it to the fixed SET part that ends
                ' with DATUM_ANDERUNG.
                If arlFields(lintIndex).Item(2).ToString.StartsWith("TRANSPORTAUFTRAG.") Then
                    lstrFields = lstrFields & "," & lstrTmp
                ElseIf arlFields(lintIndex).Item(2).ToString.StartsWith("GEO_POSITION.") Then
                    lblnGeo_Position = True
                End If
            End If

        Next

        Dim larlSql As New ArrayList
        ' The orders' change stamp is also updated when only the geo position changes.
        If lstrFields <> "" Or lblnGeo_Position Then
            larlSql.Add(vbCrLf & "UPDATE TRANSPORTAUFTRAG Set TRANSPORTAUFTRAG.ID_USERS_ANDERUNG = " & ID_User & ",TRANSPORTAUFTRAG.DATUM_ANDERUNG = GETDATE() " & lstrFields & vbCrLf &
                        " WHERE TRANSPORTAUFTRAG.ID IN ( SELECT ID FROM #tmp_Ander) ")
        End If

        If lblnGeo_Position Then
            ' A new point is written only when both coordinates are filled; otherwise the
            ' positions are removed.
            If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then

                ' Setzt bei ALLEN Transportauftraegen, die neue Geo_Position.
                Dim lobjCoord As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value) ' Format (Datum = WGS84)
                ' The SRID comes from the STANDART_SRID option.
                Dim lobjGeoData As New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID")) ' Format (Datum = WGS84)

                lstrTmp = "UPDATE GEO_POSITION " &
                              "SET DATUM_ANDERUNG =GETDATE(), " &
                              "ID_USERS_ANDERUNG = " & ID_User & ", " &
                              "GEO = " & lobjGeoData.GetSQL_Geometry_Point(New GeoPoint(lobjCoord.Latitude, lobjCoord.Longitude)) & " " &
                              "WHERE ID IN (SELECT ID_GEO_POSITION FROM TRANSPORTAUFTRAG WHERE ID IN (SELECT ID FROM #tmp_Ander)  AND ID_GEO_POSITION IS NOT NULL)"
                larlSql.Add(vbCrLf & lstrTmp) ' Geo_Position Aendern

                '  Item(2) = Feldname
                '  Item(3) = Feldschutzindex (f. Table)

                Dim ltblTA = C_Data.Table("SELECT ID FROM TRANSPORTAUFTRAG WHERE ID IN (SELECT ID FROM #tmp_Ander)  AND ID_GEO_POSITION IS NULL")
                For li = 0 To ltblTA.Rows.Count - 1
                    ' The INSERT and the UPDATE share one batch string, so SCOPE_IDENTITY gives
                    ' the ID of the row just inserted, and each order is linked to its own new
                    ' position.
                    lstrTmp = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG, ID_USERS, DATUM, DATUM_ANDERUNG, GEO) " &
                              " VALUES(" & ID_User & "," & ID_User & ", GETDATE() , GETDATE() , " & lobjGeoData.GetSQL_Geometry_Point(New GeoPoint(lobjCoord.Latitude, lobjCoord.Longitude)) & ") " &
                              " UPDATE TRANSPORTAUFTRAG SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & ltblTA.Rows(li)("ID")
                    larlSql.Add(vbCrLf & lstrTmp)
                Next
                ltblTA = Nothing
            Else
                Dim lstrGeoPositions = ""

                ' The position IDs are collected before the orders are unlinked, because after
                ' that update the link is gone.
                Dim ltblTA = C_Data.Table("SELECT ID_GEO_POSITION FROM TRANSPORTAUFTRAG WHERE ID IN (SELECT ID FROM #tmp_Ander)  AND ID_GEO_POSITION IS NOT NULL")
                For li = 0 To ltblTA.Rows.Count - 1
                    lstrGeoPositions = lstrGeoPositions & If(lstrGeoPositions = "", "", ",") & ltblTA.Rows(li)("ID_GEO_POSITION")
                Next
                ltblTA = Nothing

                ' The orders are unlinked before the DELETE in the same string, so no order still
                ' points to a deleted position.
                lstrTmp = " UPDATE TRANSPORTAUFTRAG SET ID_GEO_POSITION = NULL WHERE ID IN ( SELECT ID FROM #tmp_Ander)  "
                If lstrGeoPositions <> "" Then
                    lstrTmp = lstrTmp & "DELETE FROM GEO_POSITION WHERE ID IN (" & lstrGeoPositions & ")"
                End If
                larlSql.Add(lstrTmp)
            End If
        End If

        Return larlSql
    End Function

    ''' <summary>
    ''' Returns the literal as text; an unknown type keeps the starting value NULL.
    ''' </summary>
    Private Function FormatSQLfield(ByVal pObj As Object) As String
        Dim strRV As String = "NULL"

        Select Case pObj.GetType.Name
            Case "String"
                ' E.g. an empty string gives NULL, and it's gives 'it''s'.
                strRV = IIf(pObj.ToString = "", "NULL", String.Format("'{0}'", Replace(pObj, "'", "''")))
            Case "DateTime"
                If pObj.ToString = "" Then
                    strRV = "NULL"
                Else
                    ' Only the date part is written; the time of day is dropped.
                    strRV = TransDate_toSQL(to_string(pObj, "dd.MM.yyyy"))
                End If
            Case "Int32", "Int64"
                strRV = IIf(pObj.ToString = "", "NULL", pObj)
            Case "Decimal", "Double"
                ' Decimals are written with a point, e.g. 3,75 gives 3.75.
                strRV = IIf(pObj.ToString = "", "NULL", pObj.ToString.Replace(",", "."))
            Case "Boolean"
                strRV = IIf(pObj = True, 1, 0)
            Case "DBNull"
                strRV = "NULL"
            Case Else

        End Select


        Return strRV
    End Function

End Class
