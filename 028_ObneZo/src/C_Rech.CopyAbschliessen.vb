' Copies one invoice's header, free fields, installment rows and article rows onto another
' invoice, and finalizes an invoice by giving it a unique number and printing it. CopyRech builds
' its SQL column lists from the live table schema, so any new column is copied unless it is added
' to an exclusion list. Abschliessen is the public entry point for finalizing: it checks the
' template, runs a pre-print check, lets Abschliesen assign the number, then prints. Abschliesen
' reads the default number format for the invoice's address category, takes a suggested number
' from GetRechName and loops until a number is stored or the attempt is given up.
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio

Partial Public Class C_Rech


#Region "Kopieren von Rechnungen"


    ''' <summary>
    ''' The target invoice must already exist, because its header and free fields are filled by
    ''' UPDATE statements. Installment and article rows are appended to whatever the target already
    ''' has.
    ''' </summary>
    Public Shared Sub CopyRech(pIdRechKopf_Source As Integer, pIdRechKopf_Ziel As Integer, pPreisFromWaren As Boolean)
        Dim sqlStr As String


        ' The SET list starts with the DATUM_RECH assignment so that every copied column can be
        ' appended with a leading comma. The target's invoice date comes from TransDate_toSQL and
        ' is never taken from the source.
        sqlStr = "RECH_KOPF.DATUM_RECH = " & c_format.TransDate_toSQL("")
        ' TOP 0 returns no rows, only the column schema used to build the copy list.
        Dim tabRechKopf As DataTable = C_Data.Table("SELECT TOP 0 * FROM RECH_KOPF")
        For i As Integer = 0 To tabRechKopf.Columns.Count - 1
            Select Case tabRechKopf.Columns(i).ColumnName
                ' These columns keep the target's own values: keys, audit and lock fields, the
                ' number, dates, mail and storno data, and all computed totals.
                Case "ID",
                     "ROW_VERSION",
                     "NUMMER",
                     "ID_ACL",
                     "DATUM",
                     "ID_USERS",
                     "DATUM_ANDERUNG",
                     "ID_USERS_ANDERUNG",
                     "DATUM_GESPERRT",
                     "ID_USERS_GESPERRT",
                     "DATUM_FREIGABE",
                     "ID_USERS_FREIGABE",
                     "DATUM_RECH",
                     "ID_VERTRAG_KOPF",
                     "DATUM_NETTO_OLD",
                     "DATUM_SKONTO1_OLD",
                     "DATUM_STORNO",
                     "DOKUMENT_ALT",
                     "DOKUMENT_FILE_ALT",
                     "ID_T_KAT_ADRESS",
                     "CONFIG_HOLZ",
                     "DATUM_SKONTO2_OLD",
                     "DATUM_EMAIL",
                     "SKONTO1_PREIS",
                     "SKONTO2_PREIS",
                     "NETTOPREIS",
                     "NETTOPREIS_HOLZ",
                     "NETTOPREIS_WAREN",
                     "BRUTTOPREIS",
                     "BRUTTOPREIS_SKONTO1",
                     "BRUTTOPREIS_SKONTO2",
                     "SKONTO_GRUND",
                     "LAST_TEMPLATE_PATH_ALT",
                     "SKONTO_HOLZ",
                     "ID_USERS_STORNO",
                     "ID_ANGEBOT_KOPF_AUS",
                     "NETTOPREIS_ABSCHLAG",
                     "DATUM_NETTO",
                     "DATUM_SKONTO1",
                     "DATUM_SKONTO2",
                     "CONFIG_HOLZ_OLD",
                     "CONFIG_WAREN_OLD",
                     "CONFIG_HOLZ_2",
                     "BEMERKUNG_STORNO",
                     "DATUM_MAIL",
                     "DATUM_MAIL_STORNO",
                     "DATUM_MAIL_LIEFER",
                     "ID_RECH_KOPF_STORNO_REF",
                     "AUS_RECH_KOPF_STORNO_NEU"
                        ' do not copy column value ==>  # Fields from Rechnung into the new copied one

                    '-----------------------------------------------------------------------
                    ' Be careful by adding new fields to the above!!!
                    '    ==> All Values are copied in base of the table schema!!!
                    '-----------------------------------------------------------------------
                Case Else
                    ' For a column named KUNDE this appends ",RECH_KOPF.KUNDE = A.KUNDE".
                    sqlStr = sqlStr & ",RECH_KOPF." & tabRechKopf.Columns(i).ColumnName & " = A." & tabRechKopf.Columns(i).ColumnName

            End Select

        Next
        tabRechKopf = Nothing
        ' Alias A is the source row, joined by its constant ID, and only the target row is
        ' updated. If the source ID does not exist, the inner join yields no row and the target
        ' stays unchanged.
        C_Data.ExecuteSQL("UPDATE RECH_KOPF SET " & sqlStr & " FROM RECH_KOPF INNER JOIN RECH_KOPF A ON A.ID = " & CStr(pIdRechKopf_Source) & " WHERE RECH_KOPF.ID = " & CStr(pIdRechKopf_Ziel))

        ' Assigning the target's own ID to ID_RECH_KOPF changes nothing and only gives the list a
        ' first item, so later columns can start with a comma.
        sqlStr = "RECH_KOPF_FREE.ID_RECH_KOPF = " & CStr(pIdRechKopf_Ziel)
        Dim tabRechKopfFree As DataTable = C_Data.Table("SELECT TOP 0 * FROM RECH_KOPF_FREE")
        For i As Integer = 0 To tabRechKopfFree.Columns.Count - 1
            Select Case tabRechKopfFree.Columns(i).ColumnName
                Case "ID",
                      "ID_RECH_KOPF"
                    ' do not copy column value ==>  # Fields from Rechnung into the new copied one
                Case Else
                    sqlStr = sqlStr & ",RECH_KOPF_FREE." & tabRechKopfFree.Columns(i).ColumnName & " = A." & tabRechKopfFree.Columns(i).ColumnName

            End Select

        Next
        tabRechKopfFree = Nothing
        ' If the target has no RECH_KOPF_FREE row, this UPDATE matches nothing and no free fields
        ' are copied.
        C_Data.ExecuteSQL("UPDATE RECH_KOPF_FREE SET " & sqlStr & " FROM RECH_KOPF_FREE INNER JOIN RECH_KOPF_FREE A ON A.ID_RECH_KOPF = " & CStr(pIdRechKopf_Source) & " WHERE RECH_KOPF_FREE.ID_RECH_KOPF = " & CStr(pIdRechKopf_Ziel))

        ' Unlike the two lists above, this one holds bare column names, used both in the insert
        ' list and in the select list.
        sqlStr = ""
        Dim tabRechAbschlag As DataTable = C_Data.Table("SELECT TOP 0 * FROM RECH_ABSCHLAG")
        For i As Integer = 0 To tabRechAbschlag.Columns.Count - 1
            Select Case tabRechAbschlag.Columns(i).ColumnName
                Case "ID",
                      "ID_RECH_KOPF"
                    ' do not copy column value ==>  # Fields from Rechnung into the new copied one
                Case Else
                    sqlStr = sqlStr & "," & tabRechAbschlag.Columns(i).ColumnName

            End Select

        Next
        tabRechAbschlag = Nothing
        ' Example: columns ID, ID_RECH_KOPF and BETRAG with target 42 and source 7 give "INSERT
        ' INTO RECH_ABSCHLAG (ID_RECH_KOPF,BETRAG) SELECT 42,BETRAG FROM RECH_ABSCHLAG WHERE
        ' ID_RECH_KOPF = 7". ID is not supplied, so the new rows do not reuse the source keys.
        C_Data.ExecuteSQL("INSERT INTO RECH_ABSCHLAG (ID_RECH_KOPF" & sqlStr & ") SELECT " & CStr(pIdRechKopf_Ziel) & sqlStr & " FROM RECH_ABSCHLAG WHERE ID_RECH_KOPF = " & CStr(pIdRechKopf_Source))


        sqlStr = ""
        Dim tabRechWare As DataTable = C_Data.Table("SELECT TOP 0 * FROM RECH_WAREN")
        For i As Integer = 0 To tabRechWare.Columns.Count - 1
            Select Case tabRechWare.Columns(i).ColumnName
                Case "ID",
                     "ID_RECH_KOPF"
                    ' do not copy column value ==>  # Fields from Rechnung into the new copied one
                Case Else
                    sqlStr = sqlStr & "," & tabRechWare.Columns(i).ColumnName

            End Select

        Next
        tabRechWare = Nothing
        ' Article rows follow the same pattern. Every later step selects them by the target ID.
        C_Data.ExecuteSQL("INSERT INTO RECH_WAREN(ID_RECH_KOPF" & sqlStr & ") SELECT " & CStr(pIdRechKopf_Ziel) & sqlStr & " FROM RECH_WAREN WHERE ID_RECH_KOPF = " & CStr(pIdRechKopf_Source))


        If pPreisFromWaren Then
            ' The query passed in selects the IDs of all article rows now on the target, not just
            ' the ones copied here.
            UpdRechWarenPreis("SELECT ID FROM RECH_WAREN WHERE ID_RECH_KOPF = " & CStr(pIdRechKopf_Ziel))
        End If


        ' überprüfen ob die Artikel der RWAREN aus der aktuellen WARENKATALOG sind
        Dim sqlStr3 As String = "SELECT RECH_WAREN.NUMMER FROM RECH_WAREN LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = RECH_WAREN.ID_WARENKATALOG_NUR_INFO WHERE (WARENKATALOG.ID IS NULL OR WARENKATALOG.UNZULASSIG = 1) AND RECH_WAREN.ID_RECH_KOPF = " & CStr(pIdRechKopf_Ziel) & " GROUP BY RECH_WAREN.NUMMER"
        Dim strWarenNr As String = ""
        Dim tab3 As DataTable = C_Data.Table(sqlStr3)
        For i As Integer = 0 To tab3.Rows.Count - 1
            ' This builds a comma-separated list, for example "A1, B2".
            strWarenNr &= IIf(strWarenNr = "", "", ", ") & tab3.Rows(i)(0).ToString
        Next
        tab3 = Nothing

        ' The message is only informational. The invalid articles stay on the copy and the
        ' remaining steps still run.
        If strWarenNr <> "" Then
            C_MssgBox.ucMssgBox("Der Artikel mit der Nummer " & strWarenNr & " ist kein gültiger Artikel aus dem Artikelkatalog. Bitte wählen Sie einen anderen Artikel.", LanviVo.ucMssgBoxTyp.Information, "", "")
        End If

        ' The per-row procedure runs after any price update, once for each article row on the
        ' target, with the current user and ACL.
        Dim tabRW As DataTable = C_Data.Table("SELECT ID FROM RECH_WAREN WHERE ID_RECH_KOPF = " & CStr(pIdRechKopf_Ziel))
        For i As Integer = 0 To tabRW.Rows.Count - 1
            C_Data.ExecuteSQL("cust_wfp_RECH_WAREN_AFTER_UPDATE", _
                    C_Data.ParBindInt32("pID_RECH_WAREN", tabRW.Rows(i)("ID")), _
                    C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), _
                    C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
        Next
        tabRW = Nothing


        ' Customer CODE 
        C_Data.ExecuteSQL("cust_wfp_RECH_KOPF_COPY", _
            C_Data.ParBindInt32("pIdRechKopf_Source", pIdRechKopf_Source), _
            C_Data.ParBindInt32("pIdRechKopf_Ziel", pIdRechKopf_Ziel))
    End Sub

#End Region


#Region "Rechnung abschliessen"

    ''' <summary>
    ''' Returns True as soon as a number has been assigned, even if printing then fails. It returns
    ''' False for a missing template, a failed pre-print check or a failed numbering step.
    ''' </summary>
    Public Shared Function Abschliessen(ByVal MainForm As Object, _
                                    ByVal ID_RechKopf As Integer, ByVal strTemplatePath As String, Optional ByVal bolStorno As Boolean = False) As Boolean
        Dim func As Boolean = False

        ' The template is checked before anything is written, so a missing file leaves the invoice
        ' unnumbered.
        If strTemplatePath = "" OrElse Not IO.File.Exists(strTemplatePath) Then
            C_MssgBox.Meldung("FE-RE-25", LanviVo.ucMssgBoxTyp.Alert, "", "")
            Return False
        End If

        Dim intWertOut As Int32 = CustPrufungBeforePrint(ID_RechKopf, "D") ' 0 ok, -1 nicht alle Fälligkeiten vorhanden
        If intWertOut < 0 Then Return False

        If Abschliesen(ID_RechKopf, bolStorno) Then

            ' Runs only after the number has been stored, and before printing.
            Fill_HabZertifikate(CStr(ID_RechKopf))

            If strTemplatePath <> "" Then
                ' The file is checked again after numbering. If it is gone by then, the path is
                ' cleared and getReportVorlage supplies the template instead.
                If New System.IO.FileInfo(strTemplatePath).Exists = False Then strTemplatePath = ""
            End If
            ' Reverse printing applies only to a storno and only when the BELEG_STORNO_MINUS
            ' option is nonzero.
            Dim _bolReverse As Boolean = bolStorno AndAlso C_Optionen.GetNumber("BELEG_STORNO_MINUS") <> 0
            Dim _bolOk As Boolean
            If strTemplatePath <> "" Then
                _bolOk = C_Rech.Druck(MainForm, ID_RechKopf, C_Rech.ReportTyp.Ausdruck, strTemplatePath, _bolReverse)
            Else
                Dim _strPath As String = getReportVorlage(ID_RechKopf)
                _bolOk = C_Rech.Druck(MainForm, ID_RechKopf, C_Rech.ReportTyp.Ausdruck, _strPath, _bolReverse)
            End If
            ' The add-on runs only after a successful print. MainForm must be a Form here, or the
            ' CType conversion throws.
            If _bolOk Then ExecuteCustomAddOnDruck(CType(MainForm, Form), ID_RechKopf)
            func = True
        End If


        Return func
    End Function


    ''' <summary>
    ''' Returns True only when a unique number has been written to RECH_KOPF together with the
    ''' release date and user.
    ''' </summary>
    Private Shared Function Abschliesen(ByVal pIdRechKopf As Integer, bolStorno As Boolean) As Boolean
        Dim func As Boolean = False

        ' sqlStr wird als OUT parameter benutzt :(
        Dim sqlStr As String = "SELECT FORMATNR,MANUELL " & _
    "FROM " & _
    "EINST_RECHNR " & _
    "WHERE STANDART = 1 And ID_T_KAT_ADRESS IN (SELECT ID_T_KAT_ADRESS FROM RECH_KOPF WHERE ID = " & CStr(pIdRechKopf) & ")"

        Dim _bolManuellFormatNr As Boolean
        Dim tabErrText As Collection = C_Loc.LoadColString(0, "1128", "")
        Dim tab As DataTable = C_Data.Table(sqlStr)
        ' Without a default number format for the invoice's address category, no number can be
        ' generated.
        If tab.Rows.Count = 0 OrElse IsDBNull(tab.Rows(0)("FORMATNR")) Then
            LanviVo.C_MssgBox.Meldung("FE-RE-01", LanviVo.ucMssgBoxTyp.Alert, "", "")
            tab = Nothing
            Return False
        Else
            ' A null MANUELL counts as automatic numbering, which skips the input dialog.
            _bolManuellFormatNr = Not IsDBNull(tab.Rows(0)("MANUELL")) AndAlso CBool(tab.Rows(0)("MANUELL"))
        End If
        tab = Nothing
        ' The wait cursor is hidden while the dialog may be shown. Every exit after this point
        ' restores it.
        WaitCursor.SetVisible = False

        Dim fInput As New F_InputBox()
        Dim strSQLNrGen As String = GetRechName(pIdRechKopf, sqlStr)
        ' "ERR" is the failure result of GetRechName, which has already reported the problem.
        If strSQLNrGen = "ERR" Then
            fInput.Dispose()
            WaitCursor.SetVisible = True
            Return False
        End If
        ' The first suggestion is kept to tell whether the stored number was changed from it, and
        ' to fall back to it after a duplicate.
        Dim strSQLNrGenTemp As String = strSQLNrGen ' Temporary hold first valid suggestion 
        Do
            ' 03.01.23 - wenn es ist einfügt um default Wert auf Rechnungsnummer !!!

            'RECHSTORNO
            If _bolManuellFormatNr AndAlso Not fInput.Run("", tabErrText.Item("1128"), strSQLNrGen, IIf(bolStorno, "RECHSTORNO", "FILENAME")) Then
                Exit Do
            End If
            If strSQLNrGen = "" Then
                LanviVo.C_MssgBox.ucMssgBox("Rechnungsformat Nummer existiert nicht.$", LanviVo.ucMssgBoxTyp.Alert, "", "")
                Exit Do
            ElseIf strSQLNrGen.Length > C_Data.GetLengthCol("RECH_KOPF", "NUMMER") Then
                LanviVo.C_MssgBox.ucMssgBox("Rechnungsnummer max. " & C_Data.GetLengthCol("RECH_KOPF", "NUMMER") & " Zeichen.$", LanviVo.ucMssgBoxTyp.Alert, "", "")
                ' In manual mode the loop goes round again and the dialog reopens so a shorter
                ' number can be entered.
                If Not _bolManuellFormatNr Then Exit Do
            Else
                ' Single quotes are doubled so the number can sit inside an SQL string literal.
                If C_Data.Table("SELECT ID FROM RECH_KOPF WHERE NUMMER= '" & strSQLNrGen.Replace("'", "''") & "'").Rows.Count = 0 Then
                    If strSQLNrGenTemp = strSQLNrGen Then
                        ' The statement in sqlStr runs only when the stored number is still the
                        ' first suggestion, so a manually typed number does not trigger it.
                        C_Data.ExecuteSQL(sqlStr)
                    End If
                    C_Data.ExecuteSQL( _
                        "UPDATE RECH_KOPF SET " & _
                        "NUMMER = '" & strSQLNrGen.Replace("'", "''") & "'," & _
                        "DATUM_FREIGABE = GETDATE(),ID_USERS_FREIGABE = " & C_SharedData.ID_User & _
                        " WHERE ID = " & CStr(pIdRechKopf))
                    func = True
                    Exit Do
                Else
                    If _bolManuellFormatNr Then
                        ' A duplicate manual entry is reported as "entered ==> suggestion". The
                        ' suggestion is then put back for the next pass of the dialog.
                        LanviVo.C_MssgBox.ucMssgBox(C_Loc.MeldungText("FE-GL-02") & vbCrLf & strSQLNrGen & " ==> " & strSQLNrGenTemp, LanviVo.ucMssgBoxTyp.Information, "", "")
                        strSQLNrGen = strSQLNrGenTemp
                    Else
                        C_MssgBox.Meldung("FE-GL-02", LanviVo.ucMssgBoxTyp.Alert, "", "")
                        Exit Do
                    End If
                End If
            End If
        Loop
        fInput.Dispose()
        WaitCursor.SetVisible = True

        Return func

    End Function


#End Region

End Class
