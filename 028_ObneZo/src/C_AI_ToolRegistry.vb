' Holds named tools with their definitions and async handlers, and runs a model's tool call
' against them. ExecuteAsync builds the user context from shared session values, parses the input
' JSON, awaits the handler and caps the size of its result. Unknown names, bad JSON and handler
' exceptions become error results instead of being thrown. Every finished call, success or error,
' is logged through C_AI_ToolAudit, while cancellation is rethrown and skips that log.
Imports System.Collections.Concurrent

Imports Newtonsoft.Json.Linq

Imports LanviVo.C_Optionen
Imports LanviVo.C_SharedData
Imports MidetorLocCore.C_Loc
Imports ObneZo.MidetorAI_Entity

'Kontext (User, ACL) wird automatisch befüllt - nicht vom LLM übergeben
Public Class C_AI_ToolContext
    Public ReadOnly Property ID_User As Integer
    Public ReadOnly Property ID_ACL As Integer
    Public ReadOnly Property UserKurz As String

    Public Sub New(pIdUser As Integer, pIdAcl As Integer, pUserKurz As String)
        ID_User = pIdUser
        ID_ACL = pIdAcl
        UserKurz = pUserKurz
    End Sub
End Class

Public Class C_AI_ToolRegistry

    Private ReadOnly m_Tools As New Dictionary(Of String, (Def As AIToolDefinition,
                                                           Handler As Func(Of JObject, C_AI_ToolContext, Threading.CancellationToken, Task(Of String))))
    Private ReadOnly m_MaxResultChars As Integer

    Public Sub New()
        Dim mMaxKb = GetNumber("AI_TOOLS_MAX_RESULT_KB")
        ' A setting at or below zero falls back to 64, so the default cap is 64 * 1024 = 65536
        ' characters.
        If mMaxKb <= 0 Then mMaxKb = 64
        m_MaxResultChars = mMaxKb * 1024
    End Sub

    Public Sub RegisterTool(pDefinition As AIToolDefinition,
                            pHandler As Func(Of JObject, C_AI_ToolContext, Threading.CancellationToken, Task(Of String)))
        ' Registering a name again replaces the earlier definition and handler.
        m_Tools(pDefinition.Name) = (pDefinition, pHandler)
    End Sub

    Public Function GetDefinitions() As List(Of AIToolDefinition)
        Return m_Tools.Values.Select(Function(t) t.Def).ToList()
    End Function

    ''' <summary>
    ''' Reads the module field for the audit row only; blank or unparsable input yields an empty key
    ''' rather than an error.
    ''' </summary>
    Private Shared Function ExtractModuleKey(pInputJson As String) As String
        Try
            If String.IsNullOrWhiteSpace(pInputJson) Then Return ""
            Dim mInputObj = JObject.Parse(pInputJson)
            Return If(mInputObj("module") IsNot Nothing, mInputObj("module").ToString(), "")
        Catch
            Return ""
        End Try
    End Function

    Public Async Function ExecuteAsync(pCall As AIToolCall, pCt As Threading.CancellationToken) As Task(Of AIToolResult)
        Dim mCtx = New C_AI_ToolContext(ID_User, ID_ACL, User_Kurz)
        Dim mName = If(pCall.Name, "")
        Dim mSw = Stopwatch.StartNew()
        Dim mResult As AIToolResult = Nothing

        If Not m_Tools.ContainsKey(mName) Then
            mResult = New AIToolResult(pCall.Id, MeldungText("FE-AI-07{" & mName & "}"), True)
        Else
            Try
                Dim mInputObj As JObject = Nothing
                Try
                    ' Blank input becomes an empty object, so handlers receive a JObject instead
                    ' of Nothing; a parse failure sets an error result and the handler is skipped.
                    mInputObj = If(String.IsNullOrWhiteSpace(pCall.InputJson), New JObject(), JObject.Parse(pCall.InputJson))
                Catch ex As Exception
                    mResult = New AIToolResult(pCall.Id, MeldungText("FE-AI-06{" & mName & "}{JSON: " & ex.Message & "}"), True)
                End Try

                If mResult Is Nothing Then
                    Dim mContent = Await m_Tools(mName).Handler(mInputObj, mCtx, pCt)
                    If mContent IsNot Nothing AndAlso mContent.Length > m_MaxResultChars Then
                        ' Truncation counts characters, and the marker is appended after the cut,
                        ' so the returned text can exceed the cap by the marker's length.
                        mContent = mContent.Substring(0, m_MaxResultChars) & vbCrLf & "[... Ergebnis gekürzt ...]"
                    End If
                    mResult = New AIToolResult(pCall.Id, If(mContent, ""), False)
                End If
            Catch ex As OperationCanceledException
                Throw
            Catch ex As Exception
                mResult = New AIToolResult(pCall.Id, MeldungText("FE-AI-06{" & mName & "}{" & ex.Message & "}"), True)
            End Try
        End If

        mSw.Stop()
        Dim mInfo As New JObject() From {{"idUser", mCtx.ID_User}}
        If mResult.IsError Then
            Dim mErrShort = If(mResult.Content, "")
            ' Only the first 400 characters of an error text go into the audit info.
            If mErrShort.Length > 400 Then mErrShort = mErrShort.Substring(0, 400)
            mInfo("err") = mErrShort
        End If
        C_AI_ToolAudit.Log(mCtx.UserKurz, mName, ExtractModuleKey(pCall.InputJson), Not mResult.IsError, mSw.ElapsedMilliseconds, mInfo)

        Return mResult
    End Function

End Class
