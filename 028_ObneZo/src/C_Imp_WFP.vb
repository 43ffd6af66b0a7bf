' Reads a comma-separated WFP measurement file and writes its contents to the database under one
' header. The constructor splits each line into fields and files it, by its leading record type,
' into one string-typed table of a DataSet, with column names taken from the Structur functions.
' CheckTbl compares the coded texts of the measurement and shell tables with active codes and
' model aliases, registers unknown texts as new aliases and reports whether all of them resolved.
' Run reloads those lookups into instance fields and then creates, in order, lots, piles, shell
' groups and one HAB row per measurement line, handing each row and its IDs to the import object.
' After all rows exist, Run sends the batched statements the import object left behind, updates
' order data and calls the add-on; both public methods depend on the DataSet the constructor
' built.
Imports System.Globalization
Imports System.IO
Imports DevExpress.XtraSplashScreen
Imports Microsoft.Data.SqlClient
Imports CalbeTra
Imports ObraBex
Imports LanviVo
Imports DorlaVex
Imports GalleZa
Imports LanreTo

Partial Public Class C_Imp_WFP
    Inherits ImportType

    ''' <summary>
    ''' This number identifies this import when RunCustomImportAddOn is called at the end of Run.
    ''' </summary>
    Public Overrides ReadOnly Property AddOnId As Integer
        Get
            Return 100004
        End Get
    End Property

    ''' <summary>
    ''' Sends the collected statements to the database in batches of up to 100, each batch joined
    ''' with CRLF into one ExecuteSQL call. For example, 250 statements go out as three calls of
    ''' 100, 100 and 50. An empty list sends nothing.
    ''' </summary>
    Private Shared Sub RunSQL(al As ArrayList)
        ' Indexes 0 to 99 give 100 slots, and that sets the batch size. The test below compares
        ' with UBound rather than with a literal 99, so it still works after the final ReDim
        ' shrinks the array to the length of the last batch.
        Dim String_array(99) As String
        ' lcount is the slot the next statement goes into. It runs from 0 up to the current upper
        ' bound and drops back to 0 after each call.
        Dim lcount As Integer = 0

        Dim l As Integer = 0
        ' Each entry is converted with CStr. A Nothing entry becomes an empty string and only adds
        ' an empty line to its batch.
        For l = 0 To al.Count - 1
            String_array(lcount) = CStr(al(l))
            ' Trace for 250 statements: at l = 249 the slot is 49, the ReDim keeps slots 0 to 49,
            ' UBound becomes 49 and equals lcount, so the last call carries exactly 50 statements.
            ' A list of one statement goes the same way, with the array cut to slot 0 and sent at
            ' once.
            If l = al.Count - 1 _
            Then
                ' On the last statement the array is cut to the filled length. Without this, the
                ' final partial batch would still hold statements from the previous batch in its
                ' unused slots, and Join would run them a second time.
                ReDim Preserve String_array(lcount)
            End If
            ' This fires when the array is full (slot 99) or was just cut to end at the last
            ' statement. The reset to 0 lets the next batch overwrite the old slots from the
            ' start.
            If lcount = UBound(String_array) _
            Then
                ' Join puts only a line break between statements, so each entry must already be a
                ' complete statement. Each batch is one ExecuteSQL call. The loop has no exception
                ' handling, so if one call throws, the later batches are not sent.
                C_Data.ExecuteSQL(Join(String_array, vbCrLf))
                lcount = 0
            Else
                lcount += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Imports the parsed file for one header. The steps run in this order: lookups, forest owner,
    ''' import-file record, lots, piles, capture types, shell groups, one HAB row per measurement
    ''' line in the order RUNDHOLZ, SCHICHT, MANTELVERMESSUNG, SUMMEN, GEWICHT, batched statements,
    ''' order data and the add-on.
    ''' </summary>
    Public Function Run(ByRef Cl_Import As C_Imp, ID_HAB_KOPF As Integer, ID_MODELS As Integer, FileName As String) As Boolean

        ' The import object gets a reference to this DataSet, not a copy. It therefore holds the
        ' same tables whose row indexes Run passes to SavedtFeld_Wfp for each imported row.
        Cl_Import.dsXML1 = _dsWFP
        ' FileName here is the parameter of Run, which hides the instance field of the same name
        ' that the constructor set.
        Cl_Import.FileName1 = FileName

        ' Ids_List is read at the end of Run for the order updates and the add-on. It is cleared
        ' before the first AddIds_List, so both only see rows created in this call.
        ClearIds_List()

        Run = False

        ' Column 0 is the code ID and column 1 the text compared case-insensitively with the file
        ' value; the second half of each UNION maps model-specific aliases onto the same IDs. An
        ' alias whose ID is still null would be assigned to an Integer below and fail, so CheckTbl
        ' returning True is the precondition for Run.
        dtHabArt = C_Data.Table(
                "Select ID,LANG FROM T_HABART WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_HABART,HABART FROM MODELS_IMP_T_HABART WHERE ID_MODELS = " & ID_MODELS)
        ' Holzart, Sorte, Gueteklasse, Staerkeklasse, Nutzungsart, Kalamitat and Entrindung are
        ' matched against the short name KURZ. The list type above is matched against the long
        ' name LANG.
        dtHA = C_Data.Table(
                "Select ID,KURZ FROM T_HOLZART WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_HOLZART,HA FROM MODELS_IMP_T_HOZART WHERE ID_MODELS = " & ID_MODELS)
        ' Every lookup is reloaded here even if CheckTbl loaded it earlier. Aliases that received
        ' a code ID between the two calls are then matched with that ID.
        dtHS = C_Data.Table(
                "Select ID,KURZ FROM T_HOLZSORTE WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_HOLZSORTE,HS FROM MODELS_IMP_T_HOZSORTE WHERE ID_MODELS = " & ID_MODELS)
        dtGKL = C_Data.Table(
                "Select ID,KURZ FROM T_GKL WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_GKL,GKL FROM MODELS_IMP_T_GKL WHERE ID_MODELS = " & ID_MODELS)
        dtSTKL = C_Data.Table(
                "Select ID,KURZ FROM T_STKL WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_STKL,STKL FROM MODELS_IMP_T_STKL WHERE ID_MODELS = " & ID_MODELS)
        dtNA = C_Data.Table(
                "Select ID,KURZ FROM T_NA WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_NA,NUTZ FROM MODELS_IMP_T_NA WHERE ID_MODELS = " & ID_MODELS)
        ' All five measurement structures carry a Kalamitat column, so this lookup is used for
        ' every measurement row.
        dtKALAMITAET = C_Data.Table(
                "Select ID,KURZ FROM T_KALAMITAET WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_KALAMITAET,KAL FROM MODELS_IMP_T_KALAMITAET WHERE ID_MODELS = " & ID_MODELS)
        ' Bark aliases sit in MODELS_IMP_T_RINDENKENNZ under ENTR. Only RUNDHOLZ, MANTELVERMESSUNG
        ' and MANTEL lines have the Entrindung column that is matched against this table.
        dtRinde = C_Data.Table(
                "Select ID,KURZ FROM T_RINDENKENNZ WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_RINDENKENNZ,ENTR FROM MODELS_IMP_T_RINDENKENNZ WHERE ID_MODELS = " & ID_MODELS)
        ' Colors have no model aliases and are matched on KURZ or LANG. That is why this table
        ' keeps three columns, unlike the two-column code tables above.
        dtFARBE = C_Data.Table(
                "Select ID,KURZ,LANG FROM T_FARBE WHERE ISNULL(UNZULASSIG,0) = 0")
        ' WHERE 1=2 returns no rows and only the T_QUASATOR column layout. This is the empty cache
        ' used for forest locations in the row loop.
        dtQuasator = C_Data.Table("SELECT CAST(NULL as int) ID,ID_ACL_ORG,ID_ADR_WB,WO1,WO2,WO3,WO4,WO5,WO6 FROM T_QUASATOR WHERE 1=2")

        '********************************************************************************************************************************************************
        Dim dtWB As DataTable = C_Data.Table(
                "SELECT ID_ADR_WB FROM HAB_KOPF_DEF WHERE ID_HAB_KOPF = " & ID_HAB_KOPF)
        ' Without a stored forest owner on the header, or with a null one, the owner comes from
        ' the import object. If the result is 0, forest locations are skipped.
        If dtWB.Rows.Count = 0 _
        OrElse IsDBNull(dtWB.Rows(0).Item("ID_ADR_WB")) _
        Then
            ' The import object supplies the fallback owner address. Whatever it returns becomes
            ' IdAdr_WB for the whole run and controls the forest-location lookup in the row loop.
            IdAdr_WB = Cl_Import.ID_ADR_WB()
        Else
            ' The stored value is assigned to the Integer field by implicit conversion.
            IdAdr_WB = dtWB.Rows(0).Item("ID_ADR_WB")
        End If
        ' Setting the local to Nothing only drops this reference. The same pattern follows most
        ' temporary tables in this method.
        dtWB = Nothing

        ' The file name goes into the INSERT below as a literal, with each single quote doubled,
        ' so a name such as Lot'7.txt stays inside the quotes. TYPE is always the fixed text WFP
        ' for this import.
        Dim ID_IMPORT_FILES As Integer

        ' OUTPUT INSERTED.ID returns the new key. It is written into every imported HAB row as
        ' ID_IMPORT_FILES.
        ID_IMPORT_FILES = C_Data.Table(
                "INSERT INTO IMPORT_FILES (ID_ACL,ID_USERS,FILE_NAME,TYPE) " &
                " OUTPUT INSERTED.ID " &
                "  VALUES (" & LanviVo.C_SharedData.ID_ACL & "," & LanviVo.C_SharedData.ID_User & ",'" & Replace(FileName, "'", "''") & "','WFP')").Rows(0).Item(0)

        ' ID_T_KLST_NORMAL is the type a row gets unless its Klammerstamm field is 2 or 3.
        Dim ID_T_KLST_NORMAL As Integer = 0
        Dim ID_T_KLST_KSTUCK As Integer = 0
        Dim ID_T_KLST_FSTUCK As Integer = 0
        ' ID_HAB_KLST_KSTUCK holds the HAB ID of the row that opened the current group. It is
        ' declared once for the whole run, so the group survives from one row to the next, and the
        ' Klammerstamm switch in the row loop sets and clears it.
        Dim ID_HAB_KLST_KSTUCK As Integer = 0

        ' T_KLST is read without the UNZULASSIG filter that the other code tables use, so inactive
        ' types also count here.
        Dim dt5 As DataTable = C_Data.Table("SELECT ID,IST_KSTUCK,IST_FSTUCK FROM T_KLST")
        Dim lKlst As Integer = 0
        ' Each T_KLST row is sorted into one of three kinds. If several rows share a kind, the
        ' last one wins, and a kind with no row stays 0, which is written as NULL.
        For lKlst = 0 To dt5.Rows.Count - 1
            ' CBool of a DBNull raises InvalidCastException, so both flags must be filled on every
            ' T_KLST row. A row with both flags set counts as KSTUCK, because that flag is tested
            ' first.
            If CBool(dt5.Rows(lKlst)("IST_KSTUCK")) Then
                ID_T_KLST_KSTUCK = CInt(dt5.Rows(lKlst)("ID"))
            ElseIf CBool(dt5.Rows(lKlst)("IST_FSTUCK")) Then
                ID_T_KLST_FSTUCK = CInt(dt5.Rows(lKlst)("ID"))
            Else
                ID_T_KLST_NORMAL = CInt(dt5.Rows(lKlst)("ID"))
            End If

        Next
        dt5 = Nothing

        ' ObjEinheit holds one quantity, factor and manual flag per unit (RM, ATTO, SRM, MWH,
        ' TRANSP, LUTRO). For each row these are copied into the MENGE_, UFAKT_ and MANUEL_
        ' columns of the HAB UPDATE.
        Dim ObjEinheit As New c_HAB_UFakt

        '********************************************************************************************************************************************************
        Dim ID_HAB_LOS_KOPF As Integer
        ' lListLos gets one entry per LOS line, in file order, including repeated lot numbers.
        Dim lListLos As New ArrayList
        ' LOS holds the 1B lines of the file. With no such line, no lot is created or reused, and
        ' every HAB row gets a null ID_LOS_KOPF.
        Dim dtLos As DataTable = _dsWFP.Tables("LOS")
        Dim i As Integer
        ' If the file lists a lot number twice, the first pass inserts the lot and the second
        ' finds it with the SELECT below. Both list entries then carry the same ID.
        For i = 0 To dtLos.Rows.Count - 1

            ' An existing lot with the same number under this header is reused. Only unknown
            ' numbers are inserted.
            Dim dt As DataTable = C_Data.Table("SELECT ID FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = " & ID_HAB_KOPF & " AND LOSNR = '" & dtLos.Rows(i)("LOS").ToString.Replace("'", "''") & "'")
            If dt.Rows.Count = 0 _
            Then
                ID_HAB_LOS_KOPF = 0
            Else
                ID_HAB_LOS_KOPF = dt.Rows(0)("ID")
            End If
            dt = Nothing

            If ID_HAB_LOS_KOPF = 0 _
            Then


                ' The procedure returns the new key in the first column of the first row. LOSNR is
                ' bound as NVARCHAR(20), while the SELECT above compares the full file text.
                ID_HAB_LOS_KOPF = C_Data.Table("wfp_HAB_LOS_KOPF_INS",
                                                       New SqlParameter() {
                                                       C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF),
                                                       C_Data.ParBindNVarCh("LOSNR", 20, dtLos.Rows(i)("LOS").ToString),
                                                       C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User),
                                                       C_Data.ParBindInt32("ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User)
                                                       }).Rows(0).Item(0)

                ' Only lots created in this run get a DATUM_LOS. A reused lot keeps its stored
                ' date.
                If _dsWFP.Tables("LOS").Columns.Contains("DateOfLos") _
                Then
                    ' Dat1 reads the file date as dd.MM.yyyy, c_format writes it back in that
                    ' pattern, and TransDate_toSQL produces the SQL text. An empty DateOfLos gives
                    ' Dat1 only one part after Split, so Dat1 returns Nothing.
                    C_Data.ExecuteSQL("UPDATE HAB_LOS_KOPF Set DATUM_LOS= " &
                                            c_format.TransDate_toSQL(c_format.to_string(Dat1(dtLos.Rows(i)("DateOfLos").ToString), "dd.MM.yyyy")) & " WHERE ID = " & ID_HAB_LOS_KOPF
                                       )
                End If

            End If

            ' Entries are {lot ID, lot number}. The row loop looks lots up by this number, and a
            ' row with an unknown lot number gets a null ID_LOS_KOPF.
            lListLos.Add(
                New Object() {ID_HAB_LOS_KOPF, dtLos.Rows(i)("LOS").ToString}
            )
        Next
        dtLos = Nothing

        '********************************************************************************************************************************************************
        Dim IMPORT_STRUCTUR As String = ""

        ' lListPolter collects one {ID, number} entry for each distinct non-empty pile number
        ' across all five structures. The row loop later reads it to fill ID_POLTER.
        Dim lListPolter As New ArrayList
        ' The structures are walked in the same order as in the row loop below. Every pile is
        ' created or found before any HAB row exists, so each row can look up its pile.
        For j As Integer = 1 To 5
            Select Case j
                Case 1
                    IMPORT_STRUCTUR = "RUNDHOLZ"
                Case 2
                    IMPORT_STRUCTUR = "SCHICHT"
                Case 3
                    IMPORT_STRUCTUR = "MANTELVERMESSUNG"
                Case 4
                    IMPORT_STRUCTUR = "SUMMEN"
                Case 5
                    IMPORT_STRUCTUR = "GEWICHT"
            End Select

            ' The constructor always creates all five tables, so the name always resolves. A
            ' structure with no lines in the file gives an empty table, and the inner loop does
            ' not run.
            Dim dt As DataTable = _dsWFP.Tables(IMPORT_STRUCTUR)
            For i = 0 To dt.Rows.Count - 1

                Dim BlnPoltExist As Boolean = False
                ' BlnPoltExist ends True only for a non-empty pile number that is not yet in
                ' lListPolter. Each pile number is therefore handled once across all five
                ' structures.
                If dt.Rows(i)("Polternummer").ToString <> "" _
                Then
                    BlnPoltExist = True
                    Dim k As Integer = 0
                    For k = 0 To lListPolter.Count - 1
                        If lListPolter(k)(1).ToString = dt.Rows(i)("Polternummer").ToString _
                        Then
                            BlnPoltExist = False
                            Exit For
                        End If
                    Next

                End If

                ' An existing pile with this number under the header is reused as it is. Only a
                ' pile created here gets a GPS position.
                If BlnPoltExist _
                Then
                    Dim ID_POLTER As Integer
                    ' The pile number is matched as text, with quotes doubled, and only under this
                    ' header.
                    Dim dtTmp As DataTable = C_Data.Table("SELECT ID FROM POLTER WHERE ID_HAB_KOPF = " & ID_HAB_KOPF & " AND NUMMER = '" & dt.Rows(i)("Polternummer").ToString.Replace("'", "''") & "'")
                    If dtTmp.Rows.Count = 0 _
                    Then
                        ID_POLTER = 0
                    Else
                        ID_POLTER = dtTmp.Rows(0)("ID")
                    End If

                    dtTmp = Nothing

                    If ID_POLTER = 0 _
                    Then

                        ' The procedure returns the new pile ID in the first cell of its result.
                        ' NUMMER is bound as NVARCHAR(20).
                        ID_POLTER = C_Data.Table("wfp_HAB_POLTER_INS",
                                                           New SqlParameter() {
                                                           C_Data.ParBindNVarCh("NUMMER", 20, dt.Rows(i)("Polternummer").ToString),
                                                           C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User),
                                                           C_Data.ParBindInt32("ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User),
                                                           C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF)
                                                           }).Rows(0).Item(0)

                        '********************************************************************************************************************************************************
                        Dim ID_GEO_POSITION As String = ""
                        ' Both coordinates must be present. Otherwise the new pile is left without
                        ' a GEO_POSITION.
                        If dt.Rows(i)("Coordinate1").ToString <> "" And dt.Rows(i)("Coordinate2").ToString <> "" Then

                            ' Coordinate2 is passed as the first argument and Coordinate1 as the
                            ' second. The point below takes Latitude and then Longitude from this
                            ' object, so the field order in the file decides which value goes
                            ' where.
                            Dim coordWGS84 As New GalleZa.C_CoordWGS84(dt.Rows(i)("Coordinate2").ToString, dt.Rows(i)("Coordinate1").ToString)
                            Dim GeoData As GalleZa.C_GeoData
                            ' The point is stored in the SRID configured as STANDART_SRID.
                            GeoData = New GalleZa.C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))

                            ' ID_GEO_POSITION is a String holding the returned key and is pasted
                            ' unquoted into the UPDATE below. DATUM and DATUM_ANDERUNG both take
                            ' the server time, and the point text comes from
                            ' GetSQL_Geometry_Point.
                            ID_GEO_POSITION = C_Data.Table(
                                                                    "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                                                                     " OUTPUT INSERTED.ID " &
                                                                     "  VALUES(" &
                                                                     LanviVo.C_SharedData.ID_User & "," &
                                                                     LanviVo.C_SharedData.ID_User & "," &
                                                                     "GETDATE() , " &
                                                                     "GETDATE() , " &
                                                                     GeoData.GetSQL_Geometry_Point(
                                                                        New GalleZa.GeoPoint(coordWGS84.Latitude, coordWGS84.Longitude)
                                                                    ) &
                                                                     ") "
                                                                ).Rows(0).Item(0)
                            ' The link is a second statement because the position row must exist,
                            ' and its key be known, before the pile can point to it.
                            C_Data.ExecuteSQL(
                                    "UPDATE POLTER SET ID_GEO_POSITION = " & ID_GEO_POSITION & " WHERE ID = " & ID_POLTER
                                )
                        End If
                    End If
                    ' Entries are {pile ID, pile number}. Rows with an empty Polternummer never
                    ' match an entry, so they get a null ID_POLTER.
                    lListPolter.Add(
                        New Object() {ID_POLTER, dt.Rows(i)("Polternummer").ToString}
                    )
                End If
            Next
            dt = Nothing
        Next

        '****************************************************************************************************************
        '****************************************************************************************************************
        '****************************************************************************************************************
        Dim ID_T_ERFASSUNGSART_STUCK As Integer = 0
        Dim ID_T_ERFASSUNGSART_SCHICHT As Integer = 0
        Dim ID_T_ERFASSUNGSART_MANTEL As Integer = 0
        Dim ID_T_ERFASSUNGSART_SUMMEN As Integer = 0
        Dim ID_T_ERFASSUNGSART_GEWICHT As Integer = 0

        ' These hold the standard unit of the capture types that carry one. MANTEL and SUMMEN read
        ' none, so their rows keep the RUNDHOLZ unit that the row loop sets as the default.
        Dim ID_T_ME_ID_T_ERFASSUNGSART_STUCK As Integer = 0
        Dim ID_T_ME_ID_T_ERFASSUNGSART_SCHICHT As Integer = 0
        Dim ID_T_ME_ID_T_ERFASSUNGSART_GEWICHT As Integer = 0

        ' Only the first active capture type with EINZELSTAMM_CALC = 1 is used. If there is none,
        ' the ID stays 0 and is written as NULL.
        Dim dt0 As DataTable = C_Data.Table("Select ID,KURZ,ID_T_ME_STANDARD FROM T_ERFASSUNGSART WHERE ISNULL(UNZULASSIG,0) = 0 And EINZELSTAMM_CALC = 1")
        If dt0.Rows.Count > 0 _
        Then
            ID_T_ERFASSUNGSART_STUCK = CInt(dt0.Rows(0).Item(0))
            ' Prefixing "0" turns a null standard unit into 0 and leaves a real ID unchanged ("0"
            ' & "7" is "07", which is 7).
            ID_T_ME_ID_T_ERFASSUNGSART_STUCK = CInt("0" & dt0.Rows(0).Item("ID_T_ME_STANDARD").ToString)
        End If
        dt0 = Nothing

        ' If several active SCHICHT types exist, several rows come back and the first is used. The
        ' query has no ORDER BY, so nothing fixes which one that is.
        Dim dt1 As DataTable = C_Data.Table("Select ID,KURZ,ID_T_ME_STANDARD FROM T_ERFASSUNGSART WHERE ISNULL(UNZULASSIG,0) = 0 And TYP = 'SCHICHT'")
        If dt1.Rows.Count > 0 _
        Then
            ID_T_ERFASSUNGSART_SCHICHT = CInt(dt1.Rows(0).Item(0))
            ID_T_ME_ID_T_ERFASSUNGSART_SCHICHT = CInt("0" & dt1.Rows(0).Item("ID_T_ME_STANDARD").ToString)
        End If
        dt1 = Nothing

        Dim dt2 As DataTable = C_Data.Table("Select ID,KURZ FROM T_ERFASSUNGSART WHERE ISNULL(UNZULASSIG,0) = 0 And TYP = 'MANTEL'")
        If dt2.Rows.Count > 0 _
        Then
            ID_T_ERFASSUNGSART_MANTEL = CInt(dt2.Rows(0).Item(0))
        End If
        dt2 = Nothing

        ' SUMMEN rows get this capture type directly. They never consult the unit table rme,
        ' because only SCHICHT and GEWICHT do.
        Dim dt3 As DataTable = C_Data.Table("Select ID,KURZ FROM T_ERFASSUNGSART WHERE ISNULL(UNZULASSIG,0) = 0 And TYP = 'SUMMEN'")
        If dt3.Rows.Count > 0 _
        Then
            ID_T_ERFASSUNGSART_SUMMEN = CInt(dt3.Rows(0).Item(0))
        End If
        dt3 = Nothing

        ' Weight types give both an ID and a standard unit. The unit becomes the default ID_T_ME
        ' of GEWICHT rows, and HolzUnit may still replace it.
        Dim dt4 As DataTable = C_Data.Table("Select ID,KURZ,ID_T_ME_STANDARD FROM T_ERFASSUNGSART WHERE ISNULL(UNZULASSIG,0) = 0 And TYP = 'GEWICHT'")
        If dt4.Rows.Count > 0 _
        Then
            ID_T_ERFASSUNGSART_GEWICHT = CInt(dt4.Rows(0).Item(0))
            ID_T_ME_ID_T_ERFASSUNGSART_GEWICHT = CInt("0" & dt4.Rows(0).Item("ID_T_ME_STANDARD").ToString)
        End If
        dt4 = Nothing


        '********************************************************************************************************************************************************
        'Mantelgeruest aufbauen
        '********************************************************************************************************************************************************
        Dim l_Mantel As New ArrayList
        ' MANTEL rows are stored before any measurement row, so MANTELVERMESSUNG rows can find
        ' their group's MANTEL_ID.
        Dim dtMA As DataTable = _dsWFP.Tables("MANTEL")
        ' Each 0G line gives exactly one HAB_MANTEL row. The row is inserted at once, not
        ' collected for a batch.
        For i = 0 To dtMA.Rows.Count - 1

            Dim ID_T_HOLZART As Integer = 0
            Dim j As Integer = 0
            For j = 0 To dtHA.Rows.Count - 1
                ' The loop does not stop at the first hit, so when a text appears both as a code
                ' and as an alias, the last row returned wins.
                If dtHA.Rows(j).Item(1).ToString.Equals(EmptyStr(dtMA.Rows(i).Item("Holzart").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) _
                Then
                    ID_T_HOLZART = dtHA.Rows(j).Item(0)
                End If
            Next


            Dim ID_T_HOLZSORTE As Integer = 0
            Dim k As Integer = 0
            For k = 0 To dtHS.Rows.Count - 1
                ' Sorte, Gueteklasse, Staerkeklasse and Entrindung follow the same full scan as
                ' Holzart. For each of them the last matching lookup row wins, and no match leaves
                ' 0, which is written as NULL.
                If dtHS.Rows(k).Item(1).ToString.Equals(EmptyStr(dtMA.Rows(i).Item("Sorte").ToString), StringComparison.CurrentCultureIgnoreCase) _
                Then
                    ID_T_HOLZSORTE = dtHS.Rows(k).Item(0)
                End If
            Next
            Dim ID_T_GKL As Integer = 0
            Dim l As Integer = 0
            For l = 0 To dtGKL.Rows.Count - 1
                If dtGKL.Rows(l).Item(1).ToString.Equals(EmptyStr(dtMA.Rows(i).Item("Gueteklasse").ToString), StringComparison.CurrentCultureIgnoreCase) _
                Then
                    ID_T_GKL = dtGKL.Rows(l).Item(0)
                End If
            Next


            Dim ID_T_STKL As Integer = 0
            Dim m As Integer = 0
            For m = 0 To dtSTKL.Rows.Count - 1
                If dtSTKL.Rows(m).Item(1).ToString.Equals(EmptyStr(dtMA.Rows(i).Item("Staerkeklasse").ToString), StringComparison.CurrentCultureIgnoreCase) _
                Then
                    ID_T_STKL = dtSTKL.Rows(m).Item(0)
                End If
            Next


            Dim ID_T_RINDENKENNZ As Integer = 0
            Dim o As Integer = 0
            For o = 0 To dtRinde.Rows.Count - 1
                If dtRinde.Rows(o).Item(1).ToString.Equals(EmptyStr(dtMA.Rows(i).Item("Entrindung").ToString), StringComparison.CurrentCultureIgnoreCase) _
                Then
                    ID_T_RINDENKENNZ = dtRinde.Rows(o).Item(0)
                End If
            Next


            ' RindeValue holds the parsed Kubatur and is written to KUBATUR. Replacing "," with
            ' "." undoes the culture-dependent Decimal-to-String conversion.
            Dim RindeValue As String = Num(dtMA.Rows(i).Item("Kubatur").ToString())

            ' ID_HAB_MANTEL stays 0 while this row's MantelGroup has not yet been seen in this
            ' run.
            Dim ID_HAB_MANTEL As Integer = 0
            Dim x As Integer = 0
            ' Rows with the same MantelGroup share one MANTEL_ID within this run.
            For x = 0 To l_Mantel.Count - 1
                ' l_Mantel entries are Object arrays, so this comparison with the group text is
                ' resolved at run time.
                If l_Mantel(x)(1) = dtMA.Rows(i).Item("MantelGroup").ToString _
                Then
                    ID_HAB_MANTEL = l_Mantel(x)(0)
                End If
            Next

            If ID_HAB_MANTEL = 0 _
            Then
                ' A new group takes MAX(MANTEL_ID)+1. Each row is inserted right away, so the next
                ' new group already sees the previous insert and gets a higher ID.
                ID_HAB_MANTEL = C_Data.Table("SELECT (ISNULL(MAX(MANTEL_ID),0)+1) AS ID FROM HAB_MANTEL").Rows(0).Item("ID")
                ' Example: if the highest stored MANTEL_ID is 40, the first new group gets 41. Its
                ' row is inserted before the next group asks, so that group gets 42. A group seen
                ' again in this run reuses its ID, but the same group text in a later file gets a
                ' new number.
                l_Mantel.Add(New Object() {ID_HAB_MANTEL, dtMA.Rows(i).Item("MantelGroup").ToString})
            End If

            ' Lange, Durchmesser, Stueck and Rinde pass through SqlNumber, so they must be plain
            ' numbers with a dot. Num returns 0 for an empty Kubatur, so RindeValue is never empty
            ' and KUBATUR receives 0 rather than NULL.
            C_Data.ExecuteSQL(
                "INSERT INTO HAB_MANTEL (MANTEL_ID,ID_T_HOLZART,ID_T_HOLZSORTE,ID_T_GKL,ID_T_STKL,LAENGE,DM,STK,KUBATUR,ID_T_RINDENKENNZ,RINDE_WERT) " &
                "VALUES (" &
                ID_HAB_MANTEL & "," &
                IIf(ID_T_HOLZART = 0, "NULL", ID_T_HOLZART) & "," &
                IIf(ID_T_HOLZSORTE = 0, "NULL", ID_T_HOLZSORTE) & "," &
                IIf(ID_T_GKL = 0, "NULL", ID_T_GKL) & "," &
                IIf(ID_T_STKL = 0, "NULL", ID_T_STKL) & "," &
                If(dtMA.Rows(i).Item("Lange").ToString = "", "NULL", SqlNumber(dtMA.Rows(i).Item("Lange").ToString)) & "," &
                If(dtMA.Rows(i).Item("Durchmesser").ToString = "", "NULL", SqlNumber(dtMA.Rows(i).Item("Durchmesser").ToString)) & "," &
                If(dtMA.Rows(i).Item("Stueck").ToString = "", "NULL", SqlNumber(dtMA.Rows(i).Item("Stueck").ToString)) & "," &
                IIf(RindeValue = "", "NULL", RindeValue.Replace(",", ".")) & "," &
                IIf(ID_T_RINDENKENNZ = 0, "NULL", ID_T_RINDENKENNZ) & "," &
                If(dtMA.Rows(i).Item("Rinde").ToString = "", "NULL", SqlNumber(dtMA.Rows(i).Item("Rinde").ToString)) & ")"
                    )
        Next
        dtMA = Nothing

        '****************************************************************************************************************
        '****************************************************************************************************************
        '****************************************************************************************************************
        Dim rme As DataTable = C_Data.Table(
            "SELECT (CASE WHEN T_ME.FM = 1 THEN 1 WHEN T_ME.RM = 1 THEN 2 WHEN T_ME.ATTO = 1 THEN 3 " &
            " WHEN T_ME.LUTRO = 1 THEN 7 WHEN T_ME.SRM = 1 THEN 8 WHEN T_ME.MWH = 1 THEN 9 ELSE NULL END) TYP,MAIN.ID_T_ERFASSUNGSART,MAIN.ID_T_ME FROM " &
            "(SELECT MIN(ID_T_ERFASSUNGSART) ID_T_ERFASSUNGSART,ID_T_ME FROM TSP_ERFASSART_ME GROUP BY ID_T_ME) MAIN " &
            "INNER JOIN T_ME ON T_ME.ID = MAIN.ID_T_ME")


        ' This one list is shared by all five structures, so every statement that SavedtFeld_Wfp
        ' adds for any row ends up in the same place for the single RunSQL call after the loop.
        Dim RowS_FOR_RunSQL As New ArrayList
        ' This pass goes RUNDHOLZ, SCHICHT, MANTELVERMESSUNG, SUMMEN, GEWICHT. HAB IDs are
        ' therefore handed out in that order and, within a structure, in file order, and the
        ' Klammerstamm group can carry over from the last row of one structure to the first of the
        ' next.
        For j As Integer = 1 To 5

            Select Case j
                Case 1
                    IMPORT_STRUCTUR = "RUNDHOLZ"
                Case 2
                    IMPORT_STRUCTUR = "SCHICHT"
                Case 3
                    IMPORT_STRUCTUR = "MANTELVERMESSUNG"
                Case 4
                    IMPORT_STRUCTUR = "SUMMEN"
                Case 5
                    IMPORT_STRUCTUR = "GEWICHT"
            End Select

            Dim dt As DataTable = _dsWFP.Tables(IMPORT_STRUCTUR)
            For i = 0 To dt.Rows.Count - 1
                ' The percentage is 100 * (i + 1) / rows: for example, the third of 8 rows gives
                ' 37.5 before formatting.
                SplashScreenManager.Default.SetWaitFormCaption("Import ..." & IMPORT_STRUCTUR & " " & c_format.to_string(CDbl(100 * (i + 1)) / dt.Rows.Count, "0") & "%")

                ' A row whose LOS text matches no 1B line keeps 0 and gets a null ID_LOS_KOPF. The
                ' scan runs to the end, so with repeated lot numbers the last entry wins, and it
                ' carries the same ID anyway.
                Dim ID_LOS_KOPF As Integer = 0
                Dim l1 As Integer = 0
                For l1 = 0 To lListLos.Count - 1
                    If lListLos(l1)(1).ToString = dt.Rows(i).Item("LOS").ToString Then
                        ID_LOS_KOPF = lListLos(l1)(0)
                    End If
                Next


                ' An empty Polternummer matches no entry, because lListPolter only holds non-empty
                ' numbers.
                Dim ID_POLTER As Integer = 0
                Dim l2 As Integer = 0
                For l2 = 0 To lListPolter.Count - 1
                    If lListPolter(l2)(1).ToString = dt.Rows(i).Item("Polternummer").ToString Then
                        ID_POLTER = lListPolter(l2)(0)
                    End If
                Next


                ' A row whose Listenart matches nothing keeps the list type of the import object.
                Dim ID_T_HABART As Integer = Cl_Import.ID_T_HABART
                Dim l3 As Integer = 0
                For l3 = 0 To dtHabArt.Rows.Count - 1
                    If dtHabArt.Rows(l3).Item(1).ToString.Equals(EmptyStr(dt.Rows(i).Item("Listenart").ToString), StringComparison.CurrentCultureIgnoreCase) _
                    Then
                        ID_T_HABART = dtHabArt.Rows(l3).Item(0)
                    End If
                Next


                ' Unlike the MANTEL loop, the file text is not upper-cased here. The comparison
                ' ignores case either way.
                Dim ID_T_HOLZART As Integer = 0
                Dim l4 As Integer = 0
                For l4 = 0 To dtHA.Rows.Count - 1
                    If dtHA.Rows(l4).Item(1).ToString.Equals(EmptyStr(dt.Rows(i).Item("Holzart").ToString), StringComparison.CurrentCultureIgnoreCase) _
                    Then
                        ID_T_HOLZART = dtHA.Rows(l4).Item(0)
                    End If
                Next


                Dim ID_T_HOLZSORTE As Integer = 0
                Dim l5 As Integer = 0
                For l5 = 0 To dtHS.Rows.Count - 1
                    If dtHS.Rows(l5).Item(1).ToString.Equals(EmptyStr(dt.Rows(i).Item("Sorte").ToString), StringComparison.CurrentCultureIgnoreCase) _
                    Then
                        ID_T_HOLZSORTE = dtHS.Rows(l5).Item(0)
                    End If
                Next
                Dim ID_T_GKL As Integer = 0
                Dim l6 As Integer = 0
                For l6 = 0 To dtGKL.Rows.Count - 1
                    If dtGKL.Rows(l6).Item(1).ToString.Equals(EmptyStr(dt.Rows(i).Item("Gueteklasse").ToString), StringComparison.CurrentCultureIgnoreCase) _
                    Then
                        ID_T_GKL = dtGKL.Rows(l6).Item(0)
                    End If
                Next


                Dim ID_T_STKL As Integer = 0
                Dim l7 As Integer = 0
                For l7 = 0 To dtSTKL.Rows.Count - 1
                    If dtSTKL.Rows(l7).Item(1).ToString.Equals(EmptyStr(dt.Rows(i).Item("Staerkeklasse").ToString), StringComparison.CurrentCultureIgnoreCase) _
                    Then
                        ID_T_STKL = dtSTKL.Rows(l7).Item(0)
                    End If
                Next


                Dim ID_T_RINDENKENNZ As Integer = 0
                Dim l8 As Integer = 0
                ' Only RUNDHOLZ and MANTELVERMESSUNG have an Entrindung column. Reading it for
                ' SCHICHT, SUMMEN or GEWICHT rows would raise a missing-column error.
                If j <> 2 _
                AndAlso j <> 4 _
                AndAlso j <> 5 _
                Then
                    For l8 = 0 To dtRinde.Rows.Count - 1
                        If dtRinde.Rows(l8).Item(1).ToString.Equals(EmptyStr(dt.Rows(i).Item("Entrindung").ToString), StringComparison.CurrentCultureIgnoreCase) _
                        Then
                            ID_T_RINDENKENNZ = dtRinde.Rows(l8).Item(0)
                        End If
                    Next

                End If

                ' Nutzungsart and Kalamitat exist in all five measurement structures, so these two
                ' lookups run for every row.
                Dim ID_T_NA As Integer = 0
                Dim l9 As Integer = 0
                For l9 = 0 To dtNA.Rows.Count - 1
                    If dtNA.Rows(l9).Item(1).ToString.Equals(EmptyStr(dt.Rows(i).Item("Nutzungsart").ToString), StringComparison.CurrentCultureIgnoreCase) _
                    Then
                        ID_T_NA = dtNA.Rows(l9).Item(0)
                    End If
                Next


                Dim ID_T_KALAMITAET As Integer = 0
                Dim l10 As Integer = 0
                For l10 = 0 To dtKALAMITAET.Rows.Count - 1
                    If dtKALAMITAET.Rows(l10).Item(1).ToString.Equals(EmptyStr(dt.Rows(i).Item("Kalamitat").ToString), StringComparison.CurrentCultureIgnoreCase) _
                    Then
                        ID_T_KALAMITAET = dtKALAMITAET.Rows(l10).Item(0)
                    End If
                Next


                Dim ID_T_FARBE As Integer = 0
                ' A color matches on either the short or the long name, with both sides
                ' upper-cased.
                Dim FarbeValue As String = EmptyStr(dt.Rows(i).Item("Farbe").ToString.ToUpper)
                Dim l11 As Integer = 0
                For l11 = 0 To dtFARBE.Rows.Count - 1
                    Select Case FarbeValue
                        Case dtFARBE.Rows(l11).Item(1).ToString.ToUpper, dtFARBE.Rows(l11).Item(2).ToString.ToUpper
                            ID_T_FARBE = dtFARBE.Rows(l11).Item(0)
                    End Select

                Next

                ' ID_T_QUASATOR ends as a location ID, or as 0, which is written as NULL.
                Dim ID_T_QUASATOR As Integer = 0
                ' Forest locations are resolved only when a forest owner address is known and the
                ' row has a first location part. Otherwise the HAB row gets a null ID_T_QUASATOR.
                If IdAdr_WB <> 0 _
                AndAlso dt.Columns.Contains("Quasator_1") _
                AndAlso dt.Rows(i).Item("Quasator_1").ToString <> "" _
                Then
                    ' -1 marks "not yet in the in-memory cache". A database lookup is needed only
                    ' when no cached row matches all six parts.
                    ID_T_QUASATOR = -1

                    Dim l12 As Integer = 0
                    For l12 = 0 To dtQuasator.Rows.Count - 1
                        ' All six parts are compared as text. The cache row's ID_ADR_WB is
                        ' compared with the Integer IdAdr_WB after implicit conversion, and
                        ' ID_ACL_ORG with the current ACL turned into text.
                        If dtQuasator.Rows(l12).Item("ID_ACL_ORG").ToString = LanviVo.C_SharedData.ID_ACL.ToString _
                            AndAlso dtQuasator.Rows(l12).Item("ID_ADR_WB").ToString = IdAdr_WB _
                            AndAlso dtQuasator.Rows(l12).Item("WO1").ToString = dt.Rows(i).Item("Quasator_1").ToString _
                            AndAlso dtQuasator.Rows(l12).Item("WO2").ToString = dt.Rows(i).Item("Quasator_2").ToString _
                            AndAlso dtQuasator.Rows(l12).Item("WO3").ToString = dt.Rows(i).Item("Quasator_3").ToString _
                            AndAlso dtQuasator.Rows(l12).Item("WO4").ToString = dt.Rows(i).Item("Quasator_4").ToString _
                            AndAlso dtQuasator.Rows(l12).Item("WO5").ToString = dt.Rows(i).Item("Quasator_5").ToString _
                            AndAlso dtQuasator.Rows(l12).Item("WO6").ToString = dt.Rows(i).Item("Quasator_6").ToString _
                        Then
                            ID_T_QUASATOR = dtQuasator.Rows(l12).Item("ID")
                        End If
                    Next
                    If ID_T_QUASATOR = -1 Then
                        ' Empty location parts are matched as IS NULL, non-empty ones by equality
                        ' with quotes doubled.
                        Dim dtQuasator_now As DataTable = C_Data.Table("SELECT ID FROM T_QUASATOR WHERE ID_ACL_ORG = " & LanviVo.C_SharedData.ID_ACL &
                                                                                                    " AND ID_ADR_WB = " & IdAdr_WB &
                                                                                                    " AND WO1 = '" & dt.Rows(i).Item("Quasator_1").ToString.Replace("'", "''") & "' AND WO2" & IIf(dt.Rows(i).Item("Quasator_2").ToString = "", " IS NULL", " = '" & dt.Rows(i).Item("Quasator_2").ToString.Replace("'", "''") & "'") &
                                                                                                    " AND WO3" & IIf(dt.Rows(i).Item("Quasator_3").ToString = "", " IS NULL", " = '" & dt.Rows(i).Item("Quasator_3").ToString.Replace("'", "''") & "'") &
                                                                                                    " AND WO4" & IIf(dt.Rows(i).Item("Quasator_4").ToString = "", " IS NULL", " = '" & dt.Rows(i).Item("Quasator_4").ToString.Replace("'", "''") & "'") &
                                                                                                    " AND WO5" & IIf(dt.Rows(i).Item("Quasator_5").ToString = "", " IS NULL", " = '" & dt.Rows(i).Item("Quasator_5").ToString.Replace("'", "''") & "'") &
                                                                                                    " AND WO6" & IIf(dt.Rows(i).Item("Quasator_6").ToString = "", " IS NULL", " = '" & dt.Rows(i).Item("Quasator_6").ToString.Replace("'", "''") & "'"))
                        ' A combination missing in T_QUASATOR resolves to 0 (written as NULL); no
                        ' location is created.
                        If dtQuasator_now.Rows.Count = 0 Then
                            ID_T_QUASATOR = 0
                        Else
                            ID_T_QUASATOR = dtQuasator_now.Rows(0).Item(0)
                        End If
                        dtQuasator_now = Nothing
                        ' The result is cached even when it is 0, so each combination hits the
                        ' database once per run.
                        Dim drw As DataRow = dtQuasator.NewRow

                        ' A cached 0 makes later rows with the same parts skip the query and end
                        ' with 0 as well.
                        drw("ID") = ID_T_QUASATOR
                        drw("ID_ACL_ORG") = LanviVo.C_SharedData.ID_ACL
                        drw("ID_ADR_WB") = IdAdr_WB
                        drw("WO1") = dt.Rows(i).Item("Quasator_1").ToString
                        ' WO2 to WO6 copy the cell as it is, so a part the line did not reach
                        ' stays DBNull. Its ToString is "", so it still matches an empty part in
                        ' the cache test above.
                        drw("WO2") = dt.Rows(i).Item("Quasator_2")
                        drw("WO3") = dt.Rows(i).Item("Quasator_3")
                        drw("WO4") = dt.Rows(i).Item("Quasator_4")
                        drw("WO5") = dt.Rows(i).Item("Quasator_5")
                        drw("WO6") = dt.Rows(i).Item("Quasator_6")
                        dtQuasator.Rows.Add(drw)
                    End If
                End If

                '********************************************************************************************************************************************************

                Dim Value_Kubatur As String
                Dim Value_DRM As String
                ' Value_Polt carries the length written to LAENGE: Lange for RUNDHOLZ and SCHICHT,
                ' GesamtL for SUMMEN, and nothing for MANTELVERMESSUNG and GEWICHT, which
                ' therefore get NULL.
                Dim Value_Polt As String
                ' Value_Stk is written to STK. It stays empty, and so NULL, for SCHICHT and
                ' GEWICHT rows.
                Dim Value_Stk As String
                Dim SRM_Value As String
                Dim UFakt As String

                Dim ID_T_ERFASSUNGSART As Integer
                Dim ID_T_ME As Integer
                ' ID_HAB_MANTEL is set only for MANTELVERMESSUNG rows, from the group IDs built in
                ' the MANTEL pass above.
                Dim ID_HAB_MANTEL As Integer

                ' BlnRindeProzent and the bark value are filled only for RUNDHOLZ and
                ' MANTELVERMESSUNG rows. Other rows write RINDE_PROZENT 0 and RINDE_WERT NULL.
                Dim BlnRindeProzent As Boolean = False
                Dim ID_T_RINDENKENNZ_VALUE As String = ""
                ' ID_T_RINDENKENNZ_Prozent ends up in TROCKEN. Only SCHICHT and GEWICHT rows fill
                ' it, so other rows write NULL there.
                Dim ID_T_RINDENKENNZ_Prozent As String = ""

                ' Num returns a Decimal, and the String conversion uses the current culture. That
                ' is why later SQL parts replace "," with "." (12.5 under a comma culture is
                ' "12,5", sent as 12.5). A missing Kubatur is written as 0, not NULL.
                Value_Kubatur = Num(dt.Rows(i).Item("Kubatur").ToString())
                Value_DRM = ""
                ' SRM_Value becomes MENGE. For RUNDHOLZ, MANTELVERMESSUNG and SUMMEN it stays
                ' equal to Kubatur: Kubatur 1.25 gives MENGE 1.25.
                SRM_Value = Value_Kubatur
                ' RUNDHOLZ, MANTELVERMESSUNG and SUMMEN keep factor 1 and the stem unit. SCHICHT
                ' and GEWICHT replace these below.
                UFakt = "1"
                Value_Polt = ""
                Value_Stk = ""
                ' Every structure starts from the RUNDHOLZ unit. Only SCHICHT and GEWICHT assign
                ' another one in the Select below.
                ID_T_ME = ID_T_ME_ID_T_ERFASSUNGSART_STUCK
                ID_T_ERFASSUNGSART = 0
                ID_HAB_MANTEL = 0


                Select Case j
                    Case 1
                        ID_T_ERFASSUNGSART = ID_T_ERFASSUNGSART_STUCK
                        Value_Stk = dt.Rows(i).Item("Stueck").ToString
                        ' Rinde is kept as raw text for RINDE_WERT, so it must be a number with a
                        ' dot for SqlNumber to accept it.
                        ID_T_RINDENKENNZ_VALUE = dt.Rows(i).Item("Rinde").ToString
                        ' Only the exact text "%" marks the bark value as a percentage.
                        BlnRindeProzent = dt.Rows(i).Item("TypeOfRinde").ToString = "%"
                        Value_DRM = dt.Rows(i).Item("Durchmesser").ToString
                        Value_Polt = dt.Rows(i).Item("Lange").ToString
                    Case 2
                        ID_T_ME = ID_T_ME_ID_T_ERFASSUNGSART_SCHICHT
                        ID_T_ERFASSUNGSART = ID_T_ERFASSUNGSART_SCHICHT
                        ' Code 2 is not looked up, so the default unit and capture type of SCHICHT
                        ' stay in place.
                        If dt.Rows(i).Item("L_Holz").ToString <> "" _
                        AndAlso dt.Rows(i).Item("L_Holz").ToString <> "2" _
                        Then
                            ' The code is placed unquoted into a DataTable filter, so it has to be
                            ' numeric. A code with no matching TYP keeps the structure's default
                            ' unit and capture type.
                            Dim ROWs_Rme = rme.Select("TYP = " & dt.Rows(i).Item("L_Holz").ToString)
                            ' rme has one row per unit found in TSP_ERFASSART_ME, with the lowest
                            ' linked capture type and a TYP code from the first set flag: FM 1, RM
                            ' 2, ATTO 3, LUTRO 7, SRM 8, MWH 9. L_Holz 3, for example, selects the
                            ' ATTO unit. The unit and capture type are replaced only when that
                            ' unit differs from the current one.
                            If ROWs_Rme.Length > 0 _
                            AndAlso ID_T_ME <> ROWs_Rme(0)("ID_T_ME").ToString _
                            Then
                                ' The unit and capture type from rme arrive as text and are
                                ' converted to Integer on assignment.
                                ID_T_ME = ROWs_Rme(0)("ID_T_ME").ToString
                                ID_T_ERFASSUNGSART = ROWs_Rme(0)("ID_T_ERFASSUNGSART").ToString
                            End If
                            ROWs_Rme = Nothing
                        End If
                        ' For stacked rows, MENGE comes from Raummeter instead of Kubatur, and the
                        ' factor from UFakt_Rm.
                        SRM_Value = Num(dt.Rows(i).Item("Raummeter").ToString)
                        ' Num gives 0 for an empty UFakt_Rm, so such a stacked row gets UFAKT 0
                        ' rather than NULL. The same holds for an empty UFakt_Ato on weight rows.
                        UFakt = Num(dt.Rows(i).Item("UFakt_Rm").ToString)
                        Value_DRM = dt.Rows(i).Item("Durchmesser").ToString
                        Value_Polt = dt.Rows(i).Item("Lange").ToString
                        ' Trockenprozent goes through Num, so both a comma and a dot work as
                        ' decimal mark. An empty value becomes 0 and is written as 0 in TROCKEN,
                        ' not as NULL.
                        ID_T_RINDENKENNZ_Prozent = Num(dt.Rows(i).Item("Trockenprozent").ToString)

                    Case 3
                        ID_T_ERFASSUNGSART = ID_T_ERFASSUNGSART_MANTEL
                        ' MANTELVERMESSUNG rows set no length or diameter, so LAENGE and DM stay
                        ' NULL. The measures are in the HAB_MANTEL rows of their group.
                        Value_Stk = dt.Rows(i).Item("Stueck").ToString
                        ID_T_RINDENKENNZ_VALUE = dt.Rows(i).Item("Rinde").ToString
                        BlnRindeProzent = dt.Rows(i).Item("TypeOfRinde").ToString = "%"
                        ' A group that no MANTEL line defined leaves HAB_MANTEL_ID null.
                        For m As Integer = 0 To l_Mantel.Count - 1
                            If l_Mantel(m)(1) = dt.Rows(i).Item("MantelGroup").ToString Then
                                ID_HAB_MANTEL = l_Mantel(m)(0)
                            End If
                        Next
                    Case 4
                        ID_T_ERFASSUNGSART = ID_T_ERFASSUNGSART_SUMMEN
                        ' SUMMEN rows take their piece count from Stueck, DM from the DDurchmesser
                        ' column and LAENGE from GesamtL. They have no bark fields.
                        Value_Stk = dt.Rows(i).Item("Stueck").ToString
                        Value_DRM = dt.Rows(i).Item("DDurchmesser").ToString
                        Value_Polt = dt.Rows(i).Item("GesamtL").ToString

                    Case 5
                        ID_T_ME = ID_T_ME_ID_T_ERFASSUNGSART_GEWICHT
                        ID_T_ERFASSUNGSART = ID_T_ERFASSUNGSART_GEWICHT

                        If dt.Rows(i).Item("HolzUnit").ToString <> "" _
                        Then
                            ' HolzUnit uses the same rme match as L_Holz does for SCHICHT, but
                            ' code 2 is not excluded. It must likewise be numeric, since it is
                            ' placed unquoted into the filter.
                            Dim ROWs_Rme = rme.Select("TYP = " & dt.Rows(i).Item("HolzUnit").ToString)
                            If ROWs_Rme.Length > 0 _
                            AndAlso ID_T_ME <> ROWs_Rme(0)("ID_T_ME").ToString _
                            Then
                                ID_T_ME = ROWs_Rme(0)("ID_T_ME").ToString
                                ID_T_ERFASSUNGSART = ROWs_Rme(0)("ID_T_ERFASSUNGSART").ToString
                            End If
                            ROWs_Rme = Nothing

                        End If
                        ' For weight rows, MENGE is the weight and the factor is UFakt_Ato.
                        SRM_Value = Num(dt.Rows(i).Item("Gewicht").ToString)
                        ' UFakt_Ato also feeds the ATTO block below. If SetValue already produced
                        ' this same factor, that block changes nothing.
                        UFakt = Num(dt.Rows(i).Item("UFakt_Ato").ToString)
                        ' This value is kept as raw text, unlike the SCHICHT branch, so it must
                        ' already use a dot as decimal point for SqlNumber.
                        ID_T_RINDENKENNZ_Prozent = dt.Rows(i).Item("Trockenprozent").ToString
                End Select

                ' ObjEinheit is one instance reused for every row, so SetNull runs before SetValue
                ' on each row.
                ObjEinheit.SetNull()
                ' SetValue receives the unit, the MENGE value, Kubatur, the factor and the wood
                ' codes. The unit fields it fills are then adjusted by the file factors and file
                ' quantities below.
                ObjEinheit.SetValue(ID_T_ME, SRM_Value, Value_Kubatur, UFakt, False, ID_T_HOLZART, ID_T_HOLZSORTE, ID_T_GKL, ID_T_RINDENKENNZ, Value_Polt, "")

                ' Value_Kubatur is the text form of the Decimal that Num returns, so it is never
                ' empty and this condition holds for every row.
                If Value_Kubatur <> "" _
                Then
                    ' All five structures define UFakt_Rm, UFakt_Ato and UFakt_LUT. This block
                    ' therefore applies to every row, and an empty or zero factor keeps the value
                    ' from SetValue.
                    If dt.Rows(i).Item("UFakt_Rm").ToString <> "" _
                            AndAlso Num(dt.Rows(i).Item("UFakt_Rm").ToString) <> 0 _
                            Then
                        ' A file factor marks the unit as manual only when it differs from the
                        ' factor SetValue already produced. The quantity then follows from it:
                        ' Kubatur 10 with UFakt_Rm 0.7 gives RM Menge 14.286.
                        If ObjEinheit.RM.Ufakt = "" _
                                OrElse CDbl(ObjEinheit.RM.Ufakt) <> CDbl(Num(dt.Rows(i).Item("UFakt_Rm").ToString)) _
                        Then
                            ObjEinheit.RM.Manual = True
                            ObjEinheit.RM.Ufakt = c_format.to_string(Num(dt.Rows(i).Item("UFakt_Rm").ToString), "0.000000")
                            ObjEinheit.RM.Menge = c_format.to_string(CDbl(Value_Kubatur) / CDbl(ObjEinheit.RM.Ufakt), "0.000")
                        End If
                    End If

                    ' Example: Kubatur 10 with UFakt_Ato 0.5 gives ATTO Ufakt 0.500000 and ATTO
                    ' Menge 20.000, and marks ATTO as manual.
                    If dt.Rows(i).Item("UFakt_Ato").ToString <> "" _
                            AndAlso Num(dt.Rows(i).Item("UFakt_Ato").ToString) <> 0 _
                            Then
                        If ObjEinheit.ATTO.Ufakt = "" _
                                OrElse CDbl(ObjEinheit.ATTO.Ufakt) <> CDbl(Num(dt.Rows(i).Item("UFakt_Ato").ToString)) _
                            Then
                            ObjEinheit.ATTO.Manual = True
                            ObjEinheit.ATTO.Ufakt = c_format.to_string(Num(dt.Rows(i).Item("UFakt_Ato").ToString), "0.000000")
                            ObjEinheit.ATTO.Menge = c_format.to_string(CDbl(Value_Kubatur) / CDbl(ObjEinheit.ATTO.Ufakt), "0.000")
                        End If
                    End If

                    ' Example: Kubatur 8 with UFakt_LUT 0.8 gives LUTRO Menge 10.000. SRM, MWH and
                    ' TRANSP take no factor from the file in this block.
                    If dt.Rows(i).Item("UFakt_LUT").ToString <> "" _
                            AndAlso Num(dt.Rows(i).Item("UFakt_LUT").ToString) <> 0 _
                            Then
                        If ObjEinheit.LUTRO.Ufakt = "" _
                            OrElse CDbl(ObjEinheit.LUTRO.Ufakt) <> CDbl(Num(dt.Rows(i).Item("UFakt_LUT").ToString)) _
                            Then
                            ObjEinheit.LUTRO.Manual = True
                            ObjEinheit.LUTRO.Ufakt = c_format.to_string(Num(dt.Rows(i).Item("UFakt_LUT").ToString), "0.000000")
                            ObjEinheit.LUTRO.Menge = c_format.to_string(CDbl(Value_Kubatur) / CDbl(ObjEinheit.LUTRO.Ufakt), "0.000")
                        End If
                    End If

                End If


                ' This runs after the UFakt block, so a quantity given in the file replaces any
                ' quantity computed from a file factor for the same unit. The factor is then
                ' recomputed as Kubatur / quantity.
                Select Case j
                    Case 2
                        If dt.Rows(i).Item("Menge_Lutro").ToString <> "" _
                        Then
                            ObjEinheit.LUTRO.Manual = True
                            ObjEinheit.LUTRO.Menge = c_format.to_string(Num(dt.Rows(i).Item("Menge_Lutro").ToString), "0.000")
                            ' A zero quantity clears the factor instead of dividing by zero. For
                            ' example, Kubatur 10 and Menge_Lutro 8 give Ufakt 1.250000, while
                            ' Menge_Lutro 0 leaves Ufakt empty.
                            If Value_Kubatur = "" _
                            OrElse CDbl(ObjEinheit.LUTRO.Menge) = 0 _
                            Then
                                ObjEinheit.LUTRO.Ufakt = ""
                            Else
                                ObjEinheit.LUTRO.Ufakt = c_format.to_string(CDbl(Value_Kubatur) / CDbl(ObjEinheit.LUTRO.Menge), "0.000000")
                            End If
                        End If

                        ' Example: Kubatur 10 with Menge_Atto 4 gives ATTO Ufakt 2.500000. This
                        ' replaces any factor set from UFakt_Ato above.
                        If dt.Rows(i).Item("Menge_Atto").ToString <> "" _
                        Then
                            ObjEinheit.ATTO.Manual = True
                            ObjEinheit.ATTO.Menge = c_format.to_string(Num(dt.Rows(i).Item("Menge_Atto").ToString), "0.000")
                            If Value_Kubatur = "" _
                            OrElse CDbl(ObjEinheit.ATTO.Menge) = 0 _
                            Then
                                ObjEinheit.ATTO.Ufakt = ""
                            Else
                                ObjEinheit.ATTO.Ufakt = c_format.to_string(CDbl(Value_Kubatur) / CDbl(ObjEinheit.ATTO.Menge), "0.000000")
                            End If
                        End If

                        ' Menge_MWH is handled the same way for SCHICHT rows here and for GEWICHT
                        ' rows below. Kubatur 12 with Menge_MWH 24 gives MWH Ufakt 0.500000.
                        If dt.Rows(i).Item("Menge_MWH").ToString <> "" _
                        Then
                            ObjEinheit.MWH.Manual = True
                            ObjEinheit.MWH.Menge = c_format.to_string(Num(dt.Rows(i).Item("Menge_MWH").ToString), "0.000")
                            If Value_Kubatur = "" _
                            OrElse CDbl(ObjEinheit.MWH.Menge) = 0 _
                            Then
                                ObjEinheit.MWH.Ufakt = ""
                            Else
                                ObjEinheit.MWH.Ufakt = c_format.to_string(CDbl(Value_Kubatur) / CDbl(ObjEinheit.MWH.Menge), "0.000000")
                            End If
                        End If

                    Case 5
                        ' Weight rows may give a stacked quantity: Kubatur 6 with Menge_SRm 10
                        ' gives SRM Menge 10.000 and Ufakt 0.600000, marked as manual.
                        If dt.Rows(i).Item("Menge_SRm").ToString <> "" _
                        Then
                            ObjEinheit.SRM.Manual = True
                            ObjEinheit.SRM.Menge = c_format.to_string(Num(dt.Rows(i).Item("Menge_SRm").ToString), "0.000")
                            If Value_Kubatur = "" _
                            OrElse CDbl(ObjEinheit.SRM.Menge) = 0 _
                            Then
                                ObjEinheit.SRM.Ufakt = ""
                            Else
                                ObjEinheit.SRM.Ufakt = c_format.to_string(CDbl(Value_Kubatur) / CDbl(ObjEinheit.SRM.Menge), "0.000000")
                            End If
                        End If

                        If dt.Rows(i).Item("Menge_MWH").ToString <> "" _
                        Then
                            ObjEinheit.MWH.Manual = True
                            ObjEinheit.MWH.Menge = c_format.to_string(Num(dt.Rows(i).Item("Menge_MWH").ToString), "0.000")
                            If Value_Kubatur = "" _
                            OrElse CDbl(ObjEinheit.MWH.Menge) = 0 _
                            Then
                                ObjEinheit.MWH.Ufakt = ""
                            Else
                                ObjEinheit.MWH.Ufakt = c_format.to_string(CDbl(Value_Kubatur) / CDbl(ObjEinheit.MWH.Menge), "0.000000")
                            End If

                        End If
                End Select

                Dim ID_HAB As Integer
                ' The stored procedure only creates the row and returns its ID. All field values
                ' are set by the UPDATE below.
                ID_HAB = C_Data.Table(
                        "wfp_HAB_INS",
                        New SqlParameter() {
                        C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF),
                        C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User),
                        C_Data.ParBindInt32("ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User)
                        }).Rows(0).Item(0)
                ' The ID is recorded right after creation. The order update and the add-on at the
                ' end of Run work on this list.
                AddIds_List(ID_HAB)


                '********************************************************************************************************************************************************
                Dim NummerValue As String = dt.Rows(i).Item("StammeNumber").ToString

                Dim ID_T_KLST As Integer = ID_T_KLST_NORMAL

                ' Klammerstamm 2 starts a group: the row gets the KSTUCK type and its own ID in
                ' ID_HAB_KLST. Each following row with 3 gets the FSTUCK type and points to that
                ' same ID.
                Select Case dt.Rows(i).Item("Klammerstamm").ToString
                    ' Trace for Klammerstamm 2, 3, 3, 1, 3: the first row is KSTUCK and points to
                    ' its own ID, the next two are FSTUCK pointing to it, the fourth is normal
                    ' with NULL, and the fifth is FSTUCK with NULL, because the fourth cleared the
                    ' group.
                    Case "2"
                        ID_T_KLST = ID_T_KLST_KSTUCK
                        ID_HAB_KLST_KSTUCK = ID_HAB
                    Case "3"
                        ID_T_KLST = ID_T_KLST_FSTUCK
                    Case Else
                        ' Any other value ends the group, so a 3 row that does not follow a 2 row,
                        ' directly or through other 3 rows, gets a null ID_HAB_KLST. The
                        ' remembered ID is not reset between structures.
                        ID_HAB_KLST_KSTUCK = 0
                End Select

                ' LAENGE, DM, STK, NUMMER and RINDE_WERT pass through SqlNumber, so their file
                ' text must be a plain number with a dot as decimal point. A comma or other text
                ' raises a FormatException. The unit quantities go through CDec and Replace so the
                ' SQL always gets a dot.
                C_Data.ExecuteSQL(
                    "UPDATE HAB Set " &
                    "IMPORTIEREN = 1," &
                    "ID_IMPORT_FILES = " & ID_IMPORT_FILES & "," &
                    "HAB_MANTEL_ID = " & IIf(ID_HAB_MANTEL = 0, "NULL", ID_HAB_MANTEL) & "," &
                    "ID_LOS_KOPF = " & IIf(ID_LOS_KOPF = 0, "NULL", ID_LOS_KOPF) & "," &
                    "NUMMER = " & If(NummerValue = "", "NULL", SqlNumber(NummerValue)) & "," &
                    "ID_T_KLST = " & IIf(ID_T_KLST = 0, "NULL", ID_T_KLST) & "," &
                    "ID_HAB_KLST = " & IIf(ID_HAB_KLST_KSTUCK = 0, "NULL", ID_HAB_KLST_KSTUCK) & "," &
                    "ID_T_HABART = " & IIf(ID_T_HABART = 0, "NULL", ID_T_HABART) & "," &
                    "ID_T_ERFASSUNGSART = " & IIf(ID_T_ERFASSUNGSART = 0, "NULL", ID_T_ERFASSUNGSART) & ", " &
                    "ID_POLTER = " & IIf(ID_POLTER = 0, "NULL", ID_POLTER) & "," &
                    "ID_T_HOLZART = " & IIf(ID_T_HOLZART = 0, "NULL", ID_T_HOLZART) & "," &
                    "ID_T_HOLZSORTE = " & IIf(ID_T_HOLZSORTE = 0, "NULL", ID_T_HOLZSORTE) & "," &
                    "ID_T_GKL = " & IIf(ID_T_GKL = 0, "NULL", ID_T_GKL) & ", " &
                    "ID_T_STKL = " & IIf(ID_T_STKL = 0, "NULL", ID_T_STKL) & ", " &
                    "LAENGE = " & If(Value_Polt = "", "NULL", SqlNumber(Value_Polt)) & ", " &
                    "DM = " & If(Value_DRM = "", "NULL", SqlNumber(Value_DRM)) & ", " &
                    "MENGE = " & SRM_Value.Replace(",", ".") & ", " &
                        "ID_T_ME = " & IIf(ID_T_ME = 0, "NULL", ID_T_ME) & ", " &
                    "KUBATUR = " & Value_Kubatur.Replace(",", ".") & ", " &
                    "UFAKT = " & IIf(UFakt = "", "NULL", UFakt.Replace(",", ".")) & "," &
                    "MENGE_RM = " & If(ObjEinheit.RM.Menge = "", "NULL", CDec(ObjEinheit.RM.Menge).ToString.Replace(",", ".")) & ", " &
                    "MENGE_ATTO = " & If(ObjEinheit.ATTO.Menge = "", "NULL", CDec(ObjEinheit.ATTO.Menge).ToString.Replace(",", ".")) & ", " &
                    "MENGE_SRM = " & If(ObjEinheit.SRM.Menge = "", "NULL", CDec(ObjEinheit.SRM.Menge).ToString.Replace(",", ".")) & ", " &
                    "MENGE_MWH = " & If(ObjEinheit.MWH.Menge = "", "NULL", CDec(ObjEinheit.MWH.Menge).ToString.Replace(",", ".")) & ", " &
                    "MENGE_TRANSP = " & If(ObjEinheit.TRANSP.Menge = "", "NULL", CDec(ObjEinheit.TRANSP.Menge).ToString.Replace(",", ".")) & ", " &
                    "MENGE_LUTRO = " & If(ObjEinheit.LUTRO.Menge = "", "NULL", CDec(ObjEinheit.LUTRO.Menge).ToString.Replace(",", ".")) & ", " &
                    "UFAKT_RM = " & If(ObjEinheit.RM.Ufakt = "", "NULL", CDec(ObjEinheit.RM.Ufakt).ToString.Replace(",", ".")) & ", " &
                    "UFAKT_ATTO = " & If(ObjEinheit.ATTO.Ufakt = "", "NULL", CDec(ObjEinheit.ATTO.Ufakt).ToString.Replace(",", ".")) & ", " &
                    "UFAKT_SRM = " & If(ObjEinheit.SRM.Ufakt = "", "NULL", CDec(ObjEinheit.SRM.Ufakt).ToString.Replace(",", ".")) & ", " &
                    "UFAKT_MWH = " & If(ObjEinheit.MWH.Ufakt = "", "NULL", CDec(ObjEinheit.MWH.Ufakt).ToString.Replace(",", ".")) & ", " &
                    "UFAKT_TRANSP = " & If(ObjEinheit.TRANSP.Ufakt = "", "NULL", CDec(ObjEinheit.TRANSP.Ufakt).ToString.Replace(",", ".")) & ", " &
                    "UFAKT_LUTRO = " & If(ObjEinheit.LUTRO.Ufakt = "", "NULL", CDec(ObjEinheit.LUTRO.Ufakt).ToString.Replace(",", ".")) & ", " &
                    "MANUEL_RM_UFAKT = " & If(ObjEinheit.RM.Manual, 1, 0) & ", " &
                    "MANUEL_ATTO_UFAKT = " & If(ObjEinheit.ATTO.Manual, 1, 0) & ", " &
                    "MANUEL_SRM_UFAKT = " & If(ObjEinheit.SRM.Manual, 1, 0) & ", " &
                    "MANUEL_MWH_UFAKT = " & If(ObjEinheit.MWH.Manual, 1, 0) & ", " &
                    "MANUEL_TRANSP_UFAKT = " & If(ObjEinheit.TRANSP.Manual, 1, 0) & ", " &
                    "MANUEL_LUTRO_UFAKT = " & If(ObjEinheit.LUTRO.Manual, 1, 0) & ", " &
                          "STK = " & If(Value_Stk = "", "NULL", SqlNumber(Value_Stk)) & ", " &
                          "ID_T_RINDENKENNZ = " & IIf(ID_T_RINDENKENNZ = 0, "NULL", ID_T_RINDENKENNZ) & ", " &
                          "RINDE_WERT = " & If(ID_T_RINDENKENNZ_VALUE = "", "NULL", SqlNumber(ID_T_RINDENKENNZ_VALUE)) & ", " &
                          "RINDE_PROZENT = " & IIf(BlnRindeProzent, "1", "0") & "," &
                          "ID_T_KALAMITAET = " & IIf(ID_T_KALAMITAET = 0, "NULL", ID_T_KALAMITAET) & ", " &
                          "ID_T_NA = " & IIf(ID_T_NA = 0, "NULL", ID_T_NA) & ", " &
                          "ID_T_FARBE = " & IIf(ID_T_FARBE = 0, "NULL", ID_T_FARBE) & ", " &
                          "TROCKEN = " & If(ID_T_RINDENKENNZ_Prozent = "", "NULL", SqlNumber(ID_T_RINDENKENNZ_Prozent.Replace(",", "."))) & ", " &
                                "ID_T_QUASATOR = " & IIf(ID_T_QUASATOR = 0, "NULL", ID_T_QUASATOR) & "," &
                                "BEMERKUNG = NULL" &
                            " WHERE ID = " & ID_HAB
                )

                ' iLos is the position of the row's lot in the LOS table (the last match), or -1
                ' when the lot number is not in the file.
                Dim iLos As Integer = -1
                For l1 = 0 To _dsWFP.Tables("LOS").Rows.Count - 1
                    If _dsWFP.Tables("LOS").Rows(l1).Item("LOS").ToString = dt.Rows(i).Item("LOS").ToString _
                    Then
                        iLos = l1
                    End If
                Next

                ' Exactly one of the five row indexes is set, the one for the current structure.
                ' The others are -1.
                Cl_Import.SavedtFeld_Wfp(ID_HAB_KOPF, ID_LOS_KOPF, ID_POLTER,
                                         ID_HAB, iLos,
                                         IIf(j = 1, i, -1),
                                         IIf(j = 2, i, -1),
                                         IIf(j = 3, i, -1),
                                         IIf(j = 4, i, -1),
                                         IIf(j = 5, i, -1),
                                         RowS_FOR_RunSQL)

            Next
            dt = Nothing
        Next

        ' Statements that SavedtFeld_Wfp left in RowS_FOR_RunSQL are run only after all rows are
        ' written, in batches of 100.
        If RowS_FOR_RunSQL.Count <> 0 _
        Then
            ' While the batched statements run, the caption shows no percentage.
            SplashScreenManager.Default.SetWaitFormCaption("Import ...")
            RunSQL(RowS_FOR_RunSQL)
        End If

        ' bolAuftragUpd is a flag on the import object. Without it, no order data is copied to the
        ' new rows.
        If Cl_Import.bolAuftragUpd Then
            ' The created IDs become one comma list, for example 501,502,503. That list is passed
            ' as text to the database function Split, and each statement in this block selects its
            ' HAB rows through it.
            Dim LstStr As String() = Ids_List.Select(Function(l) l).Select(Function(n) n.ToString()).ToList().ToArray()
            ' This query is not grouped, so an order linked to several imported rows is updated
            ' once per such row.
            Dim dtt As DataTable = C_Data.Table("SELECT ID_AUFTRAG_KOPF FROM HAB WHERE ID_AUFTRAG_KOPF IS NOT NULL AND ID IN " & "(SELECT ID FROM Split('" & Join(LstStr, ",") & "'))")
            Dim lAuf As Integer = 0
            For lAuf = 0 To dtt.Rows.Count - 1

                SplashScreenManager.Default.SetWaitFormCaption("Update ...AUFTRAG_KOPF " & c_format.to_string(CDbl(100 * (lAuf + 1)) / dtt.Rows.Count, "0") & "%")
                ' Each call gets the order ID and a filter that limits the update to HAB rows
                ' created in this run.
                c_hab.UpdateHabRechdataFromAuftrag(dtt.Rows(lAuf).Item("ID_AUFTRAG_KOPF"), "HAB.ID IN (SELECT ID FROM Split('" & Join(LstStr, ",") & "'))")
            Next
            dtt = Nothing

            ' Grouped, so each order gets the cost-field update once.
            Dim dtAuftrag As DataTable = C_Data.Table("SELECT ID_AUFTRAG_KOPF FROM HAB WHERE ID_AUFTRAG_KOPF IS NOT NULL AND ID IN " & "(SELECT ID FROM Split('" & Join(LstStr, ",") & "')) GROUP BY ID_AUFTRAG_KOPF")
            Dim kAuf As Integer = 0
            For kAuf = 0 To dtAuftrag.Rows.Count - 1
                ' Cost fields are filled only where they are still null, and only from an order
                ' that has exactly one entry of that kind. With none or several entries, HAVING
                ' COUNT(ID) = 1 yields no row and ISNULL keeps the existing value.
                C_Data.ExecuteSQL(" UPDATE HAB SET ID_T_KLR_BETRIEBSNR = ISNULL(ID_T_KLR_BETRIEBSNR,A.ID),ID_T_KLR_PROJEKT = ISNULL(ID_T_KLR_PROJEKT,B.ID),ID_T_KLR_ERLOESGRUPPE = ISNULL(ID_T_KLR_ERLOESGRUPPE,C.ID),ID_T_KLR_KOSTENTRAEGER = ISNULL(ID_T_KLR_KOSTENTRAEGER,D.ID) FROM HAB " &
                           "INNER JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = " & dtAuftrag.Rows(kAuf)("ID_AUFTRAG_KOPF") &
                           " LEFT JOIN (SELECT MAX(ID_T_KLR_BETRIEBSNR) ID    FROM AUFTRAG_T_KLR_BETRIEBSNR    WHERE ID_AUFTRAG_KOPF = " & dtAuftrag.Rows(kAuf)("ID_AUFTRAG_KOPF") & " HAVING COUNT(ID) = 1) A ON 1=1" &
                           " LEFT JOIN (SELECT MAX(ID_T_KLR_PROJEKT) ID       FROM AUFTRAG_T_KLR_PROJEKT       WHERE ID_AUFTRAG_KOPF = " & dtAuftrag.Rows(kAuf)("ID_AUFTRAG_KOPF") & " HAVING COUNT(ID) = 1) B ON 1=1" &
                           " LEFT JOIN (SELECT MAX(ID_T_KLR_ERLOESGRUPPE) ID  FROM AUFTRAG_T_KLR_ERLOESGRUPPE  WHERE ID_AUFTRAG_KOPF = " & dtAuftrag.Rows(kAuf)("ID_AUFTRAG_KOPF") & " HAVING COUNT(ID) = 1) C ON 1=1" &
                           " LEFT JOIN (SELECT MAX(ID_T_KLR_KOSTENTRAEGER) ID FROM AUFTRAG_T_KLR_KOSTENTRAEGER WHERE ID_AUFTRAG_KOPF = " & dtAuftrag.Rows(kAuf)("ID_AUFTRAG_KOPF") & " HAVING COUNT(ID) = 1) D ON 1=1" &
                           " WHERE HAB.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID AND HAB.ID IN " & "(SELECT ID FROM Split('" & Join(LstStr, ",") & "'))")
            Next
            dtAuftrag = Nothing

        End If

        ' The add-on receives the IDs of all HAB rows created in this run.
        C_ImportType.RunCustomImportAddOn(AddOnId, Ids_List)

        ' Run has no path that returns False; failures surface as exceptions.
        Return True
    End Function

    ''' <summary>
    ''' Checks every coded field of all six measurement tables against codes and aliases. Unknown
    ''' texts are registered as new aliases for the model. The result is False if any non-empty
    ''' value is unknown or still has no code.
    ''' </summary>
    Public Function CheckTbl(ID_MODELS As Integer) As Boolean

        ' CheckTbl keeps scanning after the first failure, so one call registers every unknown
        ' text in the file and not just the first one.
        CheckTbl = True

        ' The lookups are reloaded on every call, so aliases entered or given IDs since an earlier
        ' call are seen.
        dtHA = C_Data.Table(
                "Select ID, KURZ FROM T_HOLZART WHERE ISNULL(UNZULASSIG, 0) = 0 " &
                "UNION ALL Select ID_T_HOLZART,HA FROM MODELS_IMP_T_HOZART WHERE ID_MODELS = " & ID_MODELS)
        dtHS = C_Data.Table(
                "Select ID,KURZ FROM T_HOLZSORTE WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_HOLZSORTE,HS FROM MODELS_IMP_T_HOZSORTE WHERE ID_MODELS = " & ID_MODELS)
        dtHabArt = C_Data.Table(
                "Select ID,LANG FROM T_HABART WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_HABART,HABART FROM MODELS_IMP_T_HABART WHERE ID_MODELS = " & ID_MODELS)
        dtGKL = C_Data.Table(
                "Select ID,KURZ FROM T_GKL WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_GKL,GKL FROM MODELS_IMP_T_GKL WHERE ID_MODELS = " & ID_MODELS)
        dtSTKL = C_Data.Table(
                "Select ID,KURZ FROM T_STKL WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_STKL,STKL FROM MODELS_IMP_T_STKL WHERE ID_MODELS = " & ID_MODELS)
        dtNA = C_Data.Table(
                "Select ID,KURZ FROM T_NA WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_NA,NUTZ FROM MODELS_IMP_T_NA WHERE ID_MODELS = " & ID_MODELS)
        dtKALAMITAET = C_Data.Table(
                "Select ID,KURZ FROM T_KALAMITAET WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_KALAMITAET,KAL FROM MODELS_IMP_T_KALAMITAET WHERE ID_MODELS = " & ID_MODELS)
        dtRinde = C_Data.Table(
                "Select ID,KURZ FROM T_RINDENKENNZ WHERE ISNULL(UNZULASSIG,0) = 0 " &
                "UNION ALL Select ID_T_RINDENKENNZ,ENTR FROM MODELS_IMP_T_RINDENKENNZ WHERE ID_MODELS = " & ID_MODELS)

        ' Farbe, the location parts and lot or pile numbers are not checked here. In Run an
        ' unknown color or location just stays NULL.
        Dim i As Integer
        ' The check covers MANTEL as well, which Run reads separately before the measurement
        ' tables.
        For i = 1 To 6

            Dim StrucTmp As String = ""
            Select Case i
                Case 1
                    StrucTmp = "RUNDHOLZ"
                Case 2
                    StrucTmp = "SCHICHT"
                Case 3
                    StrucTmp = "MANTELVERMESSUNG"
                Case 4
                    StrucTmp = "MANTEL"
                Case 5
                    StrucTmp = "SUMMEN"
                Case 6
                    StrucTmp = "GEWICHT"
            End Select
            Dim dt As DataTable = _dsWFP.Tables(StrucTmp)

            Dim k As Integer = 0
            For k = 0 To dt.Rows.Count - 1

                ' -1 is the not-found marker. Any match overwrites it, and the last matching
                ' lookup row wins.
                Dim ID_T_HOLZART As Integer = -1
                Dim l As Integer = 0
                For l = 0 To dtHA.Rows.Count - 1
                    If dtHA.Rows(l).Item(1).ToString.Equals(EmptyStr(dt.Rows(k).Item("Holzart").ToString), StringComparison.CurrentCultureIgnoreCase) Then
                        ' The joined text is converted to Integer on assignment: "0" & "12" gives
                        ' 12, and a null alias ID gives "0" and therefore 0.
                        ID_T_HOLZART = "0" & dtHA.Rows(l).Item(0).ToString
                    End If
                Next

                Dim ID_T_HabART As Integer = -1
                ' MANTEL has no Listenart or Nutzungsart column, and SCHICHT, SUMMEN and GEWICHT
                ' have no Entrindung column. These columns are checked only where they exist.
                If dt.Columns.Contains("Listenart") Then
                    Dim m As Integer = 0
                    For m = 0 To dtHabArt.Rows.Count - 1
                        If dtHabArt.Rows(m).Item(1).ToString.Equals(EmptyStr(dt.Rows(k).Item("Listenart").ToString), StringComparison.CurrentCultureIgnoreCase) _
                        Then
                            ID_T_HabART = "0" & dtHabArt.Rows(m).Item(0).ToString
                        End If
                    Next
                End If

                Dim ID_T_HOLZSORTE As Integer = -1
                Dim n As Integer = 0
                For n = 0 To dtHS.Rows.Count - 1
                    If dtHS.Rows(n).Item(1).ToString.Equals(EmptyStr(dt.Rows(k).Item("Sorte").ToString), StringComparison.CurrentCultureIgnoreCase) Then
                        ID_T_HOLZSORTE = "0" & dtHS.Rows(n).Item(0).ToString
                    End If
                Next

                Dim ID_T_GKL As Integer = -1
                Dim o As Integer = 0
                For o = 0 To dtGKL.Rows.Count - 1
                    If dtGKL.Rows(o).Item(1).ToString.Equals(EmptyStr(dt.Rows(k).Item("Gueteklasse").ToString), StringComparison.CurrentCultureIgnoreCase) Then
                        ID_T_GKL = "0" & dtGKL.Rows(o).Item(0).ToString
                    End If
                Next

                Dim ID_T_STKL As Integer = -1
                Dim p As Integer = 0
                For p = 0 To dtSTKL.Rows.Count - 1
                    If dtSTKL.Rows(p).Item(1).ToString.Equals(EmptyStr(dt.Rows(k).Item("Staerkeklasse").ToString), StringComparison.CurrentCultureIgnoreCase) Then
                        ID_T_STKL = "0" & dtSTKL.Rows(p).Item(0).ToString
                    End If
                Next

                '*****************************************************************************************************************************************
                Dim ID_T_NA As Integer = -1
                If dt.Columns.Contains("Nutzungsart") Then
                    Dim q As Integer = 0
                    For q = 0 To dtNA.Rows.Count - 1
                        If dtNA.Rows(q).Item(1).ToString.Equals(EmptyStr(dt.Rows(k).Item("Nutzungsart").ToString), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_NA = "0" & dtNA.Rows(q).Item(0).ToString
                        End If
                    Next
                End If

                ' MANTEL lines also lack Kalamitat, so this check is skipped for shell lines.
                Dim ID_T_KALAMITAET As Integer = -1
                If dt.Columns.Contains("Kalamitat") Then
                    Dim r As Integer = 0
                    For r = 0 To dtKALAMITAET.Rows.Count - 1
                        If dtKALAMITAET.Rows(r).Item(1).ToString.Equals(EmptyStr(dt.Rows(k).Item("Kalamitat").ToString), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_KALAMITAET = "0" & dtKALAMITAET.Rows(r).Item(0).ToString
                        End If
                    Next
                End If

                Dim ID_T_RINDENKENNZ As Integer = -1
                If dt.Columns.Contains("Entrindung") Then
                    Dim s As Integer = 0
                    For s = 0 To dtRinde.Rows.Count - 1
                        If dtRinde.Rows(s).Item(1).ToString.Equals(EmptyStr(dt.Rows(k).Item("Entrindung").ToString), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_RINDENKENNZ = "0" & dtRinde.Rows(s).Item(0).ToString
                        End If
                    Next
                End If

                ' In CheckTbl, -1 means the file text matched nothing, and 0 means it matched an
                ' alias row whose ID is still null ("0" & "" gives 0). Either case fails the check
                ' for a non-empty value. Only -1 inserts a new alias.
                If ID_T_HOLZART <= 0 AndAlso dt.Rows(k).Item("Holzart").ToString <> "" Then
                    CheckTbl = False
                    If ID_T_HOLZART = -1 Then
                        ' The alias is stored exactly as the file wrote it. A later row with the
                        ' same text in different case matches it too, because the comparison
                        ' ignores case.
                        C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HOZART (ID_MODELS,HA) VALUES (" & ID_MODELS & ",'" & dt.Rows(k).Item("Holzart").ToString.Replace("'", "''") & "')")
                        ' Reloading right after the insert makes later rows with the same text
                        ' find the new alias with ID 0. The text is then registered once instead
                        ' of once per row.
                        dtHA = C_Data.Table(
                            "Select ID,KURZ FROM T_HOLZART WHERE ISNULL(UNZULASSIG,0) = 0 " &
                            "UNION ALL Select ID_T_HOLZART,HA FROM MODELS_IMP_T_HOZART WHERE ID_MODELS = " & ID_MODELS)
                    End If
                End If


                If dt.Columns.Contains("Listenart") Then
                    If ID_T_HabART <= 0 AndAlso dt.Rows(k).Item("Listenart").ToString <> "" Then
                        CheckTbl = False
                        If ID_T_HabART = -1 Then
                            ' List-type aliases go to MODELS_IMP_T_HABART under HABART. This runs
                            ' only for tables with a Listenart column.
                            C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HABART (ID_MODELS,HABART) VALUES (" & ID_MODELS & ",'" & dt.Rows(k).Item("Listenart").ToString.Replace("'", "''") & "')")
                            dtHabArt = C_Data.Table(
                                "Select ID,LANG FROM T_HABART WHERE ISNULL(UNZULASSIG,0) = 0 " &
                                "UNION ALL Select ID_T_HABART,HABART FROM MODELS_IMP_T_HABART WHERE ID_MODELS = " & ID_MODELS)
                        End If
                    End If
                End If


                If ID_T_HOLZSORTE <= 0 AndAlso dt.Rows(k).Item("Sorte").ToString <> "" Then
                    CheckTbl = False

                    If ID_T_HOLZSORTE = -1 Then
                        ' The new alias row carries no code ID. The same text keeps failing the
                        ' check on later calls until that alias has an ID.
                        C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HOZSORTE (ID_MODELS,HS) VALUES (" & ID_MODELS & ",'" & dt.Rows(k).Item("Sorte").ToString.Replace("'", "''") & "')")
                        dtHS = C_Data.Table(
                            "Select ID,KURZ FROM T_HOLZSORTE WHERE ISNULL(UNZULASSIG,0) = 0 " &
                            "UNION ALL Select ID_T_HOLZSORTE,HS FROM MODELS_IMP_T_HOZSORTE WHERE ID_MODELS = " & ID_MODELS)
                    End If
                End If


                If ID_T_GKL <= 0 AndAlso dt.Rows(k).Item("Gueteklasse").ToString <> "" Then
                    CheckTbl = False
                    If ID_T_GKL = -1 Then
                        C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_GKL (ID_MODELS,GKL) VALUES (" & ID_MODELS & ",'" & dt.Rows(k).Item("Gueteklasse").ToString.Replace("'", "''") & "')")
                        dtGKL = C_Data.Table(
                            "Select ID,KURZ FROM T_GKL WHERE ISNULL(UNZULASSIG,0) = 0 " &
                            "UNION ALL Select ID_T_GKL,GKL FROM MODELS_IMP_T_GKL WHERE ID_MODELS = " & ID_MODELS)
                    End If
                End If


                If ID_T_STKL <= 0 AndAlso dt.Rows(k).Item("Staerkeklasse").ToString <> "" Then
                    CheckTbl = False
                    If ID_T_STKL = -1 Then
                        C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_STKL (ID_MODELS,STKL) VALUES (" & ID_MODELS & ",'" & dt.Rows(k).Item("Staerkeklasse").ToString.Replace("'", "''") & "')")
                        dtSTKL = C_Data.Table(
                            "Select ID,KURZ FROM T_STKL WHERE ISNULL(UNZULASSIG,0) = 0 " &
                            "UNION ALL Select ID_T_STKL,STKL FROM MODELS_IMP_T_STKL WHERE ID_MODELS = " & ID_MODELS)
                    End If
                End If

                If dt.Columns.Contains("Nutzungsart") Then
                    If ID_T_NA <= 0 AndAlso dt.Rows(k).Item("Nutzungsart").ToString <> "" Then
                        CheckTbl = False
                        If ID_T_NA = -1 Then
                            C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_NA (ID_MODELS,NUTZ) VALUES (" & ID_MODELS & ",'" & dt.Rows(k).Item("Nutzungsart").ToString.Replace("'", "''") & "')")
                            dtNA = C_Data.Table(
                                "Select ID,KURZ FROM T_NA WHERE ISNULL(UNZULASSIG,0) = 0 " &
                                "UNION ALL Select ID_T_NA,NUTZ FROM MODELS_IMP_T_NA WHERE ID_MODELS = " & ID_MODELS)
                        End If
                    End If
                End If


                'dtKALAMITAET
                If dt.Columns.Contains("Kalamitat") Then
                    If ID_T_KALAMITAET <= 0 AndAlso dt.Rows(k).Item("Kalamitat").ToString <> "" Then
                        CheckTbl = False
                        If ID_T_KALAMITAET = -1 Then
                            C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_KALAMITAET (ID_MODELS,KAL) VALUES (" & ID_MODELS & ",'" & dt.Rows(k).Item("Kalamitat").ToString.Replace("'", "''") & "')")
                            dtKALAMITAET = C_Data.Table(
                                "Select ID,KURZ FROM T_KALAMITAET WHERE ISNULL(UNZULASSIG,0) = 0 " &
                                "UNION ALL Select ID_T_KALAMITAET,KAL FROM MODELS_IMP_T_KALAMITAET WHERE ID_MODELS = " & ID_MODELS)
                        End If
                    End If
                End If


                'dtRinde
                If dt.Columns.Contains("Entrindung") Then
                    If ID_T_RINDENKENNZ <= 0 AndAlso dt.Rows(k).Item("Entrindung").ToString <> "" Then
                        CheckTbl = False
                        If ID_T_RINDENKENNZ = -1 Then
                            C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_RINDENKENNZ (ID_MODELS,ENTR) VALUES (" & ID_MODELS & ",'" & dt.Rows(k).Item("Entrindung").ToString.Replace("'", "''") & "')")
                            dtRinde = C_Data.Table(
                                "Select ID,KURZ FROM T_RINDENKENNZ WHERE ISNULL(UNZULASSIG,0) = 0 " &
                                "UNION ALL Select ID_T_RINDENKENNZ,ENTR FROM MODELS_IMP_T_RINDENKENNZ WHERE ID_MODELS = " & ID_MODELS)
                        End If
                    End If
                End If


            Next
            dt = Nothing
        Next
    End Function

    ''' <summary>
    ''' Exposes the parsed file. Run hands the same DataSet to the import object as dsXML1.
    ''' </summary>
    Public ReadOnly Property dsWFP As DataSet
        Get
            ' The getter returns the same DataSet instance each time, so changes made through it
            ' affect what CheckTbl and Run read.
            dsWFP = _dsWFP
        End Get
    End Property

    ''' <summary>
    ''' Builds one string-typed DataTable per record type and fills it from the file. Each line's
    ''' first field selects the table, and field j is stored in the column that the matching
    ''' Structur function names for position j.
    ''' </summary>
    Public Sub New(pFileName As String)
        ' Only the name part of the path is kept. Run writes its own FileName argument to
        ' IMPORT_FILES, not this field.
        FileName = Path.GetFileName(pFileName)

        ' _dsWFP is ReadOnly, so it can only be assigned here. The tables are added by the
        ' Structur calls below.
        _dsWFP = New DataSet

        ' The tables and columns must exist before any line is read, because rows are created from
        ' _dsWFP.Tables(TableType) by name.
        Structur_1A(-1)
        ' Each -1 call adds one table. Calling one of them twice would throw, because a DataSet
        ' does not allow two tables with the same name.
        Structur_1B(-1)
        Structur_1D(-1)
        Structur_0A(-1)
        Structur_0B(-1)
        Structur_0D(-1)
        Structur_0E(-1)
        Structur_0F(-1)
        Structur_0G(-1)
        ' Only the CRLF pair separates lines, so lines ending in LF alone are not split apart
        ' here.
        Dim a() As String
        ' Lines are split on CRLF only, and empty lines are skipped.
        a = Split(C_File.GetFileContent(pFileName, True), vbCrLf)
        Dim i As Integer

        For i = 0 To UBound(a)
            If a(i) <> "" Then
                'Zeile einlesen

                Dim ArrayValue As ArrayList = Separ(a(i))
                ' A line needs the type field plus at least one value. Lines with an unknown type
                ' leave TableType empty and are ignored.
                If ArrayValue.Count > 1 Then
                    Dim TableType As String = ""
                    Dim StructurString As String
                    ' The first field is compared with the nine codes. Anything else selects no
                    ' table, and the line is dropped.
                    Select Case ArrayValue(0)
                        Case "1A"
                            TableType = "HAB"
                        Case "1B"
                            TableType = "LOS"
                        Case "1D"
                            TableType = "HAB_ZUS"
                        Case "0A"
                            TableType = "RUNDHOLZ"
                        Case "0B"
                            TableType = "SCHICHT"
                        Case "0D"
                            TableType = "GEWICHT"
                        Case "0E"
                            TableType = "SUMMEN"
                        Case "0F"
                            TableType = "MANTELVERMESSUNG"
                        Case "0G"
                            TableType = "MANTEL"
                    End Select

                    If TableType <> "" Then

                        ' NewRow creates a row with this table's columns, all DBNull. The row
                        ' joins the table only at Rows.Add below.
                        Dim row As DataRow = _dsWFP.Tables(TableType).NewRow

                        Dim j As Integer
                        For j = 1 To ArrayValue.Count - 1
                            StructurString = ""
                            ' The record type is switched again for every field. ArrayValue(0) is
                            ' the same for the whole line, so the branch taken does not change
                            ' inside this loop.
                            Select Case ArrayValue(0)
                                Case "1A"
                                    StructurString = Structur_1A(j)
                                Case "1B"
                                    StructurString = Structur_1B(j)
                                Case "1D"
                                    StructurString = Structur_1D(j)
                                Case "0A"
                                    StructurString = Structur_0A(j)
                                Case "0B"
                                    StructurString = Structur_0B(j)
                                Case "0D"
                                    StructurString = Structur_0D(j)
                                Case "0E"
                                    StructurString = Structur_0E(j)
                                Case "0F"
                                    StructurString = Structur_0F(j)
                                Case "0G"
                                    StructurString = Structur_0G(j)
                            End Select

                            ' Positions without a name, and positions past the last named one, are
                            ' dropped. Columns a line does not reach stay DBNull, and ToString
                            ' turns that into "". This is why the import tests fields with <> "".
                            If StructurString <> "" Then
                                row(StructurString) = ArrayValue(j)
                            End If
                        Next
                        ' Rows are added in file order. This is the order Run processes them in
                        ' and the index it passes on to SavedtFeld_Wfp.
                        _dsWFP.Tables(TableType).Rows.Add(row)
                    End If

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Splits one line on commas and rejoins pieces that belong to one double-quoted field, with
    ''' the outer quotes removed. For example, 0A,"Eiche, rot",5 gives 0A, Eiche, rot (one field)
    ''' and 5.
    ''' </summary>
    Private Shared Function Separ(Value As String) As ArrayList
        Dim RetArr As New ArrayList
        Dim Ar() As String

        ' The line is first split at every comma. The loop then rebuilds quoted fields that
        ' contain commas from the pieces.
        Ar = Split(Value, ",")

        Dim StrTemp As String = ""
        ' BlnIn is True while a quoted field has been opened and not yet closed. StrTemp collects
        ' that field's text.
        Dim BlnIn As Boolean = False

        Dim t As Integer

        For t = 0 To UBound(Ar)
            ' Trim removes spaces around each piece, so unquoted fields lose them. Quoted fields
            ' made of several pieces are rebuilt from the untrimmed pieces instead.
            Value = Trim(Ar(t))


            ' A piece that both starts and ends with a quote is a whole quoted field when no field
            ' is open. The piece "Fi", with its quotes, gives Fi.
            If Mid(Value, 1, 1) = Chr(34) _
            AndAlso Mid(Value, Len(Value), 1) = Chr(34) _
            AndAlso Len(Value) > 1 _
            Then
                ' A fully quoted piece inside an open quoted field is appended as raw text, quotes
                ' included, and does not close the field.
                If BlnIn _
                Then
                    StrTemp = StrTemp & "," & Ar(t)
                Else
                    ' Mid from position 2 with length Len - 2 drops exactly the first and the last
                    ' character.
                    RetArr.Add(Mid(Value, 2, Len(Value) - 2))
                End If
            ElseIf Value = "" _
            OrElse (
                Mid(Value, 1, 1) <> Chr(34) _
                AndAlso Mid(Value, Len(Value), 1) <> Chr(34)
            ) _
            Then
                ' Inside an open field, a piece with no quotes is appended with its comma
                ' restored. For a quoted a,b,c, the opening piece gives a, the middle piece adds
                ' ,b here, and the closing piece adds ,c to give a,b,c.
                If BlnIn _
                Then
                    StrTemp = StrTemp & "," & Ar(t)
                Else
                    ' Outside a quoted field, an unquoted or empty piece is one field as it
                    ' stands. Two commas in a row therefore give an empty field.
                    RetArr.Add(Value)
                End If
            ElseIf Mid(Value, 1, 1) = Chr(34) _
            AndAlso (Mid(Value, Len(Value), 1) <> Chr(34) OrElse (Len(Value) = 1 AndAlso Not BlnIn)) _
            Then
                ' The first piece of a quoted field that contains commas: the opening quote is
                ' dropped and the text is kept without left-trimming its inside. The pieces that
                ' follow are appended with the comma restored.
                StrTemp = Mid(LTrim(Ar(t)), 2)
                ' A piece that is only a quote character opens a field here when none is open, and
                ' the field's text so far is empty.
                BlnIn = True
            ElseIf (Mid(Value, 1, 1) <> Chr(34) OrElse Len(Value) = 1) _
            AndAlso Mid(Value, Len(Value), 1) = Chr(34) _
            Then
                ' The closing piece ends the field. Its last character, the closing quote, is
                ' removed before the joined text is added as one field.
                StrTemp = StrTemp & "," & Mid(RTrim(Ar(t)), 1, Len(RTrim(Ar(t))) - 1)
                ' A piece that is only a quote closes the open field and adds just the separating
                ' comma. A quoted x followed by a comma right before the closing quote therefore
                ' gives x with a trailing comma.
                RetArr.Add(StrTemp)
                BlnIn = False
            End If
        Next

        ' A quoted field that is opened but never closed before the line ends is not added, and
        ' every piece after its start is lost with it.
        Separ = RetArr
    End Function

    ''' <summary>
    ''' FileName is set only by the constructor, from the file name without its path.
    ''' </summary>
    Private ReadOnly FileName As String
    ''' <summary>
    ''' _dsWFP holds every parsed table. The Structur functions with -1 add the tables, the
    ''' constructor fills them, and Run and CheckTbl read them.
    ''' </summary>
    Private ReadOnly _dsWFP As DataSet

    ''' <summary>
    ''' CheckTbl fills the lookup tables below, and Run fills them again. Each holds the code ID in
    ''' column 0 and the matched text in column 1, codes first and model aliases after them.
    ''' </summary>
    Dim dtHA As DataTable
    Dim dtHabArt As DataTable
    Dim dtHS As DataTable
    Dim dtGKL As DataTable
    Dim dtSTKL As DataTable
    Dim dtNA As DataTable
    Dim dtKALAMITAET As DataTable
    Dim dtRinde As DataTable

    ''' <summary>
    ''' dtFARBE is loaded only by Run and has no alias part.
    ''' </summary>
    Dim dtFARBE As DataTable
    ''' <summary>
    ''' dtQuasator starts empty at each Run and caches every forest-location combination resolved
    ''' during it, including those that resolved to 0.
    ''' </summary>
    Dim dtQuasator As DataTable
    ''' <summary>
    ''' IdAdr_WB is the forest owner address for the current Run. A value of 0 turns the location
    ''' lookup off.
    ''' </summary>
    Dim IdAdr_WB As Integer

    ''' <summary>
    ''' With -1 it adds the RUNDHOLZ table and its columns; with a field position it returns the
    ''' column name for that position, or "" if none. The other Structur functions follow the same
    ''' pattern.
    ''' </summary>
    Private Function Structur_0A(j As Integer) As String
        ' Positions with no Case, and -1 itself, return the empty string. Callers treat that as no
        ' column.
        Structur_0A = ""

        Dim j1 As Integer
        Select Case j
            Case -1
                'Spaltennamen setzen
                _dsWFP.Tables.Add(New DataTable("RUNDHOLZ"))
                ' The loop probes positions 1 to 150. Every named position must be inside this
                ' bound, or its column is never created and storing that field fails.
                For j1 = 1 To 150
                    ' The function calls itself once for each position, never with -1, so the
                    ' probe cannot create the table a second time. 0A names positions 1 to 105.
                    If Structur_0A(j1) <> "" Then
                        _dsWFP.Tables("RUNDHOLZ").Columns.Add(Structur_0A(j1), GetType(String))
                    End If
                Next


            ' Position 1 of a 0A line is the lot number. Run matches it against the 1B lines and
            ' the lot list.
            Case 1
                Structur_0A = "LOS"
            ' StammeNumber is written to NUMMER through SqlNumber.
            Case 2
                Structur_0A = "StammeNumber"
            Case 3
                Structur_0A = "Holzart"
            Case 4
                Structur_0A = "Sorte"
            Case 5
                Structur_0A = "Gueteklasse"
            Case 6
                Structur_0A = "Staerkeklasse"
            ' Entrindung, Rinde and TypeOfRinde are fields 7 to 9 here, but 8 to 10 in 0F lines,
            ' which start with MantelGroup.
            Case 7
                Structur_0A = "Entrindung"
            Case 8
                Structur_0A = "Rinde"
            Case 9
                Structur_0A = "TypeOfRinde"
            Case 10
                Structur_0A = "Lange"
            Case 11
                Structur_0A = "Durchmesser"
            Case 12
                Structur_0A = "Stueck"
            ' Kubatur is field 13 of a 0A line. Other record types place it elsewhere, for example
            ' 10 in 0B and 9 in 0D.
            Case 13
                Structur_0A = "Kubatur"
            ' Klammerstamm values 2 and 3 drive the grouping that Run writes to ID_T_KLST and
            ' ID_HAB_KLST.
            Case 14
                Structur_0A = "Klammerstamm"
            Case 15
                Structur_0A = "Nutzungsart"
            Case 16
                Structur_0A = "Kalamitat"
            Case 17
                Structur_0A = "Stammbemerkung"
            Case 18
                Structur_0A = "WaggonNr"
            Case 19
                Structur_0A = "Farbe"
            Case 20
                Structur_0A = "Angebot"
            Case 21
                Structur_0A = "Spalt_PERC"
            Case 22
                Structur_0A = "Messverfahren"
            Case 23
                Structur_0A = "MengenEinh"
            Case 24
                Structur_0A = "ESTMerkm"
            Case 25
                Structur_0A = "Zugangsart"
            Case 26
                Structur_0A = "Abgangsart"
            Case 27
                Structur_0A = "Rueckezustand"
            Case 28
                Structur_0A = "Frei1"
            Case 29
                Structur_0A = "Frei2"
            Case 30
                Structur_0A = "Frei3"
            Case 31
                Structur_0A = "Frei4"
            Case 32
                Structur_0A = "Frei5"
            ' Quasator_1 to Quasator_6 are the six location parts matched against T_QUASATOR.
            Case 33
                Structur_0A = "Quasator_1"
            Case 34
                Structur_0A = "Quasator_2"
            Case 35
                Structur_0A = "Quasator_3"
            Case 36
                Structur_0A = "Quasator_4"
            Case 37
                Structur_0A = "Quasator_5"
            Case 38
                Structur_0A = "Quasator_6"
            ' The three factors at 39 to 41 are compared in Run with the factors that SetValue
            ' produced.
            Case 39
                Structur_0A = "UFakt_Rm"
            Case 40
                Structur_0A = "UFakt_Ato"
            Case 41
                Structur_0A = "UFakt_LUT"
            ' Run itself does not read UFakt_Stk100, the price and settlement fields, or Zustext1
            ' to Zustext5. They reach the import object through dsXML1 and the row index passed to
            ' SavedtFeld_Wfp.
            Case 42
                Structur_0A = "UFakt_Stk100"
            Case 43
                Structur_0A = "UnitOfCurrency"
            Case 44
                Structur_0A = "UnitPriceOfHolz"
            ' Run reads HolzUnit only for GEWICHT rows.
            Case 45
                Structur_0A = "HolzUnit"
            Case 46
                Structur_0A = "Kunde"
            Case 47
                Structur_0A = "Vertrag"
            Case 48
                Structur_0A = "Abrechnung1_UnitOfCurrency"
            Case 49
                Structur_0A = "Abrechnung1_UnitPriceOfHolz"
            Case 50
                Structur_0A = "Abrechnung1_Holz"
            Case 51
                Structur_0A = "Abrechnung1_Kunde"
            Case 52
                Structur_0A = "Abrechnung1_Vertrag"
            Case 53
                Structur_0A = "Abrechnung2_UnitOfCurrency"
            Case 54
                Structur_0A = "Abrechnung2_UnitPriceOfHolz"
            Case 55
                Structur_0A = "Abrechnung2_Holz"
            Case 56
                Structur_0A = "Abrechnung2_Kunde"
            Case 57
                Structur_0A = "Abrechnung2_Vertrag"
            Case 58
                Structur_0A = "Abrechnung3_UnitOfCurrency"
            Case 59
                Structur_0A = "Abrechnung3_UnitPriceOfHolz"
            Case 60
                Structur_0A = "Abrechnung3_Holz"
            Case 61
                Structur_0A = "Abrechnung3_Kunde"
            Case 62
                Structur_0A = "Abrechnung3_Vertrag"
            Case 63
                Structur_0A = "Abrechnung4_UnitOfCurrency"
            Case 64
                Structur_0A = "Abrechnung4_UnitPriceOfHolz"
            Case 65
                Structur_0A = "Abrechnung4_Holz"
            Case 66
                Structur_0A = "Abrechnung4_Kunde"
            Case 67
                Structur_0A = "Abrechnung4_Vertrag"
            Case 68
                Structur_0A = "Abrechnung5_UnitOfCurrency"
            Case 69
                Structur_0A = "Abrechnung5_UnitPriceOfHolz"
            Case 70
                Structur_0A = "Abrechnung5_Holz"
            Case 71
                Structur_0A = "Abrechnung5_Kunde"
            Case 72
                Structur_0A = "Abrechnung5_Vertrag"
            Case 73
                Structur_0A = "Abrechnung6_UnitOfCurrency"
            Case 74
                Structur_0A = "Abrechnung6_UnitPriceOfHolz"
            Case 75
                Structur_0A = "Abrechnung6_Holz"
            Case 76
                Structur_0A = "Abrechnung6_Kunde"
            Case 77
                Structur_0A = "Abrechnung6_Vertrag"
            Case 78
                Structur_0A = "Abrechnung7_UnitOfCurrency"
            Case 79
                Structur_0A = "Abrechnung7_UnitPriceOfHolz"
            Case 80
                Structur_0A = "Abrechnung7_Holz"
            Case 81
                Structur_0A = "Abrechnung7_Kunde"
            Case 82
                Structur_0A = "Abrechnung7_Vertrag"
            Case 83
                Structur_0A = "Abrechnung8_UnitOfCurrency"
            Case 84
                Structur_0A = "Abrechnung8_UnitPriceOfHolz"
            Case 85
                Structur_0A = "Abrechnung8_Holz"
            Case 86
                Structur_0A = "Abrechnung8_Kunde"
            Case 87
                Structur_0A = "Abrechnung8_Vertrag"
            Case 88
                Structur_0A = "L_UnitOfCurrency"
            Case 89
                Structur_0A = "L_UnitPrice"
            ' Run reads L_Holz only for SCHICHT rows.
            Case 90
                Structur_0A = "L_Holz"
            Case 91
                Structur_0A = "Zustext1"
            Case 92
                Structur_0A = "Zustext2"
            Case 93
                Structur_0A = "Zustext3"
            Case 94
                Structur_0A = "Zustext4"
            Case 95
                Structur_0A = "Zustext5"
            ' Coordinate1 and Coordinate2 give the position of a pile that Run creates from this
            ' row.
            Case 96
                Structur_0A = "Coordinate1"
            Case 97
                Structur_0A = "Coordinate2"
            Case 98
                Structur_0A = "Produkt"
            Case 99
                Structur_0A = "Objekt"
            Case 100
                Structur_0A = "Projekt"
            Case 101
                Structur_0A = "Auftrag"
            Case 102
                Structur_0A = "Verfahren"
            ' Polternummer names the pile the row belongs to. An empty value leaves ID_POLTER
            ' null.
            Case 103
                Structur_0A = "Polternummer"
            ' Listenart selects the list type. When it matches nothing, the import object's type
            ' is used.
            Case 104
                Structur_0A = "Listenart"
            Case 105
                Structur_0A = "Verkaufsart"
        End Select

    End Function

    ''' <summary>
    ''' SCHICHT lines have no bark columns, so Run skips the Entrindung lookup for them, and
    ''' CheckTbl does not check it.
    ''' </summary>
    Private Function Structur_0B(j As Integer) As String
        Structur_0B = ""

        Dim j1 As Integer
        Select Case j
            Case -1
                'Spaltennamen setzen
                _dsWFP.Tables.Add(New DataTable("SCHICHT"))
                ' 200 positions are probed, and only 1 to 109 are named.
                For j1 = 1 To 200
                    If Structur_0B(j1) <> "" Then
                        _dsWFP.Tables("SCHICHT").Columns.Add(Structur_0B(j1), GetType(String))
                    End If
                Next


            Case 1
                Structur_0B = "LOS"
            Case 2
                Structur_0B = "StammeNumber"
            Case 3
                Structur_0B = "Holzart"
            Case 4
                Structur_0B = "Sorte"
            Case 5
                Structur_0B = "Gueteklasse"
            Case 6
                Structur_0B = "Staerkeklasse"
            Case 7
                Structur_0B = "Lange"
            ' Raummeter supplies MENGE of stacked rows, and UFakt_Rm, the next field, supplies the
            ' factor.
            Case 8
                Structur_0B = "Raummeter"
            Case 9
                Structur_0B = "UFakt_Rm"
            ' Kubatur is field 10 here.
            Case 10
                Structur_0B = "Kubatur"
            Case 11
                Structur_0B = "Klammerstamm"
            Case 12
                Structur_0B = "Nutzungsart"
            Case 13
                Structur_0B = "Kalamitat"
            Case 14
                Structur_0B = "Stammbemerkung"
            Case 15
                Structur_0B = "WaggonNr"
            Case 16
                Structur_0B = "Farbe"
            Case 17
                Structur_0B = "Angebot"
            Case 18
                Structur_0B = "Spalt_PERC"
            Case 19
                Structur_0B = "Messverfahren"
            Case 20
                Structur_0B = "MengenEinh"
            Case 21
                Structur_0B = "ESTMerkm"
            Case 22
                Structur_0B = "Zugangsart"
            Case 23
                Structur_0B = "Abgangsart"
            Case 24
                Structur_0B = "Rueckezustand"
            Case 25
                Structur_0B = "Frei1"
            Case 26
                Structur_0B = "Frei2"
            Case 27
                Structur_0B = "Frei3"
            Case 28
                Structur_0B = "Frei4"
            Case 29
                Structur_0B = "Frei5"
            Case 30
                Structur_0B = "Quasator_1"
            Case 31
                Structur_0B = "Quasator_2"
            Case 32
                Structur_0B = "Quasator_3"
            Case 33
                Structur_0B = "Quasator_4"
            Case 34
                Structur_0B = "Quasator_5"
            Case 35
                Structur_0B = "Quasator_6"
            Case 36
                Structur_0B = "UFakt_Ato"
            Case 37
                Structur_0B = "UFakt_LUT"
            Case 38
                Structur_0B = "UFakt_Stk100"
            Case 39
                Structur_0B = "UnitOfCurrency"
            Case 40
                Structur_0B = "UnitPriceOfHolz"
            Case 41
                Structur_0B = "HolzUnit"
            Case 42
                Structur_0B = "Kunde"
            Case 43
                Structur_0B = "Vertrag"
            Case 44
                Structur_0B = "Abrechnung1_UnitOfCurrency"
            Case 45
                Structur_0B = "Abrechnung1_UnitPriceOfHolz"
            Case 46
                Structur_0B = "Abrechnung1_Holz"
            Case 47
                Structur_0B = "Abrechnung1_Kunde"
            Case 48
                Structur_0B = "Abrechnung1_Vertrag"
            Case 49
                Structur_0B = "Abrechnung2_UnitOfCurrency"
            Case 50
                Structur_0B = "Abrechnung2_UnitPriceOfHolz"
            Case 51
                Structur_0B = "Abrechnung2_Holz"
            Case 52
                Structur_0B = "Abrechnung2_Kunde"
            Case 53
                Structur_0B = "Abrechnung2_Vertrag"
            Case 54
                Structur_0B = "Abrechnung3_UnitOfCurrency"
            Case 55
                Structur_0B = "Abrechnung3_UnitPriceOfHolz"
            Case 56
                Structur_0B = "Abrechnung3_Holz"
            Case 57
                Structur_0B = "Abrechnung3_Kunde"
            Case 58
                Structur_0B = "Abrechnung3_Vertrag"
            Case 59
                Structur_0B = "Abrechnung4_UnitOfCurrency"
            Case 60
                Structur_0B = "Abrechnung4_UnitPriceOfHolz"
            Case 61
                Structur_0B = "Abrechnung4_Holz"
            Case 62
                Structur_0B = "Abrechnung4_Kunde"
            Case 63
                Structur_0B = "Abrechnung4_Vertrag"
            Case 64
                Structur_0B = "Abrechnung5_UnitOfCurrency"
            Case 65
                Structur_0B = "Abrechnung5_UnitPriceOfHolz"
            Case 66
                Structur_0B = "Abrechnung5_Holz"
            Case 67
                Structur_0B = "Abrechnung5_Kunde"
            Case 68
                Structur_0B = "Abrechnung5_Vertrag"
            Case 69
                Structur_0B = "Abrechnung6_UnitOfCurrency"
            Case 70
                Structur_0B = "Abrechnung6_UnitPriceOfHolz"
            Case 71
                Structur_0B = "Abrechnung6_Holz"
            Case 72
                Structur_0B = "Abrechnung6_Kunde"
            Case 73
                Structur_0B = "Abrechnung6_Vertrag"
            Case 74
                Structur_0B = "Abrechnung7_UnitOfCurrency"
            Case 75
                Structur_0B = "Abrechnung7_UnitPriceOfHolz"
            Case 76
                Structur_0B = "Abrechnung7_Holz"
            Case 77
                Structur_0B = "Abrechnung7_Kunde"
            Case 78
                Structur_0B = "Abrechnung7_Vertrag"
            Case 79
                Structur_0B = "Abrechnung8_UnitOfCurrency"
            Case 80
                Structur_0B = "Abrechnung8_UnitPriceOfHolz"
            Case 81
                Structur_0B = "Abrechnung8_Holz"
            Case 82
                Structur_0B = "Abrechnung8_Kunde"
            Case 83
                Structur_0B = "Abrechnung8_Vertrag"
            Case 84
                Structur_0B = "L_UnitOfCurrency"
            Case 85
                Structur_0B = "L_UnitPrice"
            Case 86
                Structur_0B = "L_Holz"
            Case 87
                Structur_0B = "Zustext1"
            Case 88
                Structur_0B = "Zustext2"
            Case 89
                Structur_0B = "Zustext3"
            Case 90
                Structur_0B = "Zustext4"
            Case 91
                Structur_0B = "Zustext5"
            Case 92
                Structur_0B = "Coordinate1"
            Case 93
                Structur_0B = "Coordinate2"
            Case 94
                Structur_0B = "Produkt"
            Case 95
                Structur_0B = "Objekt"
            Case 96
                Structur_0B = "Projekt"
            Case 97
                Structur_0B = "Auftrag"
            Case 98
                Structur_0B = "Verfahren"
            Case 99
                Structur_0B = "Polternummer"
            ' Durchmesser becomes DM of stacked rows.
            Case 100
                Structur_0B = "Durchmesser"
            ' Run does not read Stueckzahl, so STK of stacked rows stays NULL.
            Case 101
                Structur_0B = "Stueckzahl"
            Case 102
                Structur_0B = "Listenart"
            Case 103
                Structur_0B = "Verkaufsart"
            Case 104
                Structur_0B = "Stapellaenge"
            Case 105
                Structur_0B = "Korrektur"
            ' Positions 106 to 109 feed the quantity overrides and TROCKEN of SCHICHT rows.
            Case 106
                Structur_0B = "Menge_Lutro"
            Case 107
                Structur_0B = "Trockenprozent"
            Case 108
                Structur_0B = "Menge_Atto"
            Case 109
                Structur_0B = "Menge_MWH"
        End Select

    End Function


    ''' <summary>
    ''' Weight lines have no bark, length or diameter columns, so those HAB fields stay NULL for
    ''' GEWICHT rows.
    ''' </summary>
    Private Function Structur_0D(j As Integer) As String
        Structur_0D = ""

        Dim j1 As Integer
        Select Case j
            Case -1
                'Spaltennamen setzen
                _dsWFP.Tables.Add(New DataTable("GEWICHT"))
                ' 200 positions are probed, and only 1 to 103 are named.
                For j1 = 1 To 200
                    If Structur_0D(j1) <> "" Then
                        _dsWFP.Tables("GEWICHT").Columns.Add(Structur_0D(j1), GetType(String))
                    End If
                Next


            Case 1
                Structur_0D = "LOS"
            Case 2
                Structur_0D = "StammeNumber"
            Case 3
                Structur_0D = "Holzart"
            Case 4
                Structur_0D = "Sorte"
            Case 5
                Structur_0D = "Gueteklasse"
            Case 6
                Structur_0D = "Staerkeklasse"
            ' Gewicht supplies MENGE of weight rows, and UFakt_Ato the factor.
            Case 7
                Structur_0D = "Gewicht"
            Case 8
                Structur_0D = "UFakt_Ato"
            ' Kubatur is field 9 here.
            Case 9
                Structur_0D = "Kubatur"
            Case 10
                Structur_0D = "Klammerstamm"
            Case 11
                Structur_0D = "Nutzungsart"
            Case 12
                Structur_0D = "Kalamitat"
            Case 13
                Structur_0D = "Stammbemerkung"
            Case 14
                Structur_0D = "WaggonNr"
            Case 15
                Structur_0D = "Farbe"
            Case 16
                Structur_0D = "Angebot"
            Case 17
                Structur_0D = "Spalt_PERC"
            Case 18
                Structur_0D = "Messverfahren"
            Case 19
                Structur_0D = "MengenEinh"
            Case 20
                Structur_0D = "ESTMerkm"
            Case 21
                Structur_0D = "Zugangsart"
            Case 22
                Structur_0D = "Abgangsart"
            Case 23
                Structur_0D = "Rueckezustand"
            Case 24
                Structur_0D = "Frei1"
            Case 25
                Structur_0D = "Frei2"
            Case 26
                Structur_0D = "Frei3"
            Case 27
                Structur_0D = "Frei4"
            Case 28
                Structur_0D = "Frei5"
            Case 29
                Structur_0D = "Quasator_1"
            Case 30
                Structur_0D = "Quasator_2"
            Case 31
                Structur_0D = "Quasator_3"
            Case 32
                Structur_0D = "Quasator_4"
            Case 33
                Structur_0D = "Quasator_5"
            Case 34
                Structur_0D = "Quasator_6"
            Case 35
                Structur_0D = "UFakt_Rm"
            Case 36
                Structur_0D = "UFakt_LUT"
            Case 37
                Structur_0D = "UFakt_Stk100"
            Case 38
                Structur_0D = "UnitOfCurrency"
            Case 39
                Structur_0D = "UnitPriceOfHolz"
            Case 40
                Structur_0D = "HolzUnit"
            Case 41
                Structur_0D = "Kunde"
            Case 42
                Structur_0D = "Vertrag"
            Case 43
                Structur_0D = "Abrechnung1_UnitOfCurrency"
            Case 44
                Structur_0D = "Abrechnung1_UnitPriceOfHolz"
            Case 45
                Structur_0D = "Abrechnung1_Holz"
            Case 46
                Structur_0D = "Abrechnung1_Kunde"
            Case 47
                Structur_0D = "Abrechnung1_Vertrag"
            Case 48
                Structur_0D = "Abrechnung2_UnitOfCurrency"
            Case 49
                Structur_0D = "Abrechnung2_UnitPriceOfHolz"
            Case 50
                Structur_0D = "Abrechnung2_Holz"
            Case 51
                Structur_0D = "Abrechnung2_Kunde"
            Case 52
                Structur_0D = "Abrechnung2_Vertrag"
            Case 53
                Structur_0D = "Abrechnung3_UnitOfCurrency"
            Case 54
                Structur_0D = "Abrechnung3_UnitPriceOfHolz"
            Case 55
                Structur_0D = "Abrechnung3_Holz"
            Case 56
                Structur_0D = "Abrechnung3_Kunde"
            Case 57
                Structur_0D = "Abrechnung3_Vertrag"
            Case 58
                Structur_0D = "Abrechnung4_UnitOfCurrency"
            Case 59
                Structur_0D = "Abrechnung4_UnitPriceOfHolz"
            Case 60
                Structur_0D = "Abrechnung4_Holz"
            Case 61
                Structur_0D = "Abrechnung4_Kunde"
            Case 62
                Structur_0D = "Abrechnung4_Vertrag"
            Case 63
                Structur_0D = "Abrechnung5_UnitOfCurrency"
            Case 64
                Structur_0D = "Abrechnung5_UnitPriceOfHolz"
            Case 65
                Structur_0D = "Abrechnung5_Holz"
            Case 66
                Structur_0D = "Abrechnung5_Kunde"
            Case 67
                Structur_0D = "Abrechnung5_Vertrag"
            Case 68
                Structur_0D = "Abrechnung6_UnitOfCurrency"
            Case 69
                Structur_0D = "Abrechnung6_UnitPriceOfHolz"
            Case 70
                Structur_0D = "Abrechnung6_Holz"
            Case 71
                Structur_0D = "Abrechnung6_Kunde"
            Case 72
                Structur_0D = "Abrechnung6_Vertrag"
            Case 73
                Structur_0D = "Abrechnung7_UnitOfCurrency"
            Case 74
                Structur_0D = "Abrechnung7_UnitPriceOfHolz"
            Case 75
                Structur_0D = "Abrechnung7_Holz"
            Case 76
                Structur_0D = "Abrechnung7_Kunde"
            Case 77
                Structur_0D = "Abrechnung7_Vertrag"
            Case 78
                Structur_0D = "Abrechnung8_UnitOfCurrency"
            Case 79
                Structur_0D = "Abrechnung8_UnitPriceOfHolz"
            Case 80
                Structur_0D = "Abrechnung8_Holz"
            Case 81
                Structur_0D = "Abrechnung8_Kunde"
            Case 82
                Structur_0D = "Abrechnung8_Vertrag"
            Case 83
                Structur_0D = "L_UnitOfCurrency"
            Case 84
                Structur_0D = "L_UnitPrice"
            Case 85
                Structur_0D = "L_Holz"
            Case 86
                Structur_0D = "Zustext1"
            Case 87
                Structur_0D = "Zustext2"
            Case 88
                Structur_0D = "Zustext3"
            Case 89
                Structur_0D = "Zustext4"
            Case 90
                Structur_0D = "Zustext5"
            Case 91
                Structur_0D = "Coordinate1"
            Case 92
                Structur_0D = "Coordinate2"
            Case 93
                Structur_0D = "Produkt"
            Case 94
                Structur_0D = "Objekt"
            Case 95
                Structur_0D = "Projekt"
            Case 96
                Structur_0D = "Auftrag"
            Case 97
                Structur_0D = "Verfahren"
            Case 98
                Structur_0D = "Polternummer"
            Case 99
                Structur_0D = "Listenart"
            Case 100
                Structur_0D = "Verkaufsart"
            ' Trockenprozent is passed to TROCKEN as raw text for weight rows, not through Num.
            Case 101
                Structur_0D = "Trockenprozent"
            ' Menge_SRm and Menge_MWH override the SRM and MWH quantities of weight rows.
            Case 102
                Structur_0D = "Menge_SRm"
            Case 103
                Structur_0D = "Menge_MWH"
        End Select

    End Function

    ''' <summary>
    ''' Sum lines put Stueck, DDurchmesser and GesamtL at 7 to 9 and have no bark columns.
    ''' </summary>
    Private Function Structur_0E(j As Integer) As String
        Structur_0E = ""

        Dim j1 As Integer
        Select Case j
            Case -1
                'Spaltennamen setzen
                _dsWFP.Tables.Add(New DataTable("SUMMEN"))
                ' 150 positions are probed, and only 1 to 102 are named.
                For j1 = 1 To 150
                    If Structur_0E(j1) <> "" Then
                        _dsWFP.Tables("SUMMEN").Columns.Add(Structur_0E(j1), GetType(String))
                    End If
                Next
            Case 1
                Structur_0E = "LOS"
            Case 2
                Structur_0E = "StammeNumber"
            Case 3
                Structur_0E = "Holzart"
            Case 4
                Structur_0E = "Sorte"
            Case 5
                Structur_0E = "Gueteklasse"
            Case 6
                Structur_0E = "Staerkeklasse"
            Case 7
                Structur_0E = "Stueck"
            ' DDurchmesser becomes DM and GesamtL becomes LAENGE of SUMMEN rows.
            Case 8
                Structur_0E = "DDurchmesser"
            Case 9
                Structur_0E = "GesamtL"
            Case 10
                Structur_0E = "Kubatur"
            Case 11
                Structur_0E = "Klammerstamm"
            Case 12
                Structur_0E = "Nutzungsart"
            Case 13
                Structur_0E = "Kalamitat"
            Case 14
                Structur_0E = "Stammbemerkung"
            Case 15
                Structur_0E = "WaggonNr"
            Case 16
                Structur_0E = "Farbe"
            Case 17
                Structur_0E = "Angebot"
            Case 18
                Structur_0E = "Spalt_PERC"
            Case 19
                Structur_0E = "Messverfahren"
            Case 20
                Structur_0E = "MengenEinh"
            Case 21
                Structur_0E = "ESTMerkm"
            Case 22
                Structur_0E = "Zugangsart"
            Case 23
                Structur_0E = "Abgangsart"
            Case 24
                Structur_0E = "Rueckezustand"
            Case 25
                Structur_0E = "Frei1"
            Case 26
                Structur_0E = "Frei2"
            Case 27
                Structur_0E = "Frei3"
            Case 28
                Structur_0E = "Frei4"
            Case 29
                Structur_0E = "Frei5"
            Case 30
                Structur_0E = "Quasator_1"
            Case 31
                Structur_0E = "Quasator_2"
            Case 32
                Structur_0E = "Quasator_3"
            Case 33
                Structur_0E = "Quasator_4"
            Case 34
                Structur_0E = "Quasator_5"
            Case 35
                Structur_0E = "Quasator_6"
            Case 36
                Structur_0E = "UFakt_Rm"
            Case 37
                Structur_0E = "UFakt_Ato"
            Case 38
                Structur_0E = "UFakt_LUT"
            Case 39
                Structur_0E = "UFakt_Stk100"
            Case 40
                Structur_0E = "UnitOfCurrency"
            Case 41
                Structur_0E = "UnitPriceOfHolz"
            Case 42
                Structur_0E = "HolzUnit"
            Case 43
                Structur_0E = "Kunde"
            Case 44
                Structur_0E = "Vertrag"
            Case 45
                Structur_0E = "Abrechnung1_UnitOfCurrency"
            Case 46
                Structur_0E = "Abrechnung1_UnitPriceOfHolz"
            Case 47
                Structur_0E = "Abrechnung1_Holz"
            Case 48
                Structur_0E = "Abrechnung1_Kunde"
            Case 49
                Structur_0E = "Abrechnung1_Vertrag"
            Case 50
                Structur_0E = "Abrechnung2_UnitOfCurrency"
            Case 51
                Structur_0E = "Abrechnung2_UnitPriceOfHolz"
            Case 52
                Structur_0E = "Abrechnung2_Holz"
            Case 53
                Structur_0E = "Abrechnung2_Kunde"
            Case 54
                Structur_0E = "Abrechnung2_Vertrag"
            Case 55
                Structur_0E = "Abrechnung3_UnitOfCurrency"
            Case 56
                Structur_0E = "Abrechnung3_UnitPriceOfHolz"
            Case 57
                Structur_0E = "Abrechnung3_Holz"
            Case 58
                Structur_0E = "Abrechnung3_Kunde"
            Case 59
                Structur_0E = "Abrechnung3_Vertrag"
            Case 60
                Structur_0E = "Abrechnung4_UnitOfCurrency"
            Case 61
                Structur_0E = "Abrechnung4_UnitPriceOfHolz"
            Case 62
                Structur_0E = "Abrechnung4_Holz"
            Case 63
                Structur_0E = "Abrechnung4_Kunde"
            Case 64
                Structur_0E = "Abrechnung4_Vertrag"
            Case 65
                Structur_0E = "Abrechnung5_UnitOfCurrency"
            Case 66
                Structur_0E = "Abrechnung5_UnitPriceOfHolz"
            Case 67
                Structur_0E = "Abrechnung5_Holz"
            Case 68
                Structur_0E = "Abrechnung5_Kunde"
            Case 69
                Structur_0E = "Abrechnung5_Vertrag"
            Case 70
                Structur_0E = "Abrechnung6_UnitOfCurrency"
            Case 71
                Structur_0E = "Abrechnung6_UnitPriceOfHolz"
            Case 72
                Structur_0E = "Abrechnung6_Holz"
            Case 73
                Structur_0E = "Abrechnung6_Kunde"
            Case 74
                Structur_0E = "Abrechnung6_Vertrag"
            Case 75
                Structur_0E = "Abrechnung7_UnitOfCurrency"
            Case 76
                Structur_0E = "Abrechnung7_UnitPriceOfHolz"
            Case 77
                Structur_0E = "Abrechnung7_Holz"
            Case 78
                Structur_0E = "Abrechnung7_Kunde"
            Case 79
                Structur_0E = "Abrechnung7_Vertrag"
            Case 80
                Structur_0E = "Abrechnung8_UnitOfCurrency"
            Case 81
                Structur_0E = "Abrechnung8_UnitPriceOfHolz"
            Case 82
                Structur_0E = "Abrechnung8_Holz"
            Case 83
                Structur_0E = "Abrechnung8_Kunde"
            Case 84
                Structur_0E = "Abrechnung8_Vertrag"
            Case 85
                Structur_0E = "L_UnitOfCurrency"
            Case 86
                Structur_0E = "L_UnitPrice"
            Case 87
                Structur_0E = "L_Holz"
            Case 88
                Structur_0E = "Zustext1"
            Case 89
                Structur_0E = "Zustext2"
            Case 90
                Structur_0E = "Zustext3"
            Case 91
                Structur_0E = "Zustext4"
            Case 92
                Structur_0E = "Zustext5"
            Case 93
                Structur_0E = "Coordinate1"
            Case 94
                Structur_0E = "Coordinate2"
            Case 95
                Structur_0E = "Produkt"
            Case 96
                Structur_0E = "Objekt"
            Case 97
                Structur_0E = "Projekt"
            Case 98
                Structur_0E = "Auftrag"
            Case 99
                Structur_0E = "Verfahren"
            Case 100
                Structur_0E = "Polternummer"
            Case 101
                Structur_0E = "Listenart"
            Case 102
                Structur_0E = "Verkaufsart"
        End Select

    End Function


    ''' <summary>
    ''' 0F lines put MantelGroup first and have no length or diameter. From Stueck on, each column
    ''' sits one position lower than in 0A, while Verkaufsart stays at 105.
    ''' </summary>
    Private Function Structur_0F(j As Integer) As String
        Structur_0F = ""

        Dim j1 As Integer
        Select Case j
            Case -1
                'Spaltennamen setzen
                _dsWFP.Tables.Add(New DataTable("MANTELVERMESSUNG"))
                ' 150 positions are probed, so Verkaufsart at 105 is still created.
                For j1 = 1 To 150
                    If Structur_0F(j1) <> "" Then
                        _dsWFP.Tables("MANTELVERMESSUNG").Columns.Add(Structur_0F(j1), GetType(String))
                    End If
                Next
            ' MantelGroup ties the line to the HAB_MANTEL group built from the 0G lines with the
            ' same text.
            Case 1
                Structur_0F = "MantelGroup"
            Case 2
                Structur_0F = "LOS"
            Case 3
                Structur_0F = "StammeNumber"
            Case 4
                Structur_0F = "Holzart"
            Case 5
                Structur_0F = "Sorte"
            Case 6
                Structur_0F = "Gueteklasse"
            Case 7
                Structur_0F = "Staerkeklasse"
            Case 8
                Structur_0F = "Entrindung"
            Case 9
                Structur_0F = "Rinde"
            Case 10
                Structur_0F = "TypeOfRinde"
            Case 11
                Structur_0F = "Stueck"
            Case 12
                Structur_0F = "Kubatur"
            Case 13
                Structur_0F = "Klammerstamm"
            Case 14
                Structur_0F = "Nutzungsart"
            Case 15
                Structur_0F = "Kalamitat"
            Case 16
                Structur_0F = "Stammbemerkung"
            Case 17
                Structur_0F = "WaggonNr"
            Case 18
                Structur_0F = "Farbe"
            Case 19
                Structur_0F = "Angebot"
            Case 20
                Structur_0F = "Spalt_PERC"
            Case 21
                Structur_0F = "Messverfahren"
            Case 22
                Structur_0F = "MengenEinh"
            Case 23
                Structur_0F = "ESTMerkm"
            Case 24
                Structur_0F = "Zugangsart"
            Case 25
                Structur_0F = "Abgangsart"
            Case 26
                Structur_0F = "Rueckezustand"
            Case 27
                Structur_0F = "Frei1"
            Case 28
                Structur_0F = "Frei2"
            Case 29
                Structur_0F = "Frei3"
            Case 30
                Structur_0F = "Frei4"
            Case 31
                Structur_0F = "Frei5"
            Case 32
                Structur_0F = "Quasator_1"
            Case 33
                Structur_0F = "Quasator_2"
            Case 34
                Structur_0F = "Quasator_3"
            Case 35
                Structur_0F = "Quasator_4"
            Case 36
                Structur_0F = "Quasator_5"
            Case 37
                Structur_0F = "Quasator_6"
            Case 38
                Structur_0F = "UFakt_Rm"
            Case 39
                Structur_0F = "UFakt_Ato"
            Case 40
                Structur_0F = "UFakt_LUT"
            Case 41
                Structur_0F = "UFakt_Stk100"
            Case 42
                Structur_0F = "UnitOfCurrency"
            Case 43
                Structur_0F = "UnitPriceOfHolz"
            Case 44
                Structur_0F = "HolzUnit"
            Case 45
                Structur_0F = "Kunde"
            Case 46
                Structur_0F = "Vertrag"
            Case 47
                Structur_0F = "Abrechnung1_UnitOfCurrency"
            Case 48
                Structur_0F = "Abrechnung1_UnitPriceOfHolz"
            Case 49
                Structur_0F = "Abrechnung1_Holz"
            Case 50
                Structur_0F = "Abrechnung1_Kunde"
            Case 51
                Structur_0F = "Abrechnung1_Vertrag"
            Case 52
                Structur_0F = "Abrechnung2_UnitOfCurrency"
            Case 53
                Structur_0F = "Abrechnung2_UnitPriceOfHolz"
            Case 54
                Structur_0F = "Abrechnung2_Holz"
            Case 55
                Structur_0F = "Abrechnung2_Kunde"
            Case 56
                Structur_0F = "Abrechnung2_Vertrag"
            Case 57
                Structur_0F = "Abrechnung3_UnitOfCurrency"
            Case 58
                Structur_0F = "Abrechnung3_UnitPriceOfHolz"
            Case 59
                Structur_0F = "Abrechnung3_Holz"
            Case 60
                Structur_0F = "Abrechnung3_Kunde"
            Case 61
                Structur_0F = "Abrechnung3_Vertrag"
            Case 62
                Structur_0F = "Abrechnung4_UnitOfCurrency"
            Case 63
                Structur_0F = "Abrechnung4_UnitPriceOfHolz"
            Case 64
                Structur_0F = "Abrechnung4_Holz"
            Case 65
                Structur_0F = "Abrechnung4_Kunde"
            Case 66
                Structur_0F = "Abrechnung4_Vertrag"
            Case 67
                Structur_0F = "Abrechnung5_UnitOfCurrency"
            Case 68
                Structur_0F = "Abrechnung5_UnitPriceOfHolz"
            Case 69
                Structur_0F = "Abrechnung5_Holz"
            Case 70
                Structur_0F = "Abrechnung5_Kunde"
            Case 71
                Structur_0F = "Abrechnung5_Vertrag"
            Case 72
                Structur_0F = "Abrechnung6_UnitOfCurrency"
            Case 73
                Structur_0F = "Abrechnung6_UnitPriceOfHolz"
            Case 74
                Structur_0F = "Abrechnung6_Holz"
            Case 75
                Structur_0F = "Abrechnung6_Kunde"
            Case 76
                Structur_0F = "Abrechnung6_Vertrag"
            Case 77
                Structur_0F = "Abrechnung7_UnitOfCurrency"
            Case 78
                Structur_0F = "Abrechnung7_UnitPriceOfHolz"
            Case 79
                Structur_0F = "Abrechnung7_Holz"
            Case 80
                Structur_0F = "Abrechnung7_Kunde"
            Case 81
                Structur_0F = "Abrechnung7_Vertrag"
            Case 82
                Structur_0F = "Abrechnung8_UnitOfCurrency"
            Case 83
                Structur_0F = "Abrechnung8_UnitPriceOfHolz"
            Case 84
                Structur_0F = "Abrechnung8_Holz"
            Case 85
                Structur_0F = "Abrechnung8_Kunde"
            Case 86
                Structur_0F = "Abrechnung8_Vertrag"
            Case 87
                Structur_0F = "L_UnitOfCurrency"
            Case 88
                Structur_0F = "L_UnitPrice"
            Case 89
                Structur_0F = "L_Holz"
            Case 90
                Structur_0F = "Zustext1"
            Case 91
                Structur_0F = "Zustext2"
            Case 92
                Structur_0F = "Zustext3"
            Case 93
                Structur_0F = "Zustext4"
            Case 94
                Structur_0F = "Zustext5"
            Case 95
                Structur_0F = "Coordinate1"
            Case 96
                Structur_0F = "Coordinate2"
            Case 97
                Structur_0F = "Produkt"
            Case 98
                Structur_0F = "Objekt"
            Case 99
                Structur_0F = "Projekt"
            Case 100
                Structur_0F = "Auftrag"
            Case 101
                Structur_0F = "Verfahren"
            Case 102
                Structur_0F = "Polternummer"
            Case 103
                Structur_0F = "Listenart"
            ' Position 104 has no name, so that field of a 0F line is dropped.
            Case 105
                Structur_0F = "Verkaufsart"
        End Select

    End Function

    ''' <summary>
    ''' MANTEL lines each describe one shell entry: MantelGroup, five codes, the bark value, length,
    ''' diameter, pieces and Kubatur. All of these go into HAB_MANTEL.
    ''' </summary>
    Private Function Structur_0G(j As Integer) As String
        Structur_0G = ""

        Dim j1 As Integer
        Select Case j
            Case -1
                'Spaltennamen setzen
                _dsWFP.Tables.Add(New DataTable("MANTEL"))
                ' Positions 1 to 20 are probed, and only 1 to 11 carry names.
                For j1 = 1 To 20
                    If Structur_0G(j1) <> "" Then
                        _dsWFP.Tables("MANTEL").Columns.Add(Structur_0G(j1), GetType(String))
                    End If
                Next
            ' The same MantelGroup text may appear on several lines. Within one run they share one
            ' MANTEL_ID.
            Case 1
                Structur_0G = "MantelGroup"
            Case 2
                Structur_0G = "Holzart"
            Case 3
                Structur_0G = "Sorte"
            Case 4
                Structur_0G = "Gueteklasse"
            Case 5
                Structur_0G = "Staerkeklasse"
            Case 6
                Structur_0G = "Entrindung"
            Case 7
                Structur_0G = "Rinde"
            Case 8
                Structur_0G = "Lange"
            Case 9
                Structur_0G = "Durchmesser"
            Case 10
                Structur_0G = "Stueck"
            Case 11
                Structur_0G = "Kubatur"
        End Select

    End Function


    ''' <summary>
    ''' 1A lines fill the HAB table, which Run does not read itself. Only the DataSet handed to the
    ''' import object carries it on.
    ''' </summary>
    Private Function Structur_1A(j As Integer) As String
        Structur_1A = ""

        Dim j1 As Integer

        Select Case j
            Case -1
                'Spaltennamen setzen
                _dsWFP.Tables.Add(New DataTable("HAB"))
                ' 20 positions are probed, and only 1 to 6 are named.
                For j1 = 1 To 20
                    If Structur_1A(j1) <> "" Then
                        _dsWFP.Tables("HAB").Columns.Add(Structur_1A(j1), GetType(String))
                    End If
                Next


            Case 1
                Structur_1A = "Name"
            Case 2
                Structur_1A = "Datum"
            Case 3
                Structur_1A = "Listenart"
            Case 4
                Structur_1A = "Bemerkung"
            Case 5
                Structur_1A = "Mandant"
            Case 6
                Structur_1A = "Gesperrt"
        End Select

    End Function


    ''' <summary>
    ''' In Run, 1B lines become lots: LOS is the lot number, and DateOfLos is the date given to a
    ''' newly created lot.
    ''' </summary>
    Private Function Structur_1B(j As Integer) As String
        Structur_1B = ""

        Dim j1 As Integer


        Select Case j
            Case -1
                'Spaltennamen setzen
                _dsWFP.Tables.Add(New DataTable("LOS"))
                ' 50 positions are probed, and only 1 to 17 are named.
                For j1 = 1 To 50
                    If Structur_1B(j1) <> "" Then
                        _dsWFP.Tables("LOS").Columns.Add(Structur_1B(j1), GetType(String))
                    End If
                Next

            Case 1
                Structur_1B = "LOS"
            Case 2
                Structur_1B = "Arbeitsauftrag"
            Case 3
                Structur_1B = "ArbeitsauftragNr"
            Case 4
                Structur_1B = "Plan"
            Case 5
                Structur_1B = "Frei1"
            Case 6
                Structur_1B = "Frei2"
            Case 7
                Structur_1B = "Frei3"
            Case 8
                Structur_1B = "Frei4"
            Case 9
                Structur_1B = "Frei5"
            Case 10
                Structur_1B = "Frei6"
            Case 11
                Structur_1B = "Frei7"
            Case 12
                Structur_1B = "Frei8"
            Case 13
                Structur_1B = "Frei9"
            Case 14
                Structur_1B = "Frei10"
            ' DateOfLos is read as dd.MM.yyyy by Dat1.
            Case 15
                Structur_1B = "DateOfLos"
            Case 16
                Structur_1B = "BemerkungOfLos"
            Case 17
                Structur_1B = "Listenart"

        End Select

    End Function

    ''' <summary>
    ''' 1D lines fill HAB_ZUS, which Run does not read itself.
    ''' </summary>
    Private Function Structur_1D(j As Integer) As String
        Structur_1D = ""

        Dim j1 As Integer

        Select Case j
            Case -1
                'Spaltennamen setzen
                _dsWFP.Tables.Add(New DataTable("HAB_ZUS"))
                ' 50 positions are probed, and only 1 to 30 are named.
                For j1 = 1 To 50
                    If Structur_1D(j1) <> "" Then
                        _dsWFP.Tables("HAB_ZUS").Columns.Add(Structur_1D(j1), GetType(String))
                    End If
                Next

            Case 1
                Structur_1D = "Zusatzkopf1"
            Case 2
                Structur_1D = "Zusatzkopf2"
            Case 3
                Structur_1D = "Zusatzkopf3"
            Case 4
                Structur_1D = "Zusatzkopf4"
            Case 5
                Structur_1D = "Zusatzkopf5"
            Case 6
                Structur_1D = "Zusatzkopf6"
            Case 7
                Structur_1D = "Zusatzkopf7"
            Case 8
                Structur_1D = "Zusatzkopf8"
            Case 9
                Structur_1D = "Zusatzkopf9"
            Case 10
                Structur_1D = "Zusatzkopf10"
            Case 11
                Structur_1D = "Zusatzkopf11"
            Case 12
                Structur_1D = "Zusatzkopf12"
            Case 13
                Structur_1D = "Zusatzkopf13"
            Case 14
                Structur_1D = "Zusatzkopf14"
            Case 15
                Structur_1D = "Zusatzkopf15"
            Case 16
                Structur_1D = "Datum1"
            Case 17
                Structur_1D = "Datum2"
            Case 18
                Structur_1D = "Datum3"
            Case 19
                Structur_1D = "Datum4"
            Case 20
                Structur_1D = "Datum5"
            Case 21
                Structur_1D = "Number1"
            Case 22
                Structur_1D = "Number2"
            Case 23
                Structur_1D = "Number3"
            Case 24
                Structur_1D = "Number4"
            Case 25
                Structur_1D = "Number5"
            Case 26
                Structur_1D = "Number6"
            Case 27
                Structur_1D = "Number7"
            Case 28
                Structur_1D = "Number8"
            Case 29
                Structur_1D = "Number9"
            Case 30
                Structur_1D = "Number10"

        End Select

    End Function

    ''' <summary>
    ''' Parses a number written with either a dot or a comma as decimal mark. It first finds the
    ''' current decimal separator from how 0 formats as "0.0", then turns both marks into that
    ''' separator. Under a culture that writes "0,0", "12.5" becomes "12,5" and parses as 12.5.
    ''' Empty or unparseable text gives 0.
    ''' </summary>
    Private Shared Function Num(Value As String) As Decimal

        ' Formatting 0 with the pattern 0.0 gives text whose second character is the decimal
        ' separator of the current format, such as the dot in 0.0.
        Select Case Mid(c_format.to_string(0, "0.0"), 2, 1)
            Case "."
                ' Example under a dot culture: 12,5 becomes 12.5 and parses as 12.5.
                Value = Value.Replace(",", ".")
            Case ","
                Value = Value.Replace(".", ",")
        End Select

        Try
            ' CDec parses with the current culture, which is why the separator was aligned first.
            Num = CDec(Value)
        Catch ex As Exception
            ' Any parse failure, including empty text, yields 0 instead of an exception. A stored
            ' 0 therefore looks the same as unreadable input.
            Num = 0
        End Try

    End Function

    ''' <summary>
    ''' Formats a numeric file value as an SQL literal independent of the current culture. With
    ''' NumberStyles.Float, "1.5E2" becomes "150". A thousands or decimal comma is rejected with a
    ''' FormatException.
    ''' </summary>
    Private Shared Function SqlNumber(Value As String) As String
        ' Leading and trailing spaces and a sign are accepted, and the decimal scale is kept: 2.50
        ' stays 2.50 and -3.5 stays -3.5.
        Return Decimal.Parse(Value, NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Reads dd.MM.yyyy. Fewer than three parts, or non-numeric parts, give Nothing. DateSerial
    ''' carries out-of-range days into the next month, so day 32 of month 1 comes out as day 1 of
    ''' month 2.
    ''' </summary>
    Private Shared Function Dat1(Value As String) As Date?

        ' The parts are read as day, month and year in that order. A value with more than three
        ' dot-separated parts uses only the first three.
        Dim str() As String = Split(Value, ".")
        Try
            ' The text parts convert to Integer implicitly. A non-numeric part raises an
            ' exception, which the Catch turns into Nothing.
            Dat1 = DateSerial(str(2), str(1), str(0))
        Catch ex As Exception
            Dat1 = Nothing
        End Try

    End Function

    ''' <summary>
    ''' An empty field becomes the two-character text "" so that, in the lookups, it can only match
    ''' a code or alias stored as exactly that text and never a blank entry.
    ''' </summary>
    Private Shared Function EmptyStr(Value As Object) As String

        ' Callers pass ToString results, so Value is always text here.
        If Value = "" Then
            EmptyStr = """"""
        Else
            EmptyStr = Value
        End If

    End Function

End Class
