' Imports a comma-separated protocol file into the database. RunImport derives the protocol head
' id from the file name, and import then parses each line, checks its fields and builds SQL. Lines
' tagged "0A" write region and tariff data at once, a single "1A" line fills the head UPDATE, and
' each "1B" line adds an INSERT to a batch that runs only when every line passed. ExistInNew turns
' codes into ids through per-table caches held in the class fields. writeErrorFile keeps the first
' error in errMessage, which import checks to stop reading and to choose between committing the
' batch and writing an .erp file.
Imports LanviVo
Imports LanviVo.C_SharedData
Imports CalbeTra
Imports DorlaVex.C_Data
Imports GalleZa
Imports WfpLocCore.C_Loc
Imports LanreTo
Imports CyvaTra.C_XML

Partial Public Class C_Imp_Steh
    Inherits ImportType


    ''' <summary>
    ''' Holds the first error text. writeErrorFile sets it only while it is empty, and import treats
    ''' any non-empty value as the signal to stop reading and to write the .erp file instead of
    ''' committing.
    ''' </summary>
    Private errMessage As String
    ''' <summary>
    ''' The raw line being processed. import sets it before parsing so writeErrorFile can rebuild
    ''' the line's prefix up to the failing field.
    ''' </summary>
    Private txtLine As String
    ''' <summary>
    ''' Import mode. RunImport resets it to 0, sets it to 1 when existFileInMDB returns a
    ''' non-negative id, or passes it to F_Steh_Imp otherwise; import reads the values 1, 3, 4 and 5
    ''' to decide on deletes and on skipping duplicates.
    ''' </summary>
    Private SelectTyp As Integer
    ''' <summary>
    ''' Selects the relation-table branch in import. It is fixed at construction, so an instance
    ''' always uses the same lookup query and insert form for header fields 5 to 20.
    ''' </summary>
    Private ReadOnly bolStGallen As Boolean
    ''' <summary>
    ''' Lookup caches for ExistInNew, each shaped (column, row) with the columns code, long text, id
    ''' and filter value; Nothing, or a single row slot, makes the next lookup reload from the
    ''' database.
    ''' </summary>
    Private arrT_STEH_WUCHSREGION(,) As String
    ''' <summary>
    ''' Shared by the T_STEH_RELTABLE_0 and T_STEH_RELTABLE lookups, whose column 3 holds a position
    ''' or a type id respectively; because the StGallen flag is fixed, import fills it from only one
    ''' of the two queries.
    ''' </summary>
    Private arrReltable(,) As String
    Private arrT_STEH_BHD(,) As String
    Private arrT_STEH_STUFEN(,) As String
    Private arrHolzart(,) As String
    Private arrNutzungsart_ID(,) As String
    Private arrKalamitaet(,) As String
    Private arrVERFAHREN(,) As String
    Private arrOBJEKT(,) As String
    Private ReadOnly _mainForm As Form


    ''<summary>
    ''Older dlls without inizialisation
    ''</summary>
    Public Sub New()
        MyBase.New()
        ' These defaults leave the StGallen branch off, so an instance built this way uses the
        ' EINST_REL_POS based relation lookup.
        SelectTyp = 0
        bolStGallen = False
        _mainForm = Nothing
        errMessage = ""
        txtLine = ""
    End Sub

    ''<summary>
    ''sets the mainForm for passing over to Sub LoadT_REL... for the relTable-Selection
    ''</summary>
    Public Sub New(ByVal mainForm As Form)
        ' Runs the parameterless constructor first so the other fields get their defaults before
        ' the form and the ini flag are set.
        Me.New()
        _mainForm = mainForm
        ' The StGallen branch is chosen only when the StehendImport key in the ini file equals
        ' STGALLEN; any other value keeps the default lookup.
        bolStGallen = IniXmlConfigKey("StehendImport", IniFilePath) = "STGALLEN"
    End Sub

    Public Overrides ReadOnly Property AddOnId As Integer
        Get
            ' Identifier that RunImport passes to RunCustomImportAddOn together with the collected
            ' ids.
            Return 100005
        End Get
    End Property

    Public ReadOnly Property GetErrorMessage() As String
        Get
            Return errMessage
        End Get
    End Property

    ''' <summary>
    ''' Exposes the mode the last RunImport ended with; 0 means no mode was chosen.
    ''' </summary>
    Public ReadOnly Property ImportTyp() As Integer
        Get
            Return SelectTyp
        End Get
    End Property

    ''' <summary>
    ''' Returns True only when a mode was chosen and import reported no error. A file name that is
    ''' too long, a missing head in a background run, a mode left at 0 and any line error all give
    ''' False; in the error cases the text is available through GetErrorMessage.
    ''' </summary>
    Public Function RunImport(ByVal runInBackground As Boolean, ByVal fileName As String) As Boolean

        Dim retValue = False

        ' Starts a fresh id list so that the add-on call at the end sees only rows inserted by
        ' this run.
        ClearIds_List()
        SelectTyp = 0

        ' The protocol number is the file name without its extension, e.g. C:\in\AB123.txt gives
        ' AB123, and the 1A line must repeat it; more than 12 characters is rejected before any
        ' database access.
        Dim protocolNumber = IO.Path.GetFileNameWithoutExtension(fileName)
        If protocolNumber.Length > 12 Then
            errMessage = MeldungText("FE-SH-06")
            Return False
        End If

        ' A negative id sends the choice to the import form, except in background runs, which stop
        ' with FE-SH-01 instead; a non-negative id selects mode 1 directly.
        Dim idStehProtokollKopf As Integer = C_Steh.existFileInMDB(protocolNumber, 1)

        If idStehProtokollKopf < 0 Then
            If runInBackground = True Then
                errMessage = MeldungText("FE-SH-01{" & fileName & "}")
                Return False
            End If
            Dim frm As New F_Steh_Imp
            ' SelectTyp is handed to the form's Run; if it is still 0 afterwards, RunImport
            ' returns False.
            idStehProtokollKopf = frm.Run(protocolNumber, SelectTyp, idStehProtokollKopf)
        Else 'I_Steh_neu
            SelectTyp = 1
        End If

        Dim errText As String = ""
        ' An id of 0 skips import entirely, so errText stays empty and the result depends on
        ' SelectTyp alone.
        If idStehProtokollKopf <> 0 Then
            errText = import(bolStGallen, idStehProtokollKopf, SelectTyp, fileName)
        End If


        If SelectTyp <> 0 AndAlso errText = "" Then retValue = True

        ' import fills Ids_List only after its batch succeeded, so the add-on runs only for
        ' committed rows.
        If Ids_List.Count > 0 Then
            C_ImportType.RunCustomImportAddOn(AddOnId, Ids_List)
        End If
        Return retValue

    End Function


    ''' <summary>
    ''' Reads pFilename line by line and stops at the first error. It returns "" on success or when
    ''' pIdStehProtokollKopf is 0, and the error text otherwise. Mode 3 deletes the head's existing
    ''' rows before the new inserts, mode 5 skips 1B lines whose GUID is already stored, and modes 1
    ''' and 4 delete the head again when the file fails.
    ''' </summary>
    Private Function import(ByVal pStGallen As Boolean, ByVal pIdStehProtokollKopf As Long, ByVal pTypOfImport As Integer, ByVal pFilename As String) As String

        If pIdStehProtokollKopf = 0 Then Return ""

        Dim strHeader As String = ""
        ' The file is read whole and split on CR LF.
        Dim arrLines() As String = Split(C_File.GetFileContent(pFilename, True), vbNewLine)
        ' Collects the lines that passed; on error they are written back, followed by the failing
        ' line's prefix and the error text.
        Dim fileLines As New ArrayList
        ' Slot 0 is reserved for the head UPDATE built by the 1A line; later slots hold the mode 3
        ' DELETE and the 1B INSERTs, all executed together at the end.
        Dim sqlString(0) As String
        Dim arrTxtArrays() As String
        Dim arrIDsByRef() As Long
        ' Set by the first 1A line; 1B lines require it, and a second 1A line is rejected.
        Dim boolKopf As Boolean = False

        errMessage = ""

        ' Records error 19; with no lines the loop below does nothing, and the error branch at the
        ' end writes the .erp file.
        If UBound(arrLines) < 0 Then

            txtLine = " "
            writeErrorFile(19, 0)
        End If

        ' Only the 1A line resets this, and nothing in this method assigns any other value, so
        ' ID_T_KLR_BETRIEBSNR is written as NULL.
        Dim KLR_BETRIEBSNR As Long = 0
        For n = 0 To UBound(arrLines)

            txtLine = arrLines(n)
            ' An empty line becomes a single space so it still yields one field and writeErrorFile
            ' has text to split; it then fails the record-type check.
            txtLine = IIf(txtLine = "", " ", txtLine)

            ' Starting with one slot keeps arrTxtArrays(0) readable even when an unclosed quote
            ' swallows every piece.
            ReDim arrTxtArrays(0)
            ' Splitting on commas breaks quoted fields that contain commas, and the loop below
            ' joins the pieces again. A piece that starts with a quote but does not end with one
            ' opens a field, and later pieces are appended with their comma until the joined text
            ' ends with a quote. Example: "1B","A,B",3 splits into four pieces and yields "1B",
            ' "A,B" with its quotes, and 3.
            Dim arrLineElements() As String = Split(txtLine, ",")
            Dim txtLineElement As String = ""
            Dim boolMarkedField As Boolean = False
            Dim x As Integer = -1
            For i = 0 To UBound(arrLineElements)
                If boolMarkedField Then
                    txtLineElement &= "," & arrLineElements(i)
                    If Left(txtLineElement, 1) = """" AndAlso Right(txtLineElement, 1) = """" Then
                        boolMarkedField = False
                    Else
                        Continue For
                    End If
                Else
                    ' A lone quote character counts as both start and end, so it is taken as a
                    ' finished field.
                    If Left(arrLineElements(i), 1) = """" AndAlso Right(arrLineElements(i), 1) <> """" Then
                        txtLineElement = arrLineElements(i)
                        boolMarkedField = True
                        Continue For
                    Else
                        txtLineElement = arrLineElements(i)
                    End If
                End If

                ' Only finished fields get here; an opening quote that never closes leaves its
                ' pieces out of the array.
                x += 1
                ReDim Preserve arrTxtArrays(x)
                arrTxtArrays(x) = txtLineElement

            Next
            ' One id slot per field, so arrIDsByRef(i) holds the id resolved for field i; slots
            ' left at 0 are written as NULL.
            ReDim arrIDsByRef(UBound(arrTxtArrays))

            ' Field 0 keeps its quotes because IsMarked is never applied to it, hence the quoted
            ' case labels. IsMarked strips the quotes of later fields in place, so every check
            ' after it sees the bare, trimmed value.
            Select Case arrTxtArrays(0)
                Case """0A"""

                    ' A 0A line needs a quoted, non-empty region code in field 1, a wood type in
                    ' field 2 and a tariff number in field 3. It needs no head line, and its SQL
                    ' runs at once instead of joining the batch, so it is written even when a
                    ' later line fails.
                    If UBound(arrTxtArrays) < 1 Then
                        writeErrorFile(17, 0)
                        Exit For
                    ElseIf Not IsMarked(arrTxtArrays(1)) Then
                        writeErrorFile(9, 1)
                        Exit For
                    ElseIf arrTxtArrays(1) = "" Then
                        writeErrorFile(1, 1)
                        Exit For
                    End If
                    Dim rsdt As DataTable = Table("SELECT ID,ID_ACL FROM T_STEH_WUCHSREGION WHERE KURZ = '" & Replace(arrTxtArrays(1), "'", "''") & "'") 'datensatz  mit oder ohne ACL
                    ' A missing region is created with the next free ID, its code cut to 8 and its
                    ' long text to 30 characters, under the current ID_ACL, or NULL when that is
                    ' 0.
                    If rsdt.Rows.Count = 0 Then
                        'nicht vorhanden dann anlegen mit acl
                        ExecuteSQL(" INSERT INTO T_STEH_WUCHSREGION (ID,KURZ,LANG,ID_ACL) SELECT ISNULL(MAX(ID),0)+1,'" &
                            Replace(Left(arrTxtArrays(1), 8), "'", "''") & "','" &
                            Replace(Left(arrTxtArrays(1), 30), "'", "''") & "'," &
                            IIf(ID_ACL = 0, "NULL", ID_ACL) &
                            " FROM T_STEH_WUCHSREGION")

                        ' Dropping the cache forces ExistInNew to reload, so the row just inserted
                        ' is found and its id lands in arrIDsByRef(1).
                        arrT_STEH_WUCHSREGION = Nothing
                        ExistInNew("T_STEH_WUCHSREGION", "", arrTxtArrays(1), arrIDsByRef(1))
                    ElseIf rsdt.Rows(0).Item("ID_ACL").ToString = "" OrElse "" & rsdt.Rows(0).Item("ID_ACL") = ID_ACL Then
                        '1)DS hat keine acl 2)DS hat die akl wie in sharedData
                        arrIDsByRef(1) = CLng(rsdt.Rows(0).Item("ID"))
                    End If
                    rsdt = Nothing

                    ' An id that is still 0 after both paths gives error 22, e.g. when the code
                    ' exists only under a different ACL.
                    If arrIDsByRef(1) = 0 Then
                        writeErrorFile(22, 1)
                        Exit For
                    ElseIf UBound(arrTxtArrays) < 2 Then
                        writeErrorFile(17, 1)
                        Exit For
                    ElseIf Not IsMarked(arrTxtArrays(2)) Then
                        writeErrorFile(9, 2)
                        Exit For
                    ElseIf arrTxtArrays(2) = "" Then
                        writeErrorFile(1, 2)
                        Exit For
                    ElseIf Not ExistInNew("HOLZART", "", arrTxtArrays(2), arrIDsByRef(2)) Then
                        writeErrorFile(4, 1)
                        Exit For
                    ElseIf UBound(arrTxtArrays) < 3 Then
                        writeErrorFile(17, 2)
                        Exit For
                    ElseIf Not IsMarked(arrTxtArrays(3)) Then
                        writeErrorFile(9, 3)
                        Exit For
                    ElseIf arrTxtArrays(3) = "" Then
                        writeErrorFile(1, 3)
                        Exit For
                    End If
                    ' Fills every missing pair of region and wood type with TARIF_NR 0 by crossing
                    ' both tables, then sets the tariff for this line's pair. The UPDATE touches
                    ' only a pair still at '0', so a tariff already set is kept.
                    ExecuteSQL("INSERT INTO TSP_STEH_WR_HA_TARIFNR (ID_T_STEH_WUCHSREGION, ID_T_HOLZART, TARIF_NR) " &
                       "SELECT KOPF.WR, KOPF.HA,0 " &
                       "FROM (SELECT T_STEH_WUCHSREGION.ID As WR, T_HOLZART.ID AS HA FROM T_STEH_WUCHSREGION LEFT JOIN T_HOLZART On 1=1) KOPF " &
                       "LEFT JOIN  TSP_STEH_WR_HA_TARIFNR On TSP_STEH_WR_HA_TARIFNR.ID_T_STEH_WUCHSREGION = KOPF.WR And TSP_STEH_WR_HA_TARIFNR.ID_T_HOLZART = KOPF.HA " &
                       "WHERE TSP_STEH_WR_HA_TARIFNR.ID IS NULL")
                    ExecuteSQL("UPDATE TSP_STEH_WR_HA_TARIFNR SET TARIF_NR = '" & Replace(arrTxtArrays(3), "'", "''") & "' WHERE TARIF_NR='0' AND ID_T_STEH_WUCHSREGION = " & arrIDsByRef(1) & " AND ID_T_HOLZART = " & arrIDsByRef(2))

                Case """1A"""


                    If boolKopf Then
                        writeErrorFile(13, 0)  'nach dem ersten Kopf mehr als 1  =  Fehler
                        Exit For
                    Else
                        boolKopf = True
                    End If

                    If UBound(arrTxtArrays) < 1 Then
                        writeErrorFile(17, 0)
                        Exit For
                    ElseIf Not IsMarked(arrTxtArrays(1)) Then
                        writeErrorFile(9, 1)
                        Exit For
                    Else
                        ' Field 1 is cut to 12 characters, the limit RunImport applies to the file
                        ' name, and must equal that name ignoring case.
                        arrTxtArrays(1) = Left(arrTxtArrays(1), 12)
                        If arrTxtArrays(1) = "" Then
                            writeErrorFile(1, 1)
                            Exit For
                        ElseIf UCase(arrTxtArrays(1)) <> UCase(IO.Path.GetFileNameWithoutExtension(pFilename)) Then
                            writeErrorFile(7, 1)
                            Exit For
                        End If
                    End If

                    ' Field 2 is KORR_FAKTOR: digits with at most one dot, no more than 100; 0 or
                    ' an empty field becomes 1. Example: 0.85 passes, 120 fails with error 2.
                    If UBound(arrTxtArrays) < 2 Then
                        writeErrorFile(17, 1)
                        Exit For
                    ElseIf Not IsNumericVal(arrTxtArrays(2)) Then
                        writeErrorFile(8, 2)
                        Exit For
                    ElseIf Val(arrTxtArrays(2)) > 100 Then
                        writeErrorFile(2, 2)
                        Exit For
                    ElseIf Val(arrTxtArrays(2)) = 0 Then
                        arrTxtArrays(2) = "1"
                    End If
                    ' Field 3 must be a quoted date that IsDate accepts; the UPDATE reformats it
                    ' through dd.MM.yyyy.
                    If UBound(arrTxtArrays) < 3 Then
                        writeErrorFile(17, 2)
                        Exit For
                    ElseIf Not IsMarked(arrTxtArrays(3)) Then
                        writeErrorFile(9, 3)
                        Exit For
                    ElseIf Not IsDate(arrTxtArrays(3)) Then
                        writeErrorFile(16, 3)
                        Exit For
                    End If
                    ' Field 4 is the region; unlike the 0A line, it must already exist and be
                    ' visible under the current ACL.
                    If UBound(arrTxtArrays) < 4 Then
                        writeErrorFile(17, 3)
                        Exit For
                    ElseIf Not IsMarked(arrTxtArrays(4)) Then
                        writeErrorFile(9, 4)
                        Exit For
                    ElseIf arrTxtArrays(4) = "" Then
                        writeErrorFile(1, 4)
                        Exit For
                    ElseIf Not ExistInNew("T_STEH_WUCHSREGION", "", arrTxtArrays(4), arrIDsByRef(4)) Then
                        writeErrorFile(3, 4)
                        Exit For
                    End If

                    KLR_BETRIEBSNR = 0

                    ' Fields 5 to 20 are 16 optional relation values. The position i - 4 runs from
                    ' 1 to 16 and sets both the lookup filter and, through arrIDsByRef(i), the
                    ' ID_T_RELTABLE column it fills.
                    For i = 5 To 20

                        ' Exit For here leaves only this loop. The error is already recorded,
                        ' and the check after the loop stops reading the file.
                        If UBound(arrTxtArrays) < i Then
                            ' The error points at the last field present, i - 1, because field i
                            ' does not exist.
                            writeErrorFile(17, i - 1)
                            Exit For
                        ElseIf Not IsMarked(arrTxtArrays(i)) Then
                            writeErrorFile(9, i)
                            Exit For
                        ElseIf arrTxtArrays(i) = "" Then
                            ' An empty quoted value is allowed and leaves the column NULL.
                            arrIDsByRef(i) = 0

                        Else

                            If Not pStGallen Then
                                ' A value is looked up among T_RELTABLE rows whose type is mapped
                                ' to position i - 4 of module STEH_KOPF. On a miss, a row is
                                ' inserted with the next free ID, code and long text cut to 40
                                ' characters and the type taken from that mapping, and the lookup
                                ' runs again. The failed first lookup already cleared the cache,
                                ' so the second one reloads. Without a mapping the type is NULL,
                                ' the second lookup misses and the field stays 0.
                                If Not ExistInNew("T_STEH_RELTABLE_0", i - 4, arrTxtArrays(i), arrIDsByRef(i)) Then
                                    ExecuteSQL("INSERT INTO T_RELTABLE (ID, KURZ, LANG, ID_T_RELTABLE_TYP, ID_ACL) " &
                                               "SELECT MAIN.ID, '" & Replace(Left(arrTxtArrays(i), 40), "'", "''") & "','" & Replace(Left(arrTxtArrays(i), 40), "'", "''") & "', " &
                                               "T.ID_T_RELTABLE_TYP," &
                                               IIf(ID_ACL = 0, "NULL", ID_ACL) &
                                               " FROM (SELECT ISNULL(MAX(ID),0)+1 ID FROM T_RELTABLE) MAIN" &
                                               " LEFT JOIN (SELECT EINST_REL_POS.ID_T_RELTABLE_TYP" &
                                               " FROM EINST_REL_POS" &
                                               " LEFT JOIN T_RELTABLE_TYP ON T_RELTABLE_TYP.ID = EINST_REL_POS.ID_T_RELTABLE_TYP" &
                                               " WHERE EINST_REL_POS.MODUL = 'STEH_KOPF' AND POS = " & i - 4 & ") T ON 1=1")
                                    ExistInNew("T_STEH_RELTABLE_0", i - 4, arrTxtArrays(i), arrIDsByRef(i))
                                End If
                            Else
                                ' The position itself serves as the type id. The batch first
                                ' creates T_RELTABLE_TYP with that ID if it is absent, using the
                                ' position as code and long text, then inserts the value under it,
                                ' so the repeated lookup finds it through ID_T_RELTABLE_TYP.
                                Dim ii = i - 4
                                If Not ExistInNew("T_STEH_RELTABLE", i - 4, arrTxtArrays(i), arrIDsByRef(i)) Then
                                    ExecuteSQL("IF (SELECT COUNT(ID) FROM T_RELTABLE_TYP WHERE ID = " & i - 4 & ") = 0 " &
                                               "INSERT INTO T_RELTABLE_TYP (ID, KURZ, LANG) VALUES (" & i - 4 & ", '" & i - 4 & "', '" & i - 4 & "')" & vbNewLine &
                                               "INSERT INTO T_RELTABLE (ID, KURZ, LANG, ID_T_RELTABLE_TYP, ID_ACL) " &
                                               " SELECT MAIN.ID, '" & Replace(Left(arrTxtArrays(i), 40), "'", "''") & "', '" & Replace(Left(arrTxtArrays(i), 40), "'", "''") & "', " & i - 4 & ", " &
                                               IIf(ID_ACL = 0, "NULL", ID_ACL) &
                                               " FROM (SELECT ISNULL(MAX(ID),0)+1 ID FROM T_RELTABLE) MAIN")
                                    ExistInNew("T_STEH_RELTABLE", i - 4, arrTxtArrays(i), arrIDsByRef(i))
                                End If
                            End If
                        End If
                    Next

                    If errMessage <> "" Then Exit For

                    ' Field 21 is optional text stored in ZUSATZTEXT; a 23rd field is an error.
                    If UBound(arrTxtArrays) > 20 Then
                        strHeader = arrTxtArrays(21)
                        If Not IsMarked(strHeader) Then 'Text für die ERP-File
                            writeErrorFile(9, 21)
                            Exit For
                        ElseIf UBound(arrTxtArrays) > 21 Then
                            writeErrorFile(14, 20)
                            Exit For
                        End If
                    End If

                    ' Mode 3 replaces the head's rows. The DELETE sits in slot 1 and the 1B
                    ' INSERTs are appended after it, so the batch deletes before it inserts.
                    If pTypOfImport = 3 Then
                        ReDim sqlString(1)
                        sqlString(1) = "DELETE FROM STEH_PROTOKOLL WHERE ID_STEH_PROTOKOLL_KOPF = " & pIdStehProtokollKopf
                    End If

                    ' Built here but run only with the batch at the end; ids of 0 become NULL, and
                    ' any comma in KORR_FAKTOR becomes a dot so the number reads as SQL.
                    sqlString(0) =
                      "UPDATE STEH_PROTOKOLL_KOPF " &
                       "SET DATUM_PROTOKOLL = " & c_format.TransDate_toSQL(c_format.to_string(arrTxtArrays(3), "dd.MM.yyyy")) & ", " &
                       "KORR_FAKTOR = " & Replace(arrTxtArrays(2), ",", ".") & ", " &
                       "ID_T_STEH_WUCHSREGION = " & IIf(arrIDsByRef(4) = 0, "NULL", arrIDsByRef(4)) & "," &
                       " ID_T_RELTABLE1 = " & IIf(arrIDsByRef(5) = 0, "NULL", arrIDsByRef(5)) & "," &
                       " ID_T_RELTABLE2 = " & IIf(arrIDsByRef(6) = 0, "NULL", arrIDsByRef(6)) & "," &
                       " ID_T_RELTABLE3 = " & IIf(arrIDsByRef(7) = 0, "NULL", arrIDsByRef(7)) & "," &
                       " ID_T_RELTABLE4 = " & IIf(arrIDsByRef(8) = 0, "NULL", arrIDsByRef(8)) & "," &
                       " ID_T_RELTABLE5 = " & IIf(arrIDsByRef(9) = 0, "NULL", arrIDsByRef(9)) & "," &
                       " ID_T_RELTABLE6 = " & IIf(arrIDsByRef(10) = 0, "NULL", arrIDsByRef(10)) & "," &
                       " ID_T_RELTABLE7 = " & IIf(arrIDsByRef(11) = 0, "NULL", arrIDsByRef(11)) & "," &
                       " ID_T_RELTABLE8 = " & IIf(arrIDsByRef(12) = 0, "NULL", arrIDsByRef(12)) & "," &
                       " ID_T_RELTABLE9 = " & IIf(arrIDsByRef(13) = 0, "NULL", arrIDsByRef(13)) & "," &
                       " ID_T_RELTABLE10 = " & IIf(arrIDsByRef(14) = 0, "NULL", arrIDsByRef(14)) & "," &
                       " ID_T_RELTABLE11 = " & IIf(arrIDsByRef(15) = 0, "NULL", arrIDsByRef(15)) & "," &
                       " ID_T_RELTABLE12 = " & IIf(arrIDsByRef(16) = 0, "NULL", arrIDsByRef(16)) & "," &
                       " ID_T_RELTABLE13 = " & IIf(arrIDsByRef(17) = 0, "NULL", arrIDsByRef(17)) & "," &
                       " ID_T_RELTABLE14 = " & IIf(arrIDsByRef(18) = 0, "NULL", arrIDsByRef(18)) & "," &
                       " ID_T_RELTABLE15 = " & IIf(arrIDsByRef(19) = 0, "NULL", arrIDsByRef(19)) & "," &
                       " ID_T_RELTABLE16 = " & IIf(arrIDsByRef(20) = 0, "NULL", arrIDsByRef(20)) & "," &
                       " ID_T_KLR_BETRIEBSNR = " & IIf(KLR_BETRIEBSNR = 0, "NULL", KLR_BETRIEBSNR) & "," &
                       " ZUSATZTEXT = " & IIf(strHeader = "", "NULL", "'" & Replace(strHeader, "'", "''") & "'") & "" &
                       " WHERE ID = " & pIdStehProtokollKopf

                Case """1B"""

                    If Not boolKopf Then
                        writeErrorFile(12, 0)  'erster Kopf fehlt  =  Fehler
                        Exit For
                    End If
                    ' Exactly nine fields mark the new format. For nine fields the length checks
                    ' it guards pass anyway, so it only changes field 4: there a non-numeric or
                    ' zero count is an error, while with other lengths it is accepted and
                    ' CInt(Val(...)) turns it into a number, e.g. 0 for an empty field.
                    Dim bolNewFormat = UBound(arrTxtArrays) = 8
                    If Not bolNewFormat AndAlso UBound(arrTxtArrays) < 1 Then
                        writeErrorFile(17, 0)
                        Exit For
                    ElseIf Not IsMarked(arrTxtArrays(1)) Then
                        writeErrorFile(9, 1)
                        Exit For
                    ElseIf arrTxtArrays(1) = "" Then
                        writeErrorFile(1, 1)
                        Exit For
                    ElseIf Not ExistInNew("HOLZART", "", arrTxtArrays(1), arrIDsByRef(1)) Then
                        writeErrorFile(4, 1)
                        Exit For
                    ElseIf Not bolNewFormat AndAlso UBound(arrTxtArrays) < 2 Then
                        writeErrorFile(17, 1)
                        Exit For
                    ElseIf Not IsNumericVal(arrTxtArrays(2)) Then
                        writeErrorFile(8, 2)
                        Exit For
                    ElseIf Not bolNewFormat AndAlso UBound(arrTxtArrays) < 3 Then
                        writeErrorFile(17, 2)
                        Exit For
                    ElseIf Not IsNumericVal(arrTxtArrays(3)) Then
                        writeErrorFile(8, 3)
                        Exit For
                    ElseIf Val(arrTxtArrays(3)) = 0 And Val(arrTxtArrays(2)) = 0 Then
                        writeErrorFile(1, 3)
                        Exit For
                    ElseIf Val(arrTxtArrays(3)) <> 0 Then
                        If Not ExistInNew("T_STEH_STUFEN", "", arrTxtArrays(3), arrIDsByRef(3)) Then
                            writeErrorFile(5, 3)
                            Exit For
                        End If
                    ElseIf Val(arrTxtArrays(2)) <> 0 Then
                        If Not ExistInNew("T_STEH_BHD", "", arrTxtArrays(2), arrIDsByRef(3)) Then
                            writeErrorFile(5, 2)
                            Exit For
                        End If
                    End If

                    If Not bolNewFormat AndAlso UBound(arrTxtArrays) < 4 Then
                        writeErrorFile(17, 3)
                        Exit For
                    ElseIf Not IsNumericVal(arrTxtArrays(4)) Then
                        If bolNewFormat Then
                            writeErrorFile(8, 4)
                            Exit For
                        End If
                    ElseIf Val(arrTxtArrays(4)) = 0 Then

                        If bolNewFormat Then
                            writeErrorFile(1, 4)
                            Exit For
                        End If
                    End If

                    ' Field 5 is KUBATUR and must be non-zero. Fields 6 and 7 may be empty quoted
                    ' values, which ExistInNew accepts with id 0, giving NULL.
                    If Not bolNewFormat AndAlso UBound(arrTxtArrays) < 5 Then
                        writeErrorFile(17, 4)
                        Exit For
                    ElseIf Not IsNumericVal(arrTxtArrays(5)) Then
                        writeErrorFile(8, 5)
                        Exit For
                    ElseIf Val(arrTxtArrays(5)) = 0 Then
                        writeErrorFile(1, 5)
                        Exit For
                    ElseIf Not bolNewFormat AndAlso UBound(arrTxtArrays) < 6 Then
                        writeErrorFile(17, 5)
                        Exit For
                    ElseIf Not IsMarked(arrTxtArrays(6)) Then
                        writeErrorFile(9, 6)
                        Exit For
                    ElseIf Not ExistInNew("NUTZUNGSART_ID", "", arrTxtArrays(6), arrIDsByRef(6)) Then
                        writeErrorFile(10, 6)
                        Exit For
                    ElseIf Not bolNewFormat AndAlso UBound(arrTxtArrays) < 7 Then
                        writeErrorFile(17, 6)
                        Exit For
                    ElseIf Not IsMarked(arrTxtArrays(7)) Then
                        writeErrorFile(9, 7)
                        Exit For
                    ElseIf Not ExistInNew("KALAMITAET", "", arrTxtArrays(7), arrIDsByRef(7)) Then
                        writeErrorFile(11, 7)
                        Exit For
                    ElseIf Not bolNewFormat AndAlso UBound(arrTxtArrays) < 8 Then
                        writeErrorFile(17, 7)
                        Exit For
                    ElseIf Not IsMarked(arrTxtArrays(8)) Then
                        writeErrorFile(9, 8)
                        Exit For
                    Else
                        ' Field 8 is cut to 10 characters for PARZELLE.
                        arrTxtArrays(8) = Left(arrTxtArrays(8), 10)
                    End If

                    ' Optional field 11 is a number stored in NUMMER, and optional field 12 is a
                    ' quoted GUID; an empty field 11 passes because IsNumericVal accepts an empty
                    ' string.
                    If UBound(arrTxtArrays) >= 11 AndAlso Not IsNumericVal(arrTxtArrays(11)) Then
                        writeErrorFile(8, 11)
                        Exit For
                    ElseIf UBound(arrTxtArrays) >= 12 AndAlso Not IsMarked(arrTxtArrays(12)) Then
                        writeErrorFile(9, 12)
                        Exit For
                    End If

                    ' In mode 5 a line whose GUID is already stored is skipped without error; Exit
                    ' Select still lets the line reach fileLines.
                    If pTypOfImport = 5 AndAlso UBound(arrTxtArrays) >= 12 AndAlso arrTxtArrays(12) <> "" AndAlso Table("SELECT ID FROM STEH_PROTOKOLL WHERE GUID = '" & Replace(arrTxtArrays(12), "'", "''") & "'").Rows.Count <> 0 Then
                        Exit Select
                    End If

                    Dim idGeoPosition As Integer = 0
                    ' Coordinates are read only when field 10 exists. Both fields must be quoted,
                    ' and a GEO_POSITION row is created only when both are non-empty and form a
                    ' valid WGS84 point, with field 10 passed first to C_CoordWGS84. The row is
                    ' inserted at once and its id read from OUTPUT INSERTED.ID, so it is written
                    ' before the batch and remains if a later line fails.
                    If UBound(arrTxtArrays) >= 10 Then
                        If Not IsMarked(arrTxtArrays(9)) Then
                            writeErrorFile(9, 9)
                            Exit For
                        ElseIf Not IsMarked(arrTxtArrays(10)) Then
                            writeErrorFile(9, 10)
                            Exit For
                        ElseIf arrTxtArrays(9) <> "" And arrTxtArrays(10) <> "" Then
                            Dim ll = New C_CoordWGS84(arrTxtArrays(10), arrTxtArrays(9))
                            If ll.IsValidWGS84 Then
                                ' The point is built in the SRID read from the STANDART_SRID app
                                ' setting.
                                Dim sql = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).GetSQL_Geometry_Point(New GeoPoint(CStr(ll.Latitude), CStr(ll.Longitude)))

                                idGeoPosition = Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG, ID_USERS, DATUM, DATUM_ANDERUNG, GEO) " &
                                                    " OUTPUT INSERTED.ID " &
                                                    " VALUES (" & ID_User & ", " & ID_User & ", GETDATE(), GETDATE(), " & sql & ") ").Rows(0)(0)
                            End If
                        End If
                    End If


                    If Not bolNewFormat AndAlso UBound(arrTxtArrays) > 12 Then
                        writeErrorFile(14, 8)
                        Exit For
                    End If
                    ' Each accepted 1B line adds one INSERT. OUTPUT INSERTED.ID writes into the
                    ' @IDS table variable that is declared only in the final batch, so these
                    ' statements run only inside it. The GUID column is listed only when field 12
                    ' is present and non-empty.
                    ReDim Preserve sqlString(UBound(sqlString) + 1)
                    sqlString(UBound(sqlString)) =
                        "INSERT INTO STEH_PROTOKOLL (ID_STEH_PROTOKOLL_KOPF,ID_T_HOLZART,ID_T_STEH_BHD_STUFEN,STUCK,KUBATUR,ID_T_NA,ID_T_KALAMITAET,PARZELLE,ID_GEO_POSITION,NUMMER" & If(UBound(arrTxtArrays) < 12 OrElse arrTxtArrays(12) = "", "", ",GUID") & ") " &
                        "OUTPUT INSERTED.ID into @IDS " &
                        " VALUES (" & pIdStehProtokollKopf & ", " &
                        IIf(arrIDsByRef(1) = 0, "NULL", arrIDsByRef(1)) & ", " &
                        IIf(arrIDsByRef(3) = 0, "NULL", arrIDsByRef(3)) & ", " &
                        CInt(Val(arrTxtArrays(4))) & ", " &
                        Replace(arrTxtArrays(5), ",", ".") & ", " &
                        IIf(arrIDsByRef(6) = 0, "NULL", arrIDsByRef(6)) & ", " &
                        IIf(arrIDsByRef(7) = 0, "NULL", arrIDsByRef(7)) & ", " &
                        IIf(arrTxtArrays(8) = "", "NULL", "'" & Replace(arrTxtArrays(8), "'", "''") & "'") & ", " &
                        IIf(idGeoPosition = 0, "NULL", idGeoPosition) & ", " &
                        If(UBound(arrTxtArrays) < 11 OrElse arrTxtArrays(11) = "", "NULL", arrTxtArrays(11)) &
                        If(UBound(arrTxtArrays) < 12 OrElse arrTxtArrays(12) = "", "", ", '" & Replace(arrTxtArrays(12), "'", "''") & "'") &
                        ")"
                Case Else

                    ' Any other record type fails: error 15 once the head has been read, error 18
                    ' before that.
                    writeErrorFile(IIf(boolKopf, 15, 18), 0)
                    Exit For

            End Select
            ' Only lines that passed are kept; the failing line leaves through Exit For and
            ' reaches the .erp file only as the prefix inside errMessage.
            fileLines.Add(txtLine)

        Next

        If errMessage = "" Then

            ' All statements run in one call: the head UPDATE first, then the mode 3 DELETE, then
            ' the INSERTs in file order; the closing SELECT returns the inserted ids.
            Dim rsTable As DataTable = Table("DECLARE @IDS table (ID int) " & Join(sqlString, vbNewLine) & " SELECT ID FROM @IDS ")


            ' The KUBATUR recalculation runs only when the STEH_IMP_KUB_CALC option is 1.
            If C_Optionen.GetNumber("STEH_IMP_KUB_CALC") = 1 Then
                C_Steh.CalcKorrKubatur(CInt(pIdStehProtokollKopf))
            End If

            ' On success the source file is removed, together with any .erp file that an earlier
            ' failed run left beside it.
            IO.File.Delete(pFilename)
            IO.File.Delete(IO.Path.ChangeExtension(pFilename, "erp")) 'Filetype with additional ErrorInfo

            ' These ids are what RunImport later passes to the add-on.
            For I = 0 To rsTable.Rows.Count - 1
                AddIds_List(CInt(rsTable.Rows(I).Item(0).ToString))
            Next
        Else
            fileLines.Add(errMessage)
            ' On failure the .erp file lists the lines that passed, followed by the failing line's
            ' prefix with the error text, written with Encoding.Default.
            IO.File.WriteAllLines(IO.Path.ChangeExtension(pFilename, "erp"), DirectCast(fileLines.ToArray(GetType(String)), String()), System.Text.Encoding.Default)
            ' Modes 1 and 4 delete the head row again; the other modes keep it. 0A data and
            ' GEO_POSITION rows written earlier stay in place.
            If pTypOfImport = 1 Or pTypOfImport = 4 Then
                ExecuteSQL("DELETE FROM STEH_PROTOKOLL_KOPF WHERE ID = " & pIdStehProtokollKopf)
            End If
            Return errMessage
        End If

        Return ""

    End Function

    ''' <summary>
    ''' Resolves a code to an id for one lookup table. An empty value counts as found with id 0.
    ''' Otherwise the value is matched, trimmed and ignoring case, first against the code column and
    ''' then against the long text, among rows whose column 3 equals pFilter; on success pValueByRef
    ''' is replaced by the stored code and pIdByRef gets the id. Example: " ab " finds a row with
    ''' code AB and comes back as AB.
    ''' </summary>
    Public Function ExistInNew(ByVal pTable As String, ByVal pFilter As String, ByRef pValueByRef As String, ByRef pIdByRef As Long) As Boolean

        '<summary>
        'prüft ob Key in relativer Tabelle vorhanden ist
        '</summary>
        '<param name="pTable">Name der relativen Tabelle</param>
        '<param name="pFilter">Inhalt der Tabelle Relation</param>
        '<param name="pValueByRef">Key_Wert.</param>
        '<param name="pIdByRef">returned Object ID</param>

        ExistInNew = False
        pIdByRef = 0

        If pValueByRef = "" Then
            ExistInNew = True
            Exit Function
        End If


        Dim rsSql As String = ""
        Dim lngI As Long
        Dim lngPossibleId As Long
        Dim arrRelTables(,) As String = Nothing

        Select Case pTable

            Case "T_STEH_WUCHSREGION"
                ' Regions are limited to rows without an ACL or with the current ID_ACL.
                rsSql = "SELECT DISTINCT KURZ,LANG,ID,'' FROM T_STEH_WUCHSREGION WHERE ID_ACL IS NULL OR ID_ACL = " & ID_ACL
                arrRelTables = arrT_STEH_WUCHSREGION

            Case "T_STEH_RELTABLE_0"
                ' Renamed so the result is cached in arrReltable like the T_STEH_RELTABLE case;
                ' column 3 is EINST_REL_POS.POS, so pFilter is a position here.
                pTable = "T_STEH_RELTABLE"
                rsSql = "SELECT DISTINCT T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.ID, EINST_REL_POS.POS" &
                    " FROM T_RELTABLE LEFT JOIN T_RELTABLE_TYP ON T_RELTABLE_TYP.ID =T_RELTABLE.ID_T_RELTABLE_TYP" &
                    " LEFT JOIN EINST_REL_POS" &
                    " ON EINST_REL_POS.ID_T_RELTABLE_TYP = T_RELTABLE_TYP.ID" &
                    " WHERE EINST_REL_POS.MODUL = 'STEH_KOPF'"
                arrRelTables = arrReltable

            Case "T_STEH_RELTABLE"
                ' Column 3 is the type id, which the StGallen branch of import sets equal to the
                ' position.
                rsSql = "SELECT DISTINCT T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.ID, T_RELTABLE.ID_T_RELTABLE_TYP" &
                    " FROM T_RELTABLE LEFT JOIN T_RELTABLE_TYP ON T_RELTABLE_TYP.ID =T_RELTABLE.ID_T_RELTABLE_TYP" &
                    " LEFT JOIN EINST_REL_POS" &
                    " ON EINST_REL_POS.ID_T_RELTABLE_TYP = T_RELTABLE_TYP.ID" &
                    " WHERE EINST_REL_POS.MODUL = 'STEH_KOPF'"
                arrRelTables = arrReltable

            Case "T_STEH_BHD"
                ' The BHD and STUFE lookups both read T_STEH_BHD_STUFEN, so either one yields an
                ' id from the same table.
                rsSql = "SELECT BHD,'',ID,'' FROM T_STEH_BHD_STUFEN"
                arrRelTables = arrT_STEH_BHD

            Case "T_STEH_STUFEN"
                rsSql = "SELECT STUFE,'',ID,'' FROM T_STEH_BHD_STUFEN"
                arrRelTables = arrT_STEH_STUFEN

            Case "HOLZART"
                ' Rows flagged UNZULASSIG are left out, so such codes are reported as missing.
                rsSql = "SELECT DISTINCT KURZ, LANG,ID,'' FROM T_HOLZART WHERE ISNULL(UNZULASSIG,0) = 0"
                arrRelTables = arrHolzart

            Case "NUTZUNGSART_ID"
                rsSql = "SELECT KURZ, LANG, ID, '' FROM T_NA WHERE ISNULL(UNZULASSIG,0) = 0"
                arrRelTables = arrNutzungsart_ID

            Case "KALAMITAET"
                rsSql = "SELECT KURZ, LANG, ID, '' FROM T_KALAMITAET WHERE ISNULL(UNZULASSIG,0) = 0"
                arrRelTables = arrKalamitaet

            Case "VERFAHREN"
                rsSql = "SELECT NUMMER, LANG, ID, '' FROM T_VERFAHREN WHERE ISNULL(UNZULASSIG,0) = 0"
                arrRelTables = arrVERFAHREN

            Case "T_KLR_BETRIEBSNR"
                rsSql = "SELECT NUMMER, LANG, ID, '' FROM T_KLR_BETRIEBSNR WHERE ISNULL(UNZULASSIG,0) = 0 "
                arrRelTables = arrOBJEKT

        End Select


        ' The cache is reloaded when it is empty or holds a single row slot; that single slot is
        ' also the marker a failed lookup leaves behind. Tables are laid out (column, row) because
        ' ReDim Preserve can grow only the last dimension.
        If arrRelTables Is Nothing OrElse UBound(arrRelTables, 2) = 0 Then

            ReDim arrRelTables(3, 0)
            Dim rsTable As DataTable = Table(rsSql)

            ' Filled column by column: the first column grows the array to the row count and the
            ' others reuse it. With no rows the array keeps one slot of Nothing values, which
            ' match no non-empty value.
            For a = 0 To 3
                For lngI = 0 To rsTable.Rows.Count - 1
                    If lngI > UBound(arrRelTables, 2) Then ReDim Preserve arrRelTables(3, lngI)
                    arrRelTables(a, lngI) = rsTable.Rows(lngI).Item(a).ToString
                Next
            Next
            rsTable = Nothing

            ' Stores the loaded table in the field that belongs to pTable for the next call.
            Select Case pTable
                Case "T_STEH_WUCHSREGION"
                    arrT_STEH_WUCHSREGION = arrRelTables

                Case "T_STEH_RELTABLE"
                    arrReltable = arrRelTables

                Case "T_STEH_BHD"
                    arrT_STEH_BHD = arrRelTables

                Case "T_STEH_STUFEN"
                    arrT_STEH_STUFEN = arrRelTables

                Case "HOLZART"
                    arrHolzart = arrRelTables

                Case "NUTZUNGSART_ID"
                    arrNutzungsart_ID = arrRelTables

                Case "KALAMITAET"
                    arrKalamitaet = arrRelTables

                Case "RELTABLE"
                    arrReltable = arrRelTables

                Case "VERFAHREN"
                    arrVERFAHREN = arrRelTables

                Case "OBJEKT"
                    arrOBJEKT = arrRelTables

            End Select

        End If

        ' An exact code match ends the search. A long-text match is only remembered, the last one
        ' found, and is used when no code matches.
        lngPossibleId = -1
        For n As Long = 0 To UBound(arrRelTables, 2)
            If arrRelTables(3, n) = pFilter Then
                If Trim(UCase(pValueByRef)) = Trim(UCase(arrRelTables(0, n))) Then
                    pValueByRef = arrRelTables(0, n)
                    ' The id string is converted to Long on assignment.
                    pIdByRef = arrRelTables(2, n)
                    ExistInNew = True
                    Exit For
                Else
                    If Trim(UCase(pValueByRef)) = Trim(UCase(arrRelTables(1, n))) Then
                        If pValueByRef <> "" Then lngPossibleId = n
                    End If
                End If
            End If
        Next

        If Not ExistInNew AndAlso lngPossibleId <> -1 Then
            pValueByRef = arrRelTables(0, lngPossibleId)
            pIdByRef = arrRelTables(2, lngPossibleId)
            ExistInNew = True
        End If

        ' A miss resets this table's cache to a single empty slot, which the load check treats as
        ' empty, so the next call rereads the database. import relies on this to find rows it
        ' inserts right after a failed lookup.
        If Not ExistInNew Then
            Select Case pTable
                Case "T_STEH_WUCHSREGION"
                    arrT_STEH_WUCHSREGION = New String(3, 0) {}

                Case "T_STEH_RELTABLE"
                    arrReltable = New String(3, 0) {}

                Case "T_STEH_BHD"
                    arrT_STEH_BHD = New String(3, 0) {}

                Case "T_STEH_STUFEN"
                    arrT_STEH_STUFEN = New String(3, 0) {}

                Case "HOLZART"
                    arrHolzart = New String(3, 0) {}

                Case "NUTZUNGSART_ID"
                    arrNutzungsart_ID = New String(3, 0) {}

                Case "KALAMITAET"
                    arrKalamitaet = New String(3, 0) {}

                Case "RELTABLE"
                    arrReltable = New String(3, 0) {}

                Case "VERFAHREN"
                    arrVERFAHREN = New String(3, 0) {}

            End Select
        End If

    End Function

    ''<summary>
    ''Prüft Gültigkeit unterschiedlicher Eingabeformen von Zahlen (21.320, 21320...).
    ''</summary>
    Private Shared Function IsNumericVal(value As String) As Boolean

        ' Accepts only digits with at most one dot after trimming: no sign, comma or inner space.
        ' An empty string passes because the loop never runs. Example: 21.320 and 21320 pass,
        ' while 21,320 and 1.2.3 fail.
        value = Trim(value)
        IsNumericVal = True
        Dim n, err, Komma As Integer
        Komma = 0

        For n = 1 To Len(value)
            err = 0

            Select Case Mid(value, n, 1)
                Case "0"
                Case "1"
                Case "2"
                Case "3"
                Case "4"
                Case "5"
                Case "6"
                Case "7"
                Case "8"
                Case "9"
                Case "."
                    If Komma = 1 Then
                        err = 1
                    Else
                        Komma += 1
                    End If
                Case Else
                    err = 1
            End Select

            If err = 1 Then
                Return False
            End If
        Next
    End Function


    ''<summary>
    ''Prüft, ob der Wert in Anführungszeichen steht, und entfernt diese.
    ''</summary>
    Private Shared Function IsMarked(ByRef value As String) As Boolean

        ' Strips the quotes in place when the value starts and ends with one and trims the rest,
        ' so the caller's array element changes. A value already stripped returns False, so each
        ' field may be checked only once; a quoted empty field becomes an empty string.
        If Left(value, 1) = """" And Right(value, 1) = """" Then
            value = Trim(Mid(value, 2, Len(value) - 2))
            Return True
        End If

        Return False

    End Function


    ''' <summary>
    ''' Builds errMessage from the line's text up to field Item followed by the error text. The
    ''' prefix comes from a plain comma split of txtLine, so Item counts raw pieces, not the
    ''' quote-merged fields. Example: txtLine "1A","P1",abc with error 8 at item 2 gives
    ''' "1A","P1",abc&lt;---- Fehler : Eine Nummer wird erwartet.$
    ''' </summary>
    Private Sub writeErrorFile(ByVal err As Integer, ByVal Item As Integer)

        ' Only the first error is kept, and later calls return here.
        If errMessage <> "" Then Exit Sub
        Dim arrTxtArrays() As String
        Dim actPos As String = ""
        arrTxtArrays = Split(txtLine, ",")
        For a = 0 To Item
            actPos &= IIf(actPos = "", "", ",") & arrTxtArrays(a)
        Next

        ' Loads texts by the listed keys; several messages append the text for the key that
        ' belongs to the failing field.
        Dim errString = LoadColString(0, "340,487,949,1302,1303,1304,1305,1306,1308,1309,1310,1311,1312,1313,1314,1315,1316,1317,1318,1319,1322", "")

        errMessage = "<---- Fehler : "
        Select Case err
            Case 1
                errMessage &= "Feld kann nicht leer sein.$"
            Case 2
                errMessage &= "Nummer außerhalb der Grenzen.$"
            Case 3
                errMessage &= "Wert dieses Feldes nicht in relativer Tabelle vorhanden$ : " & errString("1308")
            Case 4
                errMessage &= "Wert dieses Feldes nicht in relativer Tabelle vorhanden$ :  " & errString("487")
            Case 5
                errMessage &= "Wert dieses Feldes nicht in relativer Tabelle vorhanden$ : " & errString("1322")
            Case 6
                errMessage &= "Die Protokollnummer existiert bereits$"
            Case 7
                errMessage &= "Protokoll Nummer muß gleich wie Dateiname sein.$"
            Case 8
                errMessage &= "Eine Nummer wird erwartet.$"
            Case 9
                errMessage &= "Text muss in Anführungszeichen sein.$"
            Case 10
                errMessage &= "Wert dieses Feldes nicht in relativer Tabelle vorhanden$ :   " & errString("340")
            Case 11
                errMessage &= "Wert dieses Feldes nicht in relativer Tabelle vorhanden$ : " & errString("949")
            Case 12
                errMessage &= "Datei ohne Kopfdaten.$"
            Case 13
                errMessage &= "Datei mit zwei Kopfdaten.$"
            Case 14
                errMessage &= "Zeilenende wird erwartet.$"
            Case 15
                errMessage &= "Nur 1B ist erlaubt.$"
            Case 16
                errMessage &= "Datum ungültig.$"
            Case 17
                errMessage &= "Falsches Ende der Datei.$"
            Case 18
                errMessage &= "Falsche Kopfdaten.$"
            Case 19
                errMessage &= "Keine Daten in der Datei vorhanden.$"
            Case 20
                errMessage &= "Nur 2A,2B,2C,2D,2E,2G,2H,2J,2K,2L,2M ist erlaubt.$"
            Case 21
                errMessage &= "Wert dieses Feldes nicht in relativer Tabelle vorhanden$ : "
                ' For error 21 the field index picks the key, with fields 5 to 20 each mapped to
                ' their own key.
                Select Case Item
                    Case 5
                        errMessage &= errString("1302")
                    Case 6
                        errMessage &= errString("1303")
                    Case 7
                        errMessage &= errString("1304")
                    Case 8
                        errMessage &= errString("1305")
                    Case 9
                        errMessage &= errString("1306")
                    Case 10
                        errMessage &= errString("1309")
                    Case 11
                        errMessage &= errString("1310")
                    Case 12
                        errMessage &= errString("1311")
                    Case 13
                        errMessage &= errString("1312")
                    Case 14
                        errMessage &= errString("1313")
                    Case 15
                        errMessage &= errString("1314")
                    Case 16
                        errMessage &= errString("1315")
                    Case 17
                        errMessage &= errString("1316")
                    Case 18
                        errMessage &= errString("1317")
                    Case 19
                        errMessage &= errString("1318")
                    Case 20
                        errMessage &= errString("1319")
                End Select
            Case 22

                errMessage &= "Wert dieses Feldes nicht in relativer Tabelle vorhanden :   Wuchsregion existiert bereits in anderer Ebene.$"

        End Select
        ' The prefix comes first, so the .erp file shows the failing line cut at the bad field
        ' with the message right after it.
        errMessage = actPos & errMessage

    End Sub


End Class
