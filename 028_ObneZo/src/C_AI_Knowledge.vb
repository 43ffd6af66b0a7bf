' Reads and writes knowledge articles in AI_KNOWLEDGE through C_AI_Dal, picking the text language
' from C_Loc.Language. Text-returning queries build their column through TextExpr, and
' single-article results are cut to MAX_ZEICHEN by Kuerzen. Read methods catch every exception and
' return an empty DataTable or ("", "", False), so callers cannot tell an error from no match.
' SaveGeneriert either updates an existing row directly or resolves the GLOSSAR category through
' KategorieId and inserts through Save.
Imports Microsoft.Data.SqlClient
Imports MidetorLocCore

Public Class C_AI_Knowledge

    ''' <summary>
    ''' Limit on the characters of article text returned by GetArticle and GetArticleForMeldung
    ''' before the truncation marker is appended.
    ''' </summary>
    Private Const MAX_ZEICHEN As Integer = 8000

    Private Shared Function LangSuffix() As String
        ' A null language counts as "DE". "EN" maps to the GB column suffix, for example "en"
        ' becomes "EN" and then "GB". Any other unknown code falls back to DE, so only three
        ' suffixes can ever come out.
        Select Case UCase(If(C_Loc.Language, "DE"))
            Case "GB", "EN" : Return "GB"
            Case "FR" : Return "FR"
            Case Else : Return "DE"
        End Select
    End Function

    Private Shared Function Kuerzen(ByVal pText As String) As String
        ' Null gives "", and exactly 8000 characters pass unchanged. A 9000-character text becomes
        ' its first 8000 characters plus a line break and the marker, so the result is longer than
        ' MAX_ZEICHEN.
        If String.IsNullOrEmpty(pText) OrElse pText.Length <= MAX_ZEICHEN Then Return If(pText, "")
        Return pText.Substring(0, MAX_ZEICHEN) & vbCrLf & "[... gekürzt]"
    End Function

    Private Shared Function TextExpr() As String
        Dim lS As String = LangSuffix()
        ' Customer text wins over fixed text. For non-German languages German is the last
        ' fallback, for example FR gives COALESCE(TEXT_CUST_FR, TEXT_FIX_FR, TEXT_CUST_DE,
        ' TEXT_FIX_DE). Only LangSuffix values are interpolated.
        If lS = "DE" Then Return "COALESCE(TEXT_CUST_DE, TEXT_FIX_DE)"
        Return $"COALESCE(TEXT_CUST_{lS}, TEXT_FIX_{lS}, TEXT_CUST_DE, TEXT_FIX_DE)"
    End Function

    ''' <summary>Suche anhand von Volltext in Title, Tags, Key. Ergebnis enthält KEIN Artikeltext.</summary>
    Public Shared Function Search(ByVal pTerm As String, Optional ByVal pTop As Integer = 20) As DataTable
        Try
            ' Out-of-range values reset to 20 rather than being capped, so pTop = 80 yields 20
            ' rows, not 50.
            If pTop <= 0 OrElse pTop > 50 Then pTop = 20
            ' The term is wrapped in % for substring matching, and a null term gives "%%", which
            ' matches every row. Articles without a category sort last through LDNR 9999.
            Return C_AI_Dal.QueryTable(
                $"SELECT TOP ({pTop}) K.TOPIC_KEY, T.KURZ AS TYP, K.NODE_TAG, K.TITEL, K.TAGS " &
                "FROM AI_KNOWLEDGE K LEFT JOIN T_AI_KAT T ON T.ID = K.ID_T_AI_KAT " &
                "WHERE K.UNZULASSIG = 0 " &
                "AND (K.TITEL LIKE @TERM OR K.TAGS LIKE @TERM OR K.TOPIC_KEY LIKE @TERM) " &
                "ORDER BY ISNULL(T.LDNR,9999), K.TITEL",
                C_AI_Dal.ParBindNVarCh("@TERM", 200, "%" & pTerm & "%"))
        Catch ex As Exception
            ' Errors yield a table without columns.
            Return New DataTable
        End Try
    End Function

    ''' <summary>Artikel, die immer mitgegeben werden sollen (IST_IMMER_IM_PROMPT = 1).
    ''' Ergebnis enthält sprachabhängigen Text.</summary>
    Public Shared Function GetPromptArticles() As DataTable
        Try
            ' Returns every non-excluded always-in-prompt article with localized, untruncated
            ' text, sorted by topic key.
            Return C_AI_Dal.QueryTable(
                $"SELECT TOPIC_KEY, TITEL, {TextExpr()} AS TEXT_LOC FROM AI_KNOWLEDGE " &
                "WHERE UNZULASSIG = 0 AND IST_IMMER_IM_PROMPT = 1 " &
                "ORDER BY TOPIC_KEY", 30)
        Catch ex As Exception
            Return New DataTable
        End Try
    End Function

    ''' <summary>Zählt bei jedem echten Abruf (recall_content) einen Aufruf hoch.</summary>
    Private Shared Sub ZaehleAufruf(ByVal pTopicKey As String)
        Try
            ' ISNULL lets a counter that was never set start at 1 and also stamps the last recall
            ' time.
            C_AI_Dal.ExecuteSQL(
                "UPDATE AI_KNOWLEDGE SET ANZ_AUFRUFE = ISNULL(ANZ_AUFRUFE,0) + 1, " &
                "DATUM_LETZTER_AUFRUF = GETDATE() WHERE TOPIC_KEY = @KEY",
                C_AI_Dal.ParBindNVarCh("@KEY", 50, If(pTopicKey, "")))
        Catch ex As Exception
            ' Aufruf-Zählung ist optional — Fehler ignorieren
        End Try
    End Sub

    ''' <summary>Artikel per Topic-Key abrufen — sprachabhängiger Text.</summary>
    Public Shared Function GetArticle(ByVal pTopicKey As String) As (Titel As String, Text As String, Found As Boolean)
        Try
            Dim lDT As DataTable = C_AI_Dal.QueryTable(
                $"SELECT TITEL, {TextExpr()} AS TEXT_LOC FROM AI_KNOWLEDGE " &
                "WHERE UNZULASSIG = 0 AND TOPIC_KEY = @KEY",
                C_AI_Dal.ParBindNVarCh("@KEY", 50, If(pTopicKey, "")))
            ' Only a found, non-excluded article is counted, so failed lookups never touch the
            ' counter.
            If lDT.Rows.Count > 0 Then
                ZaehleAufruf(pTopicKey)
                ' Only the first row is used. A null localized text becomes "" before truncation.
                Return (lDT.Rows(0)("TITEL").ToString,
                        Kuerzen(If(IsDBNull(lDT.Rows(0)("TEXT_LOC")), "", lDT.Rows(0)("TEXT_LOC").ToString)),
                        True)
            End If
        Catch ex As Exception
        End Try
        ' Reached both for no match and after an exception.
        Return ("", "", False)
    End Function

    ''' <summary>Alle Themen, die sich auf einen NODE_TAG beziehen — für gezielte Nachschlage-Empfehlung.
    ''' Ergebnis ohne Artikeltext.</summary>
    Public Shared Function GetArticlesForNode(ByVal pNodeTag As String) As DataTable
        Try
            ' Exact tag match. A null tag becomes "", which matches only rows storing an empty
            ' string, not NULL.
            Return C_AI_Dal.QueryTable(
                "SELECT K.TOPIC_KEY, T.KURZ AS TYP, K.TITEL " &
                "FROM AI_KNOWLEDGE K LEFT JOIN T_AI_KAT T ON T.ID = K.ID_T_AI_KAT " &
                "WHERE K.UNZULASSIG = 0 AND K.NODE_TAG = @TAG " &
                "ORDER BY ISNULL(T.LDNR,9999), K.TITEL",
                C_AI_Dal.ParBindNVarCh("@TAG", 50, If(pNodeTag, "")))
        Catch ex As Exception
            Return New DataTable
        End Try
    End Function

    ''' <summary>Alle Artikel abrufen — sprachabhängig via Tabellenfunktion.</summary>
    Public Shared Function GetAll() As DataTable
        Try
            ' The stored procedure receives the two-letter suffix from LangSuffix.
            Return C_AI_Dal.QueryTable(
                "EXEC dbo.midetor_AI_KNOWLEDGE_DATA_SEL @pSprache",
                C_AI_Dal.ParBindNVarCh("@pSprache", 2, LangSuffix()))
        Catch ex As Exception
            Return New DataTable
        End Try
    End Function

    ''' <summary>Alle Kategorien für Dropdown — sprachabhängig via Tabellenfunktion.</summary>
    Public Shared Function GetKategorien() As DataTable
        Try
            Return C_AI_Dal.QueryTable(
                "EXEC dbo.midetor_T_AI_KAT_SEL @pSprache",
                C_AI_Dal.ParBindNVarCh("@pSprache", 2, LangSuffix()))
        Catch ex As Exception
            Return New DataTable
        End Try
    End Function

    ''' <summary>Artikel speichern (neu oder Update). Gibt die ID zurück.</summary>
    Public Shared Function Save(ByVal pId As Integer, ByVal pTopicKey As String, ByVal pIdKategorie As Integer,
                                ByVal pNodeTag As String, ByVal pTitel As String, ByVal pTags As String,
                                ByVal pTextFixDe As String, ByVal pTextCustDe As String,
                                ByVal pUnzulassig As Boolean, ByVal pImmerImPrompt As Boolean,
                                ByRef pErrText As String) As Integer
        Try
            ' One parameter array serves both insert and update. Nulls are replaced by "" before
            ' binding.
            Dim lPar As SqlParameter() = {
                C_AI_Dal.ParBindNVarCh("@TOPIC_KEY", 50, If(pTopicKey, "")),
                C_AI_Dal.ParBindInt32("@ID_T_AI_KAT", pIdKategorie),
                C_AI_Dal.ParBindNVarCh("@NODE_TAG", 50, If(pNodeTag, "")),
                C_AI_Dal.ParBindNVarCh("@TITEL", 200, If(pTitel, "")),
                C_AI_Dal.ParBindNVarCh("@TAGS", 400, If(pTags, "")),
                C_AI_Dal.ParBindNVarCh("@TEXT_FIX_DE", -1, If(pTextFixDe, "")),
                C_AI_Dal.ParBindNVarCh("@TEXT_CUST_DE", -1, If(pTextCustDe, "")),
                C_AI_Dal.ParBindInt32("@UNZULASSIG", If(pUnzulassig, 1, 0)),
                C_AI_Dal.ParBindInt32("@IST_IMMER_IM_PROMPT", If(pImmerImPrompt, 1, 0))}

            ' ID 0 means a new article. In the update branch NULLIF turns empty NODE_TAG, TAGS and
            ' TEXT_CUST_DE into NULL, while TITEL and TEXT_FIX_DE keep empty strings.
            If pId = 0 Then
                ' INS gibt alle Spalten zurück → ExecuteReturningTable nötig
                Dim lDT As DataTable = C_AI_Dal.ExecuteReturningTable(
                    "EXEC dbo.midetor_AI_KNOWLEDGE_INS @TOPIC_KEY, @ID_T_AI_KAT, @NODE_TAG, @TITEL, @TAGS, " &
                    "@TEXT_FIX_DE, @TEXT_CUST_DE, @UNZULASSIG, @IST_IMMER_IM_PROMPT", lPar)
                ' The new ID comes from the first returned row, and 0 signals that nothing came
                ' back.
                If lDT.Rows.Count > 0 Then Return CInt(lDT.Rows(0)("ID"))
                Return 0
            Else
                ' UPD ist DML — nur ausführen, ID bekannt
                C_AI_Dal.ExecuteSQL(
                    "UPDATE AI_KNOWLEDGE SET TOPIC_KEY = @TOPIC_KEY, ID_T_AI_KAT = @ID_T_AI_KAT, " &
                    "NODE_TAG = NULLIF(@NODE_TAG,''), TITEL = @TITEL, TAGS = NULLIF(@TAGS,''), " &
                    "TEXT_FIX_DE = @TEXT_FIX_DE, TEXT_CUST_DE = NULLIF(@TEXT_CUST_DE,''), " &
                    "UNZULASSIG = @UNZULASSIG, IST_IMMER_IM_PROMPT = @IST_IMMER_IM_PROMPT " &
                    "WHERE ID = " & pId,
                    lPar)
                ' Returns pId whether or not a row was actually updated.
                Return pId
            End If
        Catch ex As Exception
            ' Only exceptions set pErrText. A failed insert that returns no row also gives 0 but
            ' leaves the error text untouched.
            pErrText = ex.Message
            Return 0
        End Try
    End Function

    ''' <summary>Ermittelt die ID der Kategorie anhand des Kurznamens.</summary>
    Private Shared Function KategorieId(ByVal pKurz As String) As Integer
        Try
            Dim lDT As DataTable = C_AI_Dal.QueryTable(
                "SELECT ID FROM T_AI_KAT WHERE KURZ = @KURZ",
                C_AI_Dal.ParBindNVarCh("@KURZ", 20, If(pKurz, "")))
            ' 0 stands for both an unknown short name and a query error.
            If lDT.Rows.Count > 0 Then Return CInt(lDT.Rows(0)("ID"))
        Catch ex As Exception
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Speichert einen Fakt, den Clara via save_knowledge_fact gespeichert hat.
    ''' Legt ihn als Glossar-Eintrag ab (KURZ='GLOSSAR'); ein vorhandener Eintrag
    ''' mit demselben TOPIC_KEY wird überschrieben.
    ''' </summary>
    Friend Shared Function SaveGeneriert(ByVal pTopicKey As String, ByVal pTitel As String,
                                         ByVal pTags As String, ByVal pText As String) As Boolean
        ' The lookup ignores UNZULASSIG, so an excluded article with the same key is updated
        ' rather than duplicated.
        Try
            ' Existiert der Key bereits?
            Dim lDT As DataTable = C_AI_Dal.QueryTable(
                "SELECT ID, TITEL, TEXT_FIX_DE FROM AI_KNOWLEDGE WHERE TOPIC_KEY = @KEY",
                C_AI_Dal.ParBindNVarCh("@KEY", 50, If(pTopicKey, "")))
            If lDT.Rows.Count > 0 Then
                ' Nur aktualisieren, wenn sich Titel oder Text ändern
                Dim lAltText As String = If(IsDBNull(lDT.Rows(0)("TEXT_FIX_DE")), "", lDT.Rows(0)("TEXT_FIX_DE").ToString)
                Dim lAltTitel As String = If(IsDBNull(lDT.Rows(0)("TITEL")), "", lDT.Rows(0)("TITEL").ToString)
                ' Only title and text are compared, so a change to the tags alone is not written.
                If lAltText = pText AndAlso lAltTitel = pTitel Then Return True
                ' Category, node tag and flags stay as they were. Only title, tags and fixed
                ' German text are overwritten.
                C_AI_Dal.ExecuteSQL(
                    "UPDATE AI_KNOWLEDGE SET TITEL = @TITEL, TAGS = @TAGS, TEXT_FIX_DE = @TEXT WHERE ID = @ID",
                    C_AI_Dal.ParBindNVarCh("@TITEL", 200, pTitel),
                    C_AI_Dal.ParBindNVarCh("@TAGS", 400, pTags),
                    C_AI_Dal.ParBindNVarChMax("@TEXT", pText),
                    C_AI_Dal.ParBindInt32("@ID", CInt(lDT.Rows(0)("ID"))))
                Return True
            End If

            ' Neu anlegen — Kategorie Glossar
            Dim lIdKat As Integer = KategorieId("GLOSSAR")
            ' Without a GLOSSAR category nothing is inserted.
            If lIdKat = 0 Then Return False
            Dim lErr As String = ""
            ' New facts get no node tag, the text as fixed German text, no customer text, and both
            ' flags off. Success means Save returned an ID above 0.
            Return Save(0, pTopicKey, lIdKat, "", pTitel, pTags, pText, "", False, False, lErr) > 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Findet einen Artikel anhand der Meldungsnummer im TAGS-Feld (z.B. "MK0090").
    ''' Liefert den sprachabhängigen Text.</summary>
    Public Shared Function GetArticleForMeldung(ByVal pMeldungNummer As String) As (Titel As String, Text As String, Found As Boolean)
        Try
            ' Spaces are removed and TAGS is framed with commas, so "MK0090, MK0091" becomes
            ' ",MK0090,MK0091,", which matches "%,MK0090,%" but not "MK009". Unlike GetArticle, no
            ' recall is counted.
            Dim lDT As DataTable = C_AI_Dal.QueryTable(
                $"SELECT TITEL, {TextExpr()} AS TEXT_LOC FROM AI_KNOWLEDGE " &
                "WHERE UNZULASSIG = 0 AND N',' + REPLACE(ISNULL(TAGS,N''),N' ',N'') + N',' LIKE N'%,' + @NUMMER + N',%'",
                C_AI_Dal.ParBindNVarCh("@NUMMER", 10, If(pMeldungNummer, "")))
            If lDT.Rows.Count > 0 Then
                Return (lDT.Rows(0)("TITEL").ToString,
                        Kuerzen(If(IsDBNull(lDT.Rows(0)("TEXT_LOC")), "", lDT.Rows(0)("TEXT_LOC").ToString)),
                        True)
            End If
        Catch ex As Exception
        End Try
        ' Same ambiguous result for no match and for an error.
        Return ("", "", False)
    End Function

End Class
