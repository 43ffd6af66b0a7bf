' Edit-mode logic for an address user control: it starts and cancels an edit, keeps the dependent
' lookups consistent, and offers free address numbers. ActionEdit disables the buttons. For a new
' record it also seeds uchNationen and uchACLOrg and fetches a first free number through
' genFreeNr. ActionEditCancel re-enables the buttons and reloads IdAdr. Changing uchNationen
' clears uchBundesland, which clears uchLandkreis, and each step runs checkGemeinde so that
' uchGemeinde is emptied when it no longer fits the chosen levels. A postal code plus a nation ID
' triggers GetOrtBundeslandLandkreis, which fills uctORT, uchBundesland and uchLandkreis from
' TSP_PLZ_ORT and shows a pick grid when several rows match.
Imports DevExpress.XtraEditors

Imports LanviVo
Imports ObraBex
Imports GalleZa
Imports DorlaVex

Imports Microsoft.Data.SqlClient


Imports System.Text.Json
Imports MidetorDALGrid
Imports ObneZoTools
Imports MidetorNGgen


Partial Public Class ucAdr1
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Starts editing and always returns True. An existing record first runs the "EDIT" custom
    ''' addon, and the buttons are disabled in both cases. A new record gets default lookup values
    ''' and a proposed number.
    ''' </summary>
    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        If Not isNew Then
            C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", Nothing)
        End If

        EnableButtons(False)

        If isNew Then
            Dim tNationen As DataTable
            ' Default nation: the rows flagged STANDART=1 that are not UNZULASSIG. If several
            ' qualify, only the first row is used, and with none the nation fields keep their
            ' current values.
            tNationen = C_Data.Table("SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.STANDART = 1 AND T_NATIONEN.UNZULASSIG=0")
            If tNationen.Rows.Count > 0 Then
                uchNationen.ValueID = tNationen.Rows(0)("ID").ToString
                uchNationen.Value = tNationen.Rows(0)("KURZ_NATIO").ToString
                uchNationen.ValueLong = tNationen.Rows(0)("LANG").ToString
            End If

            Dim tACL As DataTable
            ' The organisation defaults to the ACL of the shared session data. If that row is
            ' missing, only the short value is cleared.
            tACL = C_Data.Table("SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID = " & C_SharedData.ID_ACL)

            If tACL.Rows.Count > 0 Then
                uchACLOrg.ValueID = tACL.Rows(0)("ID").ToString
                uchACLOrg.Value = tACL.Rows(0)("KURZ").ToString
                uchACLOrg.ValueLong = tACL.Rows(0)("LANG").ToString
            Else
                uchACLOrg.Value = ""
            End If
            tACL = Nothing

            ' Passing the property ByRef lets VB copy the first free number from genFreeNr back
            ' into ucnNummer.Value when the call returns. On error paths this copies back an empty
            ' string.
            genFreeNr(ucnNummer.Value)
            ucnNummer.Focus()

        End If

        ucnNummer.Focus()

        Return True
    End Function

    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        ' Re-enables the buttons and reloads the current IdAdr, so the fields show the data loaded
        ' for that record again.
        EnableButtons(True)
        RefreshData(IdAdr)
    End Sub

    ''' <summary>
    ''' Clears uchBundesland, then calls its handler directly so the cascade (clear uchLandkreis,
    ''' check uchGemeinde) runs no matter whether setting the properties raises the event.
    ''' </summary>
    Private Sub uchNationen_ValueChanged() Handles uchNationen.ValueChanged
        uchBundesland.ValueID = ""
        uchBundesland.Value = ""
        uchBundesland.ValueLong = ""
        uchBundesland_ValueChanged()
        ' The place lookup needs both a postal code and a nation ID. checkGemeinde runs again
        ' afterwards because the lookup may have set new uchBundesland and uchLandkreis values.
        If uctPLZ.Value <> "" And uchNationen.ValueID <> "" Then
            GetOrtBundeslandLandkreis()
            checkGemeinde()
        End If
    End Sub

    ''' <summary>
    ''' Clearing uchLandkreis keeps the hierarchy consistent: a uchLandkreis value is only valid
    ''' under the uchBundesland it was picked for.
    ''' </summary>
    Private Sub uchBundesland_ValueChanged() Handles uchBundesland.ValueChanged
        uchLandkreis.ValueID = ""
        uchLandkreis.Value = ""
        uchLandkreis.ValueLong = ""
        checkGemeinde()
    End Sub

    Private Sub uchLandkreis_ValueChanged() Handles uchLandkreis.ValueChanged
        checkGemeinde()
    End Sub

    Private Sub uctPLZ_ValueChanged() Handles uctPLZ.ValueChanged
        If uctPLZ.Value <> "" And uchNationen.ValueID <> "" Then
            GetOrtBundeslandLandkreis()
        End If

    End Sub

    ''' <summary>
    ''' An unchecked uccUnzulassig clears the reason and locks its field, so a reason can only be
    ''' kept or entered while the box is checked.
    ''' </summary>
    Private Sub uccUnzulassig_ValueChanged() Handles uccUnzulassig.ValueChanged
        If Not uccUnzulassig.ValueChecked Then
            uchUnzulassigGrund.ValueID = ""
            uchUnzulassigGrund.Value = ""
            uchUnzulassigGrund.ValueLong = ""

        End If
        uchUnzulassigGrund.ValueLock = Not uccUnzulassig.ValueChecked
    End Sub

    ''' <summary>
    ''' Shared by both decimal coordinate fields. Any change recomputes both DMS display fields
    ''' through C_CoordWGS84, so they always reflect the current latitude and longitude pair.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLong.ValueChanged, uctGeoPositionLat.ValueChanged
        Dim GeoPosition As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        uctGeoLat.Value = GeoPosition.Latitude_DMS
        uctGeoLong.Value = GeoPosition.Longitude_DMS
    End Sub

    ''' <summary>
    ''' Fills uctKurzbezeichnung only while it is empty, so a value the user typed is never
    ''' overwritten. For example, name "AB" and first name "CD" give "AB CD", and an empty name
    ''' gives just "CD". The result is cut to ValueMaxLenght.
    ''' </summary>
    Private Sub uctName_Leave(sender As Object, e As EventArgs) Handles uctName.Leave
        If uctKurzbezeichnung.Value = "" Then
            uctKurzbezeichnung.Value = uctName.Value & If(uctName.Value = "", "", " ") & uctVorName.Value
            If uctKurzbezeichnung.Value.Length > uctKurzbezeichnung.ValueMaxLenght Then
                uctKurzbezeichnung.Value = Strings.Left(uctKurzbezeichnung.Value, uctKurzbezeichnung.ValueMaxLenght)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Offers free number ranges in a grid and writes the chosen ID into ucnNummer. With an address
    ''' category type, the ranges come from genFreeNr. Without one, they come from an inline gap
    ''' query over all ADR numbers.
    ''' </summary>
    Private Sub ucnNummer_ValuePressCtrl() Handles ucnNummer.ValuePressCtrl

        Dim tHeader As String
        Dim tSQL As String
        Dim pselection As String

        If itemAdrKategorie.AdrKatTyp <> "" Then
            pselection = ""
            ' An empty header means genFreeNr already produced the number (from the stored
            ' procedure) or hit an error. In both cases its ByRef result goes straight into the
            ' field and no grid is shown.
            tHeader = genFreeNr(pselection)

            If tHeader = "" Then
                ucnNummer.Value = pselection
                Exit Sub
            End If
        Else
            ' The rows 0 and the large upper value act as boundaries, so the gap query also finds
            ' free numbers below the lowest and above the highest existing number.
            tHeader = " create table #temp (NUMMER  numeric(18,0)) " &
                                   " insert into #temp(NUMMER) VALUES (0) " &
                                   " insert into #temp(NUMMER) VALUES (1000000000000) " &
                                   " insert into #temp(NUMMER) SELECT CAST(ADR.NUMMER as numeric(18,0)) FROM ADR"

            If C_Optionen.GetNumber("ADRNR_EINDEUTIG_ACL") = 1 Then
                ' Mid drops the first five characters of the ACL fragment so that the rest can
                ' follow the WHERE keyword.
                tHeader += " WHERE " & Mid(C_Selection.ACL("ADR", "0" & uchACLOrg.ValueID), 6)
            End If

            ' Gap query: each number whose successor is missing starts a free range, which ends
            ' one below the next higher number. Example: numbers 0, 1, 2, 5 and an upper boundary
            ' of 10 give the ranges 3–4 and 6–9. The upper boundary itself is dropped because
            ' nothing lies above it.
            tHeader += " select gap.NUMMER + 1 AS ID,gap.NUMMER + 1 AS [Frei von$], min(fr.NUMMER) - 1 AS [Frei bis$]" &
                                   " from #temp gap" &
                                   " left join #temp r on gap.NUMMER = r.NUMMER - 1" &
                                   " left join #temp fr on gap.NUMMER < fr.NUMMER" &
                                   " where r.NUMMER is null and fr.NUMMER is not null" &
                                   " group by gap.NUMMER,r.NUMMER" &
                                   " ORDER BY 1" &
                               " drop table #temp"
        End If


        ' Reset so that GridHelp receives an empty selection, and ucnNummer only changes when
        ' GridHelp returns True.
        pselection = ""

        If C_Position.GridHelp(ParentForm, ucnNummer.ValueCaption, pselection, tHeader) Then
            ucnNummer.Value = pselection
        End If

    End Sub

    Private Sub uctORT_ValuePressCtrl() Handles uctORT.ValuePressCtrl
        Dim tGridHelp As String
        Dim ID As Integer = 0

        ' Pick grid of places for the current nation and postal code. The column aliases reuse the
        ' controls' captions so that the grid headers match the form labels.
        tGridHelp = "SELECT TSP_PLZ_ORT.ID, TSP_PLZ_ORT.ORT AS '" & uctORT.ValueCaption & "', " &
                    "T_BUNDESLAND.LANG AS '" & uchBundesland.ValueCaption & "',  " &
                    " T_LANDKREIS.LANG AS '" & uchLandkreis.ValueCaption & "' " &
                    "FROM TSP_PLZ_ORT LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = TSP_PLZ_ORT.ID_T_BUNDESLAND " &
                    "LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = TSP_PLZ_ORT.ID_T_LANDKREIS " &
                    "WHERE TSP_PLZ_ORT.ID_T_NATIONEN ='" & Replace(uchNationen.ValueID, "'", "''") & "' AND TSP_PLZ_ORT.PLZ='" & Replace(uctPLZ.Value, "'", "''") & "' " &
                    "ORDER BY TSP_PLZ_ORT.ORT"

        ' The query runs once to count the rows, so an empty result shows an info message instead
        ' of an empty grid.
        If C_Data.Table(tGridHelp).Rows.Count = 0 Then
            C_MssgBox.ucMssgBox("Die Auswahl enthält keine Werte.", ucMssgBoxTyp.Info, "", "")
        Else
            C_Position.GridHelp(ParentForm, uctORT.ValueCaption, ID, tGridHelp)

            If ID <> 0 Then

                ' The grid returns only the ID, so the full row with the uchBundesland and
                ' uchLandkreis keys and texts is read again by that ID.
                tGridHelp = "SELECT TSP_PLZ_ORT.ID, TSP_PLZ_ORT.ORT, TSP_PLZ_ORT.ID_T_BUNDESLAND, T_BUNDESLAND.KURZ AS BUNDES_KURZ, " &
                            "T_BUNDESLAND.LANG AS BUNDES_LANG,   " &
                            "TSP_PLZ_ORT.ID_T_LANDKREIS, T_LANDKREIS.NUMMER AS LAND_NUM, T_LANDKREIS.LANG AS LAND_LANG " &
                            "FROM TSP_PLZ_ORT LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = TSP_PLZ_ORT.ID_T_BUNDESLAND " &
                            "LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = TSP_PLZ_ORT.ID_T_LANDKREIS " &
                            "WHERE TSP_PLZ_ORT.ID =" & ID

                Dim tData As DataTable
                tData = C_Data.Table(tGridHelp)

                uctORT.Value = tData.Rows(0)("ORT").ToString

                ' A place without a uchBundesland key clears that lookup and cascades the clearing
                ' to uchLandkreis through its handler. Otherwise both levels are filled from the
                ' same row.
                If tData.Rows(0)("ID_T_BUNDESLAND").ToString = "" Then
                    uchBundesland.ValueID = tData.Rows(0)("ID_T_BUNDESLAND").ToString
                    uchBundesland.Value = ""
                    uchBundesland.ValueLong = ""
                    uchBundesland_ValueChanged()
                Else
                    uchBundesland.ValueID = tData.Rows(0)("ID_T_BUNDESLAND").ToString
                    uchBundesland.Value = tData.Rows(0)("BUNDES_KURZ").ToString
                    uchBundesland.ValueLong = tData.Rows(0)("BUNDES_LANG").ToString

                    uchLandkreis.ValueID = tData.Rows(0)("ID_T_LANDKREIS").ToString
                    uchLandkreis.Value = tData.Rows(0)("LAND_NUM").ToString
                    uchLandkreis.ValueLong = tData.Rows(0)("LAND_LANG").ToString
                    tData = Nothing
                End If

            End If
        End If
    End Sub


    ''' <summary>
    ''' Shared by both coordinate fields. The converter dialog edits copies of both values, and the
    ''' fields change only when Run returns True. IsReadOnly is handed to the dialog.
    ''' </summary>
    Private Sub uctGeoPositionLat_ValuePressCtrl() Handles uctGeoPositionLong.ValuePressCtrl, uctGeoPositionLat.ValuePressCtrl
        Dim tLat As String
        Dim tLong As String


        tLat = uctGeoPositionLat.Value
        tLong = uctGeoPositionLong.Value

        Dim converter As New F_CoordConvert

        If converter.Run(IsReadOnly, tLat, tLong) Then

            uctGeoPositionLat.Value = tLat
            uctGeoPositionLong.Value = tLong
        End If

        ' Called unconditionally, so the DMS fields are refreshed even if the dialog was
        ' cancelled.
        uctGeoPosition_ValueChanged()


    End Sub

    Private Sub uchBundesland_ValueDataSource() Handles uchBundesland.ValueDataSource
        Dim Sql As String

        ' Prefixing "0" to the ID keeps the SQL valid when no nation is chosen: an empty ValueID
        ' yields "= 0", and a set ID such as "5" becomes 05, which still compares as 5.
        Sql = "SELECT T_BUNDESLAND.ID,T_BUNDESLAND.KURZ, T_BUNDESLAND.LANG FROM T_BUNDESLAND WHERE T_BUNDESLAND.UNZULASSIG=0 AND ID_T_NATIONEN = 0" & uchNationen.ValueID & " ORDER BY T_BUNDESLAND.LDNR "
        C_Comm.uchSQL(uchBundesland, Sql)
    End Sub

    Private Sub uchLandkreis_ValueDataSource() Handles uchLandkreis.ValueDataSource
        Dim Sql As String

        ' Only allowed uchLandkreis rows under the current uchBundesland, with the same "0" prefix
        ' so that an empty uchBundesland ID still forms a valid filter.
        Sql = "SELECT T_LANDKREIS.ID, T_LANDKREIS.NUMMER, T_LANDKREIS.LANG FROM T_LANDKREIS WHERE T_LANDKREIS.UNZULASSIG=0" &
        " AND ID_T_BUNDESLAND = 0" & uchBundesland.ValueID &
         " ORDER BY T_LANDKREIS.LDNR "
        C_Comm.uchSQL(uchLandkreis, Sql)
    End Sub

    Private Sub uchGemeinde_ValueDataSource() Handles uchGemeinde.ValueDataSource
        Dim Sql As String

        ' Each level filters only when its ID is set, so the list narrows as nation, uchBundesland
        ' and uchLandkreis are chosen. With none set, every allowed row is listed.
        Sql = "SELECT T_GEMEINDE.ID, T_GEMEINDE.NUMMER, T_GEMEINDE.LANG FROM T_GEMEINDE WHERE ISNULL(T_GEMEINDE.UNZULASSIG,0)=0" &
            IIf(uchNationen.ValueID <> "", " AND ID_T_NATIONEN = 0" & uchNationen.ValueID, "") &
            IIf(uchBundesland.ValueID <> "", " AND ID_T_BUNDESLAND = 0" & uchBundesland.ValueID, "") &
            IIf(uchLandkreis.ValueID <> "", " AND ID_T_LANDKREIS = 0" & uchLandkreis.ValueID, "") &
            " ORDER BY T_GEMEINDE.LDNR "
        C_Comm.uchSQL(uchGemeinde, Sql)
    End Sub
    ''' <summary>
    ''' Finds the first free address number for the current category. The number is returned through
    ''' pFirstNrByRef. The return value is the SQL for a range grid, and it is empty when the stored
    ''' procedure supplied the number or when an error occurred.
    ''' </summary>
    Private Function genFreeNr(ByRef pFirstNrByRef As String) As String
        Dim tSQLFree As String

        Dim pBottomNumber As String
        Dim pHeigestNumber As String

        Dim ptable As DataTable

        tSQLFree = ""

        Dim pParArray As SqlParameter()
        Dim msSQL As String


        msSQL = "cust_midetor_ADR_NUMMER_SEL"

        ' The stored procedure gets the user, the ACL and the category type (up to 10 characters).
        ' A row from it decides the number, and no range search follows.
        pParArray = {C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
               C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
               C_Data.ParBindNVarCh("pTYP", 10, itemAdrKategorie.AdrKatTyp)
               }

        ptable = C_Data.Table(msSQL, pParArray)

        If ptable.Rows.Count = 0 Then
            pFirstNrByRef = ""
        Else

            pFirstNrByRef = ptable.Rows(0).Item(0).ToString()
        End If
        ptable = Nothing

        ' Only without a procedure result does the code look up the category's number range in
        ' T_KAT_ADRESS.
        If pFirstNrByRef = "" Then

            tSQLFree = ""

            ' Defaults, replaced when both range columns are filled.
            pBottomNumber = "1"
            pHeigestNumber = "999999999999"

            ptable = C_Data.Table("SELECT ADR_NUMMER_VON, ADR_NUMMER_BIS FROM T_KAT_ADRESS WHERE TYP = '" & Replace(itemAdrKategorie.AdrKatTyp, "'", "''") & "'")

            If ptable.Rows.Count > 0 Then

                ' Both limits must be present. A missing category row or a half-filled range ends
                ' the search with an empty number. The message is shown only when a category type
                ' is set.
                If ptable.Rows(0).Item("ADR_NUMMER_VON").ToString <> "" AndAlso ptable.Rows(0).Item("ADR_NUMMER_BIS").ToString <> "" Then
                    pBottomNumber = ptable.Rows(0).Item(0)
                    pHeigestNumber = ptable.Rows(0).Item(1)

                Else
                    If itemAdrKategorie.AdrKatTyp <> "" Then
                        Call C_MssgBox.Meldung("FE-AD-19", ucMssgBoxTyp.Critical, "", "")
                    End If
                    Return tSQLFree
                End If

            Else
                If itemAdrKategorie.AdrKatTyp <> "" Then
                    Call C_MssgBox.Meldung("FE-AD-19", ucMssgBoxTyp.Critical, "", "")
                End If
                Return tSQLFree
            End If
            ptable = Nothing

            ' With per-ACL numbering the search is limited to ADR numbers in the range that pass
            ' the ACL filter. The boundary rows are one below the bottom (0 when the bottom is
            ' "0") and one above the top, so the first result can be the bottom itself.
            If C_Optionen.GetNumber("ADRNR_EINDEUTIG_ACL") = 1 Then
                ' Example: bottom 100, top 199 and existing numbers 100, 101, 105 give boundary
                ' rows 99 and 200. The ranges are 102–104 and 106–199, and the first free number
                ' is 102.
                tSQLFree = " create table #temp (NUMMER  numeric(18,0))" &
                                      " insert into #temp(NUMMER) VALUES (" & IIf(pBottomNumber = "0", 0, pBottomNumber - 1) & ")" &
                                      " insert into #temp(NUMMER) VALUES (" & pHeigestNumber + 1 & ")" &
                                      " insert into #temp(NUMMER) SELECT CAST(ADR.NUMMER as numeric(18,0)) FROM ADR WHERE CAST(ADR.NUMMER as numeric(18,0)) BETWEEN " & pBottomNumber & " AND " & pHeigestNumber & C_Selection.ACL("ADR", "0" & uchACLOrg.ValueID) & "" &
                                                             " select gap.NUMMER + 1 AS ID,gap.NUMMER + 1 AS START, min(fr.NUMMER) - 1 AS ENDING" &
                                                             " from #temp gap" &
                                                             " left join #temp r on gap.NUMMER = r.NUMMER - 1" &
                                                             " left join #temp fr on gap.NUMMER < fr.NUMMER" &
                                                             " where r.NUMMER is null and fr.NUMMER is not null" &
                                                             " group by gap.NUMMER,r.NUMMER" &
                                                             " ORDER BY 1" &
                                                          " drop table #temp"

                Dim pData As DataTable = C_Data.Table(tSQLFree)

                ' No gap rows: a one-row literal query offers the whole range, and the bottom
                ' becomes the proposed number.
                If pData.Rows.Count = 0 Then
                    tSQLFree = "SELECT ID, START, ENDING FROM ( SELECT " & pBottomNumber & " AS ID, " &
                                                                        pBottomNumber & " AS START, " &
                                                                        pHeigestNumber & " AS ENDING" &
                               " ) A"
                    pFirstNrByRef = pBottomNumber
                Else
                    pFirstNrByRef = pData.Rows(0).Item(0).ToString()
                End If
                pData = Nothing
            Else
                ' Without per-ACL numbering, all ADR numbers count. A0 takes the numbers above the
                ' bottom plus the bottom itself, and A2 adds top+1 as the upper boundary. The
                ' bottom is treated as taken, so free ranges start at bottom+1 at the earliest.
                tSQLFree = "create table #temp (NUMMER  numeric(18,0))" &
                                     " insert into #temp(NUMMER) SELECT CAST(ADR.NUMMER as numeric(18,0)) FROM ADR" &
                                     "     SELECT A0.NUMMER + 1 AS ID," &
                                     " A0.NUMMER  + 1 AS START," &
                                     "MIN(A2.NUMMER ) - 1 AS ENDING " &
                                     " FROM" &
                                     " (SELECT CAST(NUMMER AS  numeric(18,0)) NUMMER " &
                                     " FROM ADR" &
                                     " WHERE CAST(NUMMER as  numeric(18,0)) BETWEEN " & pBottomNumber + 1 & " AND " & pHeigestNumber &
                                     " UNION ALL SELECT " & pBottomNumber & ") A0 " &
                                     " LEFT JOIN" &
                                     " (SELECT NUMMER FROM #temp WHERE #temp.NUMMER BETWEEN " & pBottomNumber + 1 & " AND " & pHeigestNumber & ") A1 " &
                                     " ON A0.NUMMER  =  A1.NUMMER  - 1 " &
                                     " LEFT JOIN" &
                                     " (SELECT NUMMER" &
                                     " FROM #temp WHERE #temp.NUMMER BETWEEN " & pBottomNumber + 1 & " AND " & pHeigestNumber & " UNION ALL SELECT " & pHeigestNumber + 1 & " ) A2" &
                                     " ON A0.NUMMER < A2.NUMMER " &
                                     " WHERE A1.NUMMER Is NULL" &
                                     " And A2.NUMMER Is Not NULL " &
                                     " GROUP BY A0.NUMMER , A1.NUMMER  " &
                                     " ORDER BY START  " &
                                     " drop table #temp "

                Dim pData As DataTable = C_Data.Table(tSQLFree)

                ' As in the ACL branch, an empty result falls back to the whole range, here
                ' starting at bottom+1.
                If pData.Rows.Count = 0 Then
                    tSQLFree = "SELECT ID, START, ENDING FROM ( SELECT " & pBottomNumber + 1 & " AS ID, " & pBottomNumber + 1 & " AS START, " &
                                         pHeigestNumber & " AS ENDING" &
                               " ) A"
                    pFirstNrByRef = pBottomNumber + 1
                Else
                    pFirstNrByRef = pData.Rows(0).Item(0).ToString()
                End If
                pData = Nothing

            End If
        End If

        Return tSQLFree

    End Function


#Region " Prüffunktion Gemeinde"
    ''' <summary>
    ''' Keeps a chosen uchGemeinde only if it is still allowed and matches every lookup level that
    ''' is set. Otherwise all three of its fields are cleared.
    ''' </summary>
    Private Sub checkGemeinde()
        Dim tData As DataTable

        If uchGemeinde.ValueID <> "" Then
            tData = C_Data.Table(" SELECT T_GEMEINDE.ID" &
                                " FROM T_GEMEINDE" &
                                " WHERE T_GEMEINDE.ID = " & uchGemeinde.ValueID & " AND ISNULL(T_GEMEINDE.UNZULASSIG,0)=0" &
                                If(uchNationen.ValueID <> "", " AND ID_T_NATIONEN = 0" & uchNationen.ValueID, "") &
                                If(uchBundesland.ValueID <> "", " AND ID_T_BUNDESLAND = 0" & uchBundesland.ValueID, "") &
                                If(uchLandkreis.ValueID <> "", " AND ID_T_LANDKREIS = 0" & uchLandkreis.ValueID, ""))

            If tData.Rows.Count = 0 Then
                uchGemeinde.ValueID = ""
                uchGemeinde.Value = ""
                uchGemeinde.ValueLong = ""
            End If

        End If
    End Sub
#End Region
    ''' <summary>
    ''' Resolves the place for the current postal code and nation. Callers check that both are set,
    ''' because the nation ID is inserted without a "0" prefix. Exactly one match fills the fields
    ''' directly, and several matches open a pick grid. No match changes nothing.
    ''' </summary>
    Private Sub GetOrtBundeslandLandkreis()
        Dim sSQL As String
        Dim ptable As DataTable
        Dim ID As Integer = 0

        sSQL = " SELECT TSP_PLZ_ORT.ID ,TSP_PLZ_ORT.ORT, TSP_PLZ_ORT.ID_T_BUNDESLAND, T_BUNDESLAND.KURZ AS BUNDES_KURZ, T_BUNDESLAND.LANG AS BUNDES_LANG,   " &
               "TSP_PLZ_ORT.ID_T_LANDKREIS, T_LANDKREIS.NUMMER AS LAND_NUM, T_LANDKREIS.LANG AS LAND_LANG " &
               " FROM TSP_PLZ_ORT " &
               " LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = TSP_PLZ_ORT.ID_T_BUNDESLAND" &
              " LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = TSP_PLZ_ORT.ID_T_LANDKREIS" &
              " WHERE TSP_PLZ_ORT.ID_T_NATIONEN =" & uchNationen.ValueID & " AND TSP_PLZ_ORT.PLZ='" & Replace(uctPLZ.Value, "'", "''") & "' ORDER BY TSP_PLZ_ORT.ORT"

        ptable = C_Data.Table(sSQL)

        If ptable.Rows.Count = 1 Then

            uctORT.Value = ptable.Rows(0).Item("ORT").ToString

            If ptable.Rows(0).Item("ID_T_BUNDESLAND").ToString = "" Then
                uchBundesland.ValueID = ptable.Rows(0).Item("ID_T_BUNDESLAND").ToString
                uchBundesland.Value = ""
                uchBundesland.ValueLong = ""
                uchBundesland_ValueChanged()
            Else
                uchBundesland.ValueID = ptable.Rows(0).Item("ID_T_BUNDESLAND").ToString
                uchBundesland.Value = ptable.Rows(0).Item("BUNDES_KURZ").ToString
                uchBundesland.ValueLong = ptable.Rows(0).Item("BUNDES_LANG").ToString

                uchLandkreis.ValueID = ptable.Rows(0).Item("ID_T_LANDKREIS").ToString
                uchLandkreis.Value = ptable.Rows(0).Item("LAND_NUM").ToString
                uchLandkreis.ValueLong = ptable.Rows(0).Item("LAND_LANG").ToString
            End If

        ElseIf ptable.Rows.Count > 1 Then
            Dim tGridHelp As String

            ' Same filter as the first query, but with caption-based aliases for the grid display.
            tGridHelp = "SELECT TSP_PLZ_ORT.ID ,TSP_PLZ_ORT.ORT AS '" & uctORT.ValueCaption & "',  " &
                "T_BUNDESLAND.LANG AS '" & uchBundesland.ValueCaption & "',    " &
                "T_LANDKREIS.LANG AS '" & uchLandkreis.ValueCaption & "'" &
                " FROM TSP_PLZ_ORT " &
                " LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = TSP_PLZ_ORT.ID_T_BUNDESLAND" &
                " LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = TSP_PLZ_ORT.ID_T_LANDKREIS" &
               "" &
               " WHERE TSP_PLZ_ORT.ID_T_NATIONEN = " & uchNationen.ValueID & " AND TSP_PLZ_ORT.PLZ='" & Replace(uctPLZ.Value, "'", "''") & "' ORDER BY TSP_PLZ_ORT.ORT"

            Call C_Position.GridHelp(ParentForm, uctORT.ValueCaption, ID, tGridHelp)
            If ID <> 0 Then

                ' The grid yields only an ID, so the full row is fetched again before the fields
                ' are filled. The fill logic repeats the single-match case above.
                sSQL = " SELECT TSP_PLZ_ORT.ID ,TSP_PLZ_ORT.ORT, TSP_PLZ_ORT.ID_T_BUNDESLAND, T_BUNDESLAND.KURZ AS BUNDES_KURZ, T_BUNDESLAND.LANG AS BUNDES_LANG," &
               " TSP_PLZ_ORT.ID_T_LANDKREIS, T_LANDKREIS.NUMMER AS LAND_NUM, T_LANDKREIS.LANG AS LAND_LANG" &
               " FROM TSP_PLZ_ORT" &
               " LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = TSP_PLZ_ORT.ID_T_BUNDESLAND" &
               " LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = TSP_PLZ_ORT.ID_T_LANDKREIS" &
               " WHERE TSP_PLZ_ORT.ID =" & ID


                ptable = C_Data.Table(sSQL)

                uctORT.Value = ptable.Rows(0).Item("ORT").ToString

                ' No uchBundesland key: clear it and let the handler clear uchLandkreis and
                ' recheck uchGemeinde.
                If ptable.Rows(0).Item("ID_T_BUNDESLAND").ToString = "" Then
                    uchBundesland.ValueID = ptable.Rows(0).Item("ID_T_BUNDESLAND").ToString
                    uchBundesland.Value = ""
                    uchBundesland.ValueLong = ""
                    uchBundesland_ValueChanged()
                Else
                    uchBundesland.ValueID = ptable.Rows(0).Item("ID_T_BUNDESLAND").ToString
                    uchBundesland.Value = ptable.Rows(0).Item("BUNDES_KURZ").ToString
                    uchBundesland.ValueLong = ptable.Rows(0).Item("BUNDES_LANG").ToString

                    uchLandkreis.ValueID = ptable.Rows(0).Item("ID_T_LANDKREIS").ToString
                    uchLandkreis.Value = ptable.Rows(0).Item("LAND_NUM").ToString
                    uchLandkreis.ValueLong = ptable.Rows(0).Item("LAND_LANG").ToString
                End If


            End If
        End If
        ptable = Nothing
    End Sub
End Class
