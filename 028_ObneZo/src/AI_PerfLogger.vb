' Records per-question token counts and latency for one form as semicolon-separated rows in a CSV
' file on the user's desktop. The constructor picks a timestamped file name and writes the header
' row. Log appends one row per question, and LogSessionSummary appends a totals row and then opens
' the file. All three do work only when _bolLog is True, and _filePath is set only in that case,
' so the two logging methods rely on the constructor having run under the same flag.
Imports System.IO

Public Class AI_PerfLogger

    Private ReadOnly _filePath As String
    Private ReadOnly _formularName As String
    ''' <summary>
    ''' Master switch fixed at construction; while it is False no file is created, _filePath stays
    ''' Nothing and both logging methods return without doing anything.
    ''' </summary>
    Private ReadOnly _bolLog As Boolean = False

    Public Sub New(formularName As String)
        _formularName = formularName

        If _bolLog Then

            ' The yyyyMMdd_HHmmss stamp gives each logger created in a different second its own
            ' file.
            Dim sessionFile = $"AI_Perf_{formularName}_{Date.Now:yyyyMMdd_HHmmss}.csv"
            _filePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), sessionFile)

            ' Header
            File.WriteAllText(_filePath,
            "Cas;Formular;Otazka_Nr;" &
            "Prompt_Tokeny;Completion_Tokeny;Total_Tokeny;" &
            "Latencia_ms;Otazka_Text" & Environment.NewLine,
            Text.Encoding.UTF8)
        End If
    End Sub

    ''' <summary>
    ''' Values are written in the same order as the header columns, so any new column must be added
    ''' in both places.
    ''' </summary>
    Public Sub Log(questionNr As Integer,
           promptTokens As Integer,
           completionTokens As Integer,
           totalTokens As Integer,
           latencyMs As Long,
           questionText As String)
        If _bolLog Then
            ' Any failure, including a Nothing questionText, which throws on .Length, only drops
            ' that row.
            Try
                ' Krátim otázku na 50 znakov pre prehľadnosť
                Dim shortQuestion As String = If(questionText.Length > 50,
                                          questionText.Substring(0, 50) & "...",
                                          questionText)
                ' Sanitizujeme bodkočiarky (prekážajú CSV)
                shortQuestion = shortQuestion.Replace(";", ",")

                ' A 60-character question becomes its first 50 characters plus "...", and any
                ' semicolon in it becomes a comma, so every row keeps exactly eight fields.
                Dim line As String =
                    $"{Date.Now:HH:mm:ss};" &
                    $"{_formularName};" &
                    $"{questionNr};" &
                    $"{promptTokens};" &
                    $"{completionTokens};" &
                    $"{totalTokens};" &
                    $"{latencyMs};" &
                    $"{shortQuestion}" &
                    Environment.NewLine

                ' Opens and closes the file on each call, so rows are on disk even if the session
                ' never writes a summary.
                File.AppendAllText(_filePath, line, Text.Encoding.UTF8)
            Catch ex As Exception
                ' Logger nesmie rozbiť hlavnú aplikáciu
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reuses the per-question columns: Otazka_Nr holds "SUMMARY", the prompt and total columns
    ''' both hold totalTokens, and completion holds "-". The average uses integer division: 9000 ms
    ''' over 4 questions gives 2250ms, and 0 questions gives 0 instead of a division error.
    ''' </summary>
    Public Sub LogSessionSummary(totalTokens As Integer, totalLatencyMs As Long, questionCount As Integer)
        If _bolLog Then
            Try
                Dim line As String =
                $"{Date.Now:HH:mm:ss};" &
                $"{_formularName};" &
                "SUMMARY;" &
                $"{totalTokens};" &
                "-;" &
                $"{totalTokens};" &
                $"{totalLatencyMs};" &
                $"Celkom otazok: {questionCount} | " &
                $"Avg latencia: {If(questionCount > 0, totalLatencyMs \ questionCount, 0L)}ms" &
                Environment.NewLine

                ' The summary row is appended before Process.Start, so the opened file already
                ' contains it; a failure to open is swallowed like a write failure.
                File.AppendAllText(_filePath, line, Text.Encoding.UTF8)

                ' Otvorí CSV automaticky pre okamžité otestovanie
                Process.Start(_filePath)

            Catch ex As Exception
                ' Logger nesmie rozbiť hlavnú aplikáciu
            End Try
        End If
    End Sub

End Class
