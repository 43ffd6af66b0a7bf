' Supports the HAB detail control in three ways. It applies lot defaults to a saved row, opens the
' lot and pile editors, and generates stem numbers. It also fills lookup fields with SQL lists
' that are narrowed by the current order, wood sort, capture type or lot. All of these share
' IdHabKopf, AclID and the current control values. The owner-address lookups read uctLosKopf.Tag,
' so the lot ID must already be in Tag (CheckLos puts it there) before those lists are built. The
' editor helpers and CheckLos call each other, and passing False to CheckLos ends that loop.
Imports MidetorNGgen
Imports LanviVo

Partial Public Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls


    ''' <summary>
    ''' Finds the first lot default for the current lot number that fits HAB row pIdHab, in ORDNUNG
    ''' then ID order, and applies that default's customer address to the row's billing data. Each
    ''' test query adds a condition only for the default columns that are set, so a default with
    ''' every column null matches any existing row. Example: a default with only ID_T_HOLZART 5 and
    ''' LAENGE_VON 4,5 adds "AND HAB.ID_T_HOLZART = 5 AND HAB.LAENGE &gt;= 4.5".
    ''' </summary>
    Private Sub HRDLosvorgabe(pIdHab As Integer)
        Dim strSQLFrom As String = ""
        Dim strSQLWhere As String = ""
        Dim strMainAs = "LOSVORGABE"

        ' Only the WHERE part returned here is used in the LOS_VORGABE query. It is later
        ' overwritten with the address filter.
        C_Selection.MainFromWhere(strMainAs, "", strSQLWhere, AclID)

        Dim dtLosVorgabe As DataTable = DorlaVex.C_Data.Table("SELECT LOS_VORGABE.ID,LOS_VORGABE.ID_T_HOLZSORTE,LOS_VORGABE.ID_T_HOLZART," &
                                             "LOS_VORGABE.ID_T_GKL,T_STKLVON.LDNR AS T_STKLVON,T_STKLBIS.LDNR AS T_STKLBIS," &
                                             "LOS_VORGABE.LAENGE_VON, LOS_VORGABE.LAENGE_BIS,LOS_VORGABE.ID_T_NA," &
                                             "LOS_VORGABE.ID_T_KALAMITAET,LOS_VORGABE.ID_T_RINDENKENNZ,LOS_VORGABE.ID_ADR " &
                                             "FROM LOS_VORGABE " &
                                             "LEFT JOIN T_STKL T_STKLVON ON T_STKLVON.ID = LOS_VORGABE.ID_T_STKL_VON " &
                                             "LEFT JOIN T_STKL T_STKLBIS ON T_STKLBIS.ID = LOS_VORGABE.ID_T_STKL_BIS " &
                                             "WHERE " & strSQLWhere & " AND LOS_VORGABE.LOSNR = '" & Replace(uctLosKopf.Value, "'", "''") & "' " &
                                             "ORDER BY LOS_VORGABE.ORDNUNG,LOS_VORGABE.ID")

        Dim intIndex As Integer = 0

        ' Walks the defaults by index and leaves at the first match, so later defaults are never
        ' tried once one fits.
        Do Until intIndex > dtLosVorgabe.Rows.Count - 1
            ' A count of 1 means the single row with this ID meets every active condition. Lengths
            ' have their decimal comma turned into a dot so SQL reads them as numbers. Grade
            ' bounds compare LDNR sort positions, not IDs.
            If DorlaVex.C_Data.Table("SELECT HAB.ID FROM HAB " &
                " LEFT JOIN T_STKL ON T_STKL.ID = HAB.ID_T_STKL" &
                " WHERE HAB.ID = " & pIdHab &
                If(IsDBNull(dtLosVorgabe.Rows(intIndex)("ID_T_HOLZSORTE")), "", " AND HAB.ID_T_HOLZSORTE = " & dtLosVorgabe.Rows(intIndex)("ID_T_HOLZSORTE").ToString) &
                If(IsDBNull(dtLosVorgabe.Rows(intIndex)("ID_T_HOLZART")), "", " AND HAB.ID_T_HOLZART = " & dtLosVorgabe.Rows(intIndex)("ID_T_HOLZART").ToString) &
                If(IsDBNull(dtLosVorgabe.Rows(intIndex)("ID_T_GKL")), "", " AND HAB.ID_T_GKL = " & dtLosVorgabe.Rows(intIndex)("ID_T_GKL").ToString) &
                If(IsDBNull(dtLosVorgabe.Rows(intIndex)("T_STKLVON")), "", " AND T_STKL.LDNR >= " & dtLosVorgabe.Rows(intIndex)("T_STKLVON").ToString) &
                If(IsDBNull(dtLosVorgabe.Rows(intIndex)("T_STKLBIS")), "", " AND T_STKL.LDNR <= " & dtLosVorgabe.Rows(intIndex)("T_STKLBIS").ToString) &
                If(IsDBNull(dtLosVorgabe.Rows(intIndex)("LAENGE_VON")), "", " AND HAB.LAENGE >= " & dtLosVorgabe.Rows(intIndex)("LAENGE_VON").ToString.Replace(",", ".")) &
                If(IsDBNull(dtLosVorgabe.Rows(intIndex)("LAENGE_BIS")), "", " AND HAB.LAENGE <= " & dtLosVorgabe.Rows(intIndex)("LAENGE_BIS").ToString.Replace(",", ".")) &
                If(IsDBNull(dtLosVorgabe.Rows(intIndex)("ID_T_NA")), "", " AND HAB.ID_T_NA = " & dtLosVorgabe.Rows(intIndex)("ID_T_NA").ToString) &
                If(IsDBNull(dtLosVorgabe.Rows(intIndex)("ID_T_KALAMITAET")), "", " AND HAB.ID_T_KALAMITAET = " & dtLosVorgabe.Rows(intIndex)("ID_T_KALAMITAET").ToString) &
                If(IsDBNull(dtLosVorgabe.Rows(intIndex)("ID_T_RINDENKENNZ")), "", " AND HAB.ID_T_RINDENKENNZ = " & dtLosVorgabe.Rows(intIndex)("ID_T_RINDENKENNZ").ToString)).Rows.Count = 1 Then

                ' A matching default without an address still stops the search, so no address is
                ' assigned from any other default.
                If dtLosVorgabe.Rows(intIndex)("ID_ADR").ToString = "" Then
                    Exit Do
                End If
                ' Replaces strSQLFrom and strSQLWhere with the customer-address selection and
                ' access filter used in the guard of the batch below.
                C_Selection.MainFromWhere("ADR_KUNDE_HELP", strSQLFrom, strSQLWhere, AclID)

                ' Uses the lowest address category flagged IST_AUSGANGSRECHNUNG as the
                ' billing-data category.
                Dim lngIdTKatAdr As Integer = DorlaVex.C_Data.Table("SELECT MIN(ID) FROM T_KAT_ADRESS WHERE IST_AUSGANGSRECHNUNG=1").Rows(0)(0)

                ' The batch runs only if exactly one row in the filtered customer view has this
                ' address ID. It inserts a billing row for this HAB row and category when none
                ' exists (left join with IS NULL), then sets the address. The contract references
                ' are kept only when the address is unchanged and are set to NULL otherwise. The
                ' {0} placeholder is the default's ID_ADR, filled in by String.Format. The If call
                ' avoids a dangling AND when the filter is empty.
                DorlaVex.C_Data.ExecuteSQL(String.Format("IF 1 = (SELECT COUNT(ADR.ID) CNT FROM " &
                                    strSQLFrom &
                                    " WHERE " & strSQLWhere &
                                    If(strSQLWhere = "", "", " AND ") & " ADR.ID = {0})" & vbCrLf &
                                    "BEGIN" & vbCrLf &
                                    "INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG) SELECT KOPF.ID," & lngIdTKatAdr &
                                        "," & C_SharedData.ID_User & "," & C_SharedData.ID_User &
                                        " FROM (SELECT " & pIdHab & " AS ID) KOPF" &
                                        " LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = KOPF.ID" &
                                        " AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & lngIdTKatAdr &
                                        " WHERE HAB_RECH_DATA.ID IS NULL" & vbCrLf &
                                    "UPDATE HAB_RECH_DATA SET ID_ADR = {0}," &
                                        "ID_VERTRAG_KOPF   = CASE WHEN ID_ADR = {0} THEN ID_VERTRAG_KOPF   ELSE NULL END," &
                                        "ID_VERTRAG_MENGEN = CASE WHEN ID_ADR = {0} THEN ID_VERTRAG_MENGEN ELSE NULL END " &
                                            "FROM HAB_RECH_DATA" &
                                            " WHERE HAB_RECH_DATA.ID_HAB = " & pIdHab & " AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & lngIdTKatAdr & vbCrLf &
                                    "END", dtLosVorgabe.Rows(intIndex)("ID_ADR").ToString))

                ' Ends the loop after the first applied default.
                Exit Do
            End If
            intIndex += 1
        Loop

        dtLosVorgabe = Nothing

    End Sub

    ''' <summary>
    ''' Opens the lot tab for the header: with an empty ID as a new lot prefilled with the typed lot
    ''' number ("NEW_HDS|number"), otherwise for editing by ID. Nothing happens under read-only
    ''' rights. After a successful return, CheckLos(False) re-reads the lot so Tag holds its ID.
    ''' Because it passes False, it shows no prompt and cannot reopen the editor.
    ''' </summary>
    Private Sub GoToLosEdit(strIDLos As String)
        If Not C_Rights.IsNodeReadOnly("HAB_TAB_LOS") Then

            Dim strHABCommand As String = ""
            Dim intId_HDS As Integer = 0

            If strIDLos = "" Then
                strHABCommand = "NEW_HDS|" & uctLosKopf.Value
            Else
                strHABCommand = "EDIT_HDS"
                intId_HDS = CInt(strIDLos)
            End If
            If c_hab.RunHabFormTab(Me.ParentForm, IdHabKopf, False, "LOS", intId_HDS, strHABCommand) Then
                CheckLos(False)
                uctLosKopf.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as GoToLosEdit, but for the pile tab and CheckPolter. CheckPolter(False) fills
    ''' uctPolter.Tag with the new pile's ID when the pile now exists.
    ''' </summary>
    Private Sub GoToPolterEdit(pStrIdPolter As String)
        If Not C_Rights.IsNodeReadOnly("HAB_TAB_POLTER") Then

            Dim strHABCommand As String = ""
            Dim intId_HDS As Integer = 0

            If pStrIdPolter = "" Then
                strHABCommand = "NEW_HDS|" & uctPolter.Value
            Else
                strHABCommand = "EDIT_HDS"
                intId_HDS = CInt(pStrIdPolter)
            End If
            If c_hab.RunHabFormTab(Me.ParentForm, IdHabKopf, False, "POLTER", intId_HDS, strHABCommand) Then
                CheckPolter(False)
                uctPolter.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the stem number's required and lock state and, for a single EINZEL piece with an empty
    ''' field, proposes the next free number. Mantel entry clears the number and disables the toggle
    ''' before any other rule is applied.
    ''' </summary>
    Private Sub GenNewStamNr()


        If AllowEnterMantel() Then
            ucnStammNr.Value = ""
            tsStammNr.Enabled = False
            Return
        End If


        Dim blnIst_KStuck As Boolean = False

        ' In new mode the flag comes from the previous record's IST_KSTUCK column. Otherwise it is
        ' True when the current KLST row has IST_FSTUCK = 1.
        If IsEditModeNew() Then
            blnIst_KStuck = getRowDataValue(Of Boolean)(clItemHDS.ID_HDS_Prev, "IST_KSTUCK")
        Else

            If uchKlst.ValueID <> "" Then
                blnIst_KStuck = DorlaVex.C_Data.Table("SELECT IST_FSTUCK FROM T_KLST WHERE IST_FSTUCK = 1 AND ID = " & uchKlst.ValueID).Rows.Count = 1

            End If
        End If


        ' Mandatory only for a count of exactly "1" in an EINZEL capture type while the flag is
        ' False.
        ucnStammNr.ValueRequired = ucnStk.Value = "1" AndAlso
                                    clItemHDS.Erfassungsart_TYP = "EINZEL" AndAlso
                                    blnIst_KStuck = False

        Dim blnNewUpdate As Boolean

        ' True when an existing record is being edited. The MAX fallback then leaves out this
        ' record's own number.
        blnNewUpdate = Not IsEditModeNew()


        ' With the flag set, neither value nor lock is changed here. Only the toggle state at the
        ' end is updated.
        If Not blnIst_KStuck Then

            ' Count "1" with the toggle on unlocks the field. Any other count or an off toggle
            ' clears and locks it, in the Else branch below.
            If ucnStk.Value = "1" AndAlso tsStammNr.IsOn Then
                ucnStammNr.ValueLock = False

                If clItemHDS.Erfassungsart_TYP = "EINZEL" And ucnStammNr.Value = "" Then

                    ' The previous record's number is the starting point. A numeric one leads to
                    ' the gap search above it, and anything else falls back to MAX + 1.
                    Dim strPrevNumber As String = getRowDataValue(Of String)(clItemHDS.ID_HDS_Prev, "NUMMER")

                    If strPrevNumber <> "" AndAlso IsNumeric(strPrevNumber) Then

                        Dim intNewHabNr As Integer = 1
                        Dim strSQLAdd As String

                        Dim lngMinHabNr As Integer = CInt(strPrevNumber)
                        Dim lngMaxHabNr As Integer = 9999999

                        ' Fills #HABNR with the numbers this header uses above the previous
                        ' number, up to 9999999, plus the previous number itself as a seed.
                        DorlaVex.C_Data.ExecuteSQL("SELECT NUMMER INTO #HABNR FROM (" &
                                                    "SELECT NUMMER FROM HAB WHERE ID_HAB_KOPF =0" &
                                                IdHabKopf & " and NUMMER BETWEEN " & lngMinHabNr + 1 & " AND " & lngMaxHabNr &
                                                " UNION ALL SELECT " & lngMinHabNr &
                                                ") A")

                        ' For each number n in #HABNR where n + 1 is unused (A1 is null), START is
                        ' n + 1. ENDING is the next used number above n minus 1. The 10000000
                        ' entry in A2 gives the top range an upper bound. The first row by START
                        ' is the lowest free number. Example: previous 10, used 11, 12 and 15
                        ' gives ranges 13–14 and 16–9999999, so 13 is chosen.
                        strSQLAdd = " SELECT CAST(HAB.NUMMER as bigint) + 1 AS ID, " &
                                "CAST(HAB.NUMMER as bigint) + 1 AS START," &
                                "MIN(CAST(A2.NUMMER as bigint)) - 1 AS ENDING " &
                                " FROM #HABNR HAB " &
                                " LEFT JOIN (SELECT NUMMER FROM HAB WHERE ID_HAB_KOPF =0" & IdHabKopf &
                                    " and NUMMER BETWEEN " & lngMinHabNr + 1 & " AND " & lngMaxHabNr & ") A1 " &
                                    " ON CAST(HAB.NUMMER as bigint) = CAST(A1.NUMMER as bigint) - 1 " &
                                " LEFT JOIN (SELECT NUMMER FROM HAB WHERE ID_HAB_KOPF =0" & IdHabKopf &
                                    " and NUMMER BETWEEN " & lngMinHabNr + 1 & " AND " & lngMaxHabNr & " UNION ALL " &
                                    "SELECT " & lngMaxHabNr + 1 & " ) A2 ON CAST(HAB.NUMMER as bigint) < CAST(A2.NUMMER as bigint) " &
                                " WHERE A1.NUMMER Is NULL And A2.NUMMER Is Not NULL " &
                                " GROUP BY CAST(HAB.NUMMER as bigint), CAST(A1.NUMMER as bigint) " &
                                " ORDER BY START "

                        Dim dt2 As DataTable = DorlaVex.C_Data.Table(strSQLAdd)

                        ' No free range found, so the number after the previous one is used.
                        If dt2.Rows.Count = 0 Then
                            strSQLAdd = "SELECT ID, START, ENDING FROM ( " &
                                            "SELECT " & lngMinHabNr + 1 & " AS ID, " & lngMinHabNr + 1 & " AS START, " & lngMaxHabNr & " AS ENDING ) A"
                            intNewHabNr = lngMinHabNr + 1
                        Else
                            intNewHabNr = CInt(dt2.Rows(0).Item(0).ToString)


                        End If
                        dt2 = Nothing
                        ' Drops the temp table so the next call's SELECT INTO #HABNR does not find
                        ' the name already in use.
                        DorlaVex.C_Data.ExecuteSQL("DROP TABLE #HABNR")

                        ucnStammNr.Value = intNewHabNr

                    Else

                        ' Highest number in this header plus 1, or 1 when the header has none.
                        ' Example: numbers 3 and 7 give 8.
                        Dim strSQL As String = "SELECT ISNULL(MAX(HAB.NUMMER) + 1, 1) AS HAB_NUMMER FROM HAB " &
                            "WHERE HAB.ID_HAB_KOPF = " & IdHabKopf

                        If blnNewUpdate Then
                            strSQL = strSQL & " AND ID <> " & Id_HDS
                        End If

                        ucnStammNr.Value = DorlaVex.C_Data.Table(strSQL).Rows(0)("HAB_NUMMER").ToString
                    End If

                End If

            Else
                ucnStammNr.Value = ""
                ucnStammNr.ValueLock = True

            End If
        End If
        ' The toggle can be used only for a count of "1" when the flag is not set.
        tsStammNr.Enabled = (Not blnIst_KStuck) AndAlso ucnStk.Value = "1"

    End Sub

    ''' <summary>
    ''' Lists only orders with no completion date (DATUM_ABSCHLIESEN is NULL), with the order access
    ''' filter appended.
    ''' </summary>
    Private Sub uchAuftrag_Kopf_ValueDataSource() Handles uchAuftrag_Kopf.ValueDataSource
        Dim strSQL As String = ""

        strSQL = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG" &
                 " FROM AUFTRAG_KOPF" &
                 " WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " & C_Selection.ACL("AUFTRAG_KOPF", AclID) &
                 " ORDER BY AUFTRAG_KOPF.NUMMER"

        C_Comm.uchSQL(uchAuftrag_Kopf, strSQL)
    End Sub

    Private Sub uchProjektHab_ValueDataSource() Handles uchProjektHab.ValueDataSource
        Dim strSQL As String
        If uchAuftrag_Kopf.ValueID = "" Then
            strSQL = "SELECT T_KLR_PROJEKT.ID, T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG " &
             "FROM T_KLR_PROJEKT " &
             "WHERE T_KLR_PROJEKT.UNZULASSIG = 0 AND (T_KLR_PROJEKT.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_PROJEKT", AclID), 6) & ") " &
             "ORDER BY T_KLR_PROJEKT.LDNR"

        Else
            strSQL = "SELECT T_KLR_PROJEKT.ID, " &
                    " T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG" &
                    " FROM T_KLR_PROJEKT" &
                    " INNER JOIN AUFTRAG_T_KLR_PROJEKT On AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID" &
                    " WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & uchAuftrag_Kopf.ValueID &
                    " AND T_KLR_PROJEKT.UNZULASSIG = 0 ORDER BY T_KLR_PROJEKT.LDNR"

        End If

        C_Comm.uchSQL(uchProjektHab, strSQL)
    End Sub

    ''' <summary>
    ''' Same order-dependent pattern as the project list, for operation numbers.
    ''' </summary>
    Private Sub uchBetriebsNrHab_ValueDataSource() Handles uchBetriebsNrHab.ValueDataSource
        Dim strSQL As String
        If uchAuftrag_Kopf.ValueID = "" Then
            strSQL = "SELECT T_KLR_BETRIEBSNR.ID, T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG " &
             "FROM T_KLR_BETRIEBSNR " &
             "WHERE T_KLR_BETRIEBSNR.UNZULASSIG = 0 AND (T_KLR_BETRIEBSNR.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_BETRIEBSNR", AclID), 6) & ") " &
             "ORDER BY T_KLR_BETRIEBSNR.LDNR"

        Else
            strSQL = "SELECT T_KLR_BETRIEBSNR.ID, " &
                    " T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG" &
                    " FROM T_KLR_BETRIEBSNR" &
                    " INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR On AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID" &
                    " WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = " & uchAuftrag_Kopf.ValueID &
                    " AND T_KLR_BETRIEBSNR.UNZULASSIG = 0 ORDER BY T_KLR_BETRIEBSNR.LDNR"

        End If
        C_Comm.uchSQL(uchBetriebsNrHab, strSQL)
    End Sub

    ''' <summary>
    ''' Offers only released measures (DATUM_FREIGABE set), sorted by measure type name and then by
    ''' name. With an order chosen, only the measures linked to it are listed, without the ACL
    ''' filter.
    ''' </summary>
    Private Sub uchObrinoMassnahme_ValueDataSource() Handles uchObrinoMassnahme.ValueDataSource
        Dim strSQL As String = ""

        If uchAuftrag_Kopf.ValueID = "" Then
            strSQL = "SELECT OBRINO_KOPF.ID , OBRINO_KOPF.NAME KURZ,OBRINO_KOPF.BEMERKUNG LANG " &
             " FROM OBRINO_KOPF " &
             " left join T_OBRINO_MASSNAHMEN on T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN WHERE OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " & C_Selection.ACL("OBRINO_KOPF", CInt("0" & AclID)) &
                        " ORDER BY T_OBRINO_MASSNAHMEN.LANG, OBRINO_KOPF.NAME "
        Else
            strSQL = "SELECT OBRINO_KOPF.ID , OBRINO_KOPF.NAME KURZ,OBRINO_KOPF.BEMERKUNG LANG " &
             " FROM OBRINO_KOPF" &
             " INNER JOIN AUFTRAG_OBRINO_MASSNAHME On AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID" &
             " left join T_OBRINO_MASSNAHMEN on T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN" &
             " WHERE AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID &
                        " AND OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " &
                        " ORDER BY T_OBRINO_MASSNAHMEN.LANG, OBRINO_KOPF.NAME "
        End If
        C_Comm.uchSQL(uchObrinoMassnahme, strSQL)
    End Sub

    ''' <summary>
    ''' Same order-dependent pattern, for revenue groups.
    ''' </summary>
    Private Sub uchErlossGruppe_ValueDataSource() Handles uchErlossGruppeHab.ValueDataSource
        Dim strSQL As String
        If uchAuftrag_Kopf.ValueID = "" Then
            strSQL = "SELECT T_KLR_ERLOESGRUPPE.ID, T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG " &
             "FROM T_KLR_ERLOESGRUPPE " &
             "WHERE T_KLR_ERLOESGRUPPE.UNZULASSIG = 0 AND (T_KLR_ERLOESGRUPPE.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_ERLOESGRUPPE", AclID), 6) & ") " &
             "ORDER BY T_KLR_ERLOESGRUPPE.LDNR"

        Else
            strSQL = "SELECT T_KLR_ERLOESGRUPPE.ID, " &
                    " T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG" &
                    " FROM T_KLR_ERLOESGRUPPE" &
                    " INNER JOIN AUFTRAG_T_KLR_ERLOESGRUPPE On AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID" &
                    " WHERE AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID &
                    " AND T_KLR_ERLOESGRUPPE.UNZULASSIG = 0 ORDER BY T_KLR_ERLOESGRUPPE.LDNR"

        End If
        C_Comm.uchSQL(uchErlossGruppeHab, strSQL)
    End Sub

    ''' <summary>
    ''' Same order-dependent pattern, for cost units.
    ''' </summary>
    Private Sub uchKostentrager_ValueDataSource() Handles uchKostentragerHab.ValueDataSource
        Dim strSQL As String
        If uchAuftrag_Kopf.ValueID = "" Then
            strSQL = "SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG " &
             "FROM T_KLR_KOSTENTRAEGER " &
             "WHERE T_KLR_KOSTENTRAEGER.UNZULASSIG = 0 AND (T_KLR_KOSTENTRAEGER.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_KOSTENTRAEGER", AclID), 6) & ") " &
             "ORDER BY T_KLR_KOSTENTRAEGER.LDNR"

        Else
            strSQL = "SELECT T_KLR_KOSTENTRAEGER.ID, " &
                    " T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG" &
                    " FROM T_KLR_KOSTENTRAEGER" &
                    " INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER On AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID" &
                    " WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID &
                    " AND T_KLR_KOSTENTRAEGER.UNZULASSIG = 0 ORDER BY T_KLR_KOSTENTRAEGER.LDNR"

        End If
        C_Comm.uchSQL(uchKostentragerHab, strSQL)
    End Sub


    ''' <summary>
    ''' Lists only the wood species linked to the current wood sort. An empty wood sort becomes "=
    ''' 0" through the leading "0".
    ''' </summary>
    Private Sub uchHolzart_ValueDataSource() Handles uchHolzart.ValueDataSource
        Dim strSQL As String = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG " &
              "  FROM T_HOLZART " &
              " LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID" &
              " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & uchHolzsorte.ValueID &
              " ORDER BY T_HOLZART.LDNR "
        C_Comm.uchSQL(uchHolzart, strSQL)
    End Sub
    ''' <summary>
    ''' Lists only the grade classes linked to the current wood sort, using the same "0" prefix
    ''' rule.
    ''' </summary>
    Private Sub uchGkl_ValueDataSource() Handles uchGkl.ValueDataSource
        Dim strSQL As String = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG " &
              "  FROM T_GKL " &
              " LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID" &
              " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & uchHolzsorte.ValueID &
              " ORDER BY T_GKL.LDNR "
        C_Comm.uchSQL(uchGkl, strSQL)
    End Sub
    ''' <summary>
    ''' Lists only the grades linked to the current wood sort, using the same "0" prefix rule.
    ''' </summary>
    Private Sub uchStkl_ValueDataSource() Handles uchStkl.ValueDataSource
        Dim strSQL As String = " SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG " &
              "  FROM T_STKL " &
              " LEFT JOIN TSP_HS_STKL ON ID_T_STKL = T_STKL.ID" &
              " WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & uchHolzsorte.ValueID &
              " ORDER BY T_STKL.LDNR "
        C_Comm.uchSQL(uchStkl, strSQL)
    End Sub
    ''' <summary>
    ''' Lists only the wood sorts linked to the current capture type.
    ''' </summary>
    Private Sub uchHolzsorte_ValueDataSource() Handles uchHolzsorte.ValueDataSource
        Dim strSQL As String = " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " &
              "  FROM T_HOLZSORTE " &
              " LEFT JOIN TSP_ERFASSART_HS ON ID_T_HOLZSORTE = T_HOLZSORTE.ID" &
              " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 And ID_T_ERFASSUNGSART = 0" & uchErfassungsart.ValueID &
              " ORDER BY T_HOLZSORTE.LDNR "
        C_Comm.uchSQL(uchHolzsorte, strSQL)
    End Sub
    ''' <summary>
    ''' Lists only the bark codes linked to the current capture type.
    ''' </summary>
    Private Sub uchRindenkennz_ValueDataSource() Handles uchRindenkennz.ValueDataSource
        Dim strSQL As String = " SELECT T_RINDENKENNZ.ID, T_RINDENKENNZ.KURZ,T_RINDENKENNZ.LANG " &
              "  FROM T_RINDENKENNZ " &
              " LEFT JOIN TSP_ERFASSART_RINDENKZ ON ID_T_RINDENKENNZ = T_RINDENKENNZ.ID" &
              " WHERE ISNULL(T_RINDENKENNZ.UNZULASSIG, 0) = 0 And ID_T_ERFASSUNGSART = 0" & uchErfassungsart.ValueID &
              " ORDER BY T_RINDENKENNZ.LDNR "
        C_Comm.uchSQL(uchRindenkennz, strSQL)
    End Sub

    ''' <summary>
    ''' Lists units that are marked HOLZ, are allowed, and are linked to the current capture type.
    ''' </summary>
    Private Sub uchMe_ValueDataSource() Handles uchMe.ValueDataSource
        Dim strSQL As String = "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG " &
                    " FROM T_ME " &
                    " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND ISNULL(T_ME.HOLZ,0)=1 " &
                    " AND T_ME.ID IN (SELECT TSP.ID_T_ME FROM TSP_ERFASSART_ME TSP" &
                    " WHERE TSP.ID_T_ERFASSUNGSART = 0" & uchErfassungsart.ValueID & ") ORDER BY T_ME.LDNR "
        C_Comm.uchSQL(uchMe, strSQL)
    End Sub

    ''' <summary>
    ''' Gets the owner address from the lot when uctLosKopf.Tag holds a lot ID, or otherwise from
    ''' the header default. An empty Tag becomes ID 0 and joins no lot. When no address is found, 0
    ''' is passed on.
    ''' </summary>
    Private Sub uchQuasator_ValueDataSource() Handles uchQuasator.ValueDataSource
        Dim strSQL As String = " SELECT ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) AS ID_ADR FROM HAB_KOPF" &
                               " LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                               " LEFT JOIN HAB_LOS_KOPF ON  HAB_LOS_KOPF.ID = 0" & uctLosKopf.Tag &
                               " WHERE HAB_KOPF.ID = " & IdHabKopf

        Dim dt As DataTable
        Dim intIdAdr As Integer = 0

        dt = DorlaVex.C_Data.Table(strSQL)

        If dt.Rows.Count > 0 Then
            intIdAdr = If(dt.Rows(0).Item(0).ToString = "", 0, dt.Rows(0).Item(0))
        End If
        dt = Nothing


        C_Comm.uchSQL(uchQuasator, c_hab.GetQuasatorDatasource(intIdAdr, AclID))
    End Sub
    ''' <summary>
    ''' Same owner-address lookup as the Quasator list, passed to the Gemarkung data source.
    ''' </summary>
    Private Sub uchGemarkung_ValueDataSource() Handles uchGemarkung.ValueDataSource
        Dim strSQL As String = " SELECT ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) AS ID_ADR FROM HAB_KOPF" &
                               " LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                               " LEFT JOIN HAB_LOS_KOPF ON  HAB_LOS_KOPF.ID = 0" & uctLosKopf.Tag &
                               " WHERE HAB_KOPF.ID = " & IdHabKopf

        Dim dt As DataTable
        Dim intIdAdr As Integer = 0

        dt = DorlaVex.C_Data.Table(strSQL)

        If dt.Rows.Count > 0 Then
            intIdAdr = If(dt.Rows(0).Item(0).ToString = "", 0, dt.Rows(0).Item(0))
        End If
        dt = Nothing


        C_Comm.uchSQL(uchGemarkung, c_hab.GetGemerkungDatasource(intIdAdr))
    End Sub
    ''' <summary>
    ''' Fills the related table with slot number 1 for the current ACL.
    ''' </summary>
    Private Sub uchRelTable1Hab_ValueDataSource() Handles uchRelTable1Hab.ValueDataSource
        C_Comm.uchSQL(uchRelTable1Hab, c_hab.GetReltableDatasource(AclID, 1))
    End Sub

End Class
