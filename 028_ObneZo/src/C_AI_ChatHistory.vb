' Persists assistant conversations in AI_CHAT_SESSION and AI_CHAT_MESSAGE for the current user and
' reads them back. SaveTurn receives the full message list and a set of messages already handled.
' It writes only new visible user/assistant texts. When the caller's id is still 0 it first
' creates a session and returns the new id through the ByRef argument. The title comes from the
' first answer's heading, or else from a cleaned-up first question, and the LDNR counter fixes the
' order that LoadMessages sorts by.
Imports LanviVo

Public Class C_AI_ChatHistory

    ' Füllphrasen die am Satzanfang abgezogen werden
    Private Shared ReadOnly FillerPrefixes As String() = {
        "kannst du mir bitte",
        "kannst du mir",
        "kannst du bitte",
        "kannst du",
        "könntest du bitte",
        "könntest du",
        "bitte zeige mir",
        "bitte zeig mir",
        "zeige mir bitte",
        "zeig mir bitte",
        "zeige mir",
        "zeig mir",
        "gib mir bitte",
        "gib mir",
        "ich möchte wissen",
        "ich will wissen",
        "sag mir bitte",
        "sag mir",
        "bitte",
        "hallo",
        "hi"
    }

    '===========================================================================
    ' Turn speichern (oder Session anlegen)
    '===========================================================================
    Public Shared Sub SaveTurn(ByRef pSessionId As Integer,
                              pSaved As HashSet(Of MidetorAI_Entity.ConversationMessage),
                              pMessages As List(Of MidetorAI_Entity.ConversationMessage))
        ' Any exception ends the call silently; a message added to pSaved before a failing insert
        ' is not offered again on a later call.
        Try
            If pMessages Is Nothing OrElse pMessages.Count = 0 Then Exit Sub
            If pSaved Is Nothing Then Exit Sub

            ' Noch nicht persistierte Nachrichten
            Dim lNew = pMessages.Where(Function(m) Not pSaved.Contains(m)).ToList()
            If lNew.Count = 0 Then Exit Sub

            ' relevante Kette ohne Provider-Meta?
            If Not lNew.Any(Function(m) IsConversational(m)) Then
                ' Meta-Only-Kette → nichts speichern
                For Each lMsg As MidetorAI_Entity.ConversationMessage In lNew
                    pSaved.Add(lMsg)
                Next
                Exit Sub
            End If

            ' Session anlegen falls noch keine
            If pSessionId = 0 Then
                pSessionId = CreateSession(BuildTitle(pMessages))
                If pSessionId = 0 Then Exit Sub
            End If

            ' The number is read once and only conversational messages use it: with stored rows
            ' 0–3 and new messages user, tool call, assistant, the user and assistant rows get
            ' LDNR 4 and 5.
            Dim lLdnr As Integer = NextLdnr(pSessionId)
            For Each lMsg As MidetorAI_Entity.ConversationMessage In lNew
                pSaved.Add(lMsg)
                If IsConversational(lMsg) Then
                    InsertMessage(pSessionId, lLdnr, lMsg)
                    lLdnr += 1
                End If
            Next

            UpdateSession(pSessionId)

        Catch lEx As Exception
            ' Chat-Verlauf ist nicht business-kritisch; Fehler werden ignoriert
        End Try
    End Sub

    ' nächste freie LDNR einer Session
    Private Shared Function NextLdnr(ByVal pSessionId As Integer) As Integer
        ' ISNULL(MAX,-1)+1 gives 0 for a session with no messages and MAX+1 otherwise, e.g. stored
        ' LDNRs 0, 1, 2 give 3.
        Dim lRes As Data.DataTable = C_AI_Dal.QueryTable(
            "SELECT ISNULL(MAX(LDNR),-1) + 1 FROM AI_CHAT_MESSAGE WHERE ID_AI_CHAT_SESSION = @ID",
            {C_AI_Dal.ParBindInt32("@ID", pSessionId)})
        If lRes Is Nothing OrElse lRes.Rows.Count = 0 OrElse IsDBNull(lRes.Rows(0)(0)) Then Return 0
        Return CInt(lRes.Rows(0)(0))
    End Function

    ' Chat-relevant = sichtbare user-/assistant-Nachrichten ohne Provider-Meta
    Private Shared Function IsConversational(ByVal pMessage As MidetorAI_Entity.ConversationMessage) As Boolean
        ' Role comparison is exact and case-sensitive; only "user" and "assistant" without tool
        ' data and with non-blank content are stored.
        If pMessage Is Nothing Then Return False
        If pMessage.HasToolCalls OrElse pMessage.HasToolResults Then Return False
        If pMessage.Role <> "user" AndAlso pMessage.Role <> "assistant" Then Return False
        Return Not String.IsNullOrWhiteSpace(pMessage.Content)
    End Function

    ' Titel: 1. Antwort-Überschrift -> sonst gereinigte Frage
    Private Shared Function BuildTitle(ByVal pMessages As List(Of MidetorAI_Entity.ConversationMessage)) As String
        ' Both candidates are cut to 120 characters by Shorten; an empty heading means use the
        ' question instead.
        Dim lHead As String = FirstAnswerHeading(pMessages)
        If lHead <> "" Then Return Shorten(lHead, 120)
        Return Shorten(CleanQuestion(FirstQuestion(pMessages)), 120)
    End Function

    ' 1. assistant-Nachricht: erste Markdown-Überschrift (#..####)
    Private Shared Function FirstAnswerHeading(ByVal pMessages As List(Of MidetorAI_Entity.ConversationMessage)) As String
        ' Only the first assistant message with text is examined: if it has no usable heading, the
        ' loop exits instead of checking later answers, and "" makes BuildTitle fall back.
        For Each lMsg As MidetorAI_Entity.ConversationMessage In pMessages
            If lMsg.Role = "assistant" AndAlso Not String.IsNullOrWhiteSpace(lMsg.Content) Then
                ' With Multiline, ^ and $ work per line, so the first line with up to three
                ' spaces, one to four #, whitespace and text is taken; "## **Umsatz nach Kunden**
                ' ##" captures "**Umsatz nach Kunden**", which the Replace calls reduce to "Umsatz
                ' nach Kunden".
                Dim lM As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(
                    lMsg.Content, "^\s{0,3}#{1,4}\s+(.+?)\s*#*\s*$",
                    System.Text.RegularExpressions.RegexOptions.Multiline)
                If Not lM.Success Then Exit For
                Dim lHead As String = lM.Groups(1).Value _
                    .Replace("**", "").Replace("*", "").Replace("`", "").Trim()
                ' A heading under 8 characters after stripping, e.g. "Antwort" with 7, falls back
                ' to the question.
                If lHead.Length < 8 Then Exit For
                Return lHead
            End If
        Next
        Return ""
    End Function

    ' 1. user-Nachricht, Kontext-Header ("[Kontext: ...]") überspringen
    Private Shared Function FirstQuestion(ByVal pMessages As List(Of MidetorAI_Entity.ConversationMessage)) As String
        ' Only the first user message counts. If it has several lines and the first starts with
        ' "[", like the "[Kontext: ...]" prefix from BuildTurnContext, only the second line is
        ' returned. Without a user message, "?" is returned.
        For Each lMsg As MidetorAI_Entity.ConversationMessage In pMessages
            If lMsg.Role = "user" Then
                Dim lLines() As String = If(lMsg.Content, "").Trim() _
                    .Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                If lLines.Length > 1 AndAlso lLines(0).StartsWith("[") Then
                    Return lLines(1).Trim()
                End If
                Return If(lMsg.Content, "").Trim()
            End If
        Next
        Return "?"
    End Function

    ' alles ab dem ersten Satzende abschneiden (entschärft mitgeschickte Texte)
    Private Shared Function FirstSentence(ByVal pText As String) As String
        Dim lT As String = If(pText, "").Trim()
        If lT = "" Then Return lT
        Dim lM As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(
            lT, "^(.{12,}?[\?!]|.{20,}?\.(?=\s+\p{Lu}|\s*$))")
        If lM.Success Then
            Dim lFirst As String = lM.Groups(1).Value.TrimEnd(" "c, "."c, "?"c, "!"c).Trim()
            ' Trimming can shorten a match; under 12 remaining characters, the whole text is used
            ' instead, without trailing spaces, dots, ? and !.
            If lFirst.Length >= 12 Then Return lFirst
        End If
        Return lT.TrimEnd(" "c, "."c, "?"c, "!"c)
    End Function

    ' erste Frage zum Titel reinigen: erster Satz, Füllphrasen abziehen,
    ' Auftragsverb ("zeigen, welche ...") und doppelte Leerzeichen weg
    Private Shared Function CleanQuestion(ByVal pText As String) As String
        ' "Hallo, kannst du mir bitte die Umsätze zeigen?" becomes "Hallo, kannst du mir bitte die
        ' Umsätze zeigen", then "kannst du mir bitte die Umsätze zeigen", then "die Umsätze
        ' zeigen", and finally "Die Umsätze zeigen".
        Dim lT As String = FirstSentence(pText)
        Dim lChanged As Boolean = True
        ' Passes repeat until none matches, so stacked fillers are removed one by one. Longer
        ' variants stand before their shorter prefixes in FillerPrefixes, and the first match
        ' wins, so "kannst du mir bitte" is removed whole.
        While lChanged AndAlso lT.Length > 0
            lChanged = False
            For Each lPrefix As String In FillerPrefixes
                ' A prefix is removed only if text follows and the next character is no letter or
                ' digit: "hi" stays in "Hinweise", and a lone "bitte" is kept.
                If lT.Length > lPrefix.Length AndAlso lT.StartsWith(lPrefix, StringComparison.OrdinalIgnoreCase) _
                    AndAlso Not Char.IsLetterOrDigit(lT.Chars(lPrefix.Length)) Then
                    ' Trailing separators are dropped so the next pass can match the following
                    ' phrase.
                    lT = lT.Substring(lPrefix.Length).TrimStart(" "c, ","c, ":"c, "-"c, "–"c)
                    lChanged = True
                    Exit For
                End If
            Next
        End While

        ' führendes Auftragsverb im Komma-Stil ("zeigen, welche ...")
        lT = System.Text.RegularExpressions.Regex.Replace(lT,
            "^(zeigen|sagen|erklären|erklaeren|auflisten|nennen|ausgeben|berechnen)\s*,\s*", "",
            System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        ' If stripping left nothing, e.g. "bitte," becomes "" after the comma trim, the original
        ' text is used; then whitespace runs collapse and the first character is upper-cased.
        If lT = "" Then lT = If(pText, "").Trim()
        lT = System.Text.RegularExpressions.Regex.Replace(lT, "\s+", " ").Trim()
        If lT.Length > 0 Then lT = Char.ToUpper(lT.Chars(0)) & lT.Substring(1)
        Return lT
    End Function

    ' Session-Liste / Titel / Historie kürzen: auf Wortgrenze + Ellipse
    Friend Shared Function Shorten(ByVal pText As String, ByVal pMax As Integer) As String
        Dim lT As String = If(pText, "").Trim()
        If lT.Length <= pMax Then Return lT
        Dim lCut As String = lT.Substring(0, pMax)
        Dim lSpace As Integer = lCut.LastIndexOf(" "c)
        ' The cut moves back to the last space only if it lies past half of pMax: "Umsatz pro
        ' Kunde und Monat" with pMax 10 gives "Umsatz pro", the space at index 6 exceeds 5, so the
        ' result is "Umsatz…".
        If lSpace > pMax \ 2 Then lCut = lCut.Substring(0, lSpace)
        Return lCut.TrimEnd(" "c, ","c, ";"c, "-"c, "–"c) & "…"
    End Function

    Private Shared Function CreateSession(ByVal pTitle As String) As Integer
        ' The insert and SCOPE_IDENTITY run as one batch through ExecuteReturningTable, which does
        ' not roll back, so the row persists and its id comes back as the only cell; 0 tells
        ' SaveTurn that creation failed.
        Dim lRes As Data.DataTable = C_AI_Dal.ExecuteReturningTable(
            "INSERT INTO AI_CHAT_SESSION (ID_USERS,ID_ACL,TITEL,DATUM,DATUM_LETZTE,PROVIDER,MODELL,TOKENS,ANZ_FRAGEN) " &
            "VALUES (@ID_USERS,@ID_ACL,@TITEL,GETDATE(),GETDATE(),@PROVIDER,@MODELL,0,0); " &
            "SELECT CAST(SCOPE_IDENTITY() AS int) AS ID",
            {C_AI_Dal.ParBindInt32("@ID_USERS", C_SharedData.ID_User),
             C_AI_Dal.ParBindInt32("@ID_ACL", C_SharedData.ID_ACL),
             C_AI_Dal.ParBindNVarCh("@TITEL", 200, pTitle),
             C_AI_Dal.ParBindNVarCh("@PROVIDER", 30, ProviderName()),
             C_AI_Dal.ParBindNVarCh("@MODELL", 60, ModelName())})
        If lRes Is Nothing OrElse lRes.Rows.Count = 0 OrElse IsDBNull(lRes.Rows(0)(0)) Then Return 0
        Return CInt(lRes.Rows(0)(0))
    End Function

    Private Shared Sub InsertMessage(ByVal pSessionId As Integer, ByVal pLdnr As Integer,
                                     ByVal pMessage As MidetorAI_Entity.ConversationMessage)
        ' A missing role or content is stored as "" and a missing token count as 0.
        C_AI_Dal.ExecuteSQL(
            "INSERT INTO AI_CHAT_MESSAGE (ID_AI_CHAT_SESSION,LDNR,ROLLE,TEXT,TOKENS,DATUM) " &
            "VALUES (@ID_SESSION,@LDNR,@ROLLE,@TEXT,@TOKENS,GETDATE())",
            {C_AI_Dal.ParBindInt32("@ID_SESSION", pSessionId),
             C_AI_Dal.ParBindInt32("@LDNR", pLdnr),
             C_AI_Dal.ParBindNVarCh("@ROLLE", 20, If(pMessage.Role, "")),
             C_AI_Dal.ParBindNVarChMax("@TEXT", If(pMessage.Content, "")),
             C_AI_Dal.ParBindInt32("@TOKENS", If(pMessage.TokensUsed.HasValue, pMessage.TokensUsed.Value, 0))})
    End Sub

    ' Zähler/Zeitstempel der Session nachziehen (Liste = Quelle der Wahrheit)
    Private Shared Sub UpdateSession(ByVal pSessionId As Integer)
        ' Counters are recomputed from the message rows instead of incremented, so they always
        ' match what is stored; ANZ_FRAGEN counts user rows only.
        C_AI_Dal.ExecuteSQL(
            "UPDATE AI_CHAT_SESSION SET DATUM_LETZTE = GETDATE(), " &
            "ANZ_FRAGEN = (SELECT COUNT(*) FROM AI_CHAT_MESSAGE WHERE ID_AI_CHAT_SESSION = @ID AND ROLLE = 'user'), " &
            "TOKENS = (SELECT ISNULL(SUM(TOKENS),0) FROM AI_CHAT_MESSAGE WHERE ID_AI_CHAT_SESSION = @ID) " &
            "WHERE ID = @ID",
            {C_AI_Dal.ParBindInt32("@ID", pSessionId)})
    End Sub

    '===========================================================================
    ' Lesen
    '===========================================================================
    Public Shared Function LoadSessions(Optional ByVal pMax As Integer = 200) As Data.DataTable
        ' Limited to the current user's sessions, newest activity first.
        Return C_AI_Dal.QueryTable(
            "SELECT TOP (@MAX) ID, TITEL, DATUM, DATUM_LETZTE, ANZ_FRAGEN, TOKENS, PROVIDER, MODELL " &
            "FROM AI_CHAT_SESSION WHERE ID_USERS = @ID_USERS ORDER BY DATUM_LETZTE DESC",
            {C_AI_Dal.ParBindInt32("@MAX", pMax),
             C_AI_Dal.ParBindInt32("@ID_USERS", C_SharedData.ID_User)})
    End Function

    Public Shared Function LoadMessages(ByVal pSessionId As Integer) As List(Of MidetorAI_Entity.ConversationMessage)
        Dim lResult As New List(Of MidetorAI_Entity.ConversationMessage)
        ' The join limits results to sessions of the current user, so a foreign session id yields
        ' an empty list; LDNR order restores the saved sequence.
        Dim lTable As Data.DataTable = C_AI_Dal.QueryTable(
            "SELECT m.ROLLE, m.TEXT, m.TOKENS FROM AI_CHAT_MESSAGE m " &
            "INNER JOIN AI_CHAT_SESSION s ON s.ID = m.ID_AI_CHAT_SESSION " &
            "WHERE m.ID_AI_CHAT_SESSION = @ID AND s.ID_USERS = @ID_USERS ORDER BY m.LDNR",
            {C_AI_Dal.ParBindInt32("@ID", pSessionId),
             C_AI_Dal.ParBindInt32("@ID_USERS", C_SharedData.ID_User)})
        If lTable Is Nothing Then Return lResult
        For Each lRow As Data.DataRow In lTable.Rows
            Dim lMsg As New MidetorAI_Entity.ConversationMessage(CStr(lRow("ROLLE")), CStr(lRow("TEXT")))
            ' Only positive counts are restored, so a stored 0 comes back as an unset TokensUsed.
            If Not IsDBNull(lRow("TOKENS")) AndAlso CInt(lRow("TOKENS")) > 0 Then lMsg.TokensUsed = CInt(lRow("TOKENS"))
            lResult.Add(lMsg)
        Next
        Return lResult
    End Function

    Public Shared Sub DeleteSession(ByVal pSessionId As Integer)
        ' Messages are deleted before the session row; both statements check the owner, so a
        ' foreign id deletes nothing.
        C_AI_Dal.ExecuteSQL(
            "DELETE FROM AI_CHAT_MESSAGE WHERE ID_AI_CHAT_SESSION IN " &
            "(SELECT ID FROM AI_CHAT_SESSION WHERE ID = @ID AND ID_USERS = @ID_USERS)",
            {C_AI_Dal.ParBindInt32("@ID", pSessionId),
             C_AI_Dal.ParBindInt32("@ID_USERS", C_SharedData.ID_User)})
        C_AI_Dal.ExecuteSQL("DELETE FROM AI_CHAT_SESSION WHERE ID = @ID AND ID_USERS = @ID_USERS",
                            {C_AI_Dal.ParBindInt32("@ID", pSessionId),
                             C_AI_Dal.ParBindInt32("@ID_USERS", C_SharedData.ID_User)})
    End Sub

    Private Shared Function ProviderName() As String
        Try
            ' A configuration error yields "" so session creation still goes ahead.
            Return MidetorAI_Service.AIConfig.Instance.GetProviderDisplayName()
        Catch
            Return ""
        End Try
    End Function

    Private Shared Function ModelName() As String
        Try
            Dim lCfg As MidetorAI_Service.AIConfig = MidetorAI_Service.AIConfig.Instance
            ' The model column takes the config field that belongs to the selected provider type;
            ' any other type stores "".
            Select Case lCfg.SelectedProvider
                Case MidetorAI_Entity.AIProviderType.Gallebex
                    Return lCfg.GallebexModel
                Case MidetorAI_Entity.AIProviderType.OpenAI
                    Return lCfg.OpenAIModel
                Case MidetorAI_Entity.AIProviderType.AzureOpenAI
                    Return lCfg.AzureDeploymentName
                Case Else
                    Return ""
            End Select
        Catch
            Return ""
        End Try
    End Function

End Class
