' Writes one LOG_EVENTS row per tool call. The action is AI_TOOL: plus the tool name, with :module
' appended when a module is given, and the info JSON holds the caller's fields plus ok and ms. Any
' exception, including a database failure, is swallowed, so auditing never changes the outcome of
' the tool call.
Imports Newtonsoft.Json.Linq

Friend Class C_AI_ToolAudit

    Private Const PROGRAMM_NAME As String = "ObneZo AI"

    Public Shared Sub Log(pUserKurz As String, pToolName As String, pModuleKey As String,
                          pIsSuccess As Boolean, pDurationMs As Long, pInfo As JObject)
        Try
            Dim mAktion = "AI_TOOL:" & pToolName
            If Not String.IsNullOrEmpty(pModuleKey) Then mAktion &= ":" & pModuleKey
            ' The action is cut to 100 characters and the info to 3000, matching the lengths bound
            ' for AKTION and INFO.
            If mAktion.Length > 100 Then mAktion = mAktion.Substring(0, 100)

            Dim mInfoObj = New JObject(pInfo)
            mInfoObj("ok") = pIsSuccess
            mInfoObj("ms") = pDurationMs
            Dim mInfoJson = mInfoObj.ToString(Newtonsoft.Json.Formatting.None)
            If mInfoJson.Length > 3000 Then mInfoJson = mInfoJson.Substring(0, 3000)

            C_AI_Dal.ExecuteSQL("INSERT INTO LOG_EVENTS (DATUM, BENUTZER, PROGRAMMNAME, AKTION, INFO) " &
                       "VALUES (GETDATE(), @BENUTZER, @PROGRAMMNAME, @AKTION, @INFO)",
                       {
                           C_AI_Dal.ParBindNVarCh("@BENUTZER", 50, If(pUserKurz, "")),
                           C_AI_Dal.ParBindNVarCh("@PROGRAMMNAME", 50, PROGRAMM_NAME),
                           C_AI_Dal.ParBindNVarCh("@AKTION", 100, mAktion),
                           C_AI_Dal.ParBindNVarCh("@INFO", 3000, mInfoJson)
                       })
        Catch ex As Exception
            ' Audit ist optional - Fehler ignorieren
        End Try
    End Sub

End Class
