' Reloads the address search grid: it builds one address query from the base FROM/WHERE, the
' checked categories, an optional ID list and an optional colour set, then binds the result to
' gcAdresse. An optional temporary table #tmpADR lives only for the duration of the query and is
' dropped in the Finally block. After binding, the grid columns get captions or are hidden, and
' the rows whose IDs are passed in pSelId are selected again. The shared fields strFromSuche,
' strWhereSuche, strWhereIds, ColorSQL and dtFullText connect this routine to the rest of the
' form.
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports CalbeTra.CConst
Imports CalbeTra.CGlobalApp
Imports CalbeTra.CGlobal
Imports CalbeTra
Imports MidetorNGgen
Imports DorlaVex
Imports CalneRio.F_Res
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.Utils.Menu
Imports LanreTo
Imports JalviVia
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.LookAndFeel
Imports WfpNGgen.C_Selection
Imports WfpNGgen.C_Gen

Partial Public Class F_Adr_Suchen
    Inherits RibbonForm

#Region "Declarations"


#End Region

#Region "Refresh Grid"

    Private Sub RefreshGrid(ByVal pSelId As String)

        ' dtFullText is reset on every refresh, so nothing from the previous load stays in it.
        dtFullText = Nothing

        ' Both strings are emptied before MainFromWhere, so the base FROM/WHERE is built fresh
        ' each time instead of being appended to the last query.
        strFromSuche = ""
        strWhereSuche = ""
        MainFromWhere(TypSQL, strFromSuche, strWhereSuche, IdAcl)

        ' Each GetFrom call takes the current FROM text and returns it extended, so the joins end
        ' up in exactly this order; fragment 24 is checked again after the SQL is built.
        strFromSuche = GetFrom("ADR", 25, strFromSuche)
        strFromSuche = GetFrom("ADR", 22, strFromSuche)
        strFromSuche = GetFrom("ADR", 13, strFromSuche)
        strFromSuche = GetFrom("ADR", 27, strFromSuche)
        strFromSuche = GetFrom("ADR", 29, strFromSuche)
        strFromSuche = GetFrom("ADR", 14, strFromSuche)
        strFromSuche = GetFrom("ADR", 15, strFromSuche)
        strFromSuche = GetFrom("ADR", 53, strFromSuche)
        strFromSuche = GetFrom("ADR", 66, strFromSuche)
        strFromSuche = GetFrom("ADR", 68, strFromSuche)
        strFromSuche = GetFrom("ADR", 24, strFromSuche)
        strFromSuche = GetFrom("ADR", 100, strFromSuche)

        ' The flag is set only after CREATE TABLE succeeds, so Finally never tries to drop a table
        ' that was not created.
        Dim blnTmpADR As Boolean = False
        Try
        If ColorSQL <> "" Then
            C_Data.ExecuteSQL("CREATE TABLE #tmpADR (ID_ADR int PRIMARY KEY)")
            blnTmpADR = True
            ' ColorSQL must be a SELECT that returns one column of distinct address IDs, because
            ' ID_ADR is the primary key and a duplicate makes the INSERT fail.
            C_Data.ExecuteSQL("INSERT INTO  #tmpADR (ID_ADR)  " & ColorSQL)
            ' A LEFT JOIN keeps every address, and CR.ID_ADR is non-null only for addresses in the
            ' colour set; the COLOR column in the select list is derived from this.
            strFromSuche &= " LEFT JOIN  #tmpADR CR ON CR.ID_ADR = ADR.ID"
        End If

        Dim TextList As String
        TextList = ""

        ' Builds a quoted, comma-separated list from the Tag of each checked category, e.g. tags A
        ' and B give "'A','B'".
        For i = 0 To clbcKategorie.Items.Count - 1
            If clbcKategorie.Items(i).CheckState = CheckState.Checked Then
                TextList &= IIf(TextList = "", "", ",") & "'" & DirectCast(clbcKategorie.Items(i).Value, MyList).Tag & "'"
            End If
        Next

        If TextList = "" Then
            ' With no category checked, "1=2" replaces the whole WHERE, so the query returns no
            ' rows instead of every row.
            strWhereSuche = "1=2"
        Else
            strWhereSuche &= IIf(strWhereSuche = "", "", " AND ") & "T_KAT_ADRESS.TYP IN (" & TextList & ")"
        End If

        ' A non-empty strWhereIds discards every other condition (base, category and "1=2"), so
        ' the grid shows exactly the listed addresses.
        If strWhereIds <> "" Then
            strWhereSuche = ""
        End If


        ' COLOR is selected only when ColorSQL is set, because only then does the CR alias exist.
        ' strWhereIds is expected to start with a comma: ",5,7" becomes "ADR.ID IN ( 0,5,7)", and
        ' the leading 0 absorbs that comma.
        Dim strSql As String = SQLAdr("ADR.ID, ADR.NUMMER, ADR.MATCHCODE, ADR.KURZBEZEICHNUNG," & IIf(ColorSQL = "", "", "CAST((CASE WHEN CR.ID_ADR IS NULL THEN 0 ELSE 1 END) AS bit) AS COLOR,") & _
                                      "ADR.FIRMA," &
                                      "ADR_WBFBG.KURZBEZEICHNUNG AS ADR_WBFBG_KURZBEZEICHNUNG, " &
                                      "ADR.ANREDE," &
                                      "ADR.VORNAME,ADR.NAME," &
                                      "ADR.ORTTEIL, ADR.STRASSE, ADR.POSTFACH,ADR.PLZ,ADR.ORT," &
                                      "ADR.ID_T_NATIONEN, T_NATIONEN.KURZ_NATIO AS T_NATIONENKURZ_NATIO,T_NATIONEN.LANG AS T_NATIONENLANG," &
                                      "ADR.ID_T_BUNDESLAND, T_BUNDESLAND.KURZ AS T_BUNDESLANDKURZ, T_BUNDESLAND.LANG AS T_BUNDESLANDLANG,ADR.ID_T_LANDKREIS," &
                                      "T_LANDKREIS.NUMMER AS T_LANDKREISNUMMER, T_LANDKREIS.LANG AS T_LANDKREISLANG," &
                                      "ADR.BEMERKUNG," &
                                      "ADR.TELEFON,ADR.TELEFAX,ADR.MOBIL,ADR.EMAIL," &
                                      "ADR.ID_ACL_ORG,ACL_ORG.KURZ AS ACL_ORGKURZ,ACL_ORG.LANG AS ACL_ORGLANG," &
                                      "ADR.ID_ACL,ACL.KURZ AS ACLKURZ,ACL.LANG AS ACLLANG," &
                                      "USERS.KURZ AS USERSKURZ,ADR.DATUM,USERS_AND.KURZ AS USERS_ANDKURZ,ADR.DATUM_ANDERUNG," &
                                      "ADR.GUID, " &
                                      "ADR.STRASSE_LI,ADR.PLZ_LI,ADR.ORT_LI," &
                                      "ADR.ID_T_NATIONEN_LI, T_NATIONEN_LI.KURZ_NATIO AS T_NATIONEN_LIKURZ_NATIO, T_NATIONEN_LI.LANG AS T_NATIONEN_LILANG," &
                                      "ADR.INTERNET,ADR.SOCIALMEDIA,ADR.VOIP," &
                                      "ADR.GEBURTSDATUM," &
                                      "ADR.IST_BANKEINZUG_BEITRAG,ADR.IST_RECHNUNG_BEITRAG,ADR.IST_BANK_EINZUG,ADR.IST_BANK_UEBERW,ADR.IST_KLEINMENGEN," &
                                      "ADR.NL_GUID_WEBFIRMA," &
                                      "ADR.UNZULASSIG," &
                                      "ADR.ID_KONTO_DEBITOR, KONTO_DEBITOR.NUMMER AS KONTO_DEBITORNUMMER, KONTO_DEBITOR.LANG AS KONTO_DEBITORLANG," &
                                      "ADR.ID_KONTO_KREDITOR, KONTO_KREDITOR.NUMMER AS KONTO_KREDITORNUMMER, KONTO_KREDITOR.LANG AS KONTO_KREDITORLANG," &
                                      "ADR.FIBU_DEBITORKONTO, ADR.FIBU_KREDITORKONTO, ADR.LOGO, ADR.SKONTOTAGE1," &
                                      "ADR.SKONTO1, ADR.SKONTOTAGE2, ADR.SKONTO2, ADR.NETTOTAGE, ADR.LOGO, ADR.NAMENSZUSATZ ",
                                      strFromSuche, strWhereSuche & IIf(strWhereIds = "", "", IIf(strWhereSuche = "", "", " AND ") & " ADR.ID IN ( 0" & strWhereIds & ")"), "")

        ' Splits the SQL at the text of FROM fragment 24. Only when it occurs exactly twice (three
        ' parts, UBound = 2) is the second occurrence replaced by the literal "ADR". With parts
        ' P0, P1 and P2 the result is P0 & fragment & P1 & "ADR" & P2. One occurrence or more than
        ' two leaves the SQL unchanged.
        Dim strTabSql() As String = Split(strSql, GetFrom("ADR", 24, ""))

        If UBound(strTabSql) = 2 Then
            strSql = strTabSql(0) & GetFrom("ADR", 24, "") & strTabSql(1) & "ADR" & strTabSql(2)
        End If

        ' The grid is bound inside the Try, so #tmpADR still exists while the query runs; the DROP
        ' in Finally runs whether the query succeeds or fails.
        gcAdresse.DataSource = C_Data.Table(strSql)

        Finally
        If blnTmpADR Then C_Data.ExecuteSQL("DROP TABLE #tmpADR ")
        End Try

        '---------------------------------------------------------------
        'Define columns
        '---------------------------------------------------------------

        With gvAdresse
            ' The mapping is by field name, so the order of the select list does not matter. ID
            ' and COLOR stay hidden and cannot be moved. Every field with no Case here, such as
            ' the ID_ and LANG columns, is hidden but remains in the data source.
            For iCol = 0 To .Columns.Count - 1
                Select Case .Columns(iCol).FieldName
                    Case "ID" : .Columns(iCol).Caption = ColString("262") : .Columns(iCol).Visible = False : .Columns(iCol).OptionsColumn.AllowMove = False
                    Case "COLOR" : .Columns(iCol).Visible = False : .Columns(iCol).OptionsColumn.AllowMove = False
                    Case "NUMMER" : .Columns(iCol).Caption = ColString("1000")
                    Case "MATCHCODE" : .Columns(iCol).Caption = ColString("1002")
                    Case "KURZBEZEICHNUNG" : .Columns(iCol).Caption = ColString("1003")
                    Case "ADR_WBFBG_KURZBEZEICHNUNG" : .Columns(iCol).Caption = ColString("44")
                    Case "FIRMA" : .Columns(iCol).Caption = ColString("1004")
                    Case "ANREDE" : .Columns(iCol).Caption = ColString("1005")
                    Case "VORNAME" : .Columns(iCol).Caption = ColString("1006")
                    Case "NAME" : .Columns(iCol).Caption = ColString("1007")
                    Case "ORTTEIL" : .Columns(iCol).Caption = ColString("869")
                    Case "STRASSE" : .Columns(iCol).Caption = ColString("1008")
                    Case "POSTFACH" : .Columns(iCol).Caption = ColString("5077")
                    Case "PLZ" : .Columns(iCol).Caption = ColString("1009")
                    Case "ORT" : .Columns(iCol).Caption = ColString("1010")
                    Case "T_NATIONENKURZ_NATIO" : .Columns(iCol).Caption = ColString("1011")
                    Case "T_BUNDESLANDKURZ" : .Columns(iCol).Caption = ColString("1012")
                    Case "T_LANDKREISNUMMER" : .Columns(iCol).Caption = ColString("1013")
                    Case "BEMERKUNG" : .Columns(iCol).Caption = ColString("166")
                    Case "TELEFON" : .Columns(iCol).Caption = ColString("97")
                    Case "TELEFAX" : .Columns(iCol).Caption = ColString("98")
                    Case "MOBIL" : .Columns(iCol).Caption = ColString("99")
                    Case "EMAIL" : .Columns(iCol).Caption = ColString("100")
                    Case "ACL_ORGKURZ" : .Columns(iCol).Caption = ColString("91")
                    Case "ACLKURZ" : .Columns(iCol).Caption = ColString("90")
                    Case "USERSKURZ" : .Columns(iCol).Caption = ColString("60")
                    Case "DATUM" : .Columns(iCol).Caption = ColString("62")
                    Case "USERS_ANDKURZ" : .Columns(iCol).Caption = ColString("61")
                    Case "DATUM_ANDERUNG" : .Columns(iCol).Caption = ColString("63")
                    Case "GUID" : .Columns(iCol).Caption = ColString("1001")
                    Case "STRASSE_LI" : .Columns(iCol).Caption = ColString("86")
                    Case "PLZ_LI" : .Columns(iCol).Caption = ColString("87")
                    Case "ORT_LI" : .Columns(iCol).Caption = ColString("88")
                    Case "INTERNET" : .Columns(iCol).Caption = ColString("101")
                    Case "SOCIALMEDIA" : .Columns(iCol).Caption = ColString("102")
                    Case "VOIP" : .Columns(iCol).Caption = ColString("103")
                    Case "GEBURTSDATUM" : .Columns(iCol).Caption = ColString("104")
                    Case "IST_BANKEINZUG_BEITRAG" : .Columns(iCol).Caption = ColString("106")
                    Case "IST_RECHNUNG_BEITRAG" : .Columns(iCol).Caption = ColString("107")
                    Case "IST_BANK_EINZUG" : .Columns(iCol).Caption = ColString("108")
                    Case "IST_BANK_UEBERW" : .Columns(iCol).Caption = ColString("109")
                    Case "IST_KLEINMENGEN" : .Columns(iCol).Caption = ColString("110")
                    Case "NL_GUID_WEBFIRMA" : .Columns(iCol).Caption = ColString("111")
                    Case "UNZULASSIG" : .Columns(iCol).Caption = ColString("165")
                    Case "KONTO_DEBITORNUMMER" : .Columns(iCol).Caption = ColString("113")
                    Case "KONTO_KREDITORNUMMER" : .Columns(iCol).Caption = ColString("114")
                    Case "FIBU_DEBITORKONTO" : .Columns(iCol).Caption = ColString("115")
                    Case "FIBU_KREDITORKONTO" : .Columns(iCol).Caption = ColString("116")
                    Case "SKONTOTAGE1" : .Columns(iCol).Caption = ColString("118")
                    Case "SKONTO1" : .Columns(iCol).Caption = ColString("119")
                    Case "SKONTOTAGE2" : .Columns(iCol).Caption = ColString("120")
                    Case "SKONTO2" : .Columns(iCol).Caption = ColString("121")
                    Case "NETTOTAGE" : .Columns(iCol).Caption = ColString("122")
                    Case "NAMENSZUSATZ" : .Columns(iCol).Caption = ColString("1764")
                    Case Else : .Columns(iCol).Visible = False
                End Select
            Next
        End With

        ' Grouping is cleared so the row handles found below point to data rows, not group rows.
        gvAdresse.ClearGrouping()

        ' ForceInitialize makes the grid load the new data source now, so LocateByDisplayText
        ' below can find rows.
        gcAdresse.ForceInitialize()

        '---------------------------------------------------------------
        'Row selection
        '---------------------------------------------------------------

        If pSelId <> "" Then
            ' Runs from the last selected entry down to the first, so the indices still to be
            ' visited stay valid while the selection shrinks.
            For iRow = gvAdresse.SelectedRowsCount - 1 To 0 Step -1
                gvAdresse.UnselectRow(gvAdresse.GetSelectedRows()(iRow))
            Next

            ' pSelId is a comma-separated ID list. Each ID is looked up by display text in the ID
            ' column from row 0. Integer.MinValue means the ID is not in the result, and that ID
            ' is skipped. The last ID that is found becomes the focused row.
            Dim tabID() As String = Split(pSelId, ",")
            For i = 0 To UBound(tabID)
                Dim iRow As Integer = gvAdresse.LocateByDisplayText(0, gvAdresse.Columns("ID"), tabID(i))
                If iRow <> Integer.MinValue Then
                    gvAdresse.FocusedRowHandle = iRow
                    gvAdresse.SelectRow(iRow)
                End If
            Next
        End If


    End Sub

#End Region

End Class
