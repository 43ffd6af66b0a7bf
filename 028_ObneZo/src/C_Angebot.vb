' Shared helpers for offer records (ANGEBOT_KOPF and its child tables): they delete offers, copy
' one offer's header and lines into another, and store the column setup for the Holz section.
' Every method builds SQL text and runs it through the imported Table and ExecuteSQL helpers, and
' shows results through Meldung or ucMssgBox. delete checks, locks and asks for confirmation for
' all IDs before it deletes any of them. The two SaveCol overloads share the pipe-separated
' CONFIG_HOLZ layout "IDs|grouping flag|group count", and both end by passing the ID list on to a
' further SaveCol call.
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports DorlaVex.C_Data
Imports LanviVo.C_Lock
Imports WfpLocCore.C_Loc
Imports CalbeTra.c_format

Partial Public Class C_Angebot

    ''' <summary>
    ''' The constructor is private, so the class cannot be instantiated from outside; every member
    ''' shown is Shared.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' IDs is a comma-separated list, for example "12,15", which gives arID {"12","15"}. The first
    ''' loop checks every ID and stops at the first one that fails. Only when all pass are the IDs
    ''' deleted one by one. Returns False if any check, the confirmation or any delete failed.
    ''' </summary>
    Public Shared Function delete(ByVal IDs As String, ByVal bolQuestion As Boolean) As Boolean
        Dim bolReturn As Boolean = True
        Dim arID() As String = Split(IDs, ",")

        For i As Integer = 0 To UBound(arID)
            ' In interactive mode an offer already open in the MDI is refused. In the other mode
            ' the record lock must be obtained instead.
            If bolQuestion Then
                If c_mdiRun.RunF_Angebot_isOpen(arID(i)) Then : bolReturn = False : Exit For : End If
            Else
                If Not LockOn("ID_ANGEBOT_KOPF", CInt(arID(i))) Then : bolReturn = False : Exit For : End If
            End If
            ' The offer is refused while a RECH_KOPF row with no DATUM_STORNO still has it in
            ' ID_ANGEBOT_KOPF_AUS. The "0" prefix turns an empty entry into ID 0 rather than
            ' making CInt fail.
            If Table(" SELECT COUNT(RECH_KOPF.ID) FROM RECH_KOPF WHERE RECH_KOPF.DATUM_STORNO IS NULL " & " AND RECH_KOPF.ID_ANGEBOT_KOPF_AUS = " & CInt("0" & arID(i).Trim)).Rows(0).Item(0) > 0 Then
                Meldung("FE-GL-34{" & MeldungText("FE-AN-01") & "}", ucMssgBoxTyp.ERROR_)
                bolReturn = False : Exit For
            End If
        Next
        If bolReturn = True Then
            If bolQuestion Then
                ' The confirmation is asked once for the whole list, and only after every ID has
                ' passed its checks.
                If Meldung("SI-GL-01", ucMssgBoxTyp.YES_NO_QUESTION) <> MsgBoxResult.Yes Then : bolReturn = False : End If
            End If
        End If
        If bolReturn Then
            For i As Integer = 0 To UBound(arID)
                ' Each ID gets its own transaction. A failure rolls back only that offer, and the
                ' loop goes on with the remaining IDs.
                BeginTransaction()
                Try
                    ExecuteSQL("wfp_ANGEBOT_KOPF_DEL", ParBindInt32("ID", arID(i)))
                    Commit()
                Catch ex As Exception
                    Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.ERROR_)
                    Rollback()
                    bolReturn = False
                End Try
            Next
        End If
        ' LockOff runs for every ID in the list on every path. This includes IDs never reached
        ' after an Exit For, and the interactive mode, where this method took no lock.
        For i As Integer = 0 To UBound(arID)
            LockOff("ID_ANGEBOT_KOPF", CInt(arID(i)))
        Next
        Return bolReturn
    End Function

    ''' <summary>
    ''' Copies the header fields, free fields, ABSCHLAG rows and WAREN rows of offer
    ''' pIdRechKopf_Source into the existing offer pIdRechKopf_Ziel. It can then reprice the lines
    ''' from the catalog and warns about lines without a valid catalog article.
    ''' </summary>
    Public Shared Sub CopyAngebot(ByVal pIdRechKopf_Source As Integer, ByVal pIdRechKopf_Ziel As Integer, ByVal pPreisFromWaren As Boolean)
        Dim strFields As String = "ANGEBOT_KOPF.DATUM_RECH = " & TransDate_toSQL("")
        Dim dt As DataTable

        ' TOP 0 returns only the schema, so the column list follows the current table definition.
        ' Columns in the Case list keep the target's own values, and every other column is copied
        ' from source alias A.
        dt = Table("SELECT TOP 0 * FROM ANGEBOT_KOPF")
        For i As Integer = 0 To dt.Columns.Count - 1
            Select Case dt.Columns(i).ColumnName
                Case "ID", "ROW_VERSION", "NUMMER", "ID_ACL", "DATUM", "ID_USERS", "DATUM_ANDERUNG", "ID_USERS_ANDERUNG", "DATUM_GESPERRT", "ID_USERS_GESPERRT", "DATUM_FREIGABE",
                     "ID_USERS_FREIGABE", "DATUM_RECH", _
                     "ID_VERTRAG_KOPF", "DATUM_NETTO_OLD", "DATUM_SKONTO1_OLD", "DATUM_STORNO", _
                     "DOKUMENT_ALT", "DOKUMENT_FILE_ALT", "ID_T_KAT_ADRESS", _
                     "CONFIG_HOLZ", _
                     "DATUM_SKONTO2_OLD", _
                     "DATUM_EMAIL", "SKONTO1_PREIS", "SKONTO2_PREIS", "NETTOPREIS", "NETTOPREIS_HOLZ", "NETTOPREIS_WAREN", "BRUTTOPREIS", "BRUTTOPREIS_SKONTO1", "BRUTTOPREIS_SKONTO2", _
                     "SKONTO_GRUND", "LAST_TEMPLATE_PATH_ALT", "SKONTO_HOLZ", _
                     "ID_USERS_STORNO", _
                     "ID_ANGEBOT_KOPF_AUS", _
                     "NETTOPREIS_ABSCHLAG", _
                     "DATUM_NETTO", "DATUM_SKONTO1", "DATUM_SKONTO2", "CONFIG_HOLZ_OLD", "CONFIG_WAREN_OLD", "CONFIG_HOLZ_2", "BEMERKUNG_STORNO", "DATUM_MAIL", "DATUM_MAIL_STORNO", "DATUM_MAIL_LIEFER"
                Case Else
                    strFields = strFields & ",ANGEBOT_KOPF." & dt.Columns(i).ColumnName & " = A." & dt.Columns(i).ColumnName
            End Select
        Next
        dt = Nothing

        ExecuteSQL("UPDATE ANGEBOT_KOPF SET " & strFields & " FROM ANGEBOT_KOPF INNER JOIN ANGEBOT_KOPF A ON A.ID = " & pIdRechKopf_Source & " WHERE ANGEBOT_KOPF.ID = " & pIdRechKopf_Ziel)

        ' This is an UPDATE, not an INSERT, so it changes the target's FREE row only if one
        ' already exists.
        strFields = "ANGEBOT_KOPF_FREE.ID_ANGEBOT_KOPF = " & pIdRechKopf_Ziel
        dt = Table("SELECT TOP 0 * FROM ANGEBOT_KOPF_FREE")
        For i As Integer = 0 To dt.Columns.Count - 1
            Select Case dt.Columns(i).ColumnName
                Case "ID", "ID_ANGEBOT_KOPF"
                Case Else
                    strFields = strFields & ",ANGEBOT_KOPF_FREE." & dt.Columns(i).ColumnName & " = A." & dt.Columns(i).ColumnName
            End Select
        Next
        dt = Nothing

        ExecuteSQL("UPDATE ANGEBOT_KOPF_FREE SET " & strFields & " FROM ANGEBOT_KOPF_FREE INNER JOIN ANGEBOT_KOPF_FREE A ON A.ID_ANGEBOT_KOPF = " & pIdRechKopf_Source & " WHERE ANGEBOT_KOPF_FREE.ID_ANGEBOT_KOPF = " & pIdRechKopf_Ziel)

        ' The list is built with a leading comma. That turns the INSERT into, for example,
        ' "(ID_ANGEBOT_KOPF,BETRAG) SELECT 42,BETRAG FROM ...". ID is left out of the list, and
        ' the source rows are appended to any rows the target already has.
        strFields = ""
        dt = Table("SELECT TOP 0 * FROM ANGEBOT_ABSCHLAG")
        For i As Integer = 0 To dt.Columns.Count - 1
            Select Case dt.Columns(i).ColumnName
                Case "ID", "ID_ANGEBOT_KOPF"
                Case Else
                    strFields = strFields & "," & dt.Columns(i).ColumnName
            End Select
        Next
        dt = Nothing

        ExecuteSQL("INSERT INTO ANGEBOT_ABSCHLAG (ID_ANGEBOT_KOPF" & strFields & ") SELECT " & pIdRechKopf_Ziel & strFields &
                   " FROM ANGEBOT_ABSCHLAG WHERE ID_ANGEBOT_KOPF = " & pIdRechKopf_Source)

        strFields = ""
        dt = Table("SELECT TOP 0 * FROM ANGEBOT_WAREN")
        For i As Integer = 0 To dt.Columns.Count - 1
            Select Case dt.Columns(i).ColumnName
                Case "ID", "ID_ANGEBOT_KOPF"
                Case Else
                    strFields = strFields & "," & dt.Columns(i).ColumnName
            End Select
        Next
        dt = Nothing

        ExecuteSQL("INSERT INTO ANGEBOT_WAREN(ID_ANGEBOT_KOPF" & strFields & ") SELECT " & pIdRechKopf_Ziel & strFields &
                   " FROM ANGEBOT_WAREN WHERE ID_ANGEBOT_KOPF = " & pIdRechKopf_Source)

        ' Sets PREIS_EINH from the catalog price. If the address category's IST_AUSGANGSRECHNUNG
        ' is 1, the sale price is used; otherwise, including a missing category, the purchase
        ' price. The net or gross variant is chosen by WARENKATALOG.IST_NETTO. The price is
        ' divided by (VAT+100)/100 when the offer is net and the catalog gross, multiplied when
        ' the reverse holds, then rounded to 2 places. A missing VAT rate counts as 0.
        If pPreisFromWaren = True Then
            ExecuteSQL("UPDATE ANGEBOT_WAREN SET PREIS_EINH = " &
                        "ROUND(CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 " &
                        "THEN CASE WARENKATALOG.IST_NETTO WHEN 1 " &
                        "THEN WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO ELSE WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO END " &
                        "ELSE CASE WARENKATALOG.IST_NETTO WHEN 1 " &
                        "THEN WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_NETTO ELSE WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_BRUTTO END END" &
                        "*CASE WHEN ANGEBOT_KOPF.IST_NETTO = 1 " &
                        "THEN CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN 1 ELSE 1/((ISNULL(T_MWST.PROZENT,0)+100)/100) END " &
                        "ELSE CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN (ISNULL(T_MWST.PROZENT,0)+100)/100 ELSE 1 END END,2) " &
                        "FROM ANGEBOT_KOPF" &
                        " INNER JOIN ANGEBOT_WAREN ON ANGEBOT_WAREN.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID" &
                        " INNER JOIN WARENKATALOG ON WARENKATALOG.ID = ANGEBOT_WAREN.ID_WARENKATALOG_NUR_INFO" &
                        " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS" &
                        " LEFT JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_T_KAT_PREISE = ANGEBOT_WAREN.ID_T_KAT_PREISE AND WARENKATALOG_PREISE.ID_WARENKATALOG =  WARENKATALOG.ID" &
                        " LEFT JOIN T_MWST ON T_MWST.ID = ANGEBOT_WAREN.ID_T_MWST" &
                        " WHERE ANGEBOT_KOPF.ID = " & pIdRechKopf_Ziel)
        End If

        ' Check
        Dim strCheckNummer1 As String = "SELECT ANGEBOT_WAREN.NUMMER FROM ANGEBOT_WAREN LEFT JOIN WARENKATALOG" &
                                        " ON WARENKATALOG.ID = ANGEBOT_WAREN.ID_WARENKATALOG_NUR_INFO WHERE (WARENKATALOG.ID IS NULL OR WARENKATALOG.UNZULASSIG = 1)" &
                                        " AND ANGEBOT_WAREN.ID_ANGEBOT_KOPF = " & pIdRechKopf_Ziel &
                                        " GROUP BY ANGEBOT_WAREN.NUMMER"

        ' strFields is reused here for the warning text. GROUP BY yields each offending NUMMER
        ' once, joined as "A1, B7". A line counts as offending when its catalog article is missing
        ' or marked UNZULASSIG.
        strFields = ""
        Dim dtCheckNummer1 As DataTable = Table(strCheckNummer1)
        For i As Integer = 0 To dtCheckNummer1.Rows.Count() - 1
            strFields = strFields & IIf(strFields = "", "", ", ") & dtCheckNummer1.Rows(i).Item(0).ToString
        Next
        dtCheckNummer1 = Nothing
        If strFields <> "" Then
            ucMssgBox("Der Artikel mit der Nummer " & strFields & " ist kein gültiger Artikel aus dem Artikelkatalog. Bitte wählen Sie einen anderen Artikel.",
                      ucMssgBoxTyp.WARNING)
        End If

    End Sub

' Holz

    Public Shared Sub SaveCol(ByVal ID_ANGEBOT_KOPF As Integer, ByVal alID As ArrayList, ByRef alCap As ArrayList, ByVal NumberOfGroups As Integer)
        ' Stores the chosen ID list and the group count in CONFIG_HOLZ, keeps the stored grouping
        ' flag, and writes up to 12 column captions. Needs an existing ANGEBOT_KOPF row, because
        ' Rows(0) is read without a check.
        Dim dt As DataTable
        Dim bolGrouping As Boolean = True
        Dim strProc As String
        dt = Table("SELECT CONFIG_HOLZ FROM ANGEBOT_KOPF WHERE ID = " & ID_ANGEBOT_KOPF)
        Dim strID As String = ""
        For i As Integer = 0 To alID.Count - 1
            ' Joins the IDs with ";", for example {5,8} gives "5;8", which becomes the first part
            ' of CONFIG_HOLZ.
            strID = strID & IIf(strID = "", "", ";") & alID.Item(i)
        Next
        Dim ar() As String = dt.Rows(0).Item("CONFIG_HOLZ").ToString.Split("|")
        ' ReDim Preserve guarantees three elements. For an empty or one-part config, ar(1) stays
        ' Nothing and grouping keeps its default True.
        ReDim Preserve ar(2)

        If Not IsNothing(ar(1)) Then
            bolGrouping = (ar(1).ToString = "1")
        End If

        ExecuteSQL("UPDATE ANGEBOT_KOPF SET " &
                   "CONFIG_HOLZ = '" & strID & "|" & IIf(bolGrouping, 1, 0) & "|" & NumberOfGroups & "' " &
                   "WHERE ID = " & ID_ANGEBOT_KOPF)
        dt = Nothing

        ' Spaltenarbeitsplan
        strProc = ""
        dt = Table("SELECT ID FROM ANGEBOT_HOLZ_COLUMN_NAMES WHERE ID_ANGEBOT_KOPF = " & ID_ANGEBOT_KOPF)
        ' The captions row is created on first save, so the following UPDATE always has a row to
        ' hit.
        If dt.Rows.Count = 0 Then
            strProc = "INSERT INTO ANGEBOT_HOLZ_COLUMN_NAMES (ID_ANGEBOT_KOPF) VALUES (" & ID_ANGEBOT_KOPF & ")"
            ExecuteSQL(strProc)
        End If
        strProc = "UPDATE ANGEBOT_HOLZ_COLUMN_NAMES SET "
        ' For example, with 2 captions the UPDATE sets COLUMN_NAME1 and 2 and sets 3 to 12 to
        ' NULL. Each caption is cut to 25 characters, and its quotes are doubled for the SQL
        ' literal.
        For i As Integer = 1 To 12
            strProc = strProc & IIf(i = 1, "", ",") & "COLUMN_NAME" & i & " = "
            If alCap.Count >= i Then
                strProc = strProc & "'" & Left(alCap(i - 1).ToString, 25).Replace("'", "''") & "'"
            Else
                strProc = strProc & "NULL"
            End If
        Next
        strProc = strProc & " WHERE ID_ANGEBOT_KOPF = " & ID_ANGEBOT_KOPF
        ExecuteSQL(strProc)

        ' Passes the ID list, grouping flag and group count on to a further SaveCol call.
        SaveCol(ID_ANGEBOT_KOPF, alID, bolGrouping, NumberOfGroups)
    End Sub


    ''' <summary>
    ''' Changes only the grouping flag and group count and keeps the stored ID list. For example,
    ''' "5;8;9|1|3" with False and 2 becomes "5;8;9|0|2".
    ''' </summary>
    Public Shared Sub SaveCol(ByVal ID_ANGEBOT_KOPF As Integer, ByVal bolGrouping As Boolean, ByVal NumberOfGroups As Integer)
        Dim dt As DataTable
        Dim alID As New ArrayList

        dt = Table("SELECT CONFIG_HOLZ FROM ANGEBOT_KOPF WHERE ID = " & ID_ANGEBOT_KOPF)
        Dim ar() As String = dt.Rows(0).Item("CONFIG_HOLZ").ToString.Split("|")
        ReDim Preserve ar(2)
        dt = Nothing

        ' Rebuilds the ID list from the stored text, so {"5","8","9"} in the example. An empty
        ' config yields a list holding one empty string.
        Dim arID() As String = Split(ar(0), ";")
        For i As Integer = 0 To UBound(arID)
            alID.Add(arID(i))
        Next

        ExecuteSQL("UPDATE ANGEBOT_KOPF SET " &
                   "CONFIG_HOLZ = '" & ar(0) & "|" & IIf(bolGrouping, 1, 0) & "|" & NumberOfGroups & "' " &
                   "WHERE ID = " & ID_ANGEBOT_KOPF)

        ' Hands the kept ID list and the new settings to the same further SaveCol call as the
        ' other overload.
        SaveCol(ID_ANGEBOT_KOPF, alID, bolGrouping, NumberOfGroups)
    End Sub

End Class
