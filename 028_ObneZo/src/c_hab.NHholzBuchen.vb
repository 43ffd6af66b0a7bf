' Derives NH rows for one HAB header and HAB type from its non-NH rows and writes them back as new
' HAB rows. OnNHholzBuchen_ItemClick first sums the non-NH quantities into the session temp table
' #TMP_NH and runs F_HAB_NHholz. It then asks whether existing NH rows are replaced or kept. Last,
' it inserts one summary row per group, scaled by the wood type's NH_ANTEIL percentage. Every step
' shares #TMP_NH, and each exit path drops it. OnAusfuhren_ItemClick forwards to its wider
' overload with fixed header-level arguments.
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports Microsoft.Data.SqlClient

Partial Public Class c_hab
    ''' <summary>
    ''' Returns the ID of the last row inserted. It returns 0 when the HAB type is 0 or the user
    ''' stops at a prompt. If no group has a nonzero share but the delete branch ran, apNBK still
    ''' holds the last deleted ID and that is returned.
    ''' </summary>
    Public Shared Function OnNHholzBuchen_ItemClick(ByVal pIdHabKopf As Integer, ByVal pID_T_HABART As Integer) As Integer
        OnNHholzBuchen_ItemClick = 0
        Dim apNBK As Integer = 0

        If pID_T_HABART = 0 Then Exit Function

        ' A stored option of 0 falls back to 3 decimal places. IIf evaluates both branches, so the
        ' option is read twice either way. The digit count drives the SQL ROUND here and the
        ' number formats further down.
        Dim apMengeRundung As Byte = IIf(C_Optionen.GetNumber("HAB_MENGE_RUNDUNG_EINZEL") = 0, 3, C_Optionen.GetNumber("HAB_MENGE_RUNDUNG_EINZEL"))
        ' Groups this header's and type's rows whose wood sort has NH_HOLZ = 0, keeping the lowest
        ' HAB ID per group. SELECT INTO a local temp table only works while #TMP_NH does not exist
        ' on this connection, which is why each early exit below drops it first.
        C_DATA.ExecuteSQL("SELECT MIN(HAB.ID) ID, HAB.ID_T_HOLZART,T_HOLZART.ID_T_HOLZART_NH,HAB.ID_T_QUASATOR,HAB.ID_T_NA,HAB.ID_T_KALAMITAET,ROUND(SUM(HAB.KUBATUR)," & apMengeRundung & ") KUBATUR,SUM(HAB.STK) STK,T_HOLZART.NH_ANTEIL " &
                        "INTO #TMP_NH FROM HAB INNER JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE AND T_HOLZSORTE.NH_HOLZ = 0 " &
                        "INNER JOIN T_HOLZART ON T_HOLZART.ID = HAB.ID_T_HOLZART WHERE HAB.ID_HAB_KOPF = " & pIdHabKopf &
                        " AND HAB.ID_T_HABART = " & pID_T_HABART & " GROUP BY HAB.ID_T_HOLZART,T_HOLZART.ID_T_HOLZART_NH,HAB.ID_T_QUASATOR,HAB.ID_T_NA,HAB.ID_T_KALAMITAET,T_HOLZART.NH_ANTEIL")

        Dim apFHAB As New F_HAB_NHholz
        ' The form runs while #TMP_NH exists. A False result ends the booking with 0 and nothing
        ' written.
        If Not apFHAB.Run(apMengeRundung) Then
            apFHAB.Dispose()
            C_DATA.ExecuteSQL("DROP TABLE #TMP_NH")
            Exit Function
        End If
        apFHAB.Dispose()

        Dim apID_T_HOLZSORTE As String
        Dim apID_T_ME As String

        ' Existing NH rows are those of the same header and type whose wood sort has NH_HOLZ = 1.
        Dim apdtHAB As DataTable = C_Data.Table("SELECT HAB.ID FROM HAB INNER JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE AND T_HOLZSORTE.NH_HOLZ = 1 WHERE HAB.ID_HAB_KOPF = " & pIdHabKopf & " AND HAB.ID_T_HABART = " & pID_T_HABART)
        If apdtHAB.Rows.Count = 0 Then
            If C_MssgBox.ucMssgBox("Sollen die berechneten NH Sätze angefügt werden?", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then
                C_DATA.ExecuteSQL("DROP TABLE #TMP_NH")
                Exit Function
            End If
        Else

            Dim apRes = C_MssgBox.ucMssgBox("Wollen Sie die bestehenden NH Sätze löschen und neu berechnen? - Klicken Sie Ja." & vbCrLf &
                                            "Oder sollen die errechneten NH Sätze an die bestehenden angefügt werden? Klicken Sie Nein.", ucMssgBoxTyp.YesNoCancel, "", "")
            Select Case apRes
                Case MsgBoxResult.Yes
                    For ii = 0 To apdtHAB.Rows.Count - 1
                        apNBK = apdtHAB.Rows(ii)("ID")
                        ' Each deletion commits in its own transaction. A failure midway stops the
                        ' booking, but rows deleted before it stay deleted.
                        C_DATA.BeginTransaction()
                        Try
                            C_DATA.ExecuteSQL("midetor_HAB_DEL", C_DATA.ParBindInt32("ID", apNBK), C_DATA.ParBindInt32("ID_USERS", C_SharedData.ID_User))
                            C_DATA.Commit()
                        Catch ex As Exception
                            C_DATA.Rollback()
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_DATA.ExecuteSQL("DROP TABLE #TMP_NH")
                            Exit Function
                        End Try
                    Next
                ' No keeps the existing NH rows and appends the new ones. Cancel or closing the
                ' box stops without writing.
                Case MsgBoxResult.No
                Case Else
                    C_DATA.ExecuteSQL("DROP TABLE #TMP_NH")
                    Exit Function
            End Select
        End If
        apdtHAB = Nothing


        apID_T_HOLZSORTE = ""
        ' MIN without GROUP BY always yields one row, holding NULL when nothing matches. ToString
        ' of DBNull gives an empty string, and an empty wood sort is then left out of the UPDATE.
        apdtHAB = C_Data.Table("SELECT MIN(ID) FROM T_HOLZSORTE WHERE NH_HOLZ=1")
        If apdtHAB.Rows.Count <> 0 Then
            apID_T_HOLZSORTE = apdtHAB.Rows(0)(0).ToString()
        End If
        apdtHAB = Nothing

        apID_T_ME = ""
        apdtHAB = C_Data.Table("SELECT MIN(ID) FROM T_ME WHERE FM =1")
        If apdtHAB.Rows.Count <> 0 Then
            apID_T_ME = apdtHAB.Rows(0)(0).ToString()
        End If
        apdtHAB = Nothing


        Dim apUFakt As New c_HAB_UFakt

        ' Only groups whose wood type has a nonzero NH_ANTEIL produce a row. The check inside the
        ' loop repeats that test on the integer value.
        Dim apdtNH As DataTable = C_Data.Table("SELECT ID,ID_T_HOLZART_NH,ID_T_QUASATOR,ID_T_NA,ID_T_KALAMITAET,KUBATUR,STK,NH_ANTEIL FROM #TMP_NH WHERE ISNULL(NH_ANTEIL,0) <> 0")
        Try
            For ii As Integer = 0 To apdtNH.Rows.Count - 1
                Dim apDR As DataRow = apdtNH.Rows(ii)
                Dim apNH_ANTEIL As Integer = 0
                If apDR("NH_ANTEIL").ToString() <> "" AndAlso apDR("NH_ANTEIL") <> 0 Then
                    apNH_ANTEIL = apDR("NH_ANTEIL")
                End If
                If apNH_ANTEIL = 0 Then Continue For
                Dim apKubatur As String = apDR("KUBATUR").ToString()
                Dim apID_T_HOLZART As String = apDR("ID_T_HOLZART_NH").ToString()
                Dim apSTK As String = apDR("STK").ToString()
                Dim apUFaktWert As String = "1"

                If apKubatur <> "" AndAlso CDec(apKubatur) <> 0 Then
                    ' The percentage scales the summed volume. With 3 digits, 12.5 at NH_ANTEIL 20
                    ' gives 12.5 * 20 / 100 = 2.5, formatted "2.500". MENGE then takes this scaled
                    ' value.
                    apKubatur = c_format.to_string(CDbl(apKubatur) * apNH_ANTEIL / 100, "0." & StrDup(apMengeRundung, "0"))
                End If
                Dim apMENGE As String = apKubatur

                If apSTK <> "" AndAlso CDbl(apSTK) <> 0 Then
                    ' Pieces are scaled the same way but formatted without decimals: 7 at 20 gives
                    ' 1.4, written as "1".
                    apSTK = c_format.to_string(CDbl(apSTK) * apNH_ANTEIL / 100, "0")
                End If

                Dim apManualUFAKT As Boolean = False
                ' SetNull(True) precedes SetValue for each row. The RM, ATTO, SRM, MWH, TRANSP and
                ' LUTRO quantities and factors the helper then holds feed the UPDATE below.
                apUFakt.SetNull(True)
                apUFakt.SetValue(apID_T_ME, apMENGE, apKubatur, apUFaktWert, apManualUFAKT, apID_T_HOLZART, apID_T_HOLZSORTE, "", "", "", "")
                ' The insert procedure creates a row and returns its ID in the first cell of its
                ' result. The following UPDATE fills in that row.
                apNBK = C_DATA.Table("midetor_HAB_INS", New SqlParameter() {C_DATA.ParBindInt32("ID_HAB_KOPF", pIdHabKopf), C_DATA.ParBindInt32("ID_USERS", C_SharedData.ID_User), C_DATA.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)}).Rows(0)(0)
                ' Values are spliced into the SQL text. Decimal commas are swapped for dots so the
                ' server reads them as numbers, and empty strings become NULL. The row gets the
                ' lowest capture type with TYP 'SUMMEN' and the NH wood type from T_HOLZART. It
                ' keeps the group's ID_T_QUASATOR, ID_T_NA and ID_T_KALAMITAET.
                C_DATA.ExecuteSQL("UPDATE HAB Set ID_T_HABART = " & pID_T_HABART & ",ID_T_ERFASSUNGSART = (SELECT MIN(ID) FROM T_ERFASSUNGSART WHERE TYP='SUMMEN')," &
                            "ID_T_QUASATOR = " & If(apDR("ID_T_QUASATOR").ToString() = "", "NULL", apDR("ID_T_QUASATOR").ToString()) &
                            If(apID_T_HOLZART = "", "", ",ID_T_HOLZART = " & apID_T_HOLZART) &
                            If(apID_T_HOLZSORTE = "", "", ",ID_T_HOLZSORTE = " & apID_T_HOLZSORTE) &
                            ",MENGE = " & If(apMENGE = "", "NULL", apMENGE.Replace(",", ".")) & ",ID_T_ME = " & apID_T_ME & ", KUBATUR = " & If(apKubatur = "", "NULL", apKubatur.Replace(",", ".")) & ", UFAKT = " & If(apUFaktWert = "", "NULL", apUFaktWert.Replace(",", ".")) & ",MENGE_RM = " & If(apUFakt.RM.Menge = "", "NULL", CDec(apUFakt.RM.Menge).ToString().Replace(",", ".")) & ", MENGE_ATTO = " & If(apUFakt.ATTO.Menge = "", "NULL", CDec(apUFakt.ATTO.Menge).ToString().Replace(",", ".")) & ", MENGE_SRM = " & If(apUFakt.SRM.Menge = "", "NULL", CDec(apUFakt.SRM.Menge).ToString().Replace(",", ".")) & ", MENGE_MWH = " & If(apUFakt.MWH.Menge = "", "NULL", CDec(apUFakt.MWH.Menge).ToString().Replace(",", ".")) & ", MENGE_TRANSP = " & If(apUFakt.TRANSP.Menge = "", "NULL", CDec(apUFakt.TRANSP.Menge).ToString().Replace(",", ".")) & ", MENGE_LUTRO = " & If(apUFakt.LUTRO.Menge = "", "NULL", CDec(apUFakt.LUTRO.Menge).ToString().Replace(",", ".")) & ", UFAKT_RM = " & If(apUFakt.RM.Ufakt = "", "NULL", CDec(apUFakt.RM.Ufakt).ToString().Replace(",", ".")) & ", UFAKT_ATTO = " & If(apUFakt.ATTO.Ufakt = "", "NULL", CDec(apUFakt.ATTO.Ufakt).ToString().Replace(",", ".")) & ", UFAKT_SRM = " & If(apUFakt.SRM.Ufakt = "", "NULL", CDec(apUFakt.SRM.Ufakt).ToString().Replace(",", ".")) & ", UFAKT_MWH = " & If(apUFakt.MWH.Ufakt = "", "NULL", CDec(apUFakt.MWH.Ufakt).ToString().Replace(",", ".")) & ", UFAKT_TRANSP = " & If(apUFakt.TRANSP.Ufakt = "", "NULL", CDec(apUFakt.TRANSP.Ufakt).ToString().Replace(",", ".")) & ", UFAKT_LUTRO = " & If(apUFakt.LUTRO.Ufakt = "", "NULL", CDec(apUFakt.LUTRO.Ufakt).ToString().Replace(",", ".")) &
                            ", MANUEL_KUBATUR_UFAKT = " & If(apManualUFAKT, 1, 0) &
                            ", MANUEL_RM_UFAKT = " & If(apUFakt.RM.Manual, 1, 0) &
                            ", MANUEL_ATTO_UFAKT = " & If(apUFakt.ATTO.Manual, 1, 0) &
                            ", MANUEL_SRM_UFAKT = " & If(apUFakt.SRM.Manual, 1, 0) &
                            ", MANUEL_MWH_UFAKT = " & If(apUFakt.MWH.Manual, 1, 0) &
                            ", MANUEL_TRANSP_UFAKT = " & If(apUFakt.TRANSP.Manual, 1, 0) &
                            ",  MANUEL_LUTRO_UFAKT = " & If(apUFakt.LUTRO.Manual, 1, 0) &
                            ",STK = " & IIf(apSTK = "", "NULL", apSTK) &
                            ", " & " ID_T_NA = " & IIf(apDR("ID_T_NA").ToString() = "", "NULL", apDR("ID_T_NA").ToString()) &
                            "," & " ID_T_KALAMITAET = " & IIf(apDR("ID_T_KALAMITAET").ToString() = "", "NULL", apDR("ID_T_KALAMITAET").ToString()) & "" & " WHERE ID = " & apNBK)
            Next
        Catch
            ' The temp table goes with a failed entry too, so the next booking can build it again.
            C_DATA.ExecuteSQL("DROP TABLE #TMP_NH")
            ' Rows inserted before the failure remain, since the loop runs outside any
            ' transaction. The caller receives the original exception.
            Throw
        End Try
        apdtNH = Nothing

        C_DATA.ExecuteSQL("DROP TABLE #TMP_NH")

        C_MssgBox.ucMssgBox("Fertig!", ucMssgBoxTyp.Information, "", "")
        ' apNBK holds the ID returned by the last insert.
        OnNHholzBuchen_ItemClick = apNBK
    End Function


    ''' <summary>
    ''' Header-level shortcut that passes "KOPF", 0 and an empty string to the fuller overload.
    ''' </summary>
    Public Overloads Shared Function OnAusfuhren_ItemClick(ByVal pParentForm As Windows.Forms.Form, ByVal pIdHabKopf As Integer) As Boolean
        Return OnAusfuhren_ItemClick(pParentForm, pIdHabKopf, "KOPF", 0, "")
    End Function

End Class
