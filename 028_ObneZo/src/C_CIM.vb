' Manages railway consignment headers stored in CIM_KOPF. It deletes headers after lock and usage
' checks, numbers new ones, lists railway stations and imports freight-bill files into headers. It
' also matches (Abgleich) HAB and delivery-note detail rows to a header, cancels headers, undoes
' matches and copies a header with its dependent rows. Every member is shared, and most writes
' carry the session's C_SharedData.ID_User and ID_ACL. Storno checks IsStorniert and then
' ExistAbgleich before asking, AbgliechZuruck runs a validation procedure before touching any row,
' and Copy creates the new header through GetNewNummer and the insert procedure before copying
' columns into it.
Imports System.Data
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraBars.Ribbon
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports SoltaRo

Public Class C_CIM


    ''' <summary>
    ''' Runs once, before the first use of any shared member, so C_LogistikDLL sees the same user
    ''' and ACL ids as this session.
    ''' </summary>
    Shared Sub New()
        C_LogistikDLL.ID_USER = C_SharedData.ID_User
        C_LogistikDLL.ID_ACL = C_SharedData.ID_ACL

    End Sub

    ''' <summary>
    ''' Deletes every header in a comma-separated id list. With bolQuestion it stops if any id is
    ''' open in a form or the user does not confirm. Returns True if at least one delete committed.
    ''' </summary>
    Public Shared Function Delete(IDs As String, bolQuestion As Boolean) As Boolean
        Delete = False

        Dim arrID() As String = Split(IDs, ",")
        If bolQuestion Then
            For i As Integer = 0 To UBound(arrID)
                If c_mdiRun.RunF_CIM_isOpen(arrID(i)) Then Exit Function
            Next

            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) <> MsgBoxResult.Yes Then Exit Function
        End If

        Dim CollectionLoc As Microsoft.VisualBasic.Collection = C_Loc.LoadColString(1, "3658")
        Dim blnLock As Boolean = True

        ' All ids must lock and have no HAB rows before any delete starts; the first failure stops
        ' this loop and skips deleting entirely, while the loop at the end calls LockOff for every
        ' id no matter where this loop stopped.
        For i As Integer = 0 To UBound(arrID)

            If Not C_Lock.LockOn("ID_CIM_KOPF", arrID(i)) Then
                blnLock = False
                Exit For
            Else
                ' A count above zero means HAB rows are matched to this header, which blocks the
                ' delete.
                If C_Data.Table("SELECT COUNT(ID) CNT FROM HAB where ID_CIM_KOPF =" & CInt(arrID(i))).Rows(0).Item(0) > 0 Then
                    C_MssgBox.Meldung("FE-LG-16{" & CollectionLoc.Item("3658") & "}")
                    blnLock = False
                    Exit For
                End If
            End If
        Next

        '--> Daten löschen
        If blnLock Then

            ' Each id gets its own transaction, so a failing id is rolled back alone and ids
            ' committed before it stay deleted.
            For i As Integer = 0 To UBound(arrID)
                C_Data.BeginTransaction()
                Try
                    C_Data.ExecuteSQL("wfp_CIM_KOPF_DEL", C_Data.ParBindInt32("pID", arrID(i)))
                    Delete = True
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}")
                    C_Data.Rollback()
                End Try
            Next

        End If

        For i As Integer = 0 To UBound(arrID)
            Call C_Lock.LockOff("ID_CIM_KOPF", arrID(i))
        Next
    End Function
    ''' <summary>
    ''' Takes NUMMER from the header with the highest ID in the current ACL (the newest row, not the
    ''' largest number), or "0" when there is none or it is null. C_GenNr then derives the next
    ''' number from it.
    ''' </summary>
    Public Shared Function GetNewNummer() As String

        GetNewNummer = ""
        Dim dt As DataTable = C_Data.Table("  SELECT NUMMER FROM CIM_KOPF  WHERE ID IN (SELECT MAX(ID) FROM CIM_KOPF WHERE ID_ACL = " & C_SharedData.ID_ACL & ")")
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item(0)) Then
            GetNewNummer = dt.Rows(0).Item(0)
        Else
            GetNewNummer = "0"
        End If

        dt = Nothing

        Dim gen As New C_GenNr("CIM_KOPF")
        GetNewNummer = gen.GenerateNextNumber(GetNewNummer)
    End Function
    ''' <summary>
    ''' Returns stations not flagged UNZULASSIG (null counts as 0), ordered by nation short code and
    ''' then station short name, with localized column captions for grid headers.
    ''' </summary>
    Public Shared Function GetBahnDatasource() As DataTable

        Dim CollectionLoc As Microsoft.VisualBasic.Collection = C_Loc.LoadColString(1, "1011,3593,3594,3595,3596,3597")
        Dim dt As DataTable = C_Data.Table("SELECT T_BAHN_STATION.ID ,T_BAHN_STATION.LANG T_BAHN_STATION_LANG,T_NATIONEN.KURZ_NATIO,T_BAHN_STATION.NUMMER T_BAHN_STATION_NUMMER,T_BAHN_STATION.IST_GRENZUEBERGANG,T_BAHN_STATION.ZONE_NR,T_BAHN_STATION.BESCHREIBUNG T_BAHN_STATION_BESCHREIBUNG FROM T_BAHN_STATION  LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = T_BAHN_STATION.ID_T_NATIONEN  WHERE ISNULL(T_BAHN_STATION.UNZULASSIG,0) = 0  ORDER BY T_NATIONEN.KURZ_NATIO,T_BAHN_STATION.KURZ ")
        ' The aliases in the SELECT give each column a unique name for the Select Case; ID and any
        ' other name keep their default caption.
        For i As Integer = 0 To dt.Columns.Count - 1
            Select Case dt.Columns(i).ColumnName
                Case "T_BAHN_STATION_BESCHREIBUNG" : dt.Columns(i).Caption = CollectionLoc.Item("3596")
                Case "KURZ_NATIO" : dt.Columns(i).Caption = CollectionLoc.Item("1011")
                Case "T_BAHN_STATION_NUMMER" : dt.Columns(i).Caption = CollectionLoc.Item("3594")
                Case "IST_GRENZUEBERGANG" : dt.Columns(i).Caption = CollectionLoc.Item("3593")
                Case "ZONE_NR" : dt.Columns(i).Caption = CollectionLoc.Item("3595")
                Case "T_BAHN_STATION_LANG" : dt.Columns(i).Caption = CollectionLoc.Item("3597")
            End Select
        Next
        GetBahnDatasource = dt
    End Function

    ''' <summary>
    ''' Shows the error only when the import failed and returned a text, so a file rejected by
    ''' IsFrachtbrief returns False silently.
    ''' </summary>
    Public Shared Function ImportCIM_Frachtbriefe(FileName As String) As Boolean

        Dim strErr As String = ""
        ImportCIM_Frachtbriefe = ImportCIM_Frachtbriefe(FileName, strErr)

        If Not ImportCIM_Frachtbriefe And strErr <> "" Then
            C_MssgBox.Meldung("FE-LG-27{" & IO.Path.GetFileName(FileName) & "}{" & strErr & "}")
        End If

    End Function

    ''' <summary>
    ''' Imports the freight bill first and builds the header from the new freight-bill id only if
    ''' that succeeded. The Finally block moves the file to the imported or rejected location. On
    ''' failure it removes the header if one was created, otherwise the freight-bill record.
    ''' </summary>
    Public Shared Function ImportCIM_Frachtbriefe(FileName As String, ByRef ErrTxt As String) As Boolean

        Dim blnRet As Boolean = False
        Dim idFB As Integer = 0
        Dim idCIM As Integer = 0
        Dim blnError As Boolean = False

        Dim imp As New C_CIM_FB_Imp

        ' Returning here skips the Finally block, so the file is not moved and ErrTxt stays
        ' unchanged.
        If Not C_CIM_FB_Imp.IsFrachtbrief(FileName) Then Exit Function

        Try
            blnRet = imp.Import_Frachtbrief(FileName)
            idFB = imp.ID_FB_Frachbriefe

            If blnRet Then
                blnRet = imp.Import_CIM(idFB)
                idCIM = imp.ID_CIM
            End If

        Catch ex As Exception
            blnError = True
            blnRet = False
            ErrTxt = ex.Message
        Finally

            If blnRet Then
                imp.MoveFile_importiert(FileName)
            Else
                imp.MoveFile_abgewiesen(FileName)
                ' An exception message takes precedence, and StrErrMessage is used only when a
                ' step returned False without throwing.
                If Not blnError Then ErrTxt = imp.StrErrMessage

                If idCIM <> 0 Then
                    C_Data.Table("wfp_CIM_KOPF_DEL", C_Data.ParBindInt32("pID", idCIM))
                ElseIf idFB <> 0 Then
                    C_Data.Table("wfp_CIM_FB_FRACHTBRIEFE_DEL", C_Data.ParBindInt32("pID", idFB))

                End If

            End If

        End Try

        Return blnRet
    End Function
    ''' <summary>
    ''' Stamps the listed LIEFERSCHEIN_DETAIL rows with the header id, then runs the custom matching
    ''' procedure with header, user and ACL. The returned list is always empty.
    ''' </summary>
    Public Shared Function AbgleichLfs(ID_CimKopf As Integer, Ids_Data As String) As List(Of String)

        ' IdListe turns " 3, 8" into ",3,8", giving "IN (0,3,8)". An empty input gives "IN (0)".
        C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN_DETAIL SET ID_CIM_KOPF =" & ID_CimKopf & " WHERE ID in (0" & IdListe(Ids_Data) & ") ")
        C_Data.Table("cust_wfp_CIM_LIEFERSCHEIN_ABGLEICH_UPD", C_Data.ParBindInt32("pID_CIM_KOPF", ID_CimKopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))


        Return New List(Of String)

    End Function
    ''' <summary>
    ''' DBNull.ToString is empty, so a null DATUM_STORNO means not cancelled, and a missing row also
    ''' gives False. The "0" prefix only prepends a digit (12 becomes 012).
    ''' </summary>
    Public Shared Function IsStorniert(IdKopf As Integer) As Boolean

        Dim dt As DataTable = C_Data.Table("SELECT DATUM_STORNO FROM CIM_KOPF WHERE ID=0" & IdKopf)
        If dt.Rows.Count > 0 Then
            IsStorniert = dt.Rows(0).Item("DATUM_STORNO").ToString <> ""
        Else
            dt = Nothing
            IsStorniert = False
        End If
    End Function

    ''' <summary>
    ''' An already cancelled header shows a message and falls through with the default False.
    ''' Existing matches block cancelling. Otherwise a confirmed answer writes the user and server
    ''' time and returns True.
    ''' </summary>
    Public Shared Function Storno(ByRef formParent As RibbonForm, IdKopf As Integer) As Boolean
        Dim CollectionLoc As Microsoft.VisualBasic.Collection = C_Loc.LoadColString("1", "3604")
        If IsStorniert(IdKopf) Then
            C_MssgBox.Meldung("FE-LG-02{" & CollectionLoc.Item("3604") & "}")
        ElseIf ExistAbgleich(IdKopf) Then
            C_MssgBox.Meldung("FE-LG-31")
            Return False
        Else
            Dim Answer As Boolean = (C_MssgBox.Meldung("SI-LG-01{" & CollectionLoc.Item("3604") & "}", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes)
            If Answer Then
                C_Data.ExecuteSQL("UPDATE CIM_KOPF SET ID_USERS_STORNO = " & C_SharedData.ID_User & ",DATUM_STORNO = GETDATE() WHERE CIM_KOPF.ID = " & IdKopf)
            End If
            Return Answer
        End If
    End Function
    ''' <summary>
    ''' TypData selects which HAB key the ids refer to (HAB_KOPF, LOS or POLTER). Only HAB rows
    ''' still unassigned (ID_CIM_KOPF IS NULL) are set to this header. Invoice data is then updated
    ''' from tmpTbl and the custom procedure runs.
    ''' </summary>
    Public Shared Sub Abgleich(ID_CimKopf As Integer, Ids_Data As String, TypData As String, tmpTbl As String)
        Dim strSQLKriterium As String = ""

        Select Case TypData
            Case "HAB_KOPF" : strSQLKriterium = " SELECT HAB.ID FROM HAB WHERE HAB.ID_CIM_KOPF IS NULL AND HAB.ID_HAB_KOPF IN (0" & IdListe(Ids_Data) & " )"
            Case "LOS" : strSQLKriterium = " SELECT HAB.ID FROM HAB WHERE HAB.ID_CIM_KOPF IS NULL AND HAB.ID_LOS_KOPF IN (0" & IdListe(Ids_Data) & " )"
            Case "POLTER" : strSQLKriterium = " SELECT HAB.ID FROM HAB WHERE HAB.ID_CIM_KOPF IS NULL AND HAB.ID_POLTER IN (0" & IdListe(Ids_Data) & " )"
        End Select

        strSQLKriterium = "UPDATE HAB SET ID_CIM_KOPF =" & ID_CimKopf & " FROM HAB  INNER JOIN ( " & strSQLKriterium & " ) HDS ON HDS.ID = HAB.ID "
        C_Data.ExecuteSQL(strSQLKriterium)

        c_hab.UpdateHabRechdataFromCimVermarktung(ID_CimKopf, tmpTbl)

        C_Data.Table("cust_wfp_CIM_KOPF_ABGLEICH_UPD", C_Data.ParBindInt32("pID_CIM_KOPF", ID_CimKopf) _
                              , C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User) _
                              , C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))

    End Sub

    ''' <summary>
    ''' Parses each trimmed, non-empty part as an invariant integer and writes it back, so "4, ,9"
    ''' becomes ",4,9". A non-numeric part makes Integer.Parse throw.
    ''' </summary>
    Private Shared Function IdListe(Ids_Data As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each strID As String In Split(Trim(Ids_Data), ",")
            If Trim(strID) <> "" Then
                sb.Append(",").Append(Integer.Parse(Trim(strID), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture))
            End If
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' An id of 0 means no header and skips both queries. HAB is checked first, delivery notes only
    ''' when HAB has none.
    ''' </summary>
    Public Shared Function ExistAbgleich(ID_CimKopf As Integer) As Boolean
        If ID_CimKopf = 0 Then Return False
        If ExistAbgleichHAB(ID_CimKopf) Then Return True
        If ExistAbgleichLFS(ID_CimKopf) Then Return True
        Return False
    End Function

    Public Shared Function ExistAbgleichHAB(IdKopf As Integer) As Boolean
        Return C_Data.Table("SELECT COUNT (HAB.ID) from HAB where ID_CIM_KOPF =0" & IdKopf).Rows(0).Item(0) > 0
    End Function
    Public Shared Function ExistAbgleichLFS(IdKopf As Integer) As Boolean
        Return C_Data.Table("SELECT COUNT(LIEFERSCHEIN_DETAIL.ID) FROM LIEFERSCHEIN_DETAIL  WHERE LIEFERSCHEIN_DETAIL.ID_CIM_KOPF = 0" & IdKopf).Rows(0).Item(0) > 0
    End Function
    ''' <summary>
    ''' Undoes the HAB matching for one group of a header. The group column comes from option
    ''' CIM_ABGLEICH_GROUP (POLTER, LOS or HAB_KOPF by default), and Id_Item selects the group
    ''' value.
    ''' </summary>
    Public Shared Function AbgliechZuruck(ID_CimKopf As Integer, Id_Item As Integer) As Boolean
        Dim Answer As Integer = 1
        Dim dt As DataTable = C_Data.Table("cust_wfp_CIM_KOPF_ABGLEICH_RESET_PRUF", C_Data.ParBindInt32("pID_CIM_KOPF", ID_CimKopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))

        ' The procedure signals a problem with a row holding a level and a text. No row, or fewer
        ' than two columns, means the reset may proceed.
        If dt.Rows.Count = 0 Then
            'gültiger Abgleich
            Answer = 1
        ElseIf dt.Columns.Count < 2 Then
            Answer = 1
            'gültiger Abgleich
        Else
            Dim strLevel As String = dt.Rows(0).Item(0).ToString
            ' An empty message is replaced by a text naming the procedure, so the box is never
            ' blank.
            Dim strTxt As String = If(Trim(dt.Rows(0).Item(1).ToString) = "", "leer sp ( cust_wfp_CIM_KOPF_ABGLEICH_RESET_PRUF  )", dt.Rows(0).Item(1).ToString)

            ' INFO only informs, FEHLER blocks, and SICHER blocks unless the user answers Yes. Any
            ' other level continues silently.
            Select Case strLevel
                Case "INFO"
                    C_MssgBox.ucMssgBox(strTxt, ucMssgBoxTyp.Information)
                Case "FEHLER"
                    C_MssgBox.ucMssgBox(strTxt, ucMssgBoxTyp.Critical)
                    Answer = -1
                Case "SICHER"
                    Answer = If(C_MssgBox.ucMssgBox(strTxt, ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes, 1, -1)
            End Select
        End If

        If Answer < 1 Then
            AbgliechZuruck = False
            Exit Function
        End If

        Dim CimAbgleichGroup As String = C_Optionen.GetText("CIM_ABGLEICH_GROUP")
        Dim strSQLKriterium As String = ""

        Select Case CimAbgleichGroup
            Case "POLTER" : strSQLKriterium = "HAB.ID_POLTER =0" & Id_Item
            Case "LOS" : strSQLKriterium = "HAB.ID_LOS_KOPF =0" & Id_Item
            Case Else : strSQLKriterium = "HAB.ID_HAB_KOPF =0" & Id_Item
        End Select

        'nur anzeige möglich wenn keine Aufträge gebucht wurden
        C_Data.ExecuteSQL("CREATE TABLE #IDS_HDS (ID int PRIMARY KEY)")
        ' The temp table is filled by successive C_Data calls and dropped on both the abort and
        ' the success path.
        C_Data.ExecuteSQL("INSERT INTO  #IDS_HDS(ID) SELECT ID FROM HAB WHERE ID_CIM_KOPF =0" & ID_CimKopf & " AND " & strSQLKriterium)

        'SQL ist Langsam - bei vorbereiteter SQL-Tabelle schenller
        dt = C_Data.Table(" SELECT COUNT(ID_RECH_KOPF) CNT FROM RECH_HOLZ_HAB WHERE ID_HAB IN ( SELECT ID FROM #IDS_HDS ) ")

        ' COUNT(ID_RECH_KOPF) counts only non-null invoice links, so any invoiced HAB row in the
        ' group blocks the reset.
        If dt.Rows.Count > 0 AndAlso dt.Rows(0).Item(0) > 0 Then
            C_MssgBox.Meldung("FE-LG-20")
            C_Data.ExecuteSQL("DROP TABLE #IDS_HDS ")
            Return False
        Else
            dt = Nothing
        End If

        C_Data.ExecuteSQL("UPDATE HAB SET ID_CIM_KOPF = NULL WHERE HAB.ID IN (SELECT ID FROM #IDS_HDS) ")
        C_Data.ExecuteSQL("DROP TABLE #IDS_HDS ")
        AbgliechZuruck = True
    End Function

    ''' <summary>
    ''' Creates a header through wfp_CIM_KOPF_INS and uses the first returned cell as the new header
    ''' id. It then copies the source's CIM_KOPF and CIM_KOPF_FREE columns and duplicates each
    ''' CIM_EVU row with its details.
    ''' </summary>
    Public Shared Function Copy(parentForm As Form, ID_Source As Integer) As Integer

        Dim Nummer As String = GetNewNummer()

        Dim retNummer As Object = C_Data.Table("wfp_CIM_KOPF_INS" _
                              , C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL) _
                              , C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User) _
                              , C_Data.ParBindNVarCh("pNUMMER", 10, Nummer)
                                ).Rows(0).Item(0)

        Dim Cols As New List(Of String)
        Dim Value As String = ""

        ' TOP 1 is read only for its schema: the column list is found at run time, so added
        ' columns are copied too. Keys, audit fields, NUMMER and the freight-bill link are
        ' excluded so the new header keeps its own.
        Dim dt As DataTable = C_Data.Table(" SELECT TOP 1 * FROM CIM_KOPF ")
        For i As Integer = 0 To dt.Columns.Count - 1
            Select Case dt.Columns(i).ColumnName
                Case "ID", "ID_ACL", "GUID", "ID_USERS_ANDERUNG", "ID_USERS", "DATUM_ANDERUNG", "DATUM", "NUMMER", "ID_FB_FRACHTBRIEFE"
                Case Else
                    Cols.Add(dt.Columns(i).ColumnName)
            End Select
        Next

        dt = Nothing

        For i As Integer = 0 To Cols.Count - 1
            ' Builds "A = T_SOURCE.A , B = T_SOURCE.B", with a separator only after the first
            ' column.
            Value &= If(Value = "", "", " , ") & Cols.Item(i) & " = T_SOURCE." & Cols.Item(i)
        Next

        ' The self-join pairs the new row with the source row, so one UPDATE copies all the listed
        ' columns.
        C_Data.ExecuteSQL("UPDATE CIM_KOPF SET " & Value _
                  & " FROM CIM_KOPF " _
                  & " INNER JOIN CIM_KOPF AS T_SOURCE " _
                  & "  ON T_SOURCE.ID = 0" & ID_Source & " WHERE CIM_KOPF.ID =0" & retNummer)
        Cols = New List(Of String)
        Value = ""

        dt = C_Data.Table(" SELECT TOP 1 * FROM CIM_KOPF_FREE ")
        For i As Integer = 0 To dt.Columns.Count - 1
            Select Case dt.Columns(i).ColumnName
                Case "ID", "ID_CIM_KOPF"
                Case Else
                    Cols.Add(dt.Columns(i).ColumnName)
            End Select
        Next
        dt = Nothing

        For i As Integer = 0 To Cols.Count - 1
            Value &= If(Value = "", "", " , ") & Cols.Item(i) & " = T_SOURCE." & Cols.Item(i)
        Next

        ' Updates only a CIM_KOPF_FREE row that already exists for the new header, and changes
        ' nothing if there is none.
        C_Data.ExecuteSQL("UPDATE CIM_KOPF_FREE SET " & Value _
                  & " FROM CIM_KOPF_FREE " _
                  & " INNER JOIN CIM_KOPF_FREE AS T_SOURCE " _
                  & "  ON T_SOURCE.ID_CIM_KOPF = 0" & ID_Source & " WHERE CIM_KOPF_FREE.ID_CIM_KOPF =0" & retNummer)

        Cols = New List(Of String)
        Value = ""

        ' Here Value is a plain column list, used unchanged in both the INSERT column list and the
        ' SELECT.
        Dim dtEVU As DataTable = C_Data.Table(" SELECT * FROM CIM_EVU  WHERE ID_CIM_KOPF=0" & ID_Source)
        For i As Integer = 0 To dtEVU.Columns.Count - 1
            Select Case dtEVU.Columns(i).ColumnName
                Case "ID", "ID_CIM_KOPF"
                Case Else
                    Value &= If(Value = "", "", " , ") & dtEVU.Columns(i).ColumnName
            End Select
        Next


        Dim ValueDetail As String = ""
        Dim dtDetail As DataTable = C_Data.Table(" SELECT TOP 1 * FROM CIM_EVU_DETAIL")
        For i As Integer = 0 To dtDetail.Columns.Count - 1
            Select Case dtDetail.Columns(i).ColumnName
                Case "ID", "ID_CIM_EVU"
                Case Else
                    ValueDetail &= If(ValueDetail = "", "", " , ") & dtDetail.Columns(i).ColumnName
            End Select
        Next
        dtDetail = Nothing

        For i As Integer = 0 To dtEVU.Rows.Count - 1
            ' OUTPUT INSERTED.ID returns the new EVU id so that the copied detail rows point to
            ' the new EVU row, not the source's.
            Dim NewID As Integer = C_Data.Table("INSERT INTO CIM_EVU (ID_CIM_KOPF, " & Value & ") OUTPUT INSERTED.ID " _
                 & " SELECT " & retNummer & ", " & Value _
                 & " FROM CIM_EVU WHERE ID =0" & dtEVU.Rows(i).Item("ID").ToString).Rows(0).Item(0)

            C_Data.ExecuteSQL("INSERT INTO CIM_EVU_DETAIL (ID_CIM_EVU, " & ValueDetail & ")" _
                 & " SELECT " & NewID & ", " & ValueDetail _
                 & " FROM CIM_EVU_DETAIL WHERE ID_CIM_EVU =0" & dtEVU.Rows(i).Item("ID").ToString)

        Next
        dtEVU = Nothing

        ' The Object from the insert procedure is converted implicitly to the Integer return
        ' value.
        Return retNummer

    End Function

End Class
