' Creates a new invoice header for a cancellation from an existing one, moves the source's
' position, tax and payment rows onto it, and decides beforehand whether a cancellation may go
' ahead. StornoNewRech inserts the header through a stored procedure. It then copies header and
' free-field columns from a reference header with dynamic UPDATE … FROM joins and reassigns the
' child rows. Finally it either copies those rows back to the source with Kopie_Table or
' recalculates columns and taxes. StornoMessage can first run the delete dialog for
' outgoing-invoice headers before asking for the cancellation reason, and CustStornoPrufung lets a
' custom procedure inform, block or ask for confirmation.
Imports System.Text.RegularExpressions
Imports DevExpress.XtraReports.UI
Imports LanviVo
Imports CalbeTra


Imports DorlaVex
Imports ValvaLia
Imports ObraBex
Imports JalviVia
Imports JaldeRio


Partial Public Class C_Rech

#Region "Storno"
    ''' <summary>
    ''' ID_Source is the header whose child rows move, and IdRechKopf_New returns the new header's
    ''' ID. With bolBelegFurStorno True the children are copied back to the source afterwards;
    ''' otherwise the new header is recalculated.
    ''' </summary>
    Private Shared Sub StornoNewRech(bolBelegFurStorno As Boolean, ID_Source As Integer, ByRef IdRechKopf_New As Integer)
        ' ISNULL chooses where header fields come from: source 7 with ID_RECH_KOPF_STORNO_REF 3
        ' copies from 3, while a NULL reference copies from 7 itself. Rows(0) requires the source
        ' header to exist.
        Dim dtNew As DataTable = C_Data.Table("SELECT ID_T_KAT_ADRESS,ISNULL(ID_RECH_KOPF_STORNO_REF,ID) ID_RECH_KOPF_STORNO_REF FROM RECH_KOPF WHERE ID = " & ID_Source)
        Dim iT_Kat_Adress As Integer = dtNew.Rows(0)("ID_T_KAT_ADRESS")
        Dim iID_RECH_KOPF_STORNO_REF As Integer = dtNew.Rows(0)("ID_RECH_KOPF_STORNO_REF")

        ' The insert procedure returns the new header ID in the first cell of its result.
        IdRechKopf_New = C_Data.Table("wfp_" & "RECH_KOPF" & "_INS", C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("ID_T_KAT_ADRESS", iT_Kat_Adress)).Rows(0)(0)

        Dim strUpd As String
        ' Columns are read from an empty TOP 0 result, so every column is copied unless it is
        ' listed in one of the skip cases.
        If bolBelegFurStorno Then
            ' The skonto days start as NULL and are also excluded from the copy, so the new header
            ' keeps them empty.
            strUpd = "SKONTOTAGE1 = NULL,SKONTOTAGE2 =NULL"
            Dim dtT = C_Data.Table("SELECT TOP 0 * FROM " & "RECH_KOPF")
            For i = 0 To dtT.Columns.Count - 1
                Select Case dtT.Columns(i).ColumnName
                    ' The empty Case branches skip these columns: keys, audit fields, locks,
                    ' release, stored documents and derived due dates.
                    Case "ID", "ROW_VERSION", "NUMMER", "ID_ACL", "DATUM", "ID_USERS", "DATUM_ANDERUNG", "ID_USERS_ANDERUNG", "DATUM_GESPERRT", "ID_USERS_GESPERRT"
                    Case "DATUM_FREIGABE", "ID_USERS_FREIGABE", "DOKUMENT_ALT", "DOKUMENT_FILE_ALT", "LAST_TEMPLATE_PATH_ALT", "DATUM_NETTO", "DATUM_SKONTO1", "DATUM_SKONTO2"
                    Case "ID_RECH_KOPF_STORNO_REF", "SKONTOTAGE1", "SKONTOTAGE2", "DATUM_STORNO", "ID_USERS_STORNO"
                    Case Else
                        strUpd &= "," & dtT.Columns(i).ColumnName & " = A." & dtT.Columns(i).ColumnName
                End Select
            Next
            dtT = Nothing
        Else
            ' This branch sets DATUM_RECH from TransDate_toSQL("") and skips payment, cancellation
            ' and mail dates, so none of them carry over.
            strUpd = "DATUM_RECH = " & c_format.TransDate_toSQL("")
            Dim dtT = C_Data.Table("SELECT TOP 0 * FROM " & "RECH_KOPF")
            For i = 0 To dtT.Columns.Count - 1
                Select Case dtT.Columns(i).ColumnName
                    Case "ID", "ROW_VERSION", "NUMMER", "ID_ACL", "DATUM", "ID_USERS", "DATUM_ANDERUNG", "ID_USERS_ANDERUNG", "DATUM_GESPERRT", "ID_USERS_GESPERRT"
                    Case "DATUM_FREIGABE", "ID_USERS_FREIGABE", "DATUM_ZAHL", "DOKUMENT_ALT", "DOKUMENT_FILE_ALT", "LAST_TEMPLATE_PATH_ALT", "DATUM_STORNO", "ID_USERS_STORNO", "DATUM_NETTO", "DATUM_SKONTO1", "DATUM_SKONTO2", "DATUM_RECH", "BEMERKUNG_STORNO"
                    Case "ID_RECH_KOPF_STORNO_REF", "DATUM_EMAIL", "DATUM_MAIL", "DATUM_MAIL_STORNO", "DATUM_MAIL_LIEFER"
                    Case Else
                        strUpd &= "," & dtT.Columns(i).ColumnName & " = A." & dtT.Columns(i).ColumnName
                End Select
            Next
            dtT = Nothing
        End If

        ' RECH_KOPF is joined to itself. Alias A is the reference header and the unaliased table
        ' is the new row, so only the new header changes.
        strUpd = "UPDATE " & "RECH_KOPF" & " SET " & strUpd & " FROM " & "RECH_KOPF" & " INNER JOIN " & "RECH_KOPF" & " A ON A.ID = " & iID_RECH_KOPF_STORNO_REF & " WHERE " & "RECH_KOPF" & ".ID = " & IdRechKopf_New
        C_Data.ExecuteSQL(strUpd)

        ' RechKopfFREE
        strUpd = ""
        ' The free fields are copied the same way, but without a leading comma, so the first
        ' column opens the SET list. Only an existing RECH_KOPF_FREE row for the new header is
        ' updated.
        Dim dtRKF As DataTable = C_Data.Table("SELECT TOP 0 * FROM " & "RECH_KOPF_FREE")
        For i As Integer = 0 To dtRKF.Columns.Count - 1
            Select Case dtRKF.Columns(i).ColumnName
                Case "ID", "ID_RECH_KOPF"
                Case Else
                    If strUpd = vbNullString Then
                        strUpd &= dtRKF.Columns(i).ColumnName & " = A." & dtRKF.Columns(i).ColumnName
                    Else
                        strUpd &= "," & dtRKF.Columns(i).ColumnName & " = A." & dtRKF.Columns(i).ColumnName
                    End If
            End Select
        Next
        dtRKF = Nothing
        strUpd = "UPDATE " & "RECH_KOPF_FREE" & " SET " & strUpd & " FROM " & "RECH_KOPF_FREE" & " INNER JOIN " & "RECH_KOPF_FREE" & " A ON A.ID_RECH_KOPF = " & iID_RECH_KOPF_STORNO_REF & " WHERE " & "RECH_KOPF_FREE" & ".ID_RECH_KOPF = " & IdRechKopf_New
        C_Data.ExecuteSQL(strUpd)

        ' These UPDATEs move the child rows from the source header to the new one, so at this
        ' point the source has none left.
        C_Data.ExecuteSQL("UPDATE " & "RECH_HOLZ_COLUMN_NAMES" & " SET ID_RECH_KOPF = " & IdRechKopf_New & " WHERE ID_RECH_KOPF = " & ID_Source)
        C_Data.ExecuteSQL("UPDATE " & "RECH_HOLZ_HAB" & " SET ID_RECH_KOPF = " & IdRechKopf_New & " WHERE ID_RECH_KOPF = " & ID_Source)
        C_Data.ExecuteSQL("UPDATE " & "RECH_HOLZ" & " SET ID_RECH_KOPF = " & IdRechKopf_New & " WHERE ID_RECH_KOPF = " & ID_Source)
        C_Data.ExecuteSQL("UPDATE " & "RECH_HOLZ_ABSCHLAG_KOPF" & " SET ID_RECH_KOPF = " & IdRechKopf_New & " WHERE ID_RECH_KOPF = " & ID_Source)
        C_Data.ExecuteSQL("UPDATE " & "RECH_WAREN" & "    SET ID_RECH_KOPF = " & IdRechKopf_New & " WHERE ID_RECH_KOPF = " & ID_Source)
        C_Data.ExecuteSQL("UPDATE " & "RECH_MWST" & "     SET ID_RECH_KOPF = " & IdRechKopf_New & " WHERE ID_RECH_KOPF = " & ID_Source)
        C_Data.ExecuteSQL("UPDATE " & "RECH_ABSCHLAG" & " SET ID_RECH_KOPF = " & IdRechKopf_New & " WHERE ID_RECH_KOPF = " & ID_Source)

        '_____________________________________________
        If bolBelegFurStorno Then
            ' Kopie_Table takes (tbl, source, target), so these calls copy the moved rows from the
            ' new header back to ID_Source. RECH_HOLZ_HAB and RECH_HOLZ_ABSCHLAG_KOPF are not
            ' copied back and stay only on the new header.
            Kopie_Table("RECH_HOLZ_COLUMN_NAMES", IdRechKopf_New, ID_Source)
            Kopie_Table("RECH_HOLZ", IdRechKopf_New, ID_Source)
            Kopie_Table("RECH_WAREN", IdRechKopf_New, ID_Source)
            Kopie_Table("RECH_MWST", IdRechKopf_New, ID_Source)
            Kopie_Table("RECH_ABSCHLAG", IdRechKopf_New, ID_Source)
            C_Data.ExecuteSQL("UPDATE " & "RECH_HOLZ" & " SET DATUM_ANDERUNG=GETDATE(),ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " WHERE ID_RECH_KOPF = " & IdRechKopf_New)
            Return
        Else
            ' Stamps the change date and user on the new header's wood rows and clears their
            ' ID_T_MWST.
            C_Data.ExecuteSQL("UPDATE " & "RECH_HOLZ" & " SET DATUM_ANDERUNG=GETDATE(),ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",ID_T_MWST = NULL WHERE ID_RECH_KOPF = " & IdRechKopf_New)
        End If

        '_____________________________________________
        ' Variabeln initialisieren
        Dim bol As Boolean = True, int As Integer = 0
        Dim dt As DataTable
        ' CONFIG_HOLZ is pipe-separated. With at least three parts, part 1 = 1 sets bol and part 2
        ' gives int, so "x|0|5" yields False and 5. Shorter or empty values keep True and 0.
        dt = C_Data.Table("SELECT CONFIG_HOLZ FROM " & "RECH_KOPF" & " WHERE ID = " & IdRechKopf_New)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0)(0).ToString <> "" Then
                Dim astr() As String = Split(dt.Rows(0)(0).ToString, "|")
                If UBound(astr) >= 2 Then
                    bol = astr(1) = 1
                    int = astr(2)
                End If
            End If
        End If
        dt = Nothing

        ' SaveCol runs with these settings before MakeTaxes, both on the new header.
        SaveCol(IdRechKopf_New, bol, int)
        MakeTaxes(IdRechKopf_New)
    End Sub

    ''' <summary>
    ''' Copies every row of tbl that belongs to ID_Source over to ID_New. Columns ID, ID_RECH_KOPF
    ''' and MENGE give tmpSQL ",MENGE" and the statement "INSERT INTO tbl (ID_RECH_KOPF,MENGE)
    ''' SELECT 42,MENGE FROM tbl WHERE ID_RECH_KOPF = 7". ID is left out of both lists.
    ''' </summary>
    Private Shared Sub Kopie_Table(tbl As String, ID_Source As Integer, ID_New As Integer)
        Dim dt As DataTable
        Dim tmpSQL As String = ""
        dt = C_Data.Table("SELECT TOP 0 * FROM " & tbl)
        For i As Integer = 0 To dt.Columns.Count - 1
            Select Case dt.Columns(i).ColumnName
                Case "ID", "ID_RECH_KOPF"
                Case Else
                    tmpSQL &= "," & dt.Columns(i).ColumnName
            End Select
        Next
        dt = Nothing
        C_Data.ExecuteSQL("INSERT INTO " & tbl & " (ID_RECH_KOPF" & tmpSQL & ") SELECT " & ID_New & tmpSQL & " FROM " & tbl & " WHERE ID_RECH_KOPF = " & ID_Source)
    End Sub

    ''' <summary>
    ''' The return value comes only from the cancellation-reason dialog; the optional deletion step
    ''' does not affect it.
    ''' </summary>
    Public Shared Function StornoMessage(Action As Integer, ByRef parentFrm As Form, IDsRechKopf As String, ByRef alPar As ArrayList) As Boolean
        Dim bolRet As Boolean = False
        Dim dt As DataTable
        ' Gutschrift löschen
        If C_Optionen.GetNumber("GUTSCHRIFT_LOSCHEN") = 1 Then
            ' The regex keeps only digits and commas, and the leading 0 keeps the IN list valid:
            ' "12,15" becomes IN (012,15), read as 12 and 15, and an empty string becomes IN (0).
            ' Only headers whose address category has IST_AUSGANGSRECHNUNG = 1 are returned.
            dt = C_Data.Table("SELECT RECH_KOPF.ID FROM RECH_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 WHERE RECH_KOPF.ID IN (0" & Regex.Replace(Trim(IDsRechKopf), "[^0-9,]", "") & ")")
            For i As Integer = 0 To dt.Rows.Count - 1
                With New F_Rech_Delete
                    ' Opens one F_Rech_Delete per matching header and disposes it after each run.
                    .Run(Action, parentFrm, CInt("0" & dt.Rows(i)("ID").ToString))
                    .Dispose()
                End With
            Next
            dt = Nothing
        End If
        '_____________________________
        With New F_VermStornogrund
            If .Run(IDsRechKopf, alPar) Then bolRet = True
            .Dispose()
        End With
        Return bolRet
    End Function

    ''' <summary>
    ''' The result defaults to True, so a missing result or fewer than two columns means the custom
    ''' procedure raises no objection.
    ''' </summary>
    Public Shared Function CustStornoPrufung(IdRechKopf) As Boolean
        Dim bolRet As Boolean = True
        Dim ProcName As String = "cust_wfp_" & "RECH_KOPF" & "_STORNO_PRUF"
        Dim dt As DataTable = C_Data.Table(ProcName, C_Data.ParBindInt32("pID_RECH_KOPF", IdRechKopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
        If dt.Rows.Count = 0 OrElse dt.Columns.Count < 2 Then Return True
        Dim ret As String = dt.Rows(0)(0).ToString
        ' The second column holds the message. When it is blank, a text naming the procedure and
        ' its parameter values is shown instead.
        Dim text As String = If(Trim(dt.Rows(0)(1).ToString) = "", "leer sp ( " & ProcName & " " & "pID_RECH_KOPF" & " =" & IdRechKopf & ", pID_USERS=" & C_SharedData.ID_User & ", pID_ACL=" & C_SharedData.ID_ACL & " )", dt.Rows(0)(1).ToString)

        ' INFO shows a note and allows the cancellation, FEHLER shows an error and blocks it, and
        ' SICHER allows it only on Yes. Any other code allows it without a message.
        Select Case ret
            Case "INFO"
                C_MssgBox.ucMssgBox(text, ucMssgBoxTyp.Information, "", "")
            Case "FEHLER"
                C_MssgBox.ucMssgBox(text, ucMssgBoxTyp.Critical, "", "")
                bolRet = False
            Case "SICHER"
                bolRet = C_MssgBox.ucMssgBox(text, ucMssgBoxTyp.YesNo, "", "") = vbYes
        End Select

        Return bolRet
    End Function

#End Region


End Class
