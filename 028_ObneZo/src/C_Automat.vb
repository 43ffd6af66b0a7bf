' Imports files of several formats into the database, either on demand or unattended on a timer.
' Vertrag, Wfp, JALVEVIA, NG_Mobile and the shared Steh each take one file path. They check the
' file against a configured import model, look for list or contract headers that already exist,
' insert new headers, and hand the rows to a format-specific importer class. On success the file
' moves into an "importiert" subfolder; on failure the function returns False and fills ErrTxt.
' The nested C_AutomatBackground drives the unattended path (timer tick, then BackgroundWorker,
' then ImportParalProces), which finds pending files, calls the matching function and logs
' failures to a daily XML file. The isRun* flags on the owning C_Automat are the state shared
' between these pieces, and they stop two runs of one import type from overlapping.
Imports System.IO
Imports System.Xml
Imports DevExpress.Utils
Imports DevExpress.XtraSplashScreen
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex
Imports WfpLocCore
Imports WfpNGgen
Imports CalneRio
Imports CyvaTra
Imports System.Collections.Concurrent

''' <summary>
''' Owns one background scheduler for each timed import type plus the running flags those schedulers
''' read. The import functions are instance methods, so a scheduler calls them back through its
''' owner reference.
''' </summary>
Public Class C_Automat

#Region "Declarations"
    ''' <summary>
    ''' Running flags, one per import type. ImportParalProces sets a flag when its run starts and
    ''' clears it in Finally. importTimer_Tick reads the flag and skips starting a worker while it
    ''' is True.
    ''' </summary>
    Dim _isRunWFP_Mobile As Boolean
    Dim _isRunVertrag_Mobile As Boolean
    Dim _isRunJALVEVIA As Boolean
    Dim _isRunNG_Mobile As Boolean
    Dim _isRunStehImport As Boolean
    Dim _isRunStehExport As Boolean
    ''' <summary>
    ''' Field initializers build each scheduler with its type key and a back-reference to this
    ''' instance. No timer runs until Start_Import is called on it.
    ''' </summary>
    Dim _imporJALVEVIA_Paralelle As C_AutomatBackground = New C_AutomatBackground("IMPORTFHP", Me)
    Dim _imporNG_Mobile_Paralelle As C_AutomatBackground = New C_AutomatBackground("IMPORTNGDATEI", Me)
    Dim _imporSteh_Paralelle As C_AutomatBackground = New C_AutomatBackground("STEHIMPAPR", Me)
    Dim _expStehStammdaten_Paralelle As C_AutomatBackground = New C_AutomatBackground("STEHEXPREC", Me)

    Public Property isRunWFP_Mobile As Boolean
        Get
            Return _isRunWFP_Mobile
        End Get
        Set
            _isRunWFP_Mobile = Value
        End Set
    End Property

    Public Property isRunVertrag_Mobile As Boolean
        Get
            Return _isRunVertrag_Mobile
        End Get
        Set
            _isRunVertrag_Mobile = Value
        End Set
    End Property
    Public Property isRunJALVEVIA As Boolean
        Get
            Return _isRunJALVEVIA
        End Get
        Set
            _isRunJALVEVIA = Value
        End Set
    End Property
    Public Property isRunNG_Mobile As Boolean
        Get
            Return _isRunNG_Mobile
        End Get
        Set
            _isRunNG_Mobile = Value
        End Set
    End Property

    Public Property isRunStehImport As Boolean
        Get
            Return _isRunStehImport
        End Get
        Set
            _isRunStehImport = Value
        End Set
    End Property

    Public Property isRunStehExport As Boolean
        Get
            Return _isRunStehExport
        End Get
        Set
            _isRunStehExport = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the schedulers so the UI can call Start_Import on them.
    ''' </summary>
    Public ReadOnly Property ExpStehStammdaten_Background As C_AutomatBackground
        Get
            Return _expStehStammdaten_Paralelle
        End Get
    End Property

    Public ReadOnly Property ImpSteh_Background As C_AutomatBackground
        Get
            Return _imporSteh_Paralelle
        End Get
    End Property
    Public ReadOnly Property ImpNG_Mobile_Background As C_AutomatBackground
        Get
            Return _imporNG_Mobile_Paralelle
        End Get
    End Property


    Public ReadOnly Property ImpJALVEVIA_Background As C_AutomatBackground
        Get
            Return _imporJALVEVIA_Paralelle
        End Get
    End Property

#End Region

#Region "Methoden"

    ''' <summary>
    ''' Imports one file through C_Imp_Steh and returns its result, copying the importer's error
    ''' message into ErrTxt. Only files ending in ".WFP" are imported; the extension check ignores
    ''' case, so "a.wfp" and "a.WFP" both qualify.
    ''' </summary>
    Public Shared Function Steh(FileName As String, ByRef ErrTxt As String) As Boolean

        Dim ret As Boolean = False
        ErrTxt = ""
        If Path.GetExtension(FileName).Equals(".WFP", StringComparison.CurrentCultureIgnoreCase) Then
            Dim clImportSteh As New C_Imp_Steh()
            ret = clImportSteh.RunImport(True, FileName)
            ErrTxt = clImportSteh.GetErrorMessage
        Else

            ' Any other extension returns True without importing anything. The background loop
            ' therefore counts such a file as a success and logs no error for it.
            Return True

        End If
        Return ret
    End Function


    ''' <summary>
    ''' Imports the contract file: it checks the structure, inserts one VERTRAG_KOPF record per
    ''' header row, links a customer address where one is given, then runs the row import for each
    ''' contract. The file is moved only when every row's Run succeeded.
    ''' </summary>
    Public Function Vertrag(ByRef MeForm As Object, ByRef Cl_Import As C_Imp, FileName As String, ByRef ErrTxt As String) As Boolean
        Vertrag = False


        Dim Cl_Vertrag As New C_ImpVertrag(FileName)
        ' The parsed dataset must contain a VERTRAG_KOPF table; otherwise FE-G1-53 is reported
        ' with the file name.
        If Not Cl_Vertrag.dsVertrag.Tables.Contains("VERTRAG_KOPF") Then
            ErrTxt = C_Loc.MeldungText("FE-G1-53'{" & FileName & "}")
            Exit Function
        End If


        ' The caller must have set ID_KOPF_MODELS on Cl_Import beforehand. A zero value reports
        ' FE-IE-01 ("no model") before any database write.
        If Cl_Import.ID_KOPF_MODELS = 0 Then
            ErrTxt = C_Loc.MeldungText("FE-IE-01")
            Exit Function
        End If


        ' CheckTbl validates the file's tables against the header model. A failure reports
        ' FE-IE-02.
        If Not Cl_Vertrag.CheckTbl(Cl_Import.ID_KOPF_MODELS) Then
            ErrTxt = C_Loc.MeldungText("FE-IE-02")
            Exit Function
        End If

        Dim ok As Boolean = True
        With Cl_Vertrag.dsVertrag.Tables("VERTRAG_KOPF")
            For I As Integer = 0 To .Rows.Count - 1
                Dim VNummer As String = .Rows(I).Item("NUMMER").ToString

                ' A contract number that already exists in VERTRAG_KOPF aborts the whole function
                ' with FE-GL-02 and leaves the file in place. Quotes are doubled so a number such
                ' as O'1 stays a literal.
                Dim ErrorDt As DataTable = C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE NUMMER= '" & Replace(VNummer, "'", "''") & "'")
                If ErrorDt.Rows.Count > 0 Then
                    ErrTxt = C_Loc.MeldungText("FE-GL-02")
                    Exit Function
                End If
                Dim TypKatAdr As String = .Rows(I).Item("TYP").ToString

                Dim ID As Integer
                Dim SQL As String = "wfp_VERTRAG_KOPF_INS"
                ' Parameter array for the stored procedure; ParamC(4) means indexes 0 to 4, five
                ' parameters. The creating user and the changing user are both the current user.
                Dim ParamC(4) As Microsoft.Data.SqlClient.SqlParameter
                ParamC(0) = C_Data.ParBindInt32("pIdAcl", C_SharedData.ID_ACL)
                ParamC(1) = C_Data.ParBindInt32("pIdUsers", C_SharedData.ID_User)
                ParamC(2) = C_Data.ParBindInt32("pIdUsersAnderung", C_SharedData.ID_User)
                ParamC(3) = C_Data.ParBindNVarCh("pNummer", 50, VNummer)
                ParamC(4) = C_Data.ParBindNVarCh("pTypKatAdr", 10, TypKatAdr)

                ' The stored procedure returns the new header ID in the first cell of its result.
                ID = C_Data.Table(SQL, ParamC).Rows(0)(0)
                ' A customer link is tried only when the row has a non-empty TYP and a non-empty
                ' KUNDE value.
                If TypKatAdr <> "" AndAlso .Columns.Contains("KUNDE") AndAlso .Rows(I).Item("KUNDE").ToString <> "" Then
                    ' ACL_EMPTY = 1 on the row makes the address selection below use ACL 0 instead
                    ' of the current user's ACL.
                    Dim emptyAcl As Boolean = (.Columns.Contains("ACL_EMPTY") AndAlso .Rows(I).Item("ACL_EMPTY").ToString <> "" AndAlso .Rows(I).Item("ACL_EMPTY") = 1)

                    Dim strMainFrom As String = ""
                    Dim strMainWhere As String = ""
                    ' The selection name is built from TYP. For example, TYP "KU" selects
                    ' "ADR_KU_HELP", which gives the FROM and WHERE text scoped to the chosen ACL.
                    C_Selection.MainFromWhere("ADR_" & TypKatAdr & "_HELP", strMainFrom, strMainWhere, If(emptyAcl, 0, C_SharedData.ID_ACL))

                    Dim dtTmp As DataTable = C_Data.Table($"SELECT ADR.ID FROM {strMainFrom} WHERE ({strMainWhere}) AND ADR.KURZBEZEICHNUNG = '{Replace(.Rows(I).Item("KUNDE").ToString, "'", "''")}'")

                    ' When several addresses share the short name, the first returned row's ID
                    ' becomes ID_ADR_KU. No match leaves the header without a customer.
                    If dtTmp.Rows.Count <> 0 Then
                        C_Data.ExecuteSQL($"UPDATE VERTRAG_KOPF SET ID_ADR_KU = {dtTmp.Rows(0)(0).ToString} WHERE ID = {ID}")
                    End If
                    dtTmp = Nothing
                End If


                ' A failed Run only clears ok. The loop still processes the remaining contract
                ' rows, but the file is then not moved.
                If Not Cl_Vertrag.Run(ID, .Rows(I).Item("Vertrag_Id"), Cl_Import.ID_KOPF_MODELS, FileName) Then ok = False
            Next

        End With
        If ok AndAlso File.Exists(FileName) Then
            Try
                ' The IIf condition is the constant True, so the target folder is always
                ' "importiert". Example: C:\in\a.xml becomes C:\in\importiert\a.xml. An older file
                ' with the same name there is deleted first, so the move cannot collide.
                Dim NewFileName As String = Left(FileName, InStrRev(FileName, "\")) & CStr(IIf(True,
                 "importiert", "abgewiesen")) & Mid(FileName, InStrRev(FileName, "\"))
                If File.Exists(NewFileName) Then
                    File.Delete(NewFileName)
                End If
                File.Move(FileName, NewFileName)
                Vertrag = True
            Catch ex As Exception
                ErrTxt = Err.Description
            End Try
        End If


    End Function
    ''' <summary>
    ''' Imports a WFP list file: field checks, a duplicate-name check against existing lists,
    ''' creation of one HAB_KOPF header, then Cl_Wfp.Run for the rows. The function returns True
    ''' only after the file has been moved.
    ''' </summary>
    Public Function Wfp(ByRef MeForm As Object, ByRef Cl_Import As C_Imp, FileName As String, ByRef ErrTxt As String) As Boolean
        Wfp = False

        Dim Cl_Wfp As New C_Imp_WFP(FileName)

        ' The parsed dataset and file name go into Cl_Import before FilldtFeld and CheckFeld_Wfp,
        ' which work on that shared state.
        Cl_Import.dsXML1 = Cl_Wfp.dsWFP
        Cl_Import.FileName1 = FileName
        Cl_Import.FilldtFeld()
        ' Return code -1 aborts (ErrTxt is already filled). Code 2 calls SetAuftragUpd with the
        ' form. Any other code continues.
        Dim rCheckFeld_Wfp As Integer = Cl_Import.CheckFeld_Wfp(ErrTxt, True)
        Select Case rCheckFeld_Wfp
            Case 2
                Cl_Import.SetAuftragUpd(MeForm)
            Case -1
                Exit Function
        End Select

        Dim HabName As String
        HabName = ""

        With Cl_Wfp.dsWFP
            ' Every HAB row's name, cut to 50 characters, goes through CheckFeld_Wfp2 with the
            ' same -1 and 2 handling as the file-level check above.
            For I As Integer = 0 To .Tables("HAB").Rows.Count - 1

                HabName = Mid(.Tables("HAB").Rows(I).Item("Name").ToString, 1, 50)
                Select Case Cl_Import.CheckFeld_Wfp2(HabName, ErrTxt, True)
                    Case -1
                        Exit Function
                    Case 2
                        Cl_Import.SetAuftragUpd(MeForm)
                    Case Else
                End Select
            Next
        End With

        Dim HabModelID As Integer = 0

        ' The standard model for IMPORT_IMPORTWFP is the first cell of the first row. No row
        ' reports FE-IE-01.
        Dim idMdls As DataTable = C_Data.Table(C_Uni.StandardModel("IMPORT_IMPORTWFP"))
        If idMdls.Rows.Count = 0 Then
            ErrTxt = C_Loc.MeldungText("FE-IE-01")
            Exit Function
        Else
            HabModelID = idMdls.Rows(0)(0)
        End If
        idMdls = Nothing

        If Not Cl_Wfp.CheckTbl(HabModelID) Then
            ErrTxt = C_Loc.MeldungText("FE-IE-02")
            Exit Function
        End If
        ' When UniqHabNameChecking returns 1, the duplicate-name lookup is limited to the current
        ' ACL; otherwise it searches every ACL.
        Dim UniqHabName As Boolean = c_hab.UniqHabNameChecking = 1
        With Cl_Wfp.dsWFP
            For I As Integer = 0 To .Tables("HAB").Rows.Count - 1
                HabName = Mid(.Tables("HAB").Rows(I).Item("Name").ToString, 1, 50)
                ' Returns each header with this name plus ISRECH, the count of its HAB rows
                ' already linked to an invoice header through RECH_HOLZ_HAB.
                Dim dtErr As DataTable = C_Data.Table("Select HAB_KOPF.ID,SUM(CASE WHEN RECH_HOLZ_HAB.ID_RECH_KOPF IS NULL THEN 0 ELSE 1 END) AS ISRECH From HAB_KOPF " &
                    "LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID " &
                    "LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID " &
                    "WHERE HAB_KOPF.NAME='" & Replace(HabName, "'", "''") & "'" & If(UniqHabName, " AND HAB_KOPF.ID_ACL =" & C_SharedData.ID_ACL, "") & " GROUP BY HAB_KOPF.ID")
                If dtErr.Rows.Count <> 0 Then
                    ' An existing list that is already invoiced gives FE-IE-03. Any other existing
                    ' list gives SI-IE-01 with both names. Either way the import stops.
                    If dtErr.Rows(0)("ISRECH") > 0 Then
                        ErrTxt = C_Loc.MeldungText("FE-IE-03{" & HabName & "}")
                        Exit Function
                    Else
                        ErrTxt = C_Loc.MeldungText("SI-IE-01{" & C_Data.Table("Select NAME From HAB_KOPF WHERE ID = " & dtErr.Rows(0)("ID")).Rows(0)(0).ToString & "}{" & HabName & "}")
                        ' Keeps the message up to and including its first period. For example, "X
                        ' exists. Replace?" becomes "X exists.". A message without a period
                        ' becomes empty, because InStr returns 0.
                        ErrTxt = Mid(ErrTxt, 1, InStr(ErrTxt, "."))
                        Exit Function
                    End If
                End If
                dtErr = Nothing
                ' The loop ends after its first pass, so only the first HAB row's name is checked.
                ' HabName keeps that value for the header update below.
                Exit For
            Next
        End With

        Dim HabKopfId As Integer
        Dim SQLIns As String = "wfp_HAB_KOPF_INS"
        Dim ParamImp(2) As Microsoft.Data.SqlClient.SqlParameter
        ParamImp(0) = C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL)
        ParamImp(1) = C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
        ParamImp(2) = C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)

        ' Creates the header with ACL and users only. NAME and DATUM_DU are set by the separate
        ' UPDATE that follows.
        HabKopfId = C_Data.Table(SQLIns, ParamImp).Rows(0)(0)
        ' DATUM_DU comes from the Datum of the first HAB row, converted to SQL text by
        ' TransDate_toSQL.
        C_Data.ExecuteSQL("UPDATE HAB_KOPF Set NAME = '" & Replace(HabName, "'", "''") & "'," &
                                  "DATUM_DU= " & c_format.TransDate_toSQL(Cl_Wfp.dsWFP.Tables!HAB.Rows(0).Item("Datum").ToString) &
                                  " WHERE ID = " & HabKopfId)

        ' The rows are written under the new header with the model ID found above. The file is
        ' moved only when Run returns True.
        If Cl_Wfp.Run(Cl_Import, HabKopfId, HabModelID, FileName) Then

            ' Called with a filter that selects this header's HAB rows.
            c_hab.SetVertragArray(Nothing, "HAB.ID_HAB_KOPF = " & HabKopfId, 1, "HAB")
            If File.Exists(FileName) Then
                Try
                    Dim NewFileName As String = Left(FileName, InStrRev(FileName, "\")) & CStr(IIf(True,
                     "importiert", "abgewiesen")) & Mid(FileName, InStrRev(FileName, "\"))
                    If File.Exists(NewFileName) Then
                        File.Delete(NewFileName)
                    End If
                    File.Move(FileName, NewFileName)
                    Wfp = True
                Catch ex As Exception
                    ErrTxt = Err.Description
                End Try
            End If
        End If
    End Function

    ''' <summary>
    ''' Imports a JALVEVIA XML file in two passes. First, every list in the file is checked and
    ''' matched to an existing or new header. Second, headers, lots and a polter record are created
    ''' and the rows are imported into them.
    ''' </summary>
    Public Function JALVEVIA(ByRef Meform As Object, ByRef Cl_Import As C_Imp, FileName As String, ByRef ErrTxt As String) As Boolean

        JALVEVIA = False
        ErrTxt = ""
        ' The XDocument load only tests that the file parses as XML. A parse failure reports
        ' FE-G1-58 with the bare file name.
        Try
            Dim mDoc As XDocument = XDocument.Load(FileName)
        Catch ex As Exception
            ErrTxt = C_Loc.MeldungText("FE-G1-58{" & System.IO.Path.GetFileName(FileName) & "}")
            Return False
        End Try

        ' The same file is read again as a DataSet; the table-based code below works only on this
        ' copy.
        Dim ds As New DataSet()
        Dim fs As New FileStream(FileName, FileMode.Open, FileAccess.Read)
        ds.ReadXml(fs)
        fs.Close()

        ' The first KA row's KU_UID picks the import models, so one file uses one model pair for
        ' all its lists.
        Dim strSqlSM As String = SQLStr(ds, 0, "KA", "KU_UID")

        Dim ID_MODELS As Integer = 0
        Dim ID_KOPF_MODELS As Integer = 0
        ' A zero model ID reports FE-IE-01. Otherwise the matching header model ID is looked up
        ' and stored on Cl_Import for the later steps.
        ID_MODELS = C_Uni.StandardModel_Import("IMPORT_IMPORTFHP", strSqlSM)
        If ID_MODELS = 0 Then
            ErrTxt = C_Loc.MeldungText("FE-IE-01")
            Exit Function
        Else
            ID_KOPF_MODELS = C_Uni.StandardModel_Import("IMP_KOPF_IMPORTFHP", strSqlSM)
            Cl_Import.ID_KOPF_MODELS = ID_KOPF_MODELS
        End If

        Dim ClJALVEVIA As New C_Imp_JALVEVIA
        ' InitVar receives the file, dataset, import object and model. A False result reports
        ' FE-IE-04 with the full path.
        If Not ClJALVEVIA.InitVar(FileName, ds, Cl_Import, ID_MODELS) Then
            ErrTxt = C_Loc.MeldungText("FE-IE-04{" & FileName & "}")
            Exit Function
        End If
        Cl_Import.FilldtFeld()
        ' Return code -1 aborts, code 2 calls SetAuftragUpd, and code 0 simply continues.
        Dim ErrPass As Integer = Cl_Import.CheckFeld_JALVEVIA(ErrTxt, True)
        If ErrPass = -1 Then
            Exit Function
        ElseIf ErrPass = 0 Then
        ElseIf ErrPass = 2 Then
            Cl_Import.SetAuftragUpd(Meform)
        End If
        Dim strMainFrom As String = ""
        Dim strMainWhere As String = ""
        ' HAB selection scoped to the current ACL. It restricts the duplicate lookup below to
        ' headers this user can see.
        C_Selection.MainFromWhere("HAB", strMainFrom, strMainWhere, C_SharedData.ID_ACL)

        Dim liHabName As New ArrayList
        ' Each DS row is one list. Row i of VPRO is read directly, so VPRO needs at least as many
        ' rows as DS.
        For i As Integer = 0 To ds.Tables("DS").Rows.Count - 1
            Dim HabName As String = ""
            Dim uuids As String = ""
            ' The VPRO_ID value is then used as a row index into KA. For example, VPRO_ID 2 reads
            ' KA row 2, and a missing row gives "" through SQLStr.
            Dim Hab_ID_VPRO As Integer = ds.Tables("VPRO").Rows(i).Item("VPRO_ID")

            ' Concatenates four KA fields into one key that identifies this list's rows in the Run
            ' calls.
            uuids = SQLStr(ds, Hab_ID_VPRO, "KA", "KU_UID") & SQLStr(ds, Hab_ID_VPRO, "KA", "UA_ID") &
             SQLStr(ds, Hab_ID_VPRO, "KA", "FUHR_ID") & SQLStr(ds, Hab_ID_VPRO, "KA", "MESS_DAT")

            ' A list without its own name falls back to the KA FUHR_ID. The name is cut to 50
            ' characters either way.
            HabName = ClJALVEVIA.GetHabName(Hab_ID_VPRO)
            If HabName = "" Then HabName = SQLStr(ds, Hab_ID_VPRO, "KA", "FUHR_ID")

            HabName = Mid(HabName, 1, 50)
            Dim idHabkop As Integer = 0
            Dim liToImportHabLos As New ArrayList

            ' First pass: Run gets zero header, lot and polter IDs and fills liToImportHabLos. The
            ' flag argument is True unless the user's IMPORT_JALVEVIA_MODUS_EINZEL bit is set.
            Select Case ClJALVEVIA.Run(True, Cl_Import, Not c_LetzteWerte.getBitUser("IMPORT_JALVEVIA_MODUS_EINZEL", C_SharedData.ID_User),
                              uuids, FileName, 0, 0, 0, liToImportHabLos, False)
                ' Code 0 lets the list proceed to the duplicate check. Codes 1 to 3 stop the whole
                ' file with their messages. Any other code skips the duplicate check but still
                ' queues the list.
                Case 0
                    Dim dtErr As DataTable = C_Data.Table("Select HAB_KOPF.ID,SUM(CASE WHEN RECH_HOLZ_HAB.ID_RECH_KOPF IS NULL THEN 0 ELSE 1 END) AS ISRECH," &
                        "MAX(HAB_KOPF_DEF.DATUM_GESPERRT) AS DATUM_GESPERRT From HAB_KOPF " &
                        "LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                        "LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID " &
                        "LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID " &
                        "WHERE HAB_KOPF.NAME = '" & Replace(HabName, "'", "''") & "'" &
                        " AND HAB_KOPF.ID IN (SELECT HAB_KOPF.ID FROM " & strMainFrom & " WHERE " & strMainWhere & ")" &
                        " GROUP BY HAB_KOPF.ID")
                    ' An existing list that is invoiced, or that has a DATUM_GESPERRT lock date,
                    ' rejects the file. The message ends in "$".
                    If dtErr.Rows.Count <> 0 Then
                        If dtErr.Rows(0)("ISRECH") > 0 Then
                            ErrTxt = "Liste " & HabName & " existiert bereits In der Datenbank und befindet sich In einem Beleg.$"

                            Return False
                        Else
                            If Not IsDBNull(dtErr.Rows(0)("DATUM_GESPERRT")) Then
                                ErrTxt = "Liste " & HabName & " existiert bereits In der Datenbank.$"

                                Return False
                            End If

                            ' AUTO_MODUS_IMP_JALVEVIA: "2" adds to the existing header. "3" or empty
                            ' rejects the file. Any other value deletes the existing list so a new
                            ' one is created.
                            Select Case C_Data.Table("SELECT AUTO_MODUS_IMP_JALVEVIA FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0)(0).ToString
                                Case "2" 'ladet hinzu
                                    idHabkop = dtErr.Rows(0)("ID")
                                Case "3", "" 'frag ob ueberschreiben soll
                                    ErrTxt = "Liste " & C_Data.Table("Select NAME From HAB_KOPF WHERE ID = " & dtErr.Rows(0)("ID")).Rows(0)(0).ToString & " existiert bereits In der Datenbank."
                                    Return False
                                Case Else
                                    If Not c_hab.Delete(dtErr.Rows(0)("ID"), True, ErrTxt) Then
                                        Return False
                                    End If


                            End Select


                        End If
                    End If

                    dtErr = Nothing
                ' Code 1 opens the settings table form with the entries Run collected, then stops.
                Case 1
                    Dim ff As New F_Import_Tbl_JALVEVIA
                    ff.Run(liToImportHabLos)
                    ErrTxt = "Bitte setzen Einstellungen.$"
                    Exit Function
                Case 2
                    ErrTxt = "Der Import wurde abgebrochen da sich in der Übersetzungstabelle Einträge ohne Zuordnung befinden."
                    Return False
                Case 3
                    ErrTxt = "Umrechnungsfaktoren sind nicht vollständig eingetragen. Prüfen Sie die Umrechnungsfaktoren auf fehlende Werte!$"
                    Exit Function
            End Select

            ' Each queued entry holds name, key and header ID. Header ID 0 means a new header must
            ' be created; a nonzero ID means rows are added to that existing header.
            liHabName.Add(New Object() {HabName, uuids, idHabkop})
        Next

        Dim blok As Boolean = True
        ' The second pass starts only after every list has passed the checks above, so nothing is
        ' created while a later list would still be rejected.
        For i As Integer = 0 To liHabName.Count - 1
            Dim habkopId As Integer = liHabName(i)(2)
            Dim HabLosKopfId As Integer = 0
            Dim doFirst As Boolean = True
            ' A new header is named from the queued name. doFirst turns False for it and stays
            ' True when rows are added to an existing header.
            If habkopId = 0 Then


                Dim SQLIns As String = "wfp_HAB_KOPF_INS"
                Dim ParamImp(2) As Microsoft.Data.SqlClient.SqlParameter
                ParamImp(0) = C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL)
                ParamImp(1) = C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
                ParamImp(2) = C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)

                habkopId = C_Data.Table(SQLIns, ParamImp).Rows(0)(0)
                C_Data.ExecuteSQL("UPDATE HAB_KOPF Set NAME = '" & Replace(CStr(liHabName(i)(0)), "'", "''") & "'" & " WHERE ID = " & habkopId)
                doFirst = False
            End If

            Dim LosNummer As String = ""
            ' Next lot number: the highest numeric LOSNR under this header plus 1. Lots "1", "3"
            ' and "A" give 4; no numeric lots give 1.
            LosNummer = C_Data.Table("select isnull(max(TRY_CONVERT(int, LOSNR)),0)+1 from HAB_LOS_KOPF where ISNUMERIC(LOSNR)=1 AND ID_HAB_KOPF = " & habkopId).Rows(0)(0).ToString

            ' An existing lot with that number is reused; otherwise one is inserted through
            ' wfp_HAB_LOS_KOPF_INS.
            Dim dtLos As DataTable = C_Data.Table("SELECT ID FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = " & habkopId & " AND LOSNR = '" & LosNummer & "'")
            If dtLos.Rows.Count = 0 Then


                Dim SQLIns As String = "wfp_HAB_LOS_KOPF_INS"
                Dim ParamImp(3) As Microsoft.Data.SqlClient.SqlParameter
                ParamImp(0) = C_Data.ParBindInt32("ID_HAB_KOPF", habkopId)
                ParamImp(1) = C_Data.ParBindNVarCh("LOSNR", 20, LosNummer)
                ParamImp(2) = C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
                ParamImp(3) = C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)
                HabLosKopfId = C_Data.Table(SQLIns, ParamImp).Rows(0)(0)
            Else
                HabLosKopfId = dtLos.Rows(0)("ID")
            End If
            dtLos = Nothing
            Dim posterID As Integer = 0
            ' A POLTER record with NUMMER "1" is set up for the header through
            ' C_Layout.ExecuteFormatSQL; posterID is then passed on to Run.
            C_Layout.ExecuteFormatSQL("POLTER", "ID", posterID,
                    {{"ID_USERS", C_SharedData.ID_User},
                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"ID_HAB_KOPF", habkopId}, {"NUMMER", "1"}})


            ' Second pass with the real header, lot and polter IDs. A True result clears blok; a
            ' False result calls SetVertragArray for this header.
            If ClJALVEVIA.Run(True, Cl_Import, Not c_LetzteWerte.getBitUser("IMPORT_JALVEVIA_MODUS_EINZEL", C_SharedData.ID_User), liHabName(i)(1), FileName, habkopId, HabLosKopfId, posterID, New ArrayList, doFirst) Then

                blok = False
            Else
                c_hab.SetVertragArray(Nothing, "HAB.ID_HAB_KOPF = " & habkopId, 1, "HAB")
            End If

        Next
        ' The file is moved to "importiert" only while blok is still True.
        If blok AndAlso File.Exists(FileName) Then
            Try
                Dim NewFileName As String = Left(FileName, InStrRev(FileName, "\")) & CStr(IIf(True,
                              "importiert", "abgewiesen")) & Mid(FileName, InStrRev(FileName, "\"))
                If File.Exists(NewFileName) Then
                    File.Delete(NewFileName)
                End If
                File.Move(FileName, NewFileName)
                JALVEVIA = True
            Catch ex As Exception
                ErrTxt = Err.Description
            End Try
        End If
    End Function
    ''' <summary>
    ''' Imports an NG mobile file. It finds the model, validates the tables, checks field rules and
    ''' existing headers (by GUID, then by name) according to option AUTOM_IMP_SI_IE_01, imports
    ''' into a new or reused header, then stores and moves the files.
    ''' </summary>
    Public Function NG_Mobile(ByRef MeForm As Object, ByRef Cl_Import As C_Imp, FileName As String, ByRef ErrTxt As String) As Boolean
        Dim Statement As String


        NG_Mobile = False
        ErrTxt = ""

        Dim Id As Integer = 0
        ' The IMPORT_IMPORTNGDATEI standard model is the first cell of the first row. No row
        ' reports FE-IE-01.
        Dim idMdls As DataTable = C_Data.Table(C_Uni.StandardModel("IMPORT_IMPORTNGDATEI"))
        If idMdls.Rows.Count = 0 Then
            ErrTxt = C_Loc.MeldungText("FE-IE-01")
            Exit Function
        Else
            Id = idMdls.Rows(0)(0)
        End If
        idMdls = Nothing

        Dim ds As New DataSet()
        Using fs As New FileStream(FileName, FileMode.Open, FileAccess.Read)
            ds.ReadXml(fs)
        End Using

        Dim Cl_NG_mobile As New C_Imp_NG_mobile

        ' CheckTbl validates the dataset against the model before the import object is filled.
        If Not Cl_NG_mobile.CheckTbl(ds, Id) Then
            ErrTxt = C_Loc.MeldungText("FE-IE-02")
            Exit Function
        End If
        Cl_NG_mobile.FileName = FileName


        Cl_Import.dsXML1 = ds
        Cl_Import.FileName1 = FileName
        Cl_Import.FilldtFeld()

        Dim AuftragUpd As Boolean = False


        ' Code -1 aborts. Code 2 only sets AuftragUpd here; SetAuftragUpd runs later, after the
        ' duplicate checks have passed.
        Select Case Cl_Import.CheckFeld_NG(ErrTxt, True)
            Case -1
                Exit Function
            Case 2
                AuftragUpd = True
            Case Else

        End Select

        Dim UniqHabName As Boolean = c_hab.UniqHabNameChecking = 1
        Dim dtErr As DataTable
        Dim Liste As String = ""
        Dim UUID As String = ""
        Dim habkopId As Integer = 0
        Dim svUpadte As Boolean = False
        ' The loop reads Kopfdaten row i and ends after its first pass, so only Kopfdaten row 0 is
        ' checked. Its Liste and UUID feed header creation.
        For i As Integer = 0 To ds.Tables("Liste").Rows.Count - 1


            ' The list name is cut to 20 characters here. The later cut to 50 for the new header
            ' leaves it unchanged.
            Liste = Mid(ds.Tables("Kopfdaten").Rows(i).Item("LISTE").ToString, 1, 20)

            UUID = ds.Tables("Kopfdaten").Rows(i).Item("UUID")

            ' Pass t = 0 matches an existing header by GUID against the file's UUID. Pass t = 1
            ' matches by name, limited to the current ACL when unique-name checking is on.
            For t As Integer = 0 To 1

                Statement = "Select HAB_KOPF.ID,SUM(CASE WHEN RECH_HOLZ_HAB.ID_RECH_KOPF IS NULL THEN 0 ELSE 1 END) AS ISRECH From HAB_KOPF " &
                        "LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID " &
                        "LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID " &
                        "WHERE {0} GROUP BY HAB_KOPF.ID"

                If t = 0 Then
                    Statement = String.Format(Statement, "HAB_KOPF.GUID = '" & Replace(UUID, "'", "''") & "'")
                Else
                    Statement = String.Format(Statement, "HAB_KOPF.NAME = '" & Replace(Liste, "'", "''") & "'" & If(UniqHabName, " AND HAB_KOPF.ID_ACL =" & C_SharedData.ID_ACL, ""))

                End If

                dtErr = C_Data.Table(Statement)
                If dtErr.Rows.Count <> 0 Then
                    If dtErr.Rows(0)("ISRECH") > 0 Then
                        ErrTxt = C_Loc.MeldungText("FE-IE-03{" & Liste & "}")
                        Return False
                    Else


                        ' "JA" deletes the found header and goes on to the next pass. "NEIN"
                        ' reuses it for an update and skips the name pass. "NEU" replaces it only
                        ' when the incoming GEAENDERT_AM is newer; otherwise it fails with
                        ' "Imported".
                        Select Case C_Optionen.GetText("AUTOM_IMP_SI_IE_01")
                            Case "JA"
                                If Not c_hab.Delete(dtErr.Rows(0)("ID"), True, ErrTxt) Then
                                    Return False
                                End If
                            Case "NEIN"
                                svUpadte = True
                                habkopId = dtErr.Rows(0)("ID")
                                Exit For
                            Case "NEU"
                                If ds.Tables("Kopfdaten").Columns.Contains("GEAENDERT_AM") AndAlso CheckDatum(dtErr.Rows(0)("ID"), ds.Tables("Kopfdaten").Rows(i).Item("GEAENDERT_AM")) Then
                                    If Not c_hab.Delete(dtErr.Rows(0)("ID"), True, ErrTxt) Then
                                        Return False
                                    End If
                                Else
                                    ErrTxt = "Imported"
                                    Return False
                                End If

                            Case Else
                                ' Any other option value rejects the file with SI-IE-01, cut at
                                ' the first period as in Wfp.
                                ErrTxt = C_Loc.MeldungText("SI-IE-01{" & C_Data.Table("Select NAME From HAB_KOPF WHERE ID = " & dtErr.Rows(0)("ID")).Rows(0)(0).ToString & "}{" & Liste & "}")
                                ErrTxt = Mid(ErrTxt, 1, InStr(ErrTxt, "."))
                                Return False
                        End Select

                    End If
                    dtErr = Nothing
                End If
            Next
            Exit For
        Next

        ' Deferred until here, so a file rejected as a duplicate never triggers the order update.
        If AuftragUpd Then Cl_Import.SetAuftragUpd(MeForm)
        ' A new header is created unless "NEIN" chose an existing one. Its date comes from the
        ' DATUM of Kopfdaten row 0.
        If habkopId = 0 Then habkopId = C_Imp_NG_mobile.NeuerListenKopf(Mid(Liste, 1, 50), UUID, ds.Tables("Kopfdaten").Rows(0)("DATUM").ToString)
        ' svUpadte tells Run whether it is writing into an existing header ("NEIN") or a new one.
        If Cl_NG_mobile.Run(ds, habkopId, Id, Cl_Import, svUpadte, FileName) Then

            ' A non-empty result names a missing required field of the imported header.
            Dim pflichtfeld As String = c_hab.Import_Pflichtfeld_Check(habkopId)
            If pflichtfeld <> "" Then
                ' Unattended runs pass no form, so the import fails with the field message.
                ' Interactively, the wait form closes, the user completes the header in F_Imp_HAB,
                ' and the wait form reopens with the file name.
                If MeForm Is Nothing Then
                    ErrTxt = pflichtfeld & " ist ein Pflichtfeld. Bitte vervollständigen Sie die Eingaben."
                    Exit Function
                Else
                    SplashScreenManager.CloseForm(False)
                    C_MssgBox.ucMssgBox(pflichtfeld & " ist ein Pflichtfeld." & vbCrLf & "Bitte vervollständigen Sie die Eingaben.",, )
                    Using F_Imp_HAB As New F_Imp_HAB
                        F_Imp_HAB.Run(habkopId)

                    End Using
                    SplashScreenManager.ShowForm(MeForm, GetType(WaitForm), True, True, False)
                    SplashScreenManager.Default.SetWaitFormCaption("Import ...")
                    SplashScreenManager.Default.SetWaitFormDescription(FileName)

                End If
            End If


            c_hab.SetVertragArray(Nothing, "HAB.ID_HAB_KOPF = " & habkopId, 1, "HAB")
            If File.Exists(FileName) Then
                ' The file is stored against the header before MoveFiles runs. An exception while
                ' moving leaves the result False with its description in ErrTxt.
                Cl_NG_mobile.SaveFileToDB(habkopId)
                Try
                    Cl_NG_mobile.MoveFiles()
                    NG_Mobile = True

                Catch ex As Exception
                    ErrTxt = Err.Description
                End Try
            End If
        End If
    End Function

#End Region

#Region "Hilfs Methoden"

    ''' <summary>
    ''' Returns True only when the XML saved on the header has a Kopfdaten.GEAENDERT_AM value
    ''' earlier than newDatum. A missing temp folder, no stored XML, a missing table or column, or
    ''' any file error all give False.
    ''' </summary>
    Private Shared Function CheckDatum(ID_HAB_KOPF As Integer, newDatum As String) As Boolean
        Dim ret As Boolean = False


        Dim ZielPfad As String = C_SharedData.WindowsTempPath
        Dim hp As String = System.IO.Path.GetTempFileName
        If Not ((ZielPfad = "") Or (Not System.IO.Directory.Exists(ZielPfad))) Then
            ' GetTempFileName returns a rooted path, so Combine yields hp itself. The write and
            ' the read below therefore use the same temporary file.
            ZielPfad = System.IO.Path.Combine(ZielPfad, hp)
            Try
                If System.IO.File.Exists(ZielPfad) = True Then
                    System.IO.File.Delete(ZielPfad)
                End If
            Catch ex As System.Exception
                Exit Function
            End Try

            ' Reads the stored import XML as bytes. Nothing leaves ds empty, and the table check
            ' below then returns False.
            Dim xmlDatafromSql As Byte() = C_Data.VarBinaryValue("SELECT HAB_KOPF.MRNG_IMPORT_XML FROM HAB_KOPF " &
                "WHERE ID = " & ID_HAB_KOPF)

            Dim ds As New DataSet()
            If xmlDatafromSql IsNot Nothing Then
                Dim iFile As System.IO.FileStream
                Try
                    iFile = New System.IO.FileStream(ZielPfad, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                    iFile.Write(xmlDatafromSql, 0, UBound(xmlDatafromSql) + 1)
                    iFile.Close()

                    Dim fs As New FileStream(hp, FileMode.Open, FileAccess.Read)
                    ds.ReadXml(fs)
                    fs.Close()

                    System.IO.File.Delete(ZielPfad)

                Catch ex As System.Exception
                    Exit Function
                End Try
            End If

            If ds.Tables.Contains("Kopfdaten") AndAlso ds.Tables("Kopfdaten").Columns.Contains("GEAENDERT_AM") Then
                ' Only the first Kopfdaten row of the stored XML is compared with the incoming
                ' value.
                If ds.Tables("Kopfdaten").Rows(0)("GEAENDERT_AM") < newDatum Then
                    ret = True

                End If
            End If
        End If
        Return ret
    End Function


    ''' <summary>
    ''' Returns a field of a dataset row as text. It returns "" when the table or column is missing
    ''' or the row index is past the end; for example, index 2 on a two-row table returns "".
    ''' </summary>
    Private Shared Function SQLStr(ByRef ds As DataSet, TableRowNum As Integer, Table As String, Field As String) As String
        SQLStr = ""

        'Tabelle in ds vorhanden?
        If ds.Tables.Contains(Table) Then
            If ds.Tables(Table).Columns.Contains(Field) Then
                If ds.Tables(Table).Rows.Count - 1 >= TableRowNum Then
                    SQLStr = ds.Tables(Table).Rows(TableRowNum).Item(Field).ToString
                End If
            End If
        End If


    End Function


#End Region

#Region "C_AutomatBackground"
    ''' <summary>
    ''' Timed runner for one import type, identified by ImportType. The timer starts a
    ''' BackgroundWorker, the worker runs ImportParalProces, and completion restarts the timer.
    ''' </summary>
    Public Class C_AutomatBackground
        ReadOnly bwImport As ComponentModel.BackgroundWorker
        ReadOnly timerImport As Timer
        ReadOnly ImportType As String
        ReadOnly cl_automat As C_Automat
        Dim strErrorLogDirectory As String = ""
        ''' <summary>
        ''' The owner reference is kept so the worker can read and set the owner's running flags and
        ''' call its import functions.
        ''' </summary>
        Public Sub New(pImportType As String, ByRef pClAutomatByRef As C_Automat)
            ImportType = pImportType
            cl_automat = pClAutomatByRef
            bwImport = New ComponentModel.BackgroundWorker
            bwImport.WorkerSupportsCancellation = True
            AddHandler bwImport.DoWork, AddressOf Import_StartTask
            AddHandler bwImport.RunWorkerCompleted, AddressOf Import_CompletedTask

            timerImport = New Timer
            AddHandler timerImport.Tick, AddressOf importTimer_Tick
        End Sub

        ''' <summary>
        ''' Reads the type's folder and interval from the current user's USERS row and starts the
        ''' timer. It returns True only when the timer was started; the timer is stopped first, so
        ''' calling it again applies new settings.
        ''' </summary>
        Public Function Start_Import() As Boolean
            Start_Import = False
            timerImport.Stop()
            Dim ImportZeit As Decimal = 0
            ' IMPELDAT, IMPORTWFP and IMPORTVERTRAG read only a folder. ImportZeit stays 0, so
            ' Start_Import returns False for them and no timer runs.
            Select Case ImportType
                Case "STEHIMPAPR"
                    Dim dtSteh As DataTable = C_Data.Table("SELECT PFAD_STEH ,  ISNULL(AUTO_INTERVAL_IMP_STEH,0) AS INTERVAL_IMP FROM USERS WHERE ID = " & C_SharedData.ID_User)
                    If dtSteh.Rows.Count > 0 Then
                        strErrorLogDirectory = dtSteh.Rows(0)("PFAD_STEH").ToString
                        ' Prefixing "0" lets an empty value convert as 0. For example, "15"
                        ' becomes "015", which is 15.
                        ImportZeit = CDec("0" & dtSteh.Rows(0)("INTERVAL_IMP").ToString)

                    End If
                    dtSteh = Nothing
                Case "STEHEXPREC"
                    Dim dtSteh As DataTable = C_Data.Table("SELECT PFAD_STEH_STAMMDATEN ,  ISNULL(AUTO_INTERVAL_IMP_STEH_STAMMDATEN,0) AS INTERVAL_IMP FROM USERS WHERE ID = " & C_SharedData.ID_User)
                    If dtSteh.Rows.Count > 0 Then
                        strErrorLogDirectory = dtSteh.Rows(0)("PFAD_STEH_STAMMDATEN").ToString
                        ImportZeit = CDec("0" & dtSteh.Rows(0)("INTERVAL_IMP").ToString)

                    End If
                    dtSteh = Nothing
                Case "IMPELDAT"

                    strErrorLogDirectory = C_Data.Table("SELECT PFAD_ELDAT FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0)(0).ToString

                Case "IMPORTFHP"

                    Dim dtJALVEVIA As DataTable = C_Data.Table("SELECT PFAD_JALVEVIA, ISNULL(AUTO_INTERVAL_IMP_JALVEVIA,0)  AS INTERVAL_IMP  FROM USERS WHERE ID = " & C_SharedData.ID_User)
                    strErrorLogDirectory = dtJALVEVIA.Rows(0)("PFAD_JALVEVIA").ToString
                    ImportZeit = CDec("0" & dtJALVEVIA.Rows(0)("INTERVAL_IMP").ToString)
                    dtJALVEVIA = Nothing

                Case "IMPORTNGDATEI"
                    Dim dtNg As DataTable = C_Data.Table("SELECT PFAD_MOBILNG, ISNULL(AUTO_INTERVAL_IMP_MOBILNG,0)  AS INTERVAL_IMP FROM USERS WHERE ID = " & C_SharedData.ID_User)
                    If dtNg.Rows.Count > 0 Then
                        strErrorLogDirectory = dtNg.Rows(0)("PFAD_MOBILNG").ToString
                        ImportZeit = CDec("0" & dtNg.Rows(0)("INTERVAL_IMP").ToString)

                    End If
                    dtNg = Nothing

                    ' The NG folder is read again as the first column of the same query. This call
                    ' needs a USERS row for the current user.
                    strErrorLogDirectory = C_Data.Table("SELECT PFAD_MOBILNG, ISNULL(AUTO_INTERVAL_IMP_MOBILNG,0)  AS INTERVAL_IMP FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0)(0).ToString

                Case "IMPORTWFP"
                    strErrorLogDirectory = C_Data.Table("SELECT PFAD_WFP FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0)(0).ToString
                Case "IMPORTVERTRAG"
                    strErrorLogDirectory = C_Data.Table("SELECT PFAD_VERTRAG FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0)(0).ToString
                Case Else
            End Select

            ' Nothing starts without a positive interval and a configured folder.
            If ImportZeit > 0 AndAlso strErrorLogDirectory <> "" Then
                ' The connection string must contain MultipleActiveResultSets=True, compared
                ' without case. Otherwise FE-G1-34 is shown and the function returns False.
                If Not InStr(C_Data.GetSqlConnectionString.ToLower, "MultipleActiveResultSets=True".ToLower) <> 0 Then
                    C_MssgBox.Meldung("FE-G1-34",, )
                    Return Start_Import
                End If
                ' Environment variables in the stored path are expanded before the log subfolder
                ' is appended.
                strErrorLogDirectory = c_format.PathEnviroVariables(strErrorLogDirectory)

                ' Error logs go into an "automatischeProtokoll" subfolder of the import folder,
                ' created here if needed. A creation error shows two messages and leaves the timer
                ' stopped.
                strErrorLogDirectory = IO.Path.Combine(strErrorLogDirectory, "automatischeProtokoll")
                Try
                    If Not Directory.Exists(strErrorLogDirectory) Then
                        Directory.CreateDirectory(strErrorLogDirectory)
                    End If
                Catch ex As Exception
                    C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf &
"Path: " & strErrorLogDirectory.ToString & vbCrLf & vbCrLf &
ex.Message,, )
                    C_MssgBox.Meldung("FE-GL-58{" & IIf(Not Directory.Exists(strErrorLogDirectory & "importiert"), vbCrLf & strErrorLogDirectory & "automatischeProtokoll", ""),, )
                    Exit Function
                End Try

                ' The stored interval is in minutes. For example, 15 becomes 900000 ms.
                timerImport.Interval = CInt(ImportZeit) * 60000
                Start_Import = True
                timerImport.Start()
            End If


        End Function

        ''' <summary>
        ''' Starts a run only when the worker is idle and the owner's flag for this type is clear.
        ''' For IMPELDAT no flag is read, so only IsBusy decides.
        ''' </summary>
        Private Sub importTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
            Dim test As Boolean = False
            Select Case ImportType
                Case "STEHIMPAPR"
                    test = cl_automat.isRunStehImport
                Case "STEHEXPREC"
                    test = cl_automat.isRunStehExport
                Case "IMPELDAT"
                Case "IMPORTFHP"
                    test = cl_automat.isRunJALVEVIA
                Case "IMPORTNGDATEI"
                    test = cl_automat.isRunNG_Mobile
                Case "IMPORTWFP"
                    test = cl_automat.isRunWFP_Mobile
                Case "IMPORTVERTRAG"
                    test = cl_automat.isRunVertrag_Mobile
                Case Else
            End Select
            If Not bwImport.IsBusy AndAlso Not test Then
                bwImport.RunWorkerAsync(ImportType)
            Else

            End If
        End Sub

        ''' <summary>
        ''' The timer stops for the whole run, so ticks cannot pile up while files are processed.
        ''' </summary>
        Private Sub Import_StartTask(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            timerImport.Stop()
            Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
            Dim nodekey As String = CType(e.Argument, String)
            e.Result = ImportParalProces(nodekey)

            ' Cancellation is checked only once, after ImportParalProces has returned.
            If worker.CancellationPending Then
                e.Cancel = True
            End If

        End Sub


        ''' <summary>
        ''' The timer restarts whatever the outcome, so the next run comes one full interval after
        ''' this one finished.
        ''' </summary>
        Private Sub Import_CompletedTask(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            If e.Cancelled Then
            ElseIf e.Error IsNot Nothing Then
            Else
            End If
            timerImport.Start()
        End Sub

        ''' <summary>
        ''' Marks the type as running, does type-specific preparation, imports every pending file
        ''' through the owner's matching function and logs failures. It returns True when at least
        ''' one file imported. Finally runs even after the early Exit Function on a busy type.
        ''' </summary>
        Private Function ImportParalProces(strNodekey As String) As Boolean
            ImportParalProces = False

            Dim liErrDat As New ArrayList
            Dim cl_imp As C_Imp = Nothing
            ' bolBusy marks a type already running elsewhere, whose flag the Finally leaves set.
            Dim bolBusy As Boolean = False
            Try

            Select Case strNodekey

                Case "IMPELDAT"
                Case "IMPORTFHP"
                    If cl_automat.isRunJALVEVIA Then
                        bolBusy = True : Exit Function
                    Else
                        cl_automat.isRunJALVEVIA = True
                        cl_imp = New C_Imp("IMPORTFHP", -1)
                    End If
                Case "IMPORTNGDATEI"
                    If cl_automat.isRunNG_Mobile Then
                        bolBusy = True : Exit Function
                    Else
                        cl_automat.isRunNG_Mobile = True
                        Dim ErrTxt As String = ""
                        Dim Cl_NG_mobile As New C_Imp_NG_mobile
                        ' NG files are first fetched through C_Imp_NG_mobile.FTP_DownloadFiles. A
                        ' download failure with text is logged under "FTP" and the import still
                        ' continues.
                        If Not Cl_NG_mobile.FTP_DownloadFiles(ErrTxt) AndAlso ErrTxt <> "" Then
                            AddLogEntry("FTP", ErrTxt, "")
                        End If
                        cl_imp = New C_Imp("IMPORTNG", -1)

                    End If
                Case "IMPORTWFP"
                    If cl_automat.isRunWFP_Mobile Then
                        bolBusy = True : Exit Function
                    Else
                        cl_automat.isRunWFP_Mobile = True
                        cl_imp = New C_Imp("IMPORTWFP", -1)
                    End If
                Case "IMPORTVERTRAG"

                    If cl_automat.isRunVertrag_Mobile Then
                        bolBusy = True : Exit Function
                    Else
                        cl_automat.isRunVertrag_Mobile = True
                        cl_imp = New C_Imp("IMPORTVERTRAG", -1)
                    End If
                Case "STEHIMPAPR"
                    If cl_automat.isRunStehImport Then
                        bolBusy = True : Exit Function
                    Else
                        cl_automat.isRunStehImport = True
                        Dim ErrTxt As String = ""
                        ' Both Steh types first run C_Steh.Winrec_Steh without a form. Errors are
                        ' logged and do not stop the run.
                        If Not C_Steh.Winrec_Steh(Nothing, "STEHIMPAPR", False, ErrTxt) AndAlso ErrTxt <> "" Then
                            AddLogEntry("STEHIMPAPR-Winrec_Steh", ErrTxt, "")
                        End If
                    End If
                Case "STEHEXPREC"
                    If cl_automat.isRunStehExport Then
                        bolBusy = True : Exit Function
                    Else
                        cl_automat.isRunStehExport = True
                        Dim ErrTxt As String = ""
                        If Not C_Steh.Winrec_Steh(Nothing, "STEHEXPREC", False, ErrTxt) AndAlso ErrTxt <> "" Then
                            AddLogEntry("STEHEXPREC-Winrec_Steh", ErrTxt, "")
                        End If
                    End If
                Case Else
            End Select

            ' STEHEXPREC ends after Winrec_Steh. Every other key goes on to list and import files.
            If Not strNodekey = "STEHEXPREC" Then
                Dim importTyp As String = C_Gen.TypGen(strNodekey)

                Dim strMainFrom As String = ""
                Dim strMainWhere As String = ""

                C_Selection.MainFromWhere(strNodekey, strMainFrom, strMainWhere, C_SharedData.ID_ACL)



                ' Pending files come from the generator definition of this type, filtered by the
                ' ACL-scoped selection for the same key.
                Dim dtBnOrdn As DataTable = C_Data.Table("SELECT " & C_Gen.GetColumn(importTyp, 1, False, False) & " FROM " & C_Gen.GetFrom(importTyp, 1, strMainFrom))

                For i As Integer = 0 To dtBnOrdn.Rows.Count - 1

                    ' The row's ID column is used as the full file path passed to the import
                    ' functions.
                    Dim strDatei As String = dtBnOrdn.Rows(i).Item("ID").ToString


                    Try
                        ' Rows with ID "-1" are skipped.
                        If strDatei <> "-1" Then
                            Dim ErrorList As String = ""
                            Select Case strNodekey
                                Case "IMPELDAT"

                                Case "IMPORTFHP"
                                    If cl_automat.JALVEVIA(Nothing, cl_imp, strDatei, ErrorList) Then
                                        ImportParalProces = True
                                    Else
                                        liErrDat.Add(New String() {strDatei, ErrorList})
                                    End If
                                Case "IMPORTNGDATEI"
                                    If cl_automat.NG_Mobile(Nothing, cl_imp, strDatei, ErrorList) Then
                                        ImportParalProces = True
                                    Else
                                        liErrDat.Add(New String() {strDatei, ErrorList})
                                    End If
                                Case "IMPORTWFP"
                                    If cl_automat.Wfp(Nothing, cl_imp, strDatei, ErrorList) Then
                                        ImportParalProces = True
                                    Else
                                        liErrDat.Add(New String() {strDatei, ErrorList})
                                    End If
                                Case "IMPORTVERTRAG"
                                    If cl_automat.Vertrag(Nothing, cl_imp, strDatei, ErrorList) Then
                                        ImportParalProces = True
                                    Else
                                        liErrDat.Add(New String() {strDatei, ErrorList})
                                    End If
                                Case "STEHIMPAPR"
                                    If Steh(strDatei, ErrorList) Then
                                        ImportParalProces = True
                                    Else


                                        liErrDat.Add(New String() {strDatei, ErrorList})
                                    End If

                                Case Else

                            End Select

                        End If
                    Catch ex As Exception
                        ' An exception for one file is logged at once with its stack text, and the
                        ' loop moves on to the next file.
                        AddLogEntry(strNodekey, ex.ToString, strDatei)

                    End Try
                Next
                dtBnOrdn = Nothing

                ' Returned failures are logged together after the loop, each with its error text
                ' and file path.
                For i = 0 To liErrDat.Count - 1
                    AddLogEntry(strNodekey, liErrDat(i)(1), liErrDat(i)(0))
                Next
            End If

            Finally
            ' The flag is cleared for the type that set it, whether the run ended normally or by
            ' an exception.
            If Not bolBusy Then
            Select Case strNodekey

                Case "IMPELDAT"
                Case "IMPORTFHP"
                    cl_automat.isRunJALVEVIA = False
                Case "IMPORTNGDATEI"
                    cl_automat.isRunNG_Mobile = False
                Case "IMPORTWFP"
                    cl_automat.isRunWFP_Mobile = False
                Case "IMPORTVERTRAG"
                    cl_automat.isRunVertrag_Mobile = False
                Case "STEHIMPAPR"
                    cl_automat.isRunStehImport = False
                Case "STEHEXPREC"
                    cl_automat.isRunStehExport = False

                Case Else
            End Select
            End If
            End Try
        End Function
        ''' <summary>
        ''' Appends one entry to today's log file in the protocol folder. When that folder is
        ''' missing, for example because Start_Import never ran for this type, nothing is written.
        ''' </summary>
        Private Sub AddLogEntry(strType As String, strText As String, strFileName As String)
            If IO.Directory.Exists(strErrorLogDirectory) Then
                ' One file per calendar day, named Import_ErrorLog_ plus the date in yyyyMMdd
                ' form.
                Dim logFile = IO.Path.Combine(strErrorLogDirectory, "Import_ErrorLog_" & DateTime.Now.ToString("yyyyMMdd") & ".xml")
                Try
                    Dim xmlDoc As XDocument = Nothing
                    ' For a new file, CreateXMLHead builds the head. The document is then reloaded
                    ' from disk, so the XDocument created here serves only that call.
                    If Not IO.File.Exists(logFile) Then
                        xmlDoc = New XDocument
                        C_XML.CreateXMLHead(xmlDoc, logFile, System.Windows.Forms.Application.ProductName,
                            "IMP_FEHLER_LOG", "AUTO_IMPORT_DATEI", String.Empty, String.Empty)
                    End If
                    xmlDoc = XDocument.Load(logFile)
                    ' The new FEHLER_LOG goes in as the first child of the first DATA element, so
                    ' the newest entry sits at the top. If DATA is missing, the resulting
                    ' exception is swallowed and nothing is logged.
                    xmlDoc.Elements("IMP_FEHLER_LOG").Elements("DATA").Select(Function(GEO_WFS) GEO_WFS).ElementAtOrDefault(0).AddFirst(New XElement("FEHLER_LOG", ""))

                    ' Each following Add targets the first FEHLER_LOG, which is the element just
                    ' inserted above.
                    xmlDoc.Elements("IMP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").Select(Function(FEHLER_LOG) FEHLER_LOG).ElementAtOrDefault(0).Add(
    New XElement("VERSION", System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString))
                    xmlDoc.Elements("IMP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").Select(Function(FEHLER_LOG) FEHLER_LOG).ElementAtOrDefault(0).Add(
    New XElement("DATUM", DateTime.Now.ToString("dd.MM.yyyy")))
                    xmlDoc.Elements("IMP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").Select(Function(FEHLER_LOG) FEHLER_LOG).ElementAtOrDefault(0).Add(
    New XElement("TIME", DateTime.Now.ToString("HH:mm:ss")))
                    xmlDoc.Elements("IMP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").Select(Function(FEHLER_LOG) FEHLER_LOG).ElementAtOrDefault(0).Add(
    New XElement("ID_USER", C_SharedData.ID_User))
                    xmlDoc.Elements("IMP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").Select(Function(FEHLER_LOG) FEHLER_LOG).ElementAtOrDefault(0).Add(
    New XElement("ID_ACL", C_SharedData.ID_ACL))

                    xmlDoc.Elements("IMP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").Select(Function(FEHLER_LOG) FEHLER_LOG).ElementAtOrDefault(0).Add(
    New XElement("ACTION", strType))

                    xmlDoc.Elements("IMP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").Select(Function(FEHLER_LOG) FEHLER_LOG).ElementAtOrDefault(0).Add(
    New XElement("DESCRIPTION", strText))
                    xmlDoc.Elements("IMP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").Select(Function(FEHLER_LOG) FEHLER_LOG).ElementAtOrDefault(0).Add(
    New XElement("FILE", strFileName))

                    ' Save rewrites the whole file. Any failure while loading or saving is caught
                    ' and ignored.
                    xmlDoc.Save(logFile)

                Catch ex As Exception

                End Try
            End If
        End Sub
    End Class

#End Region
End Class
