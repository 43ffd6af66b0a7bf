' Imports one delivery from a JALVEVIA data set in one of two formats, chosen by the DN
' VERSION_ID: a saw format with one ESTPRO row per stem, and an industrial format with VDETAIL
' quantity rows. InitVar must run first. It keeps the data set and the C_Imp instance, detects the
' format and loads the lookup tables that CheckTbl matches file codes against and extends with new
' mapping rows. Run then works per delivery. In a check pass it only validates codes and
' quantities. With a header id it stores the raw rows in the JALVEVIA_* tables, hands them to
' SaveSAEGE or SaveIND to build HAB positions, and finally runs the statements those methods
' queued. SQLStr and SQLNum turn file values into SQL literals, and the ids of created positions
' gather in Ids_List for the follow-up updates and the add-on hook.
Option Explicit On

Imports System.Data
Imports Microsoft.Data.SqlClient

Imports CL = LanviVo
Imports CLG = CalbeTra
Imports DorlaVex
Imports MidetorNGcHAB
Imports MidetorNGgen
Imports ValvaLia.C_SharedFrmCore
Imports DevExpress.XtraScheduler


Partial Public Class C_Imp_JALVEVIA
    Inherits ObneZo.ImportType

    ''' <summary>
    ''' The file's tables as handed to InitVar. The same DataSet object is also assigned to
    ''' clImport.dsXML1, so both read one set of tables.
    ''' </summary>
    Dim dsJalveviaXml As New DataSet
    ''' <summary>
    ''' Lookup of T_HOLZART ids by code: the allowed master rows (ID, KURZ) followed by this model's
    ''' MODELS_IMP_T_HOZART mapping rows. CheckTbl reloads it after adding a mapping row, so later
    ''' rows of the same file see the new code.
    ''' </summary>
    Dim dtHA As DataTable
    ''' <summary>
    ''' Ids read once by InitVar, where 0 means no matching allowed row was found. Run refuses a saw
    ''' import when IdT_Me_Saege or IdT_ErfassungsartImpJalveviaSaege is 0. IdT_Me_Atto decides
    ''' whether the quantity is also passed as the extra GetUfakt argument.
    ''' </summary>
    Dim IdT_ErfassungsartSummen As Integer, IdT_ErfassungsartSchicht As Integer, IdT_Me_Atto As Integer,
        IdT_Me_Rm As Integer, IdT_Me_Fm As Integer, IdT_Me_Saege As Integer, IdT_ErfassungsartImpJalveviaSaege As Integer
    ''' <summary>
    ''' One calculator instance is reused for every position. Each use calls SetNull(True) and then
    ''' SetValue before its RM, ATTO, SRM, MWH, TRANSP and LUTRO values are read.
    ''' </summary>
    Dim clMenge_cHabUfakt As New ObneZo.c_HAB_UFakt
    ''' <summary>
    ''' The remaining lookups, all loaded by InitVar. dtGKL and dtME follow the dtHA pattern of
    ''' master rows plus model mapping rows. dtHS holds the wood-sort rules for the detected format,
    ''' dtSTKL the diameter ranges, and dtErf the capture type each T_ME row names for industrial
    ''' imports. dtReltable holds the T_RELTABLE rows for the HAB_KOPF and HAB modules at positions
    ''' 1 to 5.
    ''' </summary>
    Dim dtGKL As DataTable, dtHS As DataTable, dtSTKL As DataTable, dtME As DataTable, dtErf As DataTable,
        dtReltable As DataTable
    ''' <summary>
    ''' Holds 'SAEGE', 'IND' or an empty string. InitVar sets it from DN.VERSION_ID, and Run,
    ''' CheckTbl and both Save methods branch on it; an empty value makes InitVar return False.
    ''' </summary>
    Dim TypOfJalveviaFile As String
    ''' <summary>
    ''' Key of the import model. Every MODELS_IMP_* read and every mapping row that CheckTbl inserts
    ''' is scoped to it.
    ''' </summary>
    Dim IdModels As Integer
    ''' <summary>
    ''' The C_Imp instance passed to InitVar. It supplies ID_T_HABART, GetHabNameJALVEVIA and
    ''' SavedtFeld_JALVEVIA.
    ''' </summary>
    Dim clImport As ObneZo.C_Imp

    ''' <summary>
    ''' The fixed identifier that Run passes to C_ImportType.RunCustomImportAddOn together with the
    ''' created position ids.
    ''' </summary>
    Public Overrides ReadOnly Property AddOnId() As Integer
        Get
            Return 100002
        End Get
    End Property

    ''' <summary>
    ''' Must be called before Run or GetHabName. Returns True only when the data set has the KA, DN,
    ''' DS and KKU tables with the required columns and the DN version names one of the two formats;
    ''' only then are the lookup tables loaded. The ByRef parameters are only read, never
    ''' reassigned.
    ''' </summary>
    Function InitVar(pFileName As String, ByRef pDsEldatXML As DataSet, ByRef pClImport As ObneZo.C_Imp, pIdModels As Integer) As Boolean

        Me.dsJalveviaXml = pDsEldatXML
        Me.IdModels = pIdModels

        ' Reset first, so calling InitVar again with an unrecognised file cannot keep the format
        ' detected for an earlier one.
        TypOfJalveviaFile = ""

        Dim bolRet As Boolean = False

        ' Run and GetHabName work through this instance; it also receives the data set and the
        ' file name here.
        clImport = pClImport
        clImport.dsXML1 = dsJalveviaXml
        clImport.FileName1 = pFileName

        ' Run reads the KA key columns, the KKU name and the DN version directly, so they must
        ' exist. If any is missing, the format stays empty and the method returns False.
        If dsJalveviaXml.Tables.Contains("KA") AndAlso dsJalveviaXml.Tables.Contains("DN") AndAlso dsJalveviaXml.Tables.Contains("DS") AndAlso
            dsJalveviaXml.Tables.Contains("KKU") AndAlso dsJalveviaXml.Tables("KA").Columns.Contains("KU_UID") AndAlso
            dsJalveviaXml.Tables("KA").Columns.Contains("UA_ID") AndAlso dsJalveviaXml.Tables("KA").Columns.Contains("FUHR_ID") AndAlso
            dsJalveviaXml.Tables("KA").Columns.Contains("MESS_DAT") AndAlso dsJalveviaXml.Tables("KKU").Columns.Contains("KU_NAME") AndAlso
            dsJalveviaXml.Tables("DN").Columns.Contains("VERSION_ID") Then

            ' Only the first DN row is examined, case-insensitively and as a substring. A version
            ' containing both markers is treated as SAEGE because that test comes first.
            If InStr(UCase(dsJalveviaXml.Tables("DN").Rows(0)("VERSION_ID").ToString()), "FHPDATSAEGE") > 0 Then
                TypOfJalveviaFile = "SAEGE"
            ElseIf InStr(UCase(dsJalveviaXml.Tables("DN").Rows(0)("VERSION_ID").ToString()), "FHPDATIND") > 0 Then
                TypOfJalveviaFile = "IND"
            End If
        End If

        ' Everything below needs a recognised format. Otherwise no lookup is loaded and False is
        ' returned.
        If TypOfJalveviaFile <> "" Then

            If TypOfJalveviaFile = "SAEGE" Then

                ' The saw import needs one T_ME row and one allowed T_ERFASSUNGSART row flagged
                ' IMP_JALVEVIA_SAEGE. If either is missing, its id stays 0 and Run returns 1 without
                ' importing.
                Dim dtMe As DataTable = C_Data.Table("SELECT ID FROM T_ME WHERE IMP_JALVEVIA_SAEGE= 1")

                If dtMe.Rows.Count = 0 Then
                    IdT_Me_Saege = 0
                Else
                    IdT_Me_Saege = CInt(dtMe.Rows(0)("ID").ToString())
                End If

                dtMe = Nothing

                Dim dtErfassungsartImpJalveviaSaege As DataTable = C_Data.Table("SELECT ID FROM T_ERFASSUNGSART WHERE UNZULASSIG = 0 AND IMP_JALVEVIA_SAEGE= 1")

                If dtErfassungsartImpJalveviaSaege.Rows.Count = 0 Then
                    IdT_ErfassungsartImpJalveviaSaege = 0
                Else
                    IdT_ErfassungsartImpJalveviaSaege = CInt(dtErfassungsartImpJalveviaSaege.Rows(0)("ID").ToString())
                End If

                dtErfassungsartImpJalveviaSaege = Nothing

            End If

            ' Ids of the first allowed SUMMEN and SCHICHT capture types, or 0 when no such row
            ' exists.
            Dim sum As DataTable = C_Data.Table("Select ID FROM T_ERFASSUNGSART WHERE UNZULASSIG=0 And TYP = 'SUMMEN'")

            If sum.Rows.Count > 0 Then
                IdT_ErfassungsartSummen = CInt(sum.Rows(0)("ID"))
            Else
                IdT_ErfassungsartSummen = 0
            End If

            sum = Nothing


            Dim schi As DataTable = C_Data.Table("Select ID FROM T_ERFASSUNGSART WHERE UNZULASSIG=0 And TYP = 'SCHICHT'")

            If schi.Rows.Count > 0 Then
                IdT_ErfassungsartSchicht = CInt(schi.Rows(0)("ID"))
            Else
                IdT_ErfassungsartSchicht = 0
            End If

            schi = Nothing

            ' Reset before the lookups, so a flag without any allowed unit row leaves 0 rather
            ' than a value from an earlier InitVar call.
            IdT_Me_Atto = 0
            IdT_Me_Rm = 0
            IdT_Me_Fm = 0

            ' When several allowed units carry the same flag, only the first returned row is used.
            Dim mee As DataTable = C_Data.Table("SELECT ID FROM T_ME WHERE ISNULL(UNZULASSIG,0)=0 AND ATTO = 1")

            If mee.Rows.Count <> 0 Then IdT_Me_Atto = CInt(mee.Rows(0)("ID"))
            mee = Nothing

            mee = C_Data.Table("SELECT ID FROM T_ME WHERE ISNULL(UNZULASSIG,0)=0 AND RM = 1")

            If mee.Rows.Count <> 0 Then IdT_Me_Rm = CInt(mee.Rows(0)("ID"))
            mee = Nothing

            mee = C_Data.Table("SELECT ID FROM T_ME WHERE ISNULL(UNZULASSIG,0)=0 AND FM = 1")

            If mee.Rows.Count <> 0 Then IdT_Me_Fm = CInt(mee.Rows(0)("ID"))
            mee = Nothing

            ' UNION ALL puts master rows and model mapping rows into one two-column table: column
            ' 0 is the target id and column 1 the code. A mapping row without a target id gives an
            ' empty column 0, which CheckTbl reads as 0.
            dtHA = C_Data.Table("Select ID,KURZ FROM T_HOLZART WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL Select ID_T_HOLZART,HA FROM MODELS_IMP_T_HOZART WHERE ID_MODELS = " & IdModels)
            dtGKL = C_Data.Table("Select ID,KURZ FROM T_GKL WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL Select ID_T_GKL,GKL FROM MODELS_IMP_T_GKL WHERE ID_MODELS = " & IdModels)

            Select Case TypOfJalveviaFile
                Case "SAEGE"
                    ' The ORDER BY puts rules with a filled HA before wildcard ones, then those
                    ' with a filled GKL (and for IND a filled HS), so CheckTbl's first-match loop
                    ' tries specific rules first. The saw query returns NULL for HS, which matches
                    ' any sort.
                    dtHS = C_Data.Table("SELECT ID_T_HOLZSORTE,HA,GKL,NULL HS FROM MODELS_IMP_T_HOLZSORTE_SAEGE  WHERE ID_MODELS=" & IdModels & " ORDER BY CASE WHEN ISNULL(HA,'')='' THEN 0 ELSE 1 END DESC,CASE WHEN ISNULL(GKL,'')='' THEN 0 ELSE 1 END DESC ")
                Case "IND"
                    dtHS = C_Data.Table("SELECT ID_T_HOLZSORTE,HA,GKL,HS FROM MODELS_IMP_T_HOLZSORTE_IND  WHERE ID_MODELS=" & IdModels & " ORDER BY CASE WHEN ISNULL(HA,'')='' THEN 0 ELSE 1 END DESC,CASE WHEN ISNULL(GKL,'')='' THEN 0 ELSE 1 END DESC ,CASE WHEN ISNULL(HS,'')='' THEN 0 ELSE 1 END DESC")
            End Select

            ' NULL lower bounds sort as 0 and NULL upper bounds as 200, the same defaults CheckTbl
            ' applies. This makes the first containing range win in a predictable order.
            dtSTKL = C_Data.Table("SELECT ID_T_STKL,DM_VON,DM_BIS,ZD_VON,ZD_BIS FROM MODELS_IMP_JALVEVIA_STKL WHERE ID_MODELS = " & IdModels & " ORDER BY ISNULL(DM_VON,0),ISNULL(DM_BIS,200),ISNULL(ZD_VON,0),ISNULL(ZD_BIS,200)")

            ' Only T_ME rows flagged HOLZ take part in unit matching, plus the model's own unit
            ' mappings.
            dtME = C_Data.Table("Select ID,KURZ FROM T_ME WHERE HOLZ = 1 AND ISNULL(UNZULASSIG,0) = 0 UNION ALL Select ID_T_ME,ME FROM MODELS_IMP_T_ME WHERE ID_MODELS = " & IdModels)
            ' Maps a T_ME id to the capture type used for industrial positions. Run scans it by ID
            ' for every VDETAIL row whose unit was mapped.
            dtErf = C_Data.Table("Select ID,IMP_JALVEVIA_IND_ID_T_ERFASSUNGSART FROM T_ME WHERE IMP_JALVEVIA_IND_ID_T_ERFASSUNGSART IS NOT NULL")

            ' The filter that C_Selection.ACL returns for T_RELTABLE and CL.C_SharedData.ID_ACL is
            ' appended to the WHERE clause.
            dtReltable = C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ,EINST_REL_POS.MODUL,EINST_REL_POS.POS FROM T_RELTABLE INNER JOIN EINST_REL_POS ON EINST_REL_POS.ID_T_RELTABLE_TYP = T_RELTABLE.ID_T_RELTABLE_TYP WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND EINST_REL_POS.MODUL IN ('HAB_KOPF','HAB') AND EINST_REL_POS.POS IN (1,2,3,4,5)" & C_Selection.ACL("T_RELTABLE", CL.C_SharedData.ID_ACL))

            bolRet = True

        End If


        Return bolRet

    End Function

    ''' <summary>
    ''' Delegates to clImport, so InitVar must have set it before this is called.
    ''' </summary>
    Function GetHabName(pVPRO_ID As Integer) As String

        Dim strRet As String = clImport.GetHabNameJALVEVIA(pVPRO_ID)

        Return strRet

    End Function


    ''' <summary>
    ''' Runs in two modes chosen by pIdHabKopf. With 0 it is a check pass: it maps codes, records
    ''' unknown codes as mapping rows and collects units without a capture type in
    ''' pArrayListMengeEinh. It writes no positions. With a header id it stores the raw file rows in
    ''' the JALVEVIA_* tables and creates HAB positions under pIdHabKopf, pIdHabLosKopf and pIdPolter.
    ''' Only the delivery whose key equals pGUID is processed.
    ''' </summary>
    Function Run(bolIsAutomat As Boolean, ByRef Cl_Import As ObneZo.C_Imp, pVerdichtedGrouping As Boolean, pGUID As String, pFileName As String, pIdHabKopf As Integer, pIdHabLosKopf As Integer, pIdPolter As Integer,
ByRef pArrayListMengeEinh As ArrayList, insertInExistHAB_KOPF As Boolean) As Integer

        ' Result code: 0 is success. 1 means missing setup (no T_HABART on clImport, missing saw
        ' ids, or an IND unit without a capture type). 2 means a code that could not be mapped,
        ' and 3 a missing quantity or a failed conversion. Later assignments overwrite earlier
        ' ones, so the value returned is the last failure met.
        Dim IRC As Integer = 0
        ' Ids_List collects every HAB id this run creates (through AddIds_List in the Save
        ' methods) and feeds the follow-up updates and the add-on hook, so it must start empty.
        ClearIds_List()
        Dim strSql As String = ""
        If clImport.ID_T_HABART = 0 Then
            IRC = 1
        ElseIf TypOfJalveviaFile = "SAEGE" And (IdT_Me_Saege = 0 Or IdT_ErfassungsartImpJalveviaSaege = 0) Then
            IRC = 1
        Else
            ' arrListSpecial is reused. It first holds the VALUES tuples for the raw positions,
            ' then collects the statements queued by SaveSAEGE and SaveIND. arrList only ever
            ' receives the saw link pairs.
            Dim arrListSpecial As New ArrayList
            Dim arrList As New ArrayList
            ' Each DS row stands for one delivery, and the same index selects its VPRO row.
            For X As Integer = 0 To dsJalveviaXml.Tables("DS").Rows.Count - 1


                ' VPRO is read at the DS index without a check, so the data set needs a VPRO row
                ' for every DS row. VPRO_ID then serves as the row index into KA, KKU, KLI, KFR,
                ' SUPRO and VGES.
                Dim VPRO_ID As Integer = CInt(dsJalveviaXml.Tables("VPRO").Rows(X)("VPRO_ID"))
                ' Only the delivery whose concatenated key matches pGUID is imported. The key is
                ' KU_UID, UA_ID, FUHR_ID and MESS_DAT joined without separators; for example K1,
                ' U2, F3 and M4 give K1U2F3M4.
                If pGUID = dsJalveviaXml.Tables("KA").Rows(VPRO_ID)("KU_UID").ToString() & dsJalveviaXml.Tables("KA").Rows(VPRO_ID)("UA_ID").ToString() & dsJalveviaXml.Tables("KA").Rows(VPRO_ID)("FUHR_ID").ToString & dsJalveviaXml.Tables("KA").Rows(VPRO_ID)("MESS_DAT").ToString Then
                    Dim splashText As String = ""
                    Dim intIdJalveviaUploadFile As Integer
                    ' A header id makes this a real import: the upload file is registered and the
                    ' progress text prepared. A check pass skips this, so intIdJalveviaUploadFile
                    ' stays 0 and no JALVEVIA_* row is written.
                    If pIdHabKopf <> 0 Then
                        Dim file As System.IO.FileInfo = New System.IO.FileInfo(pFileName)
                        ' Only the file name without its path is stored, with single quotes
                        ' doubled for the SQL literal.
                        C_Data.ExecuteSQL("INSERT INTO JALVEVIA_UPLOAD_FILES (NAME_FILE, JALVEVIA_TYPE) VALUES ('" & file.Name.ToString().Replace("'", "''") & "','" & TypOfJalveviaFile & "')")
                        ' The new id is read back as MAX(ID) among rows with this name and type.
                        ' That is the row just inserted when no other insert of the same pair came
                        ' in between.
                        intIdJalveviaUploadFile = CInt(C_Data.Table("SELECT MAX(ID) FROM JALVEVIA_UPLOAD_FILES WHERE NAME_FILE = '" & file.Name.ToString.Replace("'", "''") & "' AND JALVEVIA_TYPE = '" & TypOfJalveviaFile & "'").Rows(0)(0))
                        ' Rows(0) is read directly from both queries, so pIdHabKopf and
                        ' pIdHabLosKopf must both exist as rows here.
                        splashText = "Hab: " & C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pIdHabKopf).Rows(0)(0).ToString() & "/ Los: " & C_Data.Table("SELECT LOSNR FROM HAB_LOS_KOPF WHERE ID = " & pIdHabLosKopf).Rows(0)(0).ToString()

                        ' Automatic runs never touch the wait form. Saw imports show the share of
                        ' DS rows reached (delivery 3 of 4 gives 75%). IND imports show
                        ' per-position progress inside SaveIND instead.
                        If Not bolIsAutomat Then
                            If TypOfJalveviaFile = "SAEGE" Then
                                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(splashText & "          " & Format(100 * (X + 1) / dsJalveviaXml.Tables("DS").Rows.Count, "n0") & "%")
                            Else
                                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(splashText)
                            End If

                        End If
                    End If

                    Dim KU_Name As String = dsJalveviaXml.Tables("KKU").Rows(VPRO_ID)("KU_NAME").ToString()
                    ' Both branches follow the same three steps. They store the header rows once
                    ' (real import only), run each detail row of this delivery through CheckTbl,
                    ' and collect VALUES tuples for a multi-row insert.
                    Select Case TypOfJalveviaFile
                        Case "SAEGE"
                            If pIdHabKopf <> 0 Then
                                ' Header values are stored as text, cut to the lengths given to
                                ' SQLStr. Missing tables, columns or rows become NULL instead of
                                ' failing.
                                strSql = "INSERT INTO JALVEVIA_KA (ID_UPLOAD_FILES,KU_UID,UA_ID,FUHR_ID,MESS_DAT, MESS_TIME, EICH_ID, EICH_LEGENDE, FUHR_INFO, KU_UEBRNR_ID,LIEF_DAT, LIEF_TIME, EH_LAENGE, EH_D, EH_ABHOLZ, EH_PFEILH, EH_KRUEMM) VALUES (" & intIdJalveviaUploadFile &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "KU_UID", 20) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "UA_ID", 10) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "FUHR_ID", 20) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "MESS_DAT", 10) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "MESS_TIME", 8) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "EICH_ID", 200) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "EICH_LEGENDE", 2000) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "FUHR_INFO", 250) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "KU_UEBRNR_ID", 20) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "LIEF_DAT", 10) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "LIEF_TIME", 8) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "EH_LAENGE", 2) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "EH_D", 2) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "EH_ABHOLZ", 4) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "EH_PFEILH", 2) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "EH_KRUEMM", 1) &
                                    ")"

                                C_Data.ExecuteSQL(strSql)

                                'KKU
                                strSql = "INSERT INTO JALVEVIA_KKU (ID_UPLOAD_FILES,KU_NAME,KU_LAND,KU_PLZ,KU_ORT,KU_STRASSE,KU_UW_NAME,KU_BLZ,KU_KTNR,KU_FAX,KU_TEL,KU_MOBIL,KU_MAIL,KU_WEB,KU_LFSCHNR) VALUES (" &
                                        intIdJalveviaUploadFile &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_NAME", 120) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_LAND", 3) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_PLZ", 7) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_ORT", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_STRASSE", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_UW_NAME", 50) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_BLZ", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_KTNR", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_FAX", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_TEL", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_MOBIL", 100) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_MAIL", 100) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_WEB", 100) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_LFSCHNR", 120) &
                                        ")"

                                C_Data.ExecuteSQL(strSql)

                                'KLI
                                strSql = "INSERT INTO JALVEVIA_KLI (ID_UPLOAD_FILES,LI_ID,LI_UID,LI_NAME, LI_LFSCHNR,LI_GDNR,LI_REVIER, LI_ABTEILUNG, LI_HERKUNFT, LI_INFO, LI_V_NR, LI_LAND, LI_PLZ, LI_ORT, LI_STRASSE, LI_BLZ, LI_KTNR, LI_FAX, LI_TEL, LI_MOBIL, LI_MAIL, LI_WEB,LISU_NAME,LISU_LAND,LISU_PLZ,LISU_ORT,LISU_STRASSE,LISU_KNR,LISU_UID) VALUES (" &
                                    intIdJalveviaUploadFile &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_ID", 20) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_UID", 20) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_NAME", 120) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_LFSCHNR", 200) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_GDNR", 200) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_REVIER", 50) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_ABTEILUNG", 50) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_HERKUNFT", 200) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_INFO", 200) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_V_NR", 50) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_LAND", 3) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_PLZ", 7) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_ORT", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_STRASSE", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_BLZ", 20) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_KTNR", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_FAX", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_TEL", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_MOBIL", 100) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_MAIL", 100) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_WEB", 100) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_NAME", 120) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_LAND", 3) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_PLZ", 7) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_ORT", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_STRASSE", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_KNR", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_UID", 20) &
                                    ")"

                                C_Data.ExecuteSQL(strSql)

                                'KFR
                                strSql = "INSERT INTO JALVEVIA_KFR (ID_UPLOAD_FILES,FR_NAME,FR_LAND,FR_ID,FR_UID,FR_PLZ, FR_ORT, FR_STRASSE, FR_BLZ, FR_KTNR, FR_TM, FR_TMNR, FR_TMNR_HA, FR_FAX, FR_TEL, FR_MOBIL, FR_MAIL, FR_WEB) VALUES (" &
                                        intIdJalveviaUploadFile &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_NAME", 120) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_LAND", 3) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_ID", 20) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_UID", 20) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_PLZ", 7) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_ORT", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_STRASSE", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_BLZ", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_KTNR", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_TM", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_TMNR", 40) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_TMNR_HA", 40) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_FAX", 25) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_TEL", 25) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_MOBIL", 100) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_MAIL", 100) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_WEB", 100) &
                                        ")"

                                C_Data.ExecuteSQL(strSql)

                                'SUPRO
                                strSql = "INSERT INTO JALVEVIA_SUPRO (ID_UPLOAD_FILES,SUM_STAEMME,SUM_LAENGEN_GST,SUM_VERR_VOL,MEDIA,SUM_IRRLAEUFER) VALUES (" &
                                        intIdJalveviaUploadFile &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "SUPRO", "SUM_STAEMME", 5, 0, True) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "SUPRO", "SUM_LAENGEN_GST", 8, 0, True) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "SUPRO", "SUM_VERR_VOL", 11, 3, True) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "SUPRO", "MEDIA", 6, 2, True) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "SUPRO", "SUM_IRRLAEUFER", 10, 0, True) &
                                        ")"

                                C_Data.ExecuteSQL(strSql)
                            End If
                            'vorbereiten spaeter INS

                            Dim Q_FAKT_ID As String, HA_ID As String

                            ' Declared once per delivery and passed ByRef to CheckTbl, which
                            ' resets all five ids for every ESTPRO row. No id leaks from one stem
                            ' to the next.
                            Dim ID_T_HOLZART As Integer = 0, ID_T_GKL As Integer = 0, ID_T_STKL As Integer = 0, ID_T_HOLZSORTE As Integer = 0

                            ' A saw file without ESTPRO gets only its header rows stored; no raw
                            ' stem row is written for the upload.
                            If dsJalveviaXml.Tables.Contains("ESTPRO") Then

                                For Y As Integer = 0 To dsJalveviaXml.Tables("ESTPRO").Rows.Count - 1

                                    ' ESTPRO holds the stems of all deliveries; its VPRO_ID column
                                    ' ties each stem to the delivery being processed.
                                    If dsJalveviaXml.Tables("ESTPRO").Rows(Y)("VPRO_ID") = VPRO_ID Then

                                        ' SQLNum writes decimals with a dot. Replacing the dot
                                        ' with the current culture's separator lets CDbl and
                                        ' CheckTbl parse the value. Format(0, "0.0") gives "0.0"
                                        ' or "0,0", and its second character is that separator. A
                                        ' missing ZD stays the text NULL and is passed on as
                                        ' empty.
                                        Dim ZD_GER_OR As String = SQLNum(dsJalveviaXml, Y, "ESTPRO", "ZD_GER_OR", 5, 1, False).ToString.Replace(".", Mid(Format(0, "0.0"), 2, 1))
                                        ' Not-null overload: a missing mid diameter becomes 0,
                                        ' which makes CheckTbl skip the diameter-class check for
                                        ' this stem.
                                        Dim MD_GER_OR_VOL As Double = CDbl(SQLNum(dsJalveviaXml, Y, "ESTPRO", "MD_GER_OR_VOL", 5, 1, True).ToString.Replace(".", Mid(Format(0, "0.0"), 2, 1)))

                                        ' Optional columns: an absent one is matched as an empty
                                        ' code, and CheckTbl does not report empty codes of this
                                        ' kind as unmapped.
                                        Q_FAKT_ID = ""
                                        If dsJalveviaXml.Tables("ESTPRO").Columns.Contains("Q_FAKT_ID") Then Q_FAKT_ID = dsJalveviaXml.Tables("ESTPRO").Rows(Y)("Q_FAKT_ID").ToString()

                                        HA_ID = ""
                                        If dsJalveviaXml.Tables("ESTPRO").Columns.Contains("HA_ID") Then HA_ID = dsJalveviaXml.Tables("ESTPRO").Rows(Y)("HA_ID").ToString()

                                        ' CheckTbl sets the mapped ids (0 where unmapped). It
                                        ' returns False when a code is new or has no target, and
                                        ' it records new codes in the MODELS_IMP_* tables in both
                                        ' modes. Only a check pass turns the failure into result
                                        ' 2.
                                        If CheckTbl(HA_ID, Q_FAKT_ID, "", CStr(IIf(ZD_GER_OR = "NULL", "", ZD_GER_OR)), MD_GER_OR_VOL, "", ID_T_HOLZART, ID_T_GKL, ID_T_STKL, 0, ID_T_HOLZSORTE) Then
                                        Else
                                            If pIdHabKopf = 0 Then IRC = 2
                                        End If

                                        ' Check pass only: verify that the stem has a volume and
                                        ' run it through the quantity calculator. Nothing is
                                        ' written in this block.
                                        If pIdHabKopf = 0 Then

                                            ' Decimal separator of the current culture, taken from
                                            ' a formatted 0.0 as above. It turns SQLNum's dot
                                            ' values into numbers CDbl can parse.
                                            Dim FakByDec As String = Mid(CLG.c_format.to_string(0, "0.0"), 2, 1)

                                            ' vonLaenge comes from SQLStr and so keeps its quotes.
                                            ' That is why the unit is compared below with 'mm',
                                            ' 'cm', 'dm' and 'm' including the quote characters.
                                            Dim HAB_LAENGE As String = "", vonLaenge As String = SQLStr(dsJalveviaXml, VPRO_ID, "KA", "EH_LAENGE", 2), Laenge_GES As String = SQLNum(dsJalveviaXml, Y, "ESTPRO", "LAENGE_GES", 5, 0).Replace(".", FakByDec), FM_VOL_OR As String = SQLNum(dsJalveviaXml, Y, "ESTPRO", "FM_VOL_OR", 6, 3).Replace(".", FakByDec)
                                            ' A stem without FM_VOL_OR has no volume to carry into
                                            ' the position, so the check reports result 3.
                                            If FM_VOL_OR = "NULL" Then
                                                IRC = 3
                                            Else

                                                ' Converts the total length to metres by the KA
                                                ' EH_LAENGE unit, then formats it to one decimal.
                                                ' For example, 4150 with 'mm' and 415 with 'cm' both
                                                ' give 4.15. An unknown unit leaves the length empty
                                                ' before formatting.
                                                If Laenge_GES <> "NULL" Then
                                                    If vonLaenge = "'mm'" Then
                                                        HAB_LAENGE = CStr(CDbl(Laenge_GES) / 1000)
                                                    ElseIf vonLaenge = "'cm'" Then
                                                        HAB_LAENGE = CStr(CDbl(Laenge_GES) / 100)
                                                    ElseIf vonLaenge = "'dm'" Then
                                                        HAB_LAENGE = CStr(CDbl(Laenge_GES) / 10)
                                                    ElseIf vonLaenge = "'m'" Then
                                                        HAB_LAENGE = Laenge_GES
                                                    End If
                                                    HAB_LAENGE = CLG.c_format.to_string(HAB_LAENGE, "0.0")
                                                End If
                                                ' Each stem counts as one piece, and its volume
                                                ' serves as both quantity and Kubatur.
                                                Dim Anz As String = "1",
                                                        Kubatur As String = FM_VOL_OR

                                                ' Cleared before SetValue because the calculator
                                                ' instance is shared across all positions of all
                                                ' deliveries.
                                                clMenge_cHabUfakt.SetNull(True)
                                                clMenge_cHabUfakt.SetValue(CStr(IdT_Me_Saege), FM_VOL_OR, Kubatur, Anz, False, CStr(IIf(ID_T_HOLZART = 0, "", ID_T_HOLZART)), CStr(ID_T_HOLZSORTE), CStr(IIf(ID_T_GKL = 0, "", ID_T_GKL)), "", HAB_LAENGE, "")

                                                If Anz = "" Then
                                                    IRC = 3
                                                End If

                                            End If
                                        End If

                                        ' Real import: the tuple carries the raw fields, the row
                                        ' index and the mapped ids. Mapped ids of 0 become NULL,
                                        ' while the unit and capture type are the saw ids loaded
                                        ' by InitVar.
                                        If pIdHabKopf <> 0 Then

                                            ' POS_XML stores Y, the row index in ESTPRO, so
                                            ' SavedtFeld_JALVEVIA can later be given the source row of
                                            ' each position. The value order must match the
                                            ' JALVEVIA_ESTPRO_POS insert column list below.
                                            strSql = "(" & intIdJalveviaUploadFile &
                                                "," & SQLStr(dsJalveviaXml, Y, "ESTPRO", "STK_ID", 10) &
                                                "," & SQLStr(dsJalveviaXml, Y, "ESTPRO", "MESSSTELLE_ID", 5) &
                                                "," & SQLStr(dsJalveviaXml, Y, "ESTPRO", "HA_ID", 5) &
                                                "," & SQLStr(dsJalveviaXml, Y, "ESTPRO", "HA_EAN_CODE", 13) &
                                                "," & SQLStr(dsJalveviaXml, Y, "ESTPRO", "Q_EINGABE_ID", 5) &
                                                "," & SQLStr(dsJalveviaXml, Y, "ESTPRO", "Q_REG_ID", 5) &
                                                "," & SQLStr(dsJalveviaXml, Y, "ESTPRO", "Q_FAKT_ID", 5) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "LAENGE_GEM_VK", 5, 0) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "LAENGE_GEM_NK", 5, 0) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "LAENGE_GES", 5, 0) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "MD_X", 5, 1) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "MD_Y", 5, 1) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "MD_GER", 5, 1) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "MD_GER_OR_VOL", 5, 1) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "ZD_X", 5, 1) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "ZD_Y", 5, 1) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "ZD_GER", 3, 0) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "ZD_GER_OR", 5, 1) &
                                                "," & SQLStr(dsJalveviaXml, Y, "ESTPRO", "RI_VER_KZ", 10) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "RI_AZ_MD", 5, 1) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "RI_AZ_ZD", 5, 1) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "FM_VOL_OR", 6, 3) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "ABSCH_LAENGE", 5, 0) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "ABSCH_MD", 5, 1) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "ABSCH_ZD", 5, 1) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "ABHOLZ_WERT", 5, 1) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "PFEILH_WERT", 5, 0) &
                                                "," & SQLNum(dsJalveviaXml, Y, "ESTPRO", "KRUEMM_WERT", 5, 0) &
                                                "," & SQLStr(dsJalveviaXml, Y, "ESTPRO", "ABWERT_KZ_ABHOLZ", 5) &
                                                "," & SQLStr(dsJalveviaXml, Y, "ESTPRO", "ABWERT_KZ_KRUEMM_E", 5) &
                                                "," & SQLStr(dsJalveviaXml, Y, "ESTPRO", "ABWERT_KZ_DIM", 5) &
                                                "," & SQLStr(dsJalveviaXml, Y, "ESTPRO", "ABWERT_KZ_SPLITTER", 5) &
                                                "," & Y & "," &
                                                IIf(ID_T_HOLZART = 0, "NULL", ID_T_HOLZART) & "," &
                                                IIf(ID_T_GKL = 0, "NULL", ID_T_GKL) & "," &
                                                IIf(ID_T_STKL = 0, "NULL", ID_T_STKL) & "," &
                                                IdT_Me_Saege & "," &
                                                IdT_ErfassungsartImpJalveviaSaege & "," &
                                                IIf(ID_T_HOLZSORTE = 0, "NULL", ID_T_HOLZSORTE) &
                                                ")"

                                            arrListSpecial.Add(strSql)

                                        End If
                                    End If
                                Next

                            End If

                            ' Raw stems are inserted in chunks of at most 500 tuples per
                            ' statement, which stays under SQL Server's limit of 1000 rows in one
                            ' VALUES list. For example, 1234 stems give statements of 500, 500 and
                            ' 234 rows.
                            If arrListSpecial.Count <> 0 Then

                                For K As Integer = 0 To arrListSpecial.Count - 1 Step 500
                                    Dim intCount As Integer = arrListSpecial.Count - K
                                    If intCount > 500 Then intCount = 500

                                    strSql = "INSERT INTO JALVEVIA_ESTPRO_POS (ID_UPLOAD_FILES, STK_ID, MESSSTELLE_ID, HA_ID, HA_EAN_CODE, Q_EINGABE_ID, Q_REG_ID, Q_FAKT_ID, LAENGE_GEM_VK, LAENGE_GEM_NK, LAENGE_GES," &
                                            "MD_X, MD_Y, MD_GER, MD_GER_OR_VOL, ZD_X, ZD_Y, ZD_GER, ZD_GER_OR, RI_VER_KZ, RI_AZ_MD, RI_AZ_ZD, FM_VOL_OR, ABSCH_LAENGE, ABSCH_MD," &
                                            " ABSCH_ZD, ABHOLZ_WERT, PFEILH_WERT,KRUEMM_WERT, ABWERT_KZ_ABHOLZ, ABWERT_KZ_KRUEMM_E, ABWERT_KZ_DIM, ABWERT_KZ_SPLITTER, POS_XML, ID_T_HOLZART, ID_T_GKL, ID_T_STKL,ID_T_ME,ID_T_ERFASSUNGSART,ID_T_HOLZSORTE) VALUES " &
                                            Join(arrListSpecial.GetRange(K, intCount).ToArray(), ",")

                                    C_Data.ExecuteSQL(strSql)

                                Next

                                ' Emptied so the same list can serve as the statement collector
                                ' passed to SaveSAEGE.
                                arrListSpecial = New ArrayList

                            End If
                        ' Industrial branch: headers go to the *_IND tables, and quantities come
                        ' from VDETAIL rows instead of stems.
                        Case "IND"
                            'JALVEVIA_KA_IND
                            If pIdHabKopf <> 0 Then
                                ' Unlike the saw header, this also stores VERSION_ID, the in and
                                ' out measuring times and UEBERNAHMETYP. The KKU, KLI and KFR rows
                                ' that follow use the same columns as the saw tables.
                                strSql = "INSERT INTO JALVEVIA_KA_IND (ID_UPLOAD_FILES,VERSION_ID,KU_UID,UA_ID,FUHR_ID,MESS_DAT,MESS_TIME_IN,MESS_TIME_OUT,FUHR_INFO,KU_UEBRNR_ID,LIEF_DAT,LIEF_TIME,UEBERNAHMETYP) VALUES (" &
                                    intIdJalveviaUploadFile &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "VERSION_ID", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "KU_UID", 20) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "UA_ID", 10) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "FUHR_ID", 20) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "MESS_DAT", 10) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "MESS_TIME_IN", 8) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "MESS_TIME_OUT", 8) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "FUHR_INFO", 250) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "KU_UEBRNR_ID", 20) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "LIEF_DAT", 10) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "LIEF_TIME", 10) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KA", "UEBERNAHMETYP", 20) &
                                        ")"

                                C_Data.ExecuteSQL(strSql)

                                'JALVEVIA_KKU_IND
                                strSql = "INSERT INTO JALVEVIA_KKU_IND (ID_UPLOAD_FILES,KU_NAME,KU_LAND,KU_PLZ,KU_ORT,KU_STRASSE,KU_UW_NAME,KU_BLZ,KU_KTNR,KU_FAX,KU_TEL,KU_MOBIL,KU_MAIL,KU_WEB,KU_LFSCHNR) VALUES (" &
                                        intIdJalveviaUploadFile &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_NAME", 120) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_LAND", 3) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_PLZ", 7) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_ORT", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_STRASSE", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_UW_NAME", 50) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_BLZ", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_KTNR", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_FAX", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_TEL", 30) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_MOBIL", 100) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_MAIL", 100) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_WEB", 100) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "KKU", "KU_LFSCHNR", 100) &
                                        ")"

                                C_Data.ExecuteSQL(strSql)

                                'JALVEVIA_KLI_IND
                                strSql = "INSERT INTO JALVEVIA_KLI_IND (ID_UPLOAD_FILES,LI_ID,LI_UID,LI_NAME, LI_LFSCHNR,LI_GDNR,LI_REVIER, LI_ABTEILUNG, LI_HERKUNFT, LI_INFO, LI_V_NR, LI_LAND, LI_PLZ, LI_ORT, LI_STRASSE, LI_BLZ, LI_KTNR, LI_FAX, LI_TEL, LI_MOBIL, LI_MAIL, LI_WEB,LISU_NAME,LISU_LAND,LISU_PLZ,LISU_ORT,LISU_STRASSE,LISU_KNR,LISU_UID) VALUES( " &
                                    intIdJalveviaUploadFile &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_ID", 20) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_UID", 20) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_NAME", 120) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_LFSCHNR", 200) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_GDNR", 200) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_REVIER", 50) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_ABTEILUNG", 20) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_HERKUNFT", 200) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_INFO", 200) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_V_NR", 50) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_LAND", 3) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_PLZ", 7) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_ORT", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_STRASSE", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_BLZ", 20) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_KTNR", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_FAX", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_TEL", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_MOBIL", 100) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_MAIL", 100) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LI_WEB", 100) &
                                     "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_NAME", 120) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_LAND", 3) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_PLZ", 7) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_ORT", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_STRASSE", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_KNR", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KLI", "LISU_UID", 20) &
                                    ")"

                                C_Data.ExecuteSQL(strSql)

                                'JALVEVIA_KFR_IND
                                strSql = "INSERT INTO JALVEVIA_KFR_IND (ID_UPLOAD_FILES,FR_NAME,FR_LAND,FR_ID,FR_UID,FR_PLZ, FR_ORT, FR_STRASSE, FR_BLZ, FR_KTNR, FR_TM, FR_TMNR, FR_TMNR_HA, FR_FAX, FR_TEL, FR_MOBIL, FR_MAIL, FR_WEB) VALUES (" &
                                    intIdJalveviaUploadFile &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_NAME", 120) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_LAND", 3) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_ID", 20) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_UID", 20) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_PLZ", 7) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_ORT", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_STRASSE", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_BLZ", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_KTNR", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_TM", 30) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_TMNR", 40) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_TMNR_HA", 40) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_FAX", 25) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_TEL", 25) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_MOBIL", 100) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_MAIL", 100) &
                                    "," & SQLStr(dsJalveviaXml, VPRO_ID, "KFR", "FR_WEB", 100) &
                                    ")"

                                C_Data.ExecuteSQL(strSql)

                                'VGESAMT
                                strSql = "INSERT INTO JALVEVIA_VGES_IND (ID_UPLOAD_FILES,HOLZ_SORTIMENT,EH_GEWICHT,FUHR_BRUTTO,FUHR_TARA,FUHR_NETTO,EINGABE_GEWICHT_BRUTTO,EINGABE_GEWICHT_TARA,RINDENANTEIL_IRE, QUALITAETSWERT, TG_PROZENT, WG_PROZENT, EH_GES_MENGE, GES_MENGE, EH_GES_VERR_MENGE, GES_VERR_MENGE) VALUES (" &
                                        intIdJalveviaUploadFile &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "VGES", "HOLZ_SORTIMENT", 3) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "VGES", "EH_GEWICHT", 2) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "VGES", "FUHR_BRUTTO", 9, 3) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "VGES", "FUHR_TARA", 9, 3) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "VGES", "FUHR_NETTO", 9, 3) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "VGES", "EINGABE_GEWICHT_BRUTTO", 2) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "VGES", "EINGABE_GEWICHT_TARA", 2) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "VGES", "RINDENANTEIL_IRE", 2, 0) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "VGES", "QUALITAETSWERT", 5, 1) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "VGES", "TG_PROZENT", 5, 2) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "VGES", "WG_PROZENT", 5, 2) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "VGES", "EH_GES_MENGE", 6) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "VGES", "GES_MENGE", 10, 3) &
                                        "," & SQLStr(dsJalveviaXml, VPRO_ID, "VGES", "EH_GES_VERR_MENGE", 6) &
                                        "," & SQLNum(dsJalveviaXml, VPRO_ID, "VGES", "GES_VERR_MENGE", 10, 3) &
                                        ")"

                                ' Stores the delivery totals. Weights, percentages and quantities
                                ' go through SQLNum, so a non-numeric value is stored as NULL.
                                C_Data.ExecuteSQL(strSql)
                            End If
                            'JALVEVIA_VDETAIL_IND
                            If dsJalveviaXml.Tables.Contains("VDETAIL") Then

                                ' Every VDETAIL row is scanned, and only those whose VPRO_ID
                                ' matches this delivery are used.
                                For Y As Integer = 0 To dsJalveviaXml.Tables("VDETAIL").Rows.Count - 1


                                    If dsJalveviaXml.Tables("VDETAIL").Rows(Y)("VPRO_ID") = VPRO_ID Then
                                        ' EH_POS_VERR_MENGE is the code CheckTbl matches against
                                        ' the T_ME lookup; the other two are the HA and GKL codes,
                                        ' as in the saw branch.
                                        Dim Q_FAKT_ID As String, HA_ID As String, EH_POS_VERR_MENGE As String

                                        Q_FAKT_ID = ""
                                        If dsJalveviaXml.Tables("VDETAIL").Columns.Contains("Q_FAKT_ID") Then Q_FAKT_ID = dsJalveviaXml.Tables("VDETAIL").Rows(Y)("Q_FAKT_ID").ToString()

                                        HA_ID = ""
                                        If dsJalveviaXml.Tables("VDETAIL").Columns.Contains("HA_ID") Then HA_ID = dsJalveviaXml.Tables("VDETAIL").Rows(Y)("HA_ID").ToString()

                                        EH_POS_VERR_MENGE = ""
                                        If dsJalveviaXml.Tables("VDETAIL").Columns.Contains("EH_POS_VERR_MENGE") Then EH_POS_VERR_MENGE = dsJalveviaXml.Tables("VDETAIL").Rows(Y)("EH_POS_VERR_MENGE").ToString()

                                        Dim sortiment As String = ""
                                        ' The HOLZ_SORTIMENT of the delivery's VGES row is the
                                        ' third key of the wood-sort rules. It stays empty when
                                        ' VGES or the column is missing.
                                        If dsJalveviaXml.Tables.Contains("VGES") AndAlso dsJalveviaXml.Tables("VGES").Columns.Contains("HOLZ_SORTIMENT") Then sortiment = dsJalveviaXml.Tables("VGES").Rows(VPRO_ID)("HOLZ_SORTIMENT").ToString()

                                        Dim ID_T_Holzart As Integer, ID_T_Gkl As Integer, ID_T_Me As Integer
                                        ' These are initialised on every pass because a VB local
                                        ' declared inside a loop without an initialiser keeps its
                                        ' value from the previous iteration. Without the = 0, a
                                        ' capture type found for one row would carry into the next
                                        ' row whose unit has none.
                                        Dim ID_T_Holzsorte As Integer = 0, intIdT_ErfassungsartImpJalveviaIND As Integer = 0

                                        ' No diameter class is checked here, since ZD is empty and
                                        ' MD is 0. The unit code is mapped instead, so an unknown
                                        ' unit also makes the row fail.
                                        If CheckTbl(HA_ID, Q_FAKT_ID, sortiment, "", 0, EH_POS_VERR_MENGE, ID_T_Holzart, ID_T_Gkl, 0, ID_T_Me, ID_T_Holzsorte) Then
                                        Else
                                            If pIdHabKopf = 0 Then IRC = 2
                                        End If

                                        ' A row whose unit did not map gets no capture type, and
                                        ' its quantity is not checked.
                                        If ID_T_Me <> 0 Then

                                            Dim I As Integer

                                            ' Finds the capture type configured on the mapped T_ME
                                            ' row; it stays 0 when that unit has none.
                                            For I = 0 To dtErf.Rows.Count - 1
                                                If dtErf.Rows(I)("ID") = ID_T_Me Then intIdT_ErfassungsartImpJalveviaIND = CInt(dtErf.Rows(I)("IMP_JALVEVIA_IND_ID_T_ERFASSUNGSART"))
                                            Next
                                            ' In a check pass, a unit without a capture type is
                                            ' reported once in pArrayListMengeEinh and the result
                                            ' becomes 1.
                                            If pIdHabKopf = 0 And intIdT_ErfassungsartImpJalveviaIND = 0 Then

                                                For I = 0 To pArrayListMengeEinh.Count - 1
                                                    If pArrayListMengeEinh(I) = ID_T_Me Then Exit For
                                                Next
                                                If I = pArrayListMengeEinh.Count Then pArrayListMengeEinh.Add(ID_T_Me)

                                                IRC = 1
                                            End If


                                            ' Check pass only: the POS_VERR_MENGE quantity is read
                                            ' and GetUfakt must return a factor for it.
                                            If pIdHabKopf = 0 Then


                                                Dim FakByDec As String = Mid(CLG.c_format.to_string(0, "0.0"), 2, 1)

                                                ' Read with the not-null overload and converted to
                                                ' the culture's decimal separator so CDbl can parse
                                                ' it.
                                                Dim vPOS_VERR_MENGE As String = SQLNum(dsJalveviaXml, Y, "VDETAIL", "POS_VERR_MENGE", 10, 3, True).Replace(".", FakByDec)
                                                If vPOS_VERR_MENGE = "NULL" Then
                                                    IRC = 3

                                                Else
                                                    ' AKG and LKG quantities are divided by 1000, so
                                                    ' 12500 becomes 12.5. SaveIND's grouping query
                                                    ' applies the same division.
                                                    If SQLStr(dsJalveviaXml, Y, "VDETAIL", "EH_POS_VERR_MENGE", 10) = "'AKG'" Then
                                                        vPOS_VERR_MENGE = CStr(CDbl(vPOS_VERR_MENGE) / 1000)
                                                    ElseIf SQLStr(dsJalveviaXml, Y, "VDETAIL", "EH_POS_VERR_MENGE", 10) = "'LKG'" Then
                                                        vPOS_VERR_MENGE = CStr(CDbl(vPOS_VERR_MENGE) / 1000)
                                                    End If

                                                    ' TG_PROZENT comes from the delivery's VGES row, not
                                                    ' from the VDETAIL row.
                                                    Dim TG_PROZENT As String = SQLNum(dsJalveviaXml, VPRO_ID, "VGES", "TG_PROZENT", 5, 2).Replace(".", FakByDec)

                                                    ' For the ATTO unit the quantity is also passed as
                                                    ' the extra argument; for any other unit that
                                                    ' argument is empty.
                                                    Dim Ufakt As String = (New WfpTimber.TimberCalculator).GetUfakt(CStr(ID_T_Me), CStr(IIf(ID_T_Holzart = 0, "", ID_T_Holzart)), CStr(ID_T_Holzsorte), CStr(IIf(ID_T_Gkl = 0, "", ID_T_Gkl)), "", "", TG_PROZENT, CStr(IIf(ID_T_Me = IdT_Me_Atto, vPOS_VERR_MENGE, "")), "", vPOS_VERR_MENGE, "")

                                                    ' An empty factor is reported as result 3. In a real
                                                    ' import SaveIND leaves KUBATUR and UFAKT NULL for
                                                    ' the same case.
                                                    If Ufakt = "" Then
                                                        IRC = 3
                                                    End If

                                                End If

                                            End If
                                        End If


                                        ' Real import: VALUES tuple for JALVEVIA_VDETAIL_IND. Both
                                        ' quantities use the not-null overload, so a missing
                                        ' quantity is stored as 0.
                                        If pIdHabKopf <> 0 Then

                                            ' POS_XML stores Y, the row index in VDETAIL, which
                                            ' SaveIND reads back for SavedtFeld_JALVEVIA. The value
                                            ' order must match the JALVEVIA_VDETAIL_IND insert column
                                            ' list below.
                                            strSql = " (" & intIdJalveviaUploadFile &
                                 "," & SQLStr(dsJalveviaXml, Y, "VDETAIL", "POS_ID", 2) &
                                 "," & SQLStr(dsJalveviaXml, Y, "VDETAIL", "HA_ID", 5) &
                                 "," & SQLStr(dsJalveviaXml, Y, "VDETAIL", "HA_EAN_CODE", 13) &
                                 "," & SQLStr(dsJalveviaXml, Y, "VDETAIL", "Q_REG_ID", 10) &
                                 "," & SQLStr(dsJalveviaXml, Y, "VDETAIL", "Q_FAKT_ID", 10) &
                                 "," & SQLNum(dsJalveviaXml, Y, "VDETAIL", "AUFTLG_POS_PROZ", 3, 0) &
                                 "," & SQLStr(dsJalveviaXml, Y, "VDETAIL", "FRAKT_ID", 10) &
                                 "," & SQLNum(dsJalveviaXml, Y, "VDETAIL", "POS_MENGE", 10, 3, True) &
                                 "," & SQLStr(dsJalveviaXml, Y, "VDETAIL", "EH_POS_MENGE", 10) &
                                 "," & SQLNum(dsJalveviaXml, Y, "VDETAIL", "POS_VERR_MENGE", 10, 3, True) &
                                 "," & SQLStr(dsJalveviaXml, Y, "VDETAIL", "EH_POS_VERR_MENGE", 10) &
                                 "," & Y & "," &
                                 IIf(ID_T_Holzart = 0, "NULL", ID_T_Holzart) & "," &
                                 IIf(ID_T_Gkl = 0, "NULL", ID_T_Gkl) & "," &
                                 IIf(ID_T_Me = 0, "NULL", ID_T_Me) & "," &
                                 IIf(intIdT_ErfassungsartImpJalveviaIND = 0, "NULL", intIdT_ErfassungsartImpJalveviaIND) & "," &
                                 IIf(ID_T_Holzsorte = 0, "NULL", ID_T_Holzsorte) &
                      ")"

                                            arrListSpecial.Add(strSql)

                                        End If

                                    End If
                                Next

                            End If

                            ' Same 500-row chunking as the saw branch.
                            If arrListSpecial.Count <> 0 Then
                                For K As Integer = 0 To arrListSpecial.Count - 1 Step 500
                                    Dim intCount As Integer = arrListSpecial.Count - K
                                    If intCount > 500 Then intCount = 500

                                    strSql = "INSERT INTO JALVEVIA_VDETAIL_IND (ID_UPLOAD_FILES,POS_ID,HA_ID,HA_EAN_CODE,Q_REG_ID,Q_FAKT_ID,AUFTLG_POS_PROZ,FRAKT_ID,POS_MENGE,EH_POS_MENGE,POS_VERR_MENGE,EH_POS_VERR_MENGE,POS_XML,ID_T_HOLZART,ID_T_GKL,ID_T_ME,ID_T_ERFASSUNGSART,ID_T_HOLZSORTE) VALUES " &
                                            Join(arrListSpecial.GetRange(K, intCount).ToArray(), ",")

                                    C_Data.ExecuteSQL(strSql)

                                Next

                                ' Emptied so SaveIND receives an empty collector.
                                arrListSpecial = New ArrayList

                            End If
                    End Select

                    ' Positions are built only in a real import and only after this delivery's raw
                    ' rows are stored, because both Save methods read them back by upload id.
                    If pIdHabKopf <> 0 Then
                        Select Case TypOfJalveviaFile
                            Case "SAEGE"

                                ' SaveSAEGE's parameters are crossed relative to the names here.
                                ' This arrListSpecial arrives there as arrListRet and collects the
                                ' statements SavedtFeld_JALVEVIA produces. arrList arrives as
                                ' pArrListSpecial and collects "(habId,estproId)" pairs for the
                                ' JALVEVIA_ESTPRO_POS link update after the loop.
                                SaveSAEGE(pVerdichtedGrouping, intIdJalveviaUploadFile, pIdHabKopf, pIdHabLosKopf, pIdPolter, VPRO_ID, arrListSpecial, arrList)

                            Case "IND"

                                ' SaveIND queues its link updates and the SavedtFeld_JALVEVIA
                                ' output in arrListSpecial. The splash text lets it report
                                ' progress per created position.
                                SaveIND(bolIsAutomat, intIdJalveviaUploadFile, pIdHabKopf, pIdHabLosKopf, pIdPolter, VPRO_ID, arrListSpecial, splashText)

                        End Select
                    End If

                End If
            Next

            ' After all deliveries, each raw JALVEVIA_ESTPRO_POS row gets the id of the HAB position
            ' built from it. The temp table is created, filled in 500-row inserts, used and
            ' dropped in one batch. Only the saw path collects these pairs; industrial rows are
            ' linked by the updates SaveIND queues.
            If arrList.Count <> 0 Then
                Select Case TypOfJalveviaFile
                    Case "SAEGE"
                        strSql = "CREATE TABLE #JALVEVIA (ID_HAB int, ID int)"
                        ' Pairs are appended as INSERT statements of up to 500 tuples each, so
                        ' 1200 pairs give three INSERTs of 500, 500 and 200.
                        For I As Integer = 0 To arrList.Count - 1 Step 500

                            Dim intCount As Integer = arrList.Count - I
                            If intCount > 500 Then intCount = 500

                            strSql = strSql & vbCrLf & "INSERT INTO #JALVEVIA (ID_HAB,ID) VALUES " & Join(arrList.GetRange(I, intCount).ToArray, ",")
                        Next

                        strSql = strSql & vbCrLf & "UPDATE JALVEVIA_ESTPRO_POS SET ID_HAB = #JALVEVIA.ID_HAB FROM JALVEVIA_ESTPRO_POS INNER JOIN #JALVEVIA ON #JALVEVIA.ID = JALVEVIA_ESTPRO_POS.ID" & vbCrLf &
                                                   "DROP TABLE #JALVEVIA"

                        C_Data.ExecuteSQL(strSql)
                    Case "IND"

                End Select


            End If

            ' Runs the statements SaveSAEGE and SaveIND queued. These are the SavedtFeld_JALVEVIA
            ' output and, for IND, the JALVEVIA_VDETAIL_IND links.
            If arrListSpecial.Count > 0 Then
                ' RunSQL sends them in batches of up to 100 statements joined by line breaks.
                RunSQL(arrListSpecial)
            End If

            ' When positions were added to an existing header, upd_hab_rech is called once for
            ' every created id.
            If pIdHabKopf <> 0 Then

                If insertInExistHAB_KOPF Then

                    For I As Integer = 0 To Ids_List.Count - 1
                        c_hab.upd_hab_rech(Ids_List.Item(I), True)
                    Next
                End If
            End If

            'Update von den Geschäftsfelder aus Auftrag --->
            If Cl_Import.bolAuftragUpd Then
                ' Ids_List as strings, joined with commas for the Split table function in the
                ' queries below.
                Dim arrIds() As String = Ids_List.Select(Function(l) l).Select(Function(n) n.ToString).ToList.ToArray
                ' Picks the AUFTRAG_KOPF ids referenced by the new positions. This query is not
                ' grouped, so an id appears once per position that references it.
                strSql = "SELECT ID_AUFTRAG_KOPF FROM HAB WHERE ID_AUFTRAG_KOPF IS NOT NULL AND ID IN (SELECT ID FROM Split('" & Join(arrIds, ",") & "'))"
                Dim dtAuftrg As DataTable = C_Data.Table(strSql)

                For Z As Integer = 0 To dtAuftrg.Rows.Count - 1

                    If Not bolIsAutomat Then DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Update ...AUFTRAG_KOPF " & CLG.c_format.to_string(100 * (Z + 1) / dtAuftrg.Rows.Count, "0") & "%")
                    ' The HAB.ID filter passed as the second argument limits each call to the
                    ' positions created by this run.
                    c_hab.UpdateHabRechdataFromAuftrag(CInt(dtAuftrg.Rows(Z)("ID_AUFTRAG_KOPF")), "HAB.ID IN (SELECT ID FROM Split('" & Join(arrIds, ",") & "'))")

                Next

                dtAuftrg = Nothing

                ' Distinct AUFTRAG_KOPF ids for the ID_T_KLR_* update below.
                dtAuftrg = C_Data.Table("SELECT ID_AUFTRAG_KOPF FROM HAB WHERE ID_AUFTRAG_KOPF IS NOT NULL AND ID IN (SELECT ID FROM Split('" & Join(arrIds, ",") & "')) GROUP BY ID_AUFTRAG_KOPF")
                For V As Integer = 0 To dtAuftrg.Rows.Count - 1

                    ' Fills each of the four ID_T_KLR_* columns only where the position has none
                    ' yet. The value comes only from an AUFTRAG_KOPF row with exactly one row in
                    ' the matching AUFTRAG_T_KLR_* table. With two project rows, HAVING COUNT(ID)
                    ' = 1 yields nothing, the LEFT JOIN ON 1=1 gives NULL, and ISNULL keeps the
                    ' current value.
                    strSql = " UPDATE HAB SET ID_T_KLR_BETRIEBSNR = ISNULL(ID_T_KLR_BETRIEBSNR,A.ID),ID_T_KLR_PROJEKT = ISNULL(ID_T_KLR_PROJEKT,B.ID),ID_T_KLR_ERLOESGRUPPE = ISNULL(ID_T_KLR_ERLOESGRUPPE,C.ID),ID_T_KLR_KOSTENTRAEGER = ISNULL(ID_T_KLR_KOSTENTRAEGER,D.ID) FROM HAB INNER JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = " & dtAuftrg.Rows(V)("ID_AUFTRAG_KOPF") &
                             " LEFT JOIN (SELECT MAX(ID_T_KLR_BETRIEBSNR) ID    FROM AUFTRAG_T_KLR_BETRIEBSNR    WHERE ID_AUFTRAG_KOPF = " & dtAuftrg.Rows(V)("ID_AUFTRAG_KOPF") & " HAVING COUNT(ID) = 1) A ON 1=1" &
                             " LEFT JOIN (SELECT MAX(ID_T_KLR_PROJEKT) ID       FROM AUFTRAG_T_KLR_PROJEKT       WHERE ID_AUFTRAG_KOPF = " & dtAuftrg.Rows(V)("ID_AUFTRAG_KOPF") & " HAVING COUNT(ID) = 1) B ON 1=1" &
                             " LEFT JOIN (SELECT MAX(ID_T_KLR_ERLOESGRUPPE) ID  FROM AUFTRAG_T_KLR_ERLOESGRUPPE  WHERE ID_AUFTRAG_KOPF = " & dtAuftrg.Rows(V)("ID_AUFTRAG_KOPF") & " HAVING COUNT(ID) = 1) C ON 1=1" &
                             " LEFT JOIN (SELECT MAX(ID_T_KLR_KOSTENTRAEGER) ID FROM AUFTRAG_T_KLR_KOSTENTRAEGER WHERE ID_AUFTRAG_KOPF = " & dtAuftrg.Rows(V)("ID_AUFTRAG_KOPF") & " HAVING COUNT(ID) = 1) D ON 1=1" &
                             " WHERE HAB.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID AND HAB.ID IN (SELECT ID FROM Split('" & Join(arrIds, ",") & "'))"

                    C_Data.ExecuteSQL(strSql)

                Next

                dtAuftrg = Nothing

            End If

            ' Runs the add-on hook with this importer's AddOnId and all created ids. It also runs
            ' when setup succeeded but no delivery matched pGUID, and then the list is empty.
            C_ImportType.RunCustomImportAddOn(AddOnId, Ids_List)

        End If

        Return IRC

    End Function


    ''' <summary>
    ''' Sends the statements in batches of up to 100, each batch joined by line breaks into one
    ''' ExecuteSQL call. For example, 250 statements give batches of 100, 100 and 50. An empty list
    ''' sends nothing.
    ''' </summary>
    Private Shared Sub RunSQL(al As ArrayList)

        Const V_100 As Integer = 100

        Dim aSql(V_100 - 1) As String

        Dim cnt As Integer = 0

        For I As Integer = 0 To al.Count - 1
            aSql(cnt) = CStr(al(I))

            ' On the last statement the buffer is shrunk to its filled part. Without this, the
            ' final partial batch would resend statements left over from the previous batch.
            If I = al.Count - 1 Then ReDim Preserve aSql(cnt)

            ' cnt is the slot just filled; a batch is sent when it reaches the buffer's upper
            ' bound.
            If cnt = UBound(aSql) Then
                C_Data.ExecuteSQL(Join(aSql, vbCrLf))
                cnt = 0
            Else
                cnt = cnt + 1
            End If

        Next

    End Sub
    ''' <summary>
    ''' Builds an SQL string literal from one cell: quoted, cut to pFieldLenght characters and with
    ''' single quotes doubled, so AB'CD with length 3 gives 'AB'''. A missing table, column or row,
    ''' or an empty value, gives NULL.
    ''' </summary>
    Private Shared Function SQLStr(ByRef pDs As DataSet, pTableRowNum As Integer, pTable As String, pField As String, pFieldLenght As Integer) As String

        Dim retVal As String = ""

        If pDs.Tables.Contains(pTable) Then

            If pDs.Tables(pTable).Columns.Contains(pField) Then

                If pDs.Tables(pTable).Rows.Count - 1 >= pTableRowNum Then
                    retVal = pDs.Tables(pTable).Rows(pTableRowNum)(pField).ToString()
                End If

            End If

        End If

        If retVal = "" Then
            retVal = "NULL"
        Else
            ' The cut happens before the quotes are doubled, so the stored text never exceeds
            ' pFieldLenght characters.
            retVal = "'" & Mid(retVal, 1, pFieldLenght).Replace("'", "''") & "'"
        End If

        Return retVal

    End Function
    ''' <summary>
    ''' Same as the full overload with pNotNull False, so a missing or invalid value stays NULL.
    ''' </summary>
    Private Shared Function SQLNum(ByRef pDs As DataSet, pTableRowNum As Integer, pTable As String, pField As String, pFieldLenght As Integer, pDecimalLenght As Integer) As String
        Dim strRet As String = SQLNum(pDs, pTableRowNum, pTable, pField, pFieldLenght, pDecimalLenght, False)
        Return strRet
    End Function
    ''' <summary>
    ''' Reads one cell the way SQLStr does and converts it with the string overload. With pNotNull
    ''' set, a NULL result becomes 0, so columns filled this way receive 0 instead of NULL.
    ''' </summary>
    Private Shared Function SQLNum(ByRef pDs As DataSet, pTableRowNum As Integer, pTable As String, pField As String, pFieldLenght As Integer, pDecimalLenght As Integer, pNotNull As Boolean) As String

        Dim retVal As String = ""

        If pDs.Tables.Contains(pTable) Then

            If pDs.Tables(pTable).Columns.Contains(pField) Then

                If pDs.Tables(pTable).Rows.Count - 1 >= pTableRowNum Then
                    retVal = pDs.Tables(pTable).Rows(pTableRowNum)(pField).ToString()
                End If

            End If

        End If


        retVal = SQLNum(retVal, pFieldLenght, pDecimalLenght)

        If pNotNull AndAlso retVal = "NULL" Then
            retVal = "0"
        End If

        Return retVal

    End Function
    ''' <summary>
    ''' Parses a number written with a comma or a dot as decimal separator into an SQL numeric
    ''' literal. Surrounding spaces are trimmed. An empty value gives NULL, and so does any
    ''' character other than digits and the separator, such as a sign.
    ''' </summary>
    Private Shared Function SQLNum(pValue As String, pFieldLenght As Integer, pDecimalLenght As Integer) As String

        pValue = pValue.Trim()

        If pValue = "" Then
            Return "NULL"
        End If

        Dim lFak As Char() = pValue.ToCharArray()

        Dim rightVal As String = ""
        Dim leftVal As String = ""

        ' Integer mode: only the digits before the first separator count, leading zeros are
        ' dropped and the rest is ignored, so 0042,7 gives 42. More than pFieldLenght digits gives
        ' NULL, and no significant digit gives 0.
        If pDecimalLenght = 0 Then

            For C As Integer = 0 To lFak.Length - 1

                Select Case lFak(C)
                    Case ","c, "."c
                        Exit For
                    Case "0"c
                        If rightVal <> "" Then rightVal = rightVal + CStr(lFak(C))
                    Case "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c
                        rightVal = rightVal + CStr(lFak(C))

                    Case Else
                        Return "NULL"
                End Select

            Next

            If Len(rightVal) > pFieldLenght Then
                Return "NULL"
            ElseIf rightVal = "" Then
                Return "0"
            Else
                Return rightVal
            End If

        Else

            ' Decimal mode: rightVal collects the integer digits without leading zeros, and
            ' leftVal the digits after the separator. A second separator or any other character
            ' gives NULL.
            Dim decFakt As Boolean = False

            For C As Integer = 0 To lFak.Length - 1

                If decFakt Then
                    Select Case lFak(C)
                        Case "0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c
                            leftVal += CStr(lFak(C))
                        Case Else
                            Return "NULL"
                    End Select
                Else
                    Select Case lFak(C)
                        Case "0"c
                            If rightVal <> "" Then rightVal = rightVal + CStr(lFak(C))
                        Case "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c
                            rightVal = rightVal + CStr(lFak(C))
                        Case ","c, "."c
                            ' A leading separator, as in .5, starts the integer part at 0.
                            If C = 0 Then rightVal = "0"
                            decFakt = True
                        Case Else
                            Return "NULL"
                    End Select
                End If

            Next

            ' Integer digits are limited to pFieldLenght minus pDecimalLenght, and the fraction is
            ' cut rather than rounded. With 5 and 1, 0012,345 gives 12.3, while 12345,5 gives
            ' NULL.
            If Len(rightVal) > pFieldLenght - pDecimalLenght Then
                Return "NULL"
            Else
                If rightVal = "" Then rightVal = "0"
                If leftVal = "" Then leftVal = "0"

                Return rightVal & "." & Mid(leftVal, 1, pDecimalLenght)
            End If

        End If

    End Function
    ''' <summary>
    ''' Turns the stored JALVEVIA_ESTPRO_POS rows of one upload into HAB positions: one per stem, or
    ''' one per group of equal stems when pVerdichtedGrouping is set. New HAB and HAB_ZUSATZ rows
    ''' are inserted first. Their values are then staged in #SAEGE and copied over in one UPDATE,
    ''' and only then are the source rows reported through SavedtFeld_JALVEVIA.
    ''' </summary>
    Private Sub SaveSAEGE(pVerdichtedGrouping As Boolean, pIdUploadFiles As Integer, pIdHabKopf As Integer, pIdHabLosKopf As Integer, pIdPolter As Integer, pVPRO_ID As Integer, ByRef arrListRet As ArrayList, ByRef pArrListSpecial As ArrayList)

        Dim strSql As String

        If pVerdichtedGrouping Then
            ' Correlated subquery body shared by the IDS and POS_XML lists. It finds all stems of
            ' the same upload whose mapped ids, FUHR_INFO and length in metres equal those of the
            ' outer group, treating NULL as equal to NULL.
            Dim stJoin As String = " FROM JALVEVIA_ESTPRO_POS A INNER JOIN JALVEVIA_KA CKA ON CKA.ID_UPLOAD_FILES = A.ID_UPLOAD_FILES INNER JOIN JALVEVIA_KFR B ON B.ID_UPLOAD_FILES = A.ID_UPLOAD_FILES WHERE A.ID_UPLOAD_FILES = JALVEVIA_ESTPRO_POS.ID_UPLOAD_FILES AND (A.ID_T_HOLZART = JALVEVIA_ESTPRO_POS.ID_T_HOLZART Or (A.ID_T_HOLZART Is NULL And JALVEVIA_ESTPRO_POS.ID_T_HOLZART Is NULL)) AND (A.ID_T_GKL = JALVEVIA_ESTPRO_POS.ID_T_GKL Or (A.ID_T_GKL Is NULL And JALVEVIA_ESTPRO_POS.ID_T_GKL Is NULL)) AND (A.ID_T_STKL = JALVEVIA_ESTPRO_POS.ID_T_STKL Or (A.ID_T_STKL Is NULL And JALVEVIA_ESTPRO_POS.ID_T_STKL Is NULL)) AND (A.ID_T_ME = JALVEVIA_ESTPRO_POS.ID_T_ME Or (A.ID_T_ME Is NULL And JALVEVIA_ESTPRO_POS.ID_T_ME Is NULL)) AND (A.ID_T_ERFASSUNGSART = JALVEVIA_ESTPRO_POS.ID_T_ERFASSUNGSART Or (A.ID_T_ERFASSUNGSART Is NULL And JALVEVIA_ESTPRO_POS.ID_T_ERFASSUNGSART Is NULL)) AND (CKA.FUHR_INFO = KA.FUHR_INFO Or (CKA.FUHR_INFO Is NULL And KA.FUHR_INFO Is NULL)) AND ((CASE CKA.EH_LAENGE WHEN 'mm' THEN A.LAENGE_GES/1000 WHEN 'cm' THEN A.LAENGE_GES/100 WHEN 'dm' THEN A.LAENGE_GES/10 WHEN 'm' THEN A.LAENGE_GES ELSE NULL END) = (CASE KA.EH_LAENGE WHEN 'mm' THEN JALVEVIA_ESTPRO_POS.LAENGE_GES/1000 WHEN 'cm' THEN JALVEVIA_ESTPRO_POS.LAENGE_GES/100 WHEN 'dm' THEN JALVEVIA_ESTPRO_POS.LAENGE_GES/10 WHEN 'm' THEN JALVEVIA_ESTPRO_POS.LAENGE_GES ELSE NULL END) Or ((CASE CKA.EH_LAENGE WHEN 'mm' THEN A.LAENGE_GES/1000 WHEN 'cm' THEN A.LAENGE_GES/100 WHEN 'dm' THEN A.LAENGE_GES/10 WHEN 'm' THEN A.LAENGE_GES ELSE NULL END) Is NULL And (CASE KA.EH_LAENGE WHEN 'mm' THEN JALVEVIA_ESTPRO_POS.LAENGE_GES/1000 WHEN 'cm' THEN JALVEVIA_ESTPRO_POS.LAENGE_GES/100 WHEN 'dm' THEN JALVEVIA_ESTPRO_POS.LAENGE_GES/10 WHEN 'm' THEN JALVEVIA_ESTPRO_POS.LAENGE_GES ELSE NULL END) Is NULL))"
            ' Grouped mode: stems that agree on the mapped ids, the length in metres and FUHR_INFO
            ' form one position with ANZ stems and the summed FM_VOL_OR. FOR XML PATH('') builds
            ' comma lists of their ids and row indexes with a trailing comma, such as
            ' 101,102,105,.
            strSql = "SELECT JALVEVIA_ESTPRO_POS.ID_T_HOLZART, JALVEVIA_ESTPRO_POS.ID_T_GKL, JALVEVIA_ESTPRO_POS.ID_T_HOLZSORTE, JALVEVIA_ESTPRO_POS.ID_T_STKL, JALVEVIA_ESTPRO_POS.ID_T_ME, JALVEVIA_ESTPRO_POS.ID_T_ERFASSUNGSART, (CASE KA.EH_LAENGE WHEN 'mm' THEN LAENGE_GES/1000 WHEN 'cm' THEN LAENGE_GES/100 WHEN 'dm' THEN LAENGE_GES/10 WHEN 'm' THEN LAENGE_GES ELSE NULL END) AS LAENGE, COUNT(*) AS ANZ, sum(FM_VOL_OR) as KUBATUR, FUHR_INFO, NULL AS MD_GER_OR_VOL,NULL AS ZD_GER_OR, (SELECT CAST(A.ID as nvarchar)+','" & stJoin & " GROUP BY A.ID Order By A.ID For Xml PATH('') ) AS IDS, (SELECT CAST(A.POS_XML as nvarchar)+','" & stJoin & " GROUP BY A.POS_XML Order By A.POS_XML For Xml PATH('') ) AS POS_XML,NULL RINDE_WERT FROM JALVEVIA_ESTPRO_POS INNER JOIN JALVEVIA_KA KA ON KA.ID_UPLOAD_FILES = JALVEVIA_ESTPRO_POS.ID_UPLOAD_FILES INNER JOIN JALVEVIA_KFR KFR ON KFR.ID_UPLOAD_FILES = JALVEVIA_ESTPRO_POS.ID_UPLOAD_FILES WHERE JALVEVIA_ESTPRO_POS.ID_UPLOAD_FILES = " & pIdUploadFiles & " GROUP BY JALVEVIA_ESTPRO_POS.ID_UPLOAD_FILES,JALVEVIA_ESTPRO_POS.ID_T_HOLZART,  JALVEVIA_ESTPRO_POS.ID_T_GKL,JALVEVIA_ESTPRO_POS.ID_T_HOLZSORTE, JALVEVIA_ESTPRO_POS.ID_T_STKL, JALVEVIA_ESTPRO_POS.ID_T_ME, JALVEVIA_ESTPRO_POS.ID_T_ERFASSUNGSART, (CASE KA.EH_LAENGE WHEN 'mm' THEN LAENGE_GES/1000 WHEN 'cm' THEN LAENGE_GES/100 WHEN 'dm' THEN LAENGE_GES/10 WHEN 'm' THEN LAENGE_GES ELSE NULL END), FUHR_INFO"
        Else
            ' Single-stem rows always take the first allowed EINZEL capture type, not the one
            ' stored on the position. With RI_VER_KZ = 'R', DM takes MD_GER and RINDE_WERT takes
            ' MD_GER minus MD_GER_OR_VOL; for example 32.4 and 30.1 give 2.3. Positions appear
            ' only if JALVEVIA_KA and JALVEVIA_KFR rows exist for the upload.
            strSql = "SELECT JALVEVIA_ESTPRO_POS.STK_ID, JALVEVIA_ESTPRO_POS.ID_T_HOLZART, JALVEVIA_ESTPRO_POS.ID_T_GKL,JALVEVIA_ESTPRO_POS.ID_T_HOLZSORTE, JALVEVIA_ESTPRO_POS.ID_T_STKL, JALVEVIA_ESTPRO_POS.ID_T_ME, E.ID AS ID_T_ERFASSUNGSART,(CASE KA.EH_LAENGE WHEN 'mm' THEN LAENGE_GES/1000 WHEN 'cm' THEN LAENGE_GES/100 WHEN 'dm' THEN LAENGE_GES/10 WHEN 'm' THEN LAENGE_GES ELSE NULL END) AS LAENGE,  1 AS ANZ, JALVEVIA_ESTPRO_POS.FM_VOL_OR as KUBATUR,FUHR_INFO,CASE WHEN JALVEVIA_ESTPRO_POS.RI_VER_KZ = 'R' THEN JALVEVIA_ESTPRO_POS.MD_GER ELSE JALVEVIA_ESTPRO_POS.MD_GER_OR_VOL END MD_GER_OR_VOL,JALVEVIA_ESTPRO_POS.ZD_GER_OR, JALVEVIA_ESTPRO_POS.ID AS IDS, JALVEVIA_ESTPRO_POS.POS_XML,CASE WHEN JALVEVIA_ESTPRO_POS.RI_VER_KZ = 'R' THEN ISNULL(JALVEVIA_ESTPRO_POS.MD_GER,0)-ISNULL(JALVEVIA_ESTPRO_POS.MD_GER_OR_VOL,0) ELSE NULL END RINDE_WERT FROM JALVEVIA_ESTPRO_POS INNER JOIN JALVEVIA_KA KA ON KA.ID_UPLOAD_FILES = JALVEVIA_ESTPRO_POS.ID_UPLOAD_FILES INNER JOIN JALVEVIA_KFR KFR ON KFR.ID_UPLOAD_FILES = JALVEVIA_ESTPRO_POS.ID_UPLOAD_FILES INNER JOIN (SELECT TOP 1 ID FROM T_ERFASSUNGSART WHERE UNZULASSIG=0 And TYP = 'EINZEL') E ON 1=1 WHERE JALVEVIA_ESTPRO_POS.ID_UPLOAD_FILES = " & pIdUploadFiles
        End If

        ' One row per position to create; the row order decides which new HAB id each one
        ' receives.
        Dim dt As DataTable = C_Data.Table(strSql)
        Dim arrListSpecial As New ArrayList
        Dim arrList As New ArrayList

        ' SELECT INTO with WHERE 1=2 creates #SAEGE with HAB's column types but no rows. NUMMER is
        ' included only for single stems, matching the INSERT and UPDATE below.
        arrListSpecial.Add("SELECT  IMPORTIEREN," & IIf(pVerdichtedGrouping, "", "NUMMER,") &
                           " ID_LOS_KOPF," &
                           " ID_POLTER," &
                           " ID_T_HABART," &
                           " ID_T_ERFASSUNGSART," &
                           " ID_T_HOLZART," &
                           " ID_T_HOLZSORTE," &
                           " ID_T_GKL," &
                           " ID_T_STKL," &
                           " STK," &
                           " DM," &
                           " RINDE_WERT," &
                           " ZOPFDURCHMESSER," &
                           " MENGE," &
                           " ID_T_ME," &
                           " KUBATUR," &
                           " UFAKT," &
                           " LAENGE," &
                           " MENGE_RM," &
                           " MENGE_ATTO," &
                           " MENGE_SRM," &
                           " MENGE_MWH," &
                           " MENGE_TRANSP," &
                           " MENGE_LUTRO," &
                           " UFAKT_RM," &
                           " UFAKT_ATTO," &
                           " UFAKT_SRM," &
                           " UFAKT_MWH," &
                           " UFAKT_TRANSP," &
                           " UFAKT_LUTRO," &
                           " MANUEL_RM_UFAKT," &
                           " MANUEL_ATTO_UFAKT," &
                           " MANUEL_SRM_UFAKT," &
                           " MANUEL_MWH_UFAKT," &
                           " MANUEL_TRANSP_UFAKT," &
                           " MANUEL_LUTRO_UFAKT," &
                           " BEMERKUNG INTO #SAEGE" &
                           " FROM HAB WHERE 1=2")

        ' Carries the target HAB id for the final join.
        arrListSpecial.Add("ALTER TABLE #SAEGE ADD ID int")
        ' Receives the ids that the HAB insert emits through OUTPUT.
        arrListSpecial.Add("CREATE TABLE #IDSSAEGE (ID INT)")

        ' Only the length of this array is used. The comma-joined elements are handed to
        ' dbo.Split, and the INSERT takes one HAB row per row Split returns. dtHab is later read
        ' by the same index as dt, so the two counts must match.
        Dim aID_LS_Kopf(dt.Rows.Count - 1) As Integer

        arrListSpecial.Add("INSERT INTO HAB (ID_HAB_KOPF, ID_USERS, ID_USERS_ANDERUNG)     OUTPUT INSERTED.ID        INTO #IDSSAEGE SELECT " & pIdHabKopf & "," & CL.C_SharedData.ID_User & "," & CL.C_SharedData.ID_User & " FROM dbo.Split('" & Join(aID_LS_Kopf.Select(Function(x) x.ToString).ToArray, ",") & "')")
        ' Every new HAB row also gets its HAB_ZUSATZ row.
        arrListSpecial.Add("INSERT INTO HAB_ZUSATZ (ID_HAB) SELECT ID FROM #IDSSAEGE")

        ' These four statements go to the server in one RunSQL batch. The temporary tables they
        ' create are read by later Table and ExecuteSQL calls, which therefore must run in the
        ' same session.
        RunSQL(arrListSpecial)

        arrListSpecial = New ArrayList

        Dim dtHab As DataTable = C_Data.Table("SELECT ID FROM #IDSSAEGE")
        C_Data.ExecuteSQL("DROP TABLE #IDSSAEGE")
        arrListSpecial = New ArrayList

        For I As Integer = 0 To dt.Rows.Count - 1

            Dim ID_T_ERFASSUNGSART As Integer = CInt(dt.Rows(I)("ID_T_ERFASSUNGSART").ToString())

            ' NEW_OR_VOL_BETRAG is the length in metres formatted to one decimal; it goes into
            ' LAENGE.
            Dim ID_T_ME As String = dt.Rows(I)("ID_T_ME").ToString(), FUHR_INFO As String = "", Kubatur As String = "", HAB_LAENGE As String = "", Anz As String = "",
                    NEW_OR_VOL_BETRAG As String = CLG.c_format.to_string(dt.Rows(I)("LAENGE"), "0.0")

            ' MENGE and KUBATUR both receive the stem volume (summed in grouped mode), and UFAKT
            ' receives 1.
            If Not IsDBNull(dt.Rows(I)("KUBATUR")) Then Kubatur = CStr(dt.Rows(I)("KUBATUR"))
            Anz = CStr(1)
            HAB_LAENGE = Kubatur

            Dim ID_T_HOLZSORTE As String = dt.Rows(I)("ID_T_HOLZSORTE").ToString()

            ' Cleared first because the instance is shared. The RM to LUTRO quantities, factors
            ' and manual flags read below come from this SetValue.
            clMenge_cHabUfakt.SetNull(True)
            clMenge_cHabUfakt.SetValue(ID_T_ME, Kubatur, HAB_LAENGE, Anz, False, dt.Rows(I)("ID_T_HOLZART").ToString(), ID_T_HOLZSORTE, dt.Rows(I)("ID_T_GKL").ToString(), "", NEW_OR_VOL_BETRAG, "")

            ' Paired by index with dtHab, as noted above, and recorded in Ids_List for the
            ' follow-up updates in Run.
            Dim intActHabId As Integer = CInt(dtHab.Rows(I)("ID"))
            AddIds_List(intActHabId)

            ' The tuple follows the #SAEGE column list of the INSERT below: ID, IMPORTIEREN 1,
            ' NUMMER from STK_ID (single stems only), then ID_LOS_KOPF, ID_POLTER, ID_T_HABART and
            ' the mapped ids. A pIdHabLosKopf or pIdPolter of 0 becomes NULL. Decimals are
            ' rendered in the current culture, and commas become dots for SQL, so 2,35 becomes
            ' 2.35.
            strSql = "(" & intActHabId & ",1," & If(pVerdichtedGrouping, "", IIf(dt.Rows(I)("STK_ID").ToString() = "", "NULL", "'" & dt.Rows(I)("STK_ID").ToString().Replace("'", "''") & "'") & ",") &
                     IIf(pIdHabLosKopf = 0, "NULL", pIdHabLosKopf) & "," & IIf(pIdPolter = 0, "NULL", pIdPolter) & "," & clImport.ID_T_HABART & "," &
                     IIf(ID_T_ERFASSUNGSART = 0, "NULL", ID_T_ERFASSUNGSART) & "," &
                     IIf(dt.Rows(I)("ID_T_HOLZART").ToString() = "", "NULL", dt.Rows(I)("ID_T_HOLZART").ToString()) & "," &
                     IIf(ID_T_HOLZSORTE = "", "NULL", ID_T_HOLZSORTE) & "," &
                     IIf(dt.Rows(I)("ID_T_GKL").ToString() = "", "NULL", dt.Rows(I)("ID_T_GKL").ToString()) & "," &
                     IIf(dt.Rows(I)("ID_T_STKL").ToString() = "", "NULL", dt.Rows(I)("ID_T_STKL").ToString()) & "," &
                     IIf(dt.Rows(I)("ANZ").ToString() = "", "NULL", dt.Rows(I)("ANZ").ToString()) & "," &
                     IIf(dt.Rows(I)("MD_GER_OR_VOL").ToString() = "", "NULL", dt.Rows(I)("MD_GER_OR_VOL").ToString().Replace(",", ".")) & "," &
                     IIf(dt.Rows(I)("RINDE_WERT").ToString() = "", "NULL", dt.Rows(I)("RINDE_WERT").ToString().Replace(",", ".")) & "," &
                     IIf(dt.Rows(I)("ZD_GER_OR").ToString() = "", "NULL", dt.Rows(I)("ZD_GER_OR").ToString().Replace(",", ".")) & "," &
                     IIf(Kubatur = "", "NULL", Kubatur.Replace(",", ".")) & "," &
                     IIf(ID_T_ME = "", "NULL", ID_T_ME) & "," &
                     IIf(HAB_LAENGE = "", "NULL", HAB_LAENGE.Replace(",", ".")) & "," &
                     IIf(Anz = "", "NULL", Anz.Replace(",", ".")) & "," &
                     IIf(NEW_OR_VOL_BETRAG = "", "NULL", NEW_OR_VOL_BETRAG.Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.RM.Menge = "", "NULL", CDec(clMenge_cHabUfakt.RM.Menge).ToString().Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.ATTO.Menge = "", "NULL", CDec(clMenge_cHabUfakt.ATTO.Menge).ToString().Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.SRM.Menge = "", "NULL", CDec(clMenge_cHabUfakt.SRM.Menge).ToString().Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.MWH.Menge = "", "NULL", CDec(clMenge_cHabUfakt.MWH.Menge).ToString().Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.TRANSP.Menge = "", "NULL", CDec(clMenge_cHabUfakt.TRANSP.Menge).ToString().Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.LUTRO.Menge = "", "NULL", CDec(clMenge_cHabUfakt.LUTRO.Menge).ToString().Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.RM.Ufakt = "", "NULL", CDec(clMenge_cHabUfakt.RM.Ufakt).ToString().Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.ATTO.Ufakt = "", "NULL", CDec(clMenge_cHabUfakt.ATTO.Ufakt).ToString().Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.SRM.Ufakt = "", "NULL", CDec(clMenge_cHabUfakt.SRM.Ufakt).ToString().Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.MWH.Ufakt = "", "NULL", CDec(clMenge_cHabUfakt.MWH.Ufakt).ToString().Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.TRANSP.Ufakt = "", "NULL", CDec(clMenge_cHabUfakt.TRANSP.Ufakt).ToString().Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.LUTRO.Ufakt = "", "NULL", CDec(clMenge_cHabUfakt.LUTRO.Ufakt).ToString().Replace(",", ".")) & "," &
                     If(clMenge_cHabUfakt.RM.Manual, 1, 0) & "," &
                     If(clMenge_cHabUfakt.ATTO.Manual, 1, 0) & "," &
                     If(clMenge_cHabUfakt.SRM.Manual, 1, 0) & "," &
                     If(clMenge_cHabUfakt.MWH.Manual, 1, 0) & "," &
                     If(clMenge_cHabUfakt.TRANSP.Manual, 1, 0) & "," &
                     If(clMenge_cHabUfakt.LUTRO.Manual, 1, 0) & "," &
                     IIf(FUHR_INFO = "", "NULL", "'" & FUHR_INFO.Replace("'", "''") & "'") & ")"

            arrListSpecial.Add(strSql)

            ' Both lists end with a comma, so Split yields an empty last item, which the loops
            ' below skip.
            Dim IDS() As String = Split(dt.Rows(I)("IDS").ToString(), ","), POS_XML() As String = Split(dt.Rows(I)("POS_XML").ToString(), ",")

            ' Each stored stem id is paired with the new HAB id for the JALVEVIA_ESTPRO_POS link
            ' update that Run performs after all deliveries.
            For J As Integer = 0 To UBound(IDS)
                If IDS(J) <> "" Then pArrListSpecial.Add("(" & intActHabId & "," & IDS(J) & ")")
            Next

            ' Each source row index is queued for SavedtFeld_JALVEVIA, which runs only after
            ' #SAEGE has been copied into HAB.
            For J As Integer = 0 To UBound(POS_XML)
                If POS_XML(J) <> "" Then arrList.Add(New Object() {pIdHabKopf, pIdHabLosKopf, pIdPolter, intActHabId, pVPRO_ID, POS_XML(J)})
            Next

        Next

        ' Staging rows are inserted in chunks of up to 500 tuples, as in Run.
        For K As Integer = 0 To arrListSpecial.Count - 1 Step 500
            Dim intCount As Integer = arrListSpecial.Count - K
            If intCount > 500 Then intCount = 500

            strSql = "INSERT INTO #SAEGE (ID, IMPORTIEREN," & IIf(pVerdichtedGrouping, "", "NUMMER,") &
                     " ID_LOS_KOPF," &
                     " ID_POLTER," &
                     " ID_T_HABART," &
                     " ID_T_ERFASSUNGSART," &
                     " ID_T_HOLZART," &
                     " ID_T_HOLZSORTE," &
                     " ID_T_GKL," &
                     " ID_T_STKL," &
                     " STK," &
                     " DM," &
                     " RINDE_WERT," &
                     " ZOPFDURCHMESSER," &
                     " MENGE," &
                     " ID_T_ME," &
                     " KUBATUR," &
                     " UFAKT," &
                     " LAENGE," &
                     " MENGE_RM," &
                     " MENGE_ATTO," &
                     " MENGE_SRM," &
                     " MENGE_MWH," &
                     " MENGE_TRANSP," &
                     " MENGE_LUTRO," &
                     " UFAKT_RM," &
                     " UFAKT_ATTO," &
                     " UFAKT_SRM," &
                     " UFAKT_MWH," &
                     " UFAKT_TRANSP," &
                     " UFAKT_LUTRO," &
                     " MANUEL_RM_UFAKT," &
                     " MANUEL_ATTO_UFAKT," &
                     " MANUEL_SRM_UFAKT," &
                     " MANUEL_MWH_UFAKT," &
                     " MANUEL_TRANSP_UFAKT," &
                     " MANUEL_LUTRO_UFAKT,BEMERKUNG) VALUES " &
                     Join(arrListSpecial.GetRange(K, intCount).ToArray(), ",")

            C_Data.ExecuteSQL(strSql)

        Next

        ' Copies every staged value into the HAB row with the same id in one statement; NUMMER is
        ' set only for single stems.
        C_Data.ExecuteSQL("UPDATE HAB SET  IMPORTIEREN = A.IMPORTIEREN," & IIf(pVerdichtedGrouping, "", "NUMMER = A.NUMMER,") &
                          " ID_LOS_KOPF = A.ID_LOS_KOPF," &
                          " ID_POLTER = A.ID_POLTER," &
                          " ID_T_HABART = A.ID_T_HABART," &
                          " ID_T_ERFASSUNGSART = A.ID_T_ERFASSUNGSART," &
                          " ID_T_HOLZART = A.ID_T_HOLZART," &
                          " ID_T_HOLZSORTE = A.ID_T_HOLZSORTE," &
                          " ID_T_GKL = A.ID_T_GKL," &
                          " ID_T_STKL = A.ID_T_STKL," &
                          " STK = A.STK," &
                          " DM = A.DM," &
                          " RINDE_WERT = A.RINDE_WERT," &
                          " ZOPFDURCHMESSER = A.ZOPFDURCHMESSER," &
                          " MENGE = A.MENGE," &
                          " ID_T_ME = A.ID_T_ME," &
                          " KUBATUR = A.KUBATUR," &
                          " UFAKT = A.UFAKT," &
                          " LAENGE = A.LAENGE," &
                          " MENGE_RM = A.MENGE_RM," &
                          " MENGE_ATTO = A.MENGE_ATTO," &
                          " MENGE_SRM = A.MENGE_SRM," &
                          " MENGE_MWH = A.MENGE_MWH," &
                          " MENGE_TRANSP = A.MENGE_TRANSP," &
                          " MENGE_LUTRO = A.MENGE_LUTRO," &
                          " UFAKT_RM = A.UFAKT_RM," &
                          " UFAKT_ATTO = A.UFAKT_ATTO," &
                          " UFAKT_SRM = A.UFAKT_SRM," &
                          " UFAKT_MWH = A.UFAKT_MWH," &
                          " UFAKT_TRANSP = A.UFAKT_TRANSP," &
                          " UFAKT_LUTRO = A.UFAKT_LUTRO," &
                          " MANUEL_RM_UFAKT = A.MANUEL_RM_UFAKT," &
                          " MANUEL_ATTO_UFAKT =  A.MANUEL_ATTO_UFAKT," &
                          " MANUEL_SRM_UFAKT = A.MANUEL_SRM_UFAKT," &
                          " MANUEL_MWH_UFAKT = A.MANUEL_MWH_UFAKT," &
                          " MANUEL_TRANSP_UFAKT = A.MANUEL_TRANSP_UFAKT," &
                          " MANUEL_LUTRO_UFAKT = A.MANUEL_LUTRO_UFAKT," &
                          " BEMERKUNG = A.BEMERKUNG" &
                          " FROM #SAEGE A" &
                          " INNER JOIN HAB ON HAB.ID = A.ID"
        )
        ' Dropped here because SELECT INTO fails when #SAEGE already exists, and the next delivery
        ' in the same session creates it again.
        C_Data.ExecuteSQL("DROP TABLE #SAEGE")

        ' Each source row is passed with the header id, ID_LOS_KOPF, ID_POLTER, the new HAB id,
        ' the delivery index and the row index. Its output statements land in arrListRet.
        For I As Integer = 0 To arrList.Count - 1
            clImport.SavedtFeld_JALVEVIA(CInt(arrList(I)(0)), CInt(arrList(I)(1)), CInt(arrList(I)(2)), CInt(arrList(I)(3)), CInt(arrList(I)(4)), CInt(arrList(I)(5)), arrListRet)
        Next

    End Sub
    ''' <summary>
    ''' Creates one HAB position per group of JALVEVIA_VDETAIL_IND rows sharing position, species, grade,
    ''' unit, capture type and wood sort. Each position is created through midetor_HAB_INS. The link
    ''' from the raw rows to the new position is queued in pArrListRet.
    ''' </summary>
    Private Sub SaveIND(bolIsAutomat As Boolean, pUploadFilesID As Integer, pIdHabKopf As Integer, pIdHabLosKopf As Integer, pIdPolter As Integer, pVPRO_ID As Integer,
ByRef pArrListRet As ArrayList, pSplash As String)

        ' hab computes the unit factor for each position.
        Dim hab As New WfpTimber.TimberCalculator, strSql As String

        '!!! ID_T_STKL kann man nicht setzen, da der Betrag unterschiedlich ist!
        strSql = "Select JALVEVIA_VDETAIL_IND.POS_ID,JALVEVIA_VDETAIL_IND.ID_T_HOLZART,JALVEVIA_VDETAIL_IND.ID_T_GKL,JALVEVIA_VDETAIL_IND.ID_T_ME,JALVEVIA_VDETAIL_IND.ID_T_ERFASSUNGSART, " &
                        " SUM(JALVEVIA_VDETAIL_IND.POS_VERR_MENGE/(CASE WHEN JALVEVIA_VDETAIL_IND.EH_POS_VERR_MENGE in ('AKG','LKG') THEN 1000 ELSE 1 END)) As MENGE,JALVEVIA_KA_IND.FUHR_INFO,JALVEVIA_KA_IND.LIEF_DAT,JALVEVIA_KFR_IND.FR_TMNR," &
                        " JALVEVIA_VDETAIL_IND.EH_POS_MENGE, JALVEVIA_VGES_IND.TG_PROZENT, JALVEVIA_VGES_IND.FUHR_NETTO As LUTO,JALVEVIA_VDETAIL_IND.ID_T_HOLZSORTE" &
 " FROM JALVEVIA_VDETAIL_IND INNER JOIN JALVEVIA_KA_IND On JALVEVIA_KA_IND.ID_UPLOAD_FILES = JALVEVIA_VDETAIL_IND.ID_UPLOAD_FILES" &
 " INNER JOIN JALVEVIA_KFR_IND On JALVEVIA_KFR_IND.ID_UPLOAD_FILES = JALVEVIA_VDETAIL_IND.ID_UPLOAD_FILES LEFT JOIN " &
 " JALVEVIA_VGES_IND ON JALVEVIA_VGES_IND.ID_UPLOAD_FILES = JALVEVIA_VDETAIL_IND.ID_UPLOAD_FILES WHERE JALVEVIA_VDETAIL_IND.ID_UPLOAD_FILES = " & pUploadFilesID &
 " GROUP BY JALVEVIA_VDETAIL_IND.POS_ID,JALVEVIA_VDETAIL_IND.ID_T_HOLZART,JALVEVIA_VDETAIL_IND.ID_T_GKL,JALVEVIA_VDETAIL_IND.ID_T_ME," &
        "JALVEVIA_VDETAIL_IND.ID_T_ERFASSUNGSART,JALVEVIA_KA_IND.FUHR_INFO,JALVEVIA_KA_IND.LIEF_DAT,JALVEVIA_KFR_IND.FR_TMNR," &
        " JALVEVIA_VDETAIL_IND.EH_POS_MENGE,JALVEVIA_VGES_IND.TG_PROZENT, JALVEVIA_VGES_IND.FUHR_NETTO,JALVEVIA_VDETAIL_IND.ID_T_HOLZSORTE"

        ' One row per group of raw rows sharing POS_ID, the mapped ids, EH_POS_MENGE and the
        ' header values. MENGE is the sum of POS_VERR_MENGE, with AKG and LKG values divided by
        ' 1000. VGES is a LEFT JOIN, so a delivery without it still yields rows with NULL
        ' TG_PROZENT, while KA_IND and KFR_IND rows must exist.
        Dim dt As DataTable = C_Data.Table(strSql)

        For I As Integer = 0 To dt.Rows.Count - 1

            ' Progress over the groups, so group 3 of 12 shows 25%.
            If pSplash <> "" AndAlso Not bolIsAutomat Then DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(pSplash & "          " & Format(100 * (I + 1) / dt.Rows.Count, "n0") & "%")

            ' Prefixing 0 turns an empty capture type into 0 instead of a conversion error.
            Dim ID_T_ERFASSUNGSART As Integer = CInt("0" & dt.Rows(I)("ID_T_ERFASSUNGSART").ToString())
            Dim ID_T_ME As String = dt.Rows(I)("ID_T_ME").ToString(), ID_T_HOLZSORTE As String = dt.Rows(I)("ID_T_HOLZSORTE").ToString(), FUHR_INFO As String = "", Kubatur As String = "",
                    HAB_LAENGE As String = "", HAB_UFAKT As String = ""

            ' Kubatur holds the summed quantity here; it is written to MENGE.
            If Not IsDBNull(dt.Rows(I)("MENGE")) Then Kubatur = CStr(dt.Rows(I)("MENGE"))

            ' The factor is requested only with both a unit and a quantity. KUBATUR is then
            ' quantity times factor to three decimals, so 12.5 and 0.8 give 10.000.
            If ID_T_ME <> "" AndAlso Kubatur <> "" Then
                ' For the ATTO unit the quantity is also passed as the extra argument, as in Run's
                ' check pass.
                HAB_UFAKT = hab.GetUfakt(ID_T_ME, dt.Rows(I)("ID_T_HOLZART").ToString(), ID_T_HOLZSORTE, dt.Rows(I)("ID_T_GKL").ToString(), "", "", dt.Rows(I)("TG_PROZENT").ToString(), CStr(IIf(CDbl(ID_T_ME) = IdT_Me_Atto, Kubatur, "")), HAB_LAENGE, Kubatur, "")


                If HAB_UFAKT <> "" Then HAB_LAENGE = CLG.c_format.to_string(CDbl(Kubatur) * CDbl(HAB_UFAKT), "0.000")
            End If

            ' TG_PROZENT is formatted to two decimals and stored in TROCKEN.
            Dim TG_PROZENT As String = CLG.c_format.to_string(dt.Rows(I)("TG_PROZENT"), "0.00")
            clMenge_cHabUfakt.SetNull(True)
            clMenge_cHabUfakt.SetValue(ID_T_ME, Kubatur, HAB_LAENGE, HAB_UFAKT, False, dt.Rows(I)("ID_T_HOLZART").ToString(), ID_T_HOLZSORTE, dt.Rows(I)("ID_T_GKL").ToString(), "", "", TG_PROZENT)

            ' midetor_HAB_INS creates the HAB row and returns its id in the first cell; the UPDATE
            ' below fills the remaining columns.
            strSql = "midetor_HAB_INS"
            Dim _par(2) As SqlParameter
            _par(0) = C_Data.ParBindInt32("ID_HAB_KOPF", pIdHabKopf)
            _par(1) = C_Data.ParBindInt32("ID_USERS", CL.C_SharedData.ID_User)
            _par(2) = C_Data.ParBindInt32("ID_USERS_ANDERUNG", CL.C_SharedData.ID_User)
            Dim intAktHabId As Integer = CInt(C_Data.Table(strSql, _par).Rows(0)(0))
            AddIds_List(intAktHabId)

            ' NUMMER is set only when the group has a POS_ID, and ID_T_STKL is always written as
            ' NULL. As in SaveSAEGE, commas in the culture-formatted numbers become dots for SQL.
            strSql = "UPDATE HAB Set IMPORTIEREN = 1," &
                     IIf(dt.Rows(I)("POS_ID").ToString() = "", "", "NUMMER = '" & dt.Rows(I)("POS_ID").ToString().Replace("'", "''") & "',") &
        "ID_LOS_KOPF = " & IIf(pIdHabLosKopf = 0, "NULL", pIdHabLosKopf) & "," &
        "ID_POLTER = " & IIf(pIdPolter = 0, "NULL", pIdPolter) & "," &
        "ID_T_HABART = " & clImport.ID_T_HABART & "," &
        "ID_T_ERFASSUNGSART = " & IIf(ID_T_ERFASSUNGSART = 0, "NULL", ID_T_ERFASSUNGSART) & "," &
        "ID_T_HOLZART = " & IIf(dt.Rows(I)("ID_T_HOLZART").ToString() = "", "NULL", dt.Rows(I)("ID_T_HOLZART").ToString()) & "," &
        "ID_T_HOLZSORTE = " & IIf(ID_T_HOLZSORTE = "", "NULL", ID_T_HOLZSORTE) & "," &
        "ID_T_GKL = " & IIf(dt.Rows(I)("ID_T_GKL").ToString() = "", "NULL", dt.Rows(I)("ID_T_GKL").ToString()) & "," &
        "ID_T_STKL = " & "NULL" & "," &
        "MENGE = " & IIf(Kubatur = "", "NULL", Kubatur.Replace(",", ".")) & "," &
        "ID_T_ME = " & IIf(ID_T_ME = "", "NULL", ID_T_ME) & "," &
        "KUBATUR = " & IIf(HAB_LAENGE = "", "NULL", HAB_LAENGE.Replace(",", ".")) & "," &
        "UFAKT = " & IIf(HAB_UFAKT = "", "NULL", HAB_UFAKT.Replace(",", ".")) & "," &
        "TROCKEN = " & IIf(TG_PROZENT = "", "NULL", TG_PROZENT.Replace(",", ".")) & "," &
       "MENGE_RM = " & If(clMenge_cHabUfakt.RM.Menge <> "", CDec(clMenge_cHabUfakt.RM.Menge).ToString().Replace(",", "."), "NULL") & "," &
       "MENGE_ATTO = " & If(clMenge_cHabUfakt.ATTO.Menge <> "", CDec(clMenge_cHabUfakt.ATTO.Menge).ToString().Replace(",", "."), "NULL") & "," &
           "MENGE_SRM = " & If(clMenge_cHabUfakt.SRM.Menge <> "", CDec(clMenge_cHabUfakt.SRM.Menge).ToString().Replace(",", "."), "NULL") & "," &
       "MENGE_MWH = " & If(clMenge_cHabUfakt.MWH.Menge <> "", CDec(clMenge_cHabUfakt.MWH.Menge).ToString().Replace(",", "."), "NULL") & "," &
       "MENGE_TRANSP = " & If(clMenge_cHabUfakt.TRANSP.Menge <> "", CDec(clMenge_cHabUfakt.TRANSP.Menge).ToString().Replace(",", "."), "NULL") & "," &
           "MENGE_LUTRO = " & If(clMenge_cHabUfakt.LUTRO.Menge <> "", CDec(clMenge_cHabUfakt.LUTRO.Menge).ToString().Replace(",", "."), "NULL") & "," &
       "UFAKT_RM = " & If(clMenge_cHabUfakt.RM.Ufakt <> "", CDec(clMenge_cHabUfakt.RM.Ufakt).ToString().Replace(",", "."), "NULL") & "," &
       "UFAKT_ATTO = " & If(clMenge_cHabUfakt.ATTO.Ufakt <> "", CDec(clMenge_cHabUfakt.ATTO.Ufakt).ToString().Replace(",", "."), "NULL") & "," &
           "UFAKT_SRM = " & If(clMenge_cHabUfakt.SRM.Ufakt <> "", CDec(clMenge_cHabUfakt.SRM.Ufakt).ToString().Replace(",", "."), "NULL") & "," &
       "UFAKT_MWH = " & If(clMenge_cHabUfakt.MWH.Ufakt <> "", CDec(clMenge_cHabUfakt.MWH.Ufakt).ToString().Replace(",", "."), "NULL") & "," &
       "UFAKT_TRANSP = " & If(clMenge_cHabUfakt.TRANSP.Ufakt <> "", CDec(clMenge_cHabUfakt.TRANSP.Ufakt).ToString().Replace(",", "."), "NULL") & "," &
           "UFAKT_LUTRO = " & If(clMenge_cHabUfakt.LUTRO.Ufakt <> "", CDec(clMenge_cHabUfakt.LUTRO.Ufakt).ToString().Replace(",", "."), "NULL") & "," &
           "MANUEL_RM_UFAKT = " & If(clMenge_cHabUfakt.RM.Manual, 1, 0) & "," &
           "MANUEL_ATTO_UFAKT = " & If(clMenge_cHabUfakt.ATTO.Manual, 1, 0) & "," &
           "MANUEL_SRM_UFAKT = " & If(clMenge_cHabUfakt.SRM.Manual, 1, 0) & "," &
           "MANUEL_MWH_UFAKT = " & If(clMenge_cHabUfakt.MWH.Manual, 1, 0) & "," &
           "MANUEL_TRANSP_UFAKT = " & If(clMenge_cHabUfakt.TRANSP.Manual, 1, 0) & "," &
           "MANUEL_LUTRO_UFAKT = " & If(clMenge_cHabUfakt.LUTRO.Manual, 1, 0) & "," &
        "BEMERKUNG = " & IIf(FUHR_INFO = "", "NULL", "'" & FUHR_INFO.Replace("'", "''") & "'") & "" & " WHERE ID = " & intAktHabId

            C_Data.ExecuteSQL(strSql)

            ' Shared FROM and WHERE part that selects the raw rows of this group, using IS NULL
            ' for empty keys. It serves both the queued link update and the immediate read of
            ' their POS_XML values.
            strSql = " FROM JALVEVIA_VDETAIL_IND WHERE JALVEVIA_VDETAIL_IND.ID_UPLOAD_FILES = " & pUploadFilesID & " AND JALVEVIA_VDETAIL_IND.POS_ID" &
                         IIf(dt.Rows(I)("POS_ID").ToString() = "", " IS NULL", " = '" & dt.Rows(I)("POS_ID").ToString().Replace("'", "''") & "'") &
                         " And JALVEVIA_VDETAIL_IND.ID_T_HOLZART" & IIf(dt.Rows(I)("ID_T_HOLZART").ToString() = "", " IS NULL", " = " & dt.Rows(I)("ID_T_HOLZART").ToString()) &
                         " AND JALVEVIA_VDETAIL_IND.ID_T_GKL" & IIf(dt.Rows(I)("ID_T_GKL").ToString() = "", " IS NULL", " = " & dt.Rows(I)("ID_T_GKL").ToString()) &
                         " And JALVEVIA_VDETAIL_IND.EH_POS_MENGE" & IIf(dt.Rows(I)("EH_POS_MENGE").ToString() = "", " IS NULL", " = '" & dt.Rows(I)("EH_POS_MENGE").ToString().Replace("'", "''") & "'") &
                         " AND ID_T_ERFASSUNGSART" & IIf(ID_T_ERFASSUNGSART = 0, " IS NULL", " = " & ID_T_ERFASSUNGSART) &
                         " AND ID_T_ME" & IIf(ID_T_ME = "", " IS NULL", " = " & ID_T_ME)

            ' Queued rather than run, so the link is written by Run's final RunSQL together with
            ' the other collected statements.
            pArrListRet.Add("UPDATE JALVEVIA_VDETAIL_IND Set ID_HAB = " & intAktHabId & " WHERE ID IN (SELECT ID" & strSql & ")")

            Dim dtlxml As DataTable = C_Data.Table("SELECT POS_XML" & strSql)
            For X As Integer = 0 To dtlxml.Rows.Count - 1
                ' Each raw row's VDETAIL index is handed to SavedtFeld_JALVEVIA with the new HAB
                ' id, and its statements are queued in pArrListRet as well.
                clImport.SavedtFeld_JALVEVIA(pIdHabKopf, pIdHabLosKopf, pIdPolter, intAktHabId, pVPRO_ID, CInt(dtlxml.Rows(X)("POS_XML")), pArrListRet)
            Next
            dtlxml = Nothing
        Next

        dt = Nothing

    End Sub

    ''' <summary>
    ''' Maps the codes of one detail row to ids and returns False when a code is unknown or has no
    ''' target id yet; each out id ends as 0 when unmapped. An unknown code (-1 during the search)
    ''' is inserted as a mapping row without a target, and the lookup is reloaded. Later rows then
    ''' see the code as known but unmapped (0), so no duplicate is inserted. Empty pHa, pQ_FAKT_ID
    ''' and pMe codes and a pMD_GER_OR_VOL of 0 are not reported.
    ''' </summary>
    Private Function CheckTbl(pHa As String, pQ_FAKT_ID As String, pHOLZ_SORTIMENT As String, pZD_GER_OR As String, pMD_GER_OR_VOL As Double, pMe As String, ByRef pIdT_Holzart As Integer,
        ByRef pIdT_Gkl As Integer, ByRef pIdT_Stkl As Integer, ByRef pIdT_Me As Integer, ByRef pIdT_Holzsorte As Integer) As Boolean

        Dim retVal As Boolean = True

        ' -1 means no row carries this code, distinct from 0, which a mapping row without a target
        ' id yields.
        pIdT_Holzart = -1
        For I As Integer = 0 To dtHA.Rows.Count - 1
            ' Matching ignores case and surrounding spaces. Without Exit For, the last matching
            ' row wins. EmptyStr keeps an empty code from matching rows whose code is empty.
            If dtHA.Rows(I).Item(1).ToString().ToUpper().Trim() = EmptyStr(pHa.ToUpper.Trim()) Then pIdT_Holzart = CInt("0" & dtHA.Rows(I)(0).ToString())
        Next

        pIdT_Gkl = -1
        For I As Integer = 0 To dtGKL.Rows.Count - 1
            If dtGKL.Rows(I).Item(1).ToString().ToUpper().Trim() = EmptyStr(pQ_FAKT_ID.ToUpper.Trim()) Then pIdT_Gkl = CInt("0" & dtGKL.Rows(I)(0).ToString())
        Next


        Dim bolHS As Boolean = False

        ' The first matching rule with a target id wins. A rule matches when each of HA, GKL and
        ' HS is either empty (a wildcard) or equal to the code. Because of the load order, for
        ' codes X and Y a rule X/Y is tried before a rule X/(empty).
        pIdT_Holzsorte = -1
        For I As Integer = 0 To dtHS.Rows.Count - 1

            If dtHS.Rows(I)("HA").ToString().ToUpper().Trim() = "" OrElse dtHS.Rows(I)("HA").ToString().ToUpper().Trim() = pHa.ToUpper.Trim() Then
                If dtHS.Rows(I)("GKL").ToString().ToUpper().Trim() = "" OrElse dtHS.Rows(I)("GKL").ToString().ToUpper().Trim() = pQ_FAKT_ID.ToUpper.Trim() Then
                    If dtHS.Rows(I)("HS").ToString().ToUpper().Trim() = "" OrElse dtHS.Rows(I)("HS").ToString().ToUpper().Trim() = pHOLZ_SORTIMENT.ToUpper.Trim() Then
                        ' A match without a target id still counts as known: bolHS is set, the id
                        ' stays unmapped and no new rule is inserted.
                        bolHS = True
                        If dtHS.Rows(I)(0).ToString() <> "" Then
                            pIdT_Holzsorte = CInt(dtHS.Rows(I)(0).ToString())
                            Exit For
                        End If

                    End If
                End If
            End If

        Next

        ' Picks the first dtSTKL row whose DM range contains pMD_GER_OR_VOL, reading missing
        ' bounds as 0 and 200.
        pIdT_Stkl = -1

        For I As Integer = 0 To dtSTKL.Rows.Count - 1
            Dim _dtr As DataRow

            _dtr = dtSTKL.Rows(I)

            If IIf(IsDBNull(_dtr("DM_VON")), 0, _dtr("DM_VON")) <= pMD_GER_OR_VOL AndAlso
                IIf(IsDBNull(_dtr("DM_BIS")), 200, _dtr("DM_BIS")) >= pMD_GER_OR_VOL Then

                ' Without a ZD, only rows that have neither ZD bound qualify, so a row with ZD_VON
                ' 10 is skipped.
                If pZD_GER_OR = "" Then
                    If Not (IsDBNull(_dtr("ZD_VON")) And IsDBNull(_dtr("ZD_BIS"))) Then
                        Continue For
                    End If

                    pIdT_Stkl = CInt("0" & _dtr("ID_T_STKL"))
                    Exit For
                Else
                    ' With a ZD, both ranges must contain the values. For example, MD 25.3 and ZD
                    ' 14 match a row with DM 20 to 29.9 and open ZD bounds.
                    If IIf(IsDBNull(_dtr("ZD_VON")), 0, _dtr("ZD_VON")) <= CDbl(pZD_GER_OR) And
                        IIf(IsDBNull(_dtr("ZD_BIS")), 200, _dtr("ZD_BIS")) >= CDbl(pZD_GER_OR) Then

                        pIdT_Stkl = CInt("0" & _dtr("ID_T_STKL"))
                        Exit For

                    End If
                End If
            End If

        Next


        ' Unit codes are matched the same way as HA codes, against the allowed HOLZ units and the
        ' model's unit mappings.
        pIdT_Me = -1
        For I As Integer = 0 To dtME.Rows.Count - 1
            If dtME.Rows(I)(1).ToString().ToUpper().Trim() = EmptyStr(pMe.ToUpper.Trim()) Then pIdT_Me = CInt("0" & dtME.Rows(I)(0).ToString())
        Next


        ' Each failed mapping sets the result to False, but only a code that was never seen adds a
        ' row; a known code without a target just fails.
        If pIdT_Holzart <= 0 AndAlso pHa <> "" Then
            retVal = False

            If pIdT_Holzart = -1 Then
                C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HOZART (ID_MODELS,HA) VALUES (" & IdModels & ",'" & pHa.Replace("'", "''") & "')")
                dtHA = C_Data.Table("Select ID,KURZ FROM T_HOLZART WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL Select ID_T_HOLZART,HA FROM MODELS_IMP_T_HOZART WHERE ID_MODELS = " & IdModels)
            End If

        End If

        If pIdT_Gkl <= 0 AndAlso pQ_FAKT_ID <> "" Then
            retVal = False

            If pIdT_Gkl = -1 Then
                C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_GKL (ID_MODELS,GKL) VALUES (" & IdModels & ",'" & pQ_FAKT_ID.Replace("'", "''") & "')")
                dtGKL = C_Data.Table("Select ID,KURZ FROM T_GKL WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL Select ID_T_GKL,GKL FROM MODELS_IMP_T_GKL WHERE ID_MODELS = " & IdModels)
            End If

        End If

        ' No rule matched at all, so a new rule with this code combination and no target is added
        ' for the current format and the rules are reloaded.
        If Not bolHS Then
            retVal = False

            Select Case TypOfJalveviaFile
                Case "SAEGE"
                    C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HOLZSORTE_SAEGE (ID_MODELS,HA,GKL) VALUES (" & IdModels & ",'" & pHa.Trim.Replace("'", "''") & "','" & pQ_FAKT_ID.Trim.Replace("'", "''") & "')")
                    dtHS = C_Data.Table("SELECT ID_T_HOLZSORTE,HA,GKL,NULL HS FROM MODELS_IMP_T_HOLZSORTE_SAEGE  WHERE ID_MODELS=" & IdModels & " ORDER BY CASE WHEN ISNULL(HA,'')='' THEN 0 ELSE 1 END DESC,CASE WHEN ISNULL(GKL,'')='' THEN 0 ELSE 1 END DESC ")
                Case "IND"
                    C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HOLZSORTE_IND (ID_MODELS,HA,GKL,HS) VALUES (" & IdModels & ",'" & pHa.Trim().Replace("'", "''") & "','" & pQ_FAKT_ID.Trim().Replace("'", "''") & "','" & pHOLZ_SORTIMENT.Trim.Replace("'", "''") & "')")
                    dtHS = C_Data.Table("SELECT ID_T_HOLZSORTE,HA,GKL,HS FROM MODELS_IMP_T_HOLZSORTE_IND  WHERE ID_MODELS=" & IdModels & " ORDER BY CASE WHEN ISNULL(HA,'')='' THEN 0 ELSE 1 END DESC,CASE WHEN ISNULL(GKL,'')='' THEN 0 ELSE 1 END DESC ,CASE WHEN ISNULL(HS,'')='' THEN 0 ELSE 1 END DESC")
            End Select


        End If

        ' A diameter outside every range is recorded as a new row starting at this MD (and ZD, if
        ' any) with open upper bounds. Until edited, it covers values from there up to 200 that no
        ' earlier row takes.
        If pIdT_Stkl <= 0 AndAlso pMD_GER_OR_VOL <> 0 Then
            retVal = False

            If pIdT_Stkl = -1 Then
                ' The double and the culture-formatted ZD are rewritten with dots for the SQL
                ' literal.
                C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_JALVEVIA_STKL (ID_MODELS,DM_VON,ZD_VON) VALUES (" & IdModels & "," & pMD_GER_OR_VOL.ToString().Replace(",", ".") & "," & IIf(pZD_GER_OR = "", "NULL", pZD_GER_OR.Replace(",", ".")) & ")")
                dtSTKL = C_Data.Table("SELECT ID_T_STKL,DM_VON,DM_BIS,ZD_VON,ZD_BIS FROM MODELS_IMP_JALVEVIA_STKL WHERE ID_MODELS = " & IdModels & " ORDER BY ISNULL(DM_VON,0),ISNULL(DM_BIS,200),ISNULL(ZD_VON,0),ISNULL(ZD_BIS,200)")
            End If

        End If

        If pIdT_Me <= 0 AndAlso pMe <> "" Then
            retVal = False
            If pIdT_Me = -1 Then
                C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_ME (ID_MODELS,ME) VALUES (" & IdModels & ",'" & pMe.Replace("'", "''") & "')")
                dtME = C_Data.Table("Select ID,KURZ FROM T_ME WHERE HOLZ = 1 AND ISNULL(UNZULASSIG,0) = 0 UNION ALL Select ID_T_ME,ME FROM MODELS_IMP_T_ME WHERE ID_MODELS = " & IdModels)
            End If

        End If

        ' The search marker becomes 0, so callers only ever see a mapped id or 0.
        If pIdT_Holzart = -1 Then
            pIdT_Holzart = 0
        End If

        If pIdT_Gkl = -1 Then
            pIdT_Gkl = 0
        End If

        If pIdT_Stkl = -1 Then
            pIdT_Stkl = 0
        End If

        If pIdT_Me = -1 Then
            pIdT_Me = 0
        End If

        If pIdT_Holzsorte = -1 Then
            pIdT_Holzsorte = 0
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Returns two double-quote characters for an empty value and the value itself otherwise.
    ''' CheckTbl compares trimmed table codes against this result, so an empty file code does not
    ''' match a row whose code is empty.
    ''' </summary>
    Private Shared Function EmptyStr(pValue As Object) As String

        If pValue = "" Then
            Return """"""
        Else
            Return CStr(pValue)
        End If

    End Function

End Class
