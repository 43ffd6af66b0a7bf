' Hosts the AI chat control in an MDI window and connects its events to the status bar, a token
' counter, an HTML session list and the PDF, text and HTML exports. RunMDI calls Run, which
' validates the AI configuration first and returns False before loading strings or showing the
' form if that check fails. The chat control raises PromptProcessing, TokensUsed, ToolActivity and
' PdfRequested, and the form answers by updating captions, toggling the Stop and Clear buttons and
' rebuilding the session list. The session list is regenerated from the database as HTML on each
' refresh, and clicks are routed by element-id prefix. m_TotalTokensUsed is the running total
' shared by these handlers and is reset whenever the live history is cleared.
Imports System.Data
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports DevExpress.Utils.Html
Imports DevExpress.XtraBars
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Position
Imports CalbeTra.c_mdi
Imports JalviVia
Imports ValvaLia
Imports MidetorLocCore.C_Loc
Imports ObneZo.MidetorAI_Entity
Imports ObneZo.MidetorAI_Service
Imports CalneRio
Imports System.Web

Public Class F_AI_Assistant
	''' <summary>
	''' Strings are loaded once per form instance for the listed keys, and every ColString lookup
	''' below uses one of them as a string key.
	''' </summary>
	Private ReadOnly ColString As Collection = LoadColString(0, "11,205,311,5155,5156,5158,5161,5162,5163,5310,5318,5366,5372,5376,5379", "")
	''' <summary>
	''' Only TokensUsed adds to this total, and the two places that clear the live history set it
	''' back to zero.
	''' </summary>
	Private m_TotalTokensUsed As Integer = 0
	''' <summary>
	''' Shared by all instances; RefreshSessions fills its Html template's {TITLE} and {ITEMS}
	''' placeholders and uses its Css.
	''' </summary>
	Private Shared ReadOnly StyleSessions As New SessionsStyle()

	Public Sub New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' Formular starten.
	''' </summary>
	''' <returns>True bei Erfolg.</returns>
	Public Function RunMDI() As Boolean
		' When Run fails the form is never shown and the caller gets False.
		If Not Run() Then Return False
		Me.Show()
		Return True
	End Function

	''' <summary>
	'''  Startet Form
	''' </summary>
	Private Function Run() As Boolean
		Dim lvResult = AIConfig.Instance.Validate()
		If Not lvResult.Item1 Then
			' Item2 of the validation result is embedded inside the braces of the message code, so
			' the user sees the concrete reason.
			Meldung("FE-AI-02{" & lvResult.Item2 & "}", ucMssgBoxTyp.UserInfo, "", "")
			Return False
		End If
		LoadFormStrings(Me, True)
		Call New C_FormAction(Me).InitCustomActionMenu()
		' The provider name is appended after Run has loaded the localized caption, so it is not
		' overwritten.
		Text = $"{Text}   -   {AIConfig.Instance.GetProviderDisplayName()}"
		lcAiInfo.Text = MeldungText("IN-AI-06")
		bbiKnowledgeAdmin.Visibility = If(C_Rights.IsNodeVisible("HIZ_AI"), BarItemVisibility.Always, BarItemVisibility.Never)

		' Formular-Initialisierung
		ucAIAssistantChat1.Run()
		' These calls follow ucAIAssistantChat1.Run() so the session list can read
		' DisplayedSessionId and IsViewingOther from a started control.
		RefreshSessions()
		UpdateStatus(ColString("5158"))
		UpdateTokenCount(0)

		'Position Form
		LoadFormDX(Me)
		Return True

	End Function

	''' <summary>
	''' Speichert die Position des Formulars
	''' </summary>
	Private Sub F_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		SaveFormDX(Me)
		' Laufende Abfrage beim Schließen abbrechen
		ucAIAssistantChat1.CancelProcessing()
		' MUSS am Ende des Forms erfolgen
		MDIFormClose(Me.Handle, False, C_SharedData.ID_User)
	End Sub

	''' <summary>
	'''  Close Form
	''' </summary>
	Private Sub bbiClose_Click(sender As Object, e As EventArgs) Handles bbiClose.ItemClick
		Me.Close()
	End Sub

	''' <summary>
	''' Zeige Chat als PDF an.
	''' </summary>
	Private Sub ucAIAssistantChat1_PdfRequested(sender As Object, e As PdfRequestEventArgs) Handles ucAIAssistantChat1.PdfRequested
		' Both branches end in BuildPdf, which uses the displayed messages when e.Messages is
		' Nothing.
		If e.SaveDirectly Then
			SavePdf(e.Title, e.Messages)
		Else
			ShowAsPdf(e.Title, e.Messages)
		End If
	End Sub

	''' <summary>
	''' Tokens-Nutzung aktualisieren.
	''' </summary>
	Private Sub ucAIAssistantChat1_TokensUsed(sender As Object, e As TokenUsageEventArgs) Handles ucAIAssistantChat1.TokensUsed
		' Example: two answers of 1200 and 800 tokens give 2000, which N0 formats with the current
		' culture's group separator.
		m_TotalTokensUsed += e.TokensUsed
		UpdateTokenCount(m_TotalTokensUsed)
	End Sub

	''' <summary>
	''' Status refresh.
	''' </summary>
	Private Sub ucAIAssistantChat1_PromptProcessing(sender As Object, e As PromptProcessingEventArgs) Handles ucAIAssistantChat1.PromptProcessing
		' START enables Stop and disables Clear. END reverses that and rebuilds the list, because
		' a finished prompt can change a session's title and question count. Any other action
		' value resets the status and buttons without rebuilding the list.
		Select Case e.Action
			Case "START"
				UpdateStatus(ColString("5162"))
				SetBusy(True)
			Case "END"
				UpdateStatus(ColString("5163"))
				SetBusy(False)
				RefreshSessions()
			Case Else
				UpdateStatus(ColString("5158"))
				SetBusy(False)
		End Select

	End Sub

	''' <summary>
	''' Tool-Aktivität anzeigen.
	''' </summary>
	Private Sub ucAIAssistantChat1_ToolActivity(pText As String) Handles ucAIAssistantChat1.ToolActivity
		UpdateStatus(pText)
	End Sub

	''' <summary>
	''' Stoppt aktuelle Abfrage.
	''' </summary>
	Private Sub bbiStop_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiStop.ItemClick
		ucAIAssistantChat1.CancelProcessing()
	End Sub

	''' <summary>
	''' Startet neue Session — Handler nur anzeigen und aufrufen.
	''' </summary>
	Private Sub bbiClearHistory_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClearHistory.ItemClick
		' The counter, status and list are reset only when ClearHistory returns True.
		If ucAIAssistantChat1.ClearHistory() Then
			m_TotalTokensUsed = 0
			UpdateTokenCount(0)
			UpdateStatus(ColString("5161"))
			RefreshSessions()
		End If
	End Sub

	''' <summary>
	''' Steuerung, welcher Button aktiv/inaktiv ist.
	''' </summary>
	Private Sub SetBusy(pBusy As Boolean)
		' Stop and Clear are kept mutually exclusive, so a running request can be stopped but not
		' cleared.
		bbiStop.Enabled = pBusy
		bbiClearHistory.Enabled = Not pBusy
	End Sub

	''' <summary>
	''' Exportiert die aktuelle Konversation als Text oder HTML.
	''' </summary>
	Private Sub bbiExportChat_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportChat.ItemClick
		ExportChatHistory()
	End Sub

	''' <summary>
	''' AI Admin-Knowledge Formular öffnen.
	''' </summary>
	Private Sub bbiKnowledgeAdmin_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKnowledgeAdmin.ItemClick
		Using F As New F_A_AI_Knowledge()
			' Whether the admin form is read-only comes from the same rights node that controls
			' the button's visibility.
			F.Run(C_Rights.IsNodeReadOnly("HIZ_AI"))
		End Using
	End Sub

	#Region " Session-Liste "

	''' <summary>
	''' Lädt die jüngsten Sessions und ruft die HTML-Anzeige auf.
	''' </summary>
	Private Sub RefreshSessions()
		Try
			Dim sb As New StringBuilder()
			' The columns ID, TITEL, DATUM_LETZTE and ANZ_FRAGEN are read from this table below.
			Dim dt = C_AI_ChatHistory.LoadSessions(200)
			Dim activeId As Integer = ucAIAssistantChat1.DisplayedSessionId

			' Live-Eintrag
			If ucAIAssistantChat1.IsViewingOther Then
				sb.Append($"<div class='sessitem sesslive' id='sesslive'>")
				sb.Append($"<div class='sesscol' id='sesslivec'>")
				sb.Append($"<div class='sesstitle' id='sesslivet'>← {EscHtml(ColString("5376"))}</div>")
				sb.Append($"</div></div>")
			End If

			If dt Is Nothing OrElse dt.Rows.Count = 0 Then
				sb.Append($"<div class='sessempty'>{EscHtml(ColString("5372"))}</div>")
			Else

				' Breite in Zeichen schätzen: Control-Breite geteilt durch ~6.2 px pro Zeichen
				' (Segoe UI 11px, Durchschnitt ohne Abzug des Delete-Bereichs und Padding)
				Dim titleMaxLen As Integer = Math.Max(16, CInt((hcSessions.Width - 46) / 6.2)) * 2

				For Each row As DataRow In dt.Rows
					Dim sid As Integer = CInt(row("ID"))
					' A NULL title becomes "?", a NULL date becomes empty and a NULL count becomes
					' 0, so no DBNull reaches the conversions.
					Dim fullTitle As String = If(IsDBNull(row("TITEL")), "?", row("TITEL").ToString())
					Dim shortTitle As String = C_AI_ChatHistory.Shorten(fullTitle, titleMaxLen)
					Dim dateStr As String = If(IsDBNull(row("DATUM_LETZTE")), "", CDate(row("DATUM_LETZTE")).ToString("dd.MM. HH:mm"))
					Dim count As Integer = If(IsDBNull(row("ANZ_FRAGEN")), 0, CInt(row("ANZ_FRAGEN")))

					' The full title is the tooltip on every nested element, so it shows wherever
					' the pointer rests within the row.
					Dim hasTooltip = " title='" + EscHtml(fullTitle) + "'"

					' Every id ends in the session id (sess42, sess42c, sess42t, sess42m, del42),
					' so a click on any part can be mapped back to the session by ParseId.
					sb.Append($"<div class='sessitem{If(sid = activeId, " sessactive", "")}' id='sess{sid}'{hasTooltip}>")
					sb.Append($"<div class='sesscol' id='sess{sid}c'{hasTooltip}>")
					sb.Append($"<div class='sesstitle' id='sess{sid}t'{hasTooltip}>{EscHtml(shortTitle)}</div>")
					sb.Append($"<div class='sessmeta' id='sess{sid}m'{hasTooltip}>{EscHtml(dateStr)}  ·  {count} {EscHtml(ColString("5366"))}</div>")
					sb.Append($"</div>")
					sb.Append($"<img id='del{sid}' src='Close' class='sessdel' title='{EscHtml(ColString("11"))}'/>")
					sb.Append($"</div>")
				Next
			End If
			' The img src 'Close' is resolved by name in this image collection, so the collection
			' is assigned before the template.
			hcSessions.HtmlImages = SvgChatImages.SvgImages
			' The whole template is replaced on each refresh. The items are already escaped, and
			' only the title is escaped here.
			hcSessions.HtmlTemplate.Set(StyleSessions.Html.Replace("{TITLE}", EscHtml(ColString("5318"))).Replace("{ITEMS}", sb.ToString()), StyleSessions.Css)

		Catch ex As Exception
			' RefreshSessions
			Meldung($"FE-G1-14{{{vbCrLf}{vbCrLf}{ex.Message}}}", ucMssgBoxTyp.UserInfo, "", "")
		End Try
	End Sub

	''' <summary>
	''' Passt die Breiten der Sessions an die ändernde Breite des Panels an.
	''' </summary>
	Private Sub splSessions_SplitterMoved(sender As Object, e As EventArgs) Handles splSessions.SplitterMoved
		' Rebuilding recomputes titleMaxLen for the new panel width.
		RefreshSessions()
	End Sub

	''' <summary>
	''' Klick in der Session-Liste — Live-Eintrag, Session laden oder Session löschen.
	''' </summary>
	Private Sub hcSessions_ElementMouseClick(sender As Object, e As DxHtmlElementMouseEventArgs) Handles hcSessions.ElementMouseClick

		If e.ElementId Is Nothing Then Return

		' Live-Eintrag
		If e.ElementId.StartsWith("sesslive") Then
			ucAIAssistantChat1.ReturnToLiveChat()
			RefreshSessions()
			Return
		End If

		' Session-Eintrag anklicken
		If e.ElementId.StartsWith("sess") Then
			' Example: clicking the meta line "sess42m" loads session 42.
			Dim sid As Integer = ParseId(e.ElementId, "sess")
			If sid > 0 Then
				ucAIAssistantChat1.LoadSession(sid)
				RefreshSessions()
			End If
			Return
		End If

		' Lösch-Schaltfläche prüfen
		If e.ElementId.StartsWith("del") Then
			Dim sid As Integer = ParseId(e.ElementId, "del")
			If sid > 0 Then
				' Deleting the session that is currently receiving an answer is refused while
				' processing runs.
				If ucAIAssistantChat1.IsProcessing AndAlso sid = ucAIAssistantChat1.CurrentSessionId Then
					Meldung("IN-AI-03", ucMssgBoxTyp.Information, "", "")
					Return
				End If
				Call DeleteSession(sid)
			End If
		End If
	End Sub


	''' <summary>
	''' Löscht eine Session in der DB.
	''' Wenn Active: wird als erstes die live-Session geladen und dann gelöscht
	''' </summary>
	Private Sub DeleteSession(pSessionId As Integer)

		' Any answer other than Yes ends the method before the database is touched.
		If Meldung("SI-AI-05", ucMssgBoxTyp.Yes_No, "", "") <> MsgBoxResult.Yes Then _
		  Return

		Try
			' The row is deleted first, and then the view is adjusted: a stored session on display
			' falls back to the live chat, and a deleted live session clears the history and the
			' counter.
			C_AI_ChatHistory.DeleteSession(pSessionId)
			If ucAIAssistantChat1.IsViewingOther AndAlso pSessionId = ucAIAssistantChat1.DisplayedSessionId Then
				ucAIAssistantChat1.ReturnToLiveChat()
			End If
			If pSessionId = ucAIAssistantChat1.CurrentSessionId Then
				ucAIAssistantChat1.ClearHistory()
				m_TotalTokensUsed = 0
				' Unlike bbiClearHistory, the counter is reset here regardless of what
				' ClearHistory returns.
				UpdateTokenCount(0)
			End If
			RefreshSessions()
		Catch ex As Exception
			Meldung($"FE-G1-14{{{vbCrLf}{vbCrLf}{ex.Message}}}", ucMssgBoxTyp.UserInfo, "", "")
		End Try
	End Sub

	''' <summary>
	''' Extrahiert die Session-Id aus einer element_id wie "sess42" bzw. "del42".
	''' </summary>
	Private Shared Function ParseId(pElementId As String, pPrefix As String) As Integer

		' Callers check StartsWith first. Example: "del42" gives "42" and returns 42. "sess42m"
		' gives "42m", where only the leading digits are kept, so it returns 42. "sesslive" gives
		' "", so TryParse fails and 0 is returned, which callers treat as no session; digits that
		' overflow Integer also give 0.
		Dim sidStr As String = pElementId.Substring(pPrefix.Length)
		Dim idValue As Integer
		If Integer.TryParse(New String(sidStr.TakeWhile(Function(c) Char.IsDigit(c)).ToArray()), idValue) Then
			Return idValue
		End If
		Return 0

	End Function

	''' <summary>
	''' Escaped Text für die HTML-Darstellung.
	''' </summary>
	Private Shared Function EscHtml(pText As String) As String
		' Null and empty both return "". If & were replaced last, "<" would end up as "&amp;lt;".
		If String.IsNullOrEmpty(pText) Then Return ""
		' Reihenfolge ist wichtig: & immer zuerst ersetzen
		Return pText _
			.Replace("&", "&amp;") _
			.Replace("<", "&lt;") _
			.Replace(">", "&gt;") _
			.Replace("""", "&quot;") _
			.Replace("'", "&#39;")
	End Function

	#End Region

	''' <summary>
	''' Verändert den BarItem-Caption für Status
	''' </summary>
	Private Sub UpdateStatus(statusText As String)
		Me.bsiStatus.Caption = $"{ColString("5155")}: {statusText}"
	End Sub

	''' <summary>
	''' Aktualisiert die Anzeige der Token-Anzahl durch Ändern des BarItem-Captions
	''' </summary>
	Private Sub UpdateTokenCount(tokens As Integer)
		' N0 shows the number with group separators and no decimals.
		Me.bsiToken.Caption = $"{ColString("5156")}: {tokens:N0}"
	End Sub

	''' <summary>
	''' Erstellt eine temporäre PDF-Datei aus den übergebenen Nachrichten und zeigt sie im PDF-Dialog an.
	''' </summary>
	Private Sub ShowAsPdf(Optional pTitle As String = "", Optional pMessages As List(Of ChatUIMessage) = Nothing)

		' The timestamp goes down to the second, and the temp file is not deleted afterwards.
		Dim pdfPath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), $"ObneZo_KI_{Date.Now:yyyyMMdd_HHmmss}.pdf")
		If BuildPdf(pTitle, pMessages, pdfPath) Then
			Using F As New F_AI_Pdf(pdfPath)
				F.ShowDialog(Me)
			End Using
		End If

	End Sub

	''' <summary>
	''' Speichert eine PDF-Datei aus den übergebenen Nachrichten an einem vom Benutzer ausgewählten Ort.
	''' </summary>
	Private Sub SavePdf(pTitle As String, pMessages As List(Of ChatUIMessage))

		Using F As New SaveFileDialog()
			F.Filter = "PDF (*.pdf)|*.pdf"
			F.DefaultExt = "pdf"
			' The suggested name comes from the session title, which BuildPdfFileName makes safe
			' to use as a file name.
			F.FileName = BuildPdfFileName(pTitle)
			If F.ShowDialog(Me) <> DialogResult.OK Then Return
			' Status aktualisieren
			If BuildPdf(pTitle, pMessages, F.FileName) Then _
				UpdateStatus(ColString("5379"))
		End Using

	End Sub

	Private Function BuildPdf(pTitle As String, pMessages As List(Of ChatUIMessage), pPath As String) As Boolean

		' Prüfen, ob Nachrichten außer Systemnachrichten vorhanden sind
		Dim msgs = If(pMessages, ucAIAssistantChat1.GetDisplayedMessages())
		' Nothing to export means no messages, or only system messages, and no file is written in
		' that case.
		If msgs Is Nothing OrElse Not msgs.Any(Function(m) Not m.IsSystem) Then
			Meldung("FE-G1-42", ucMssgBoxTyp.UserInfo, "", "")
			Return False
		End If

		Try
			WaitCursor.Show(Me)
			' In VB a Nothing title also equals "", so it likewise falls back to the default
			' title. The subtitle combines user, time and provider.
			C_AI_PdfExport.Save(msgs, pPath,
								If(pTitle <> "", pTitle, ColString("5310")),
								$"{C_SharedData.User_Kurz}  ·  {Date.Now:dd.MM.yyyy HH:mm}  ·  {AIConfig.Instance.GetProviderDisplayName()}")
			WaitCursor.Close()
			Return True
		Catch ex As Exception
			' The wait cursor is closed on both the success path and the failure path.
			WaitCursor.Close()
			Meldung($"FE-G1-14{{{vbCrLf}{vbCrLf}{ex.Message}}}", ucMssgBoxTyp.UserInfo, "", "")
			Return False
		End Try

	End Function

	Private Shared Function BuildPdfFileName(pTitle As String) As String

		' A Nothing title is turned into "" so that Trim and Replace cannot fail.
		Dim lvAny = If(pTitle, "").Trim()

		' Dateinamensschutz: ungültige Zeichen durch Leerzeichen ersetzen, Mehrfach-Whitespace kollabieren, auf 60 Zeichen kürzen.
		For Each invalidChar In Path.GetInvalidFileNameChars()
			lvAny = lvAny.Replace(invalidChar, " "c)
		Next
		lvAny = Regex.Replace(lvAny, "\s+", " ").Trim()
		' Example: "Plan: A/B?" has its invalid characters replaced, which gives "Plan  A B ".
		' Collapsing and trimming gives "Plan A B", and the method returns "Plan A B_" plus a
		' yyyyMMdd_HHmm stamp and ".pdf". The length is cut to 60 and trimmed again, and an empty
		' result uses the default name.
		If lvAny.Length > 60 Then lvAny = lvAny.Substring(0, 60).Trim()
		If lvAny = "" Then lvAny = "ObneZo_KI"

		Return $"{lvAny}_{Date.Now:yyyyMMdd_HHmm}.pdf"

	End Function


	''' <summary>
	''' Exportiert die Konversation als Textdatei oder HTML-Datei mit Benutzerabfrage eines Dateinamens.
	''' </summary>
	Private Sub ExportChatHistory()

		' This export reads the conversation history, not the displayed messages that the PDF path
		' uses.
		Dim history As List(Of ConversationMessage) = ucAIAssistantChat1.GetConversationHistory()

		If history Is Nothing OrElse history.Count = 0 Then
			Meldung("FE-G1-42", ucMssgBoxTyp.UserInfo, "", "")
			Return
		End If

		Using saveDialog As New SaveFileDialog()
			saveDialog.Filter = "Text (*.txt)|*.txt|HTML (*.html)|*.html"
			saveDialog.DefaultExt = "txt"
			' The name has no extension, and the dialog appends one from DefaultExt or the chosen
			' filter.
			saveDialog.FileName = $"AI_History_{DateTime.Now:yyyyMMdd_HHmmss}"

			If saveDialog.ShowDialog() = DialogResult.OK Then
				Try
					' FilterIndex is 1-based: 1 is the text filter, and any other value writes
					' HTML.
					If saveDialog.FilterIndex = 1 Then
						' Text export
						ExportAsText(history, saveDialog.FileName)
					Else
						' HTML export
						ExportAsHtml(history, saveDialog.FileName)
					End If
					' The file is opened only after it has been written without an exception.
					C_PrintXtra.OpenFile(saveDialog.FileName)
				Catch ex As Exception
					Meldung($"FE-G1-14{{{vbCrLf}{vbCrLf}{ex.Message}}}", ucMssgBoxTyp.UserInfo, "", "")
				End Try
			End If
		End Using
	End Sub

	Private Sub ExportAsText(history As List(Of ConversationMessage), filePath As String)
		' Append is False, so an existing file is overwritten, and it is encoded as UTF-8.
		Using writer As New StreamWriter(filePath, False, System.Text.Encoding.UTF8)
			writer.WriteLine("=================================================")
			writer.WriteLine($"AI CHAT HISTORY - {DateTime.Now:dd.MM.yyyy HH:mm}")
			writer.WriteLine("=================================================")
			writer.WriteLine()

			For Each msg In history
				writer.WriteLine($"[{msg.Timestamp:HH:mm:ss}] {msg.Role.ToUpper()}")
				writer.WriteLine(msg.Content)
				' TokensUsed is nullable, and the token line is written only when a value is
				' present.
				If msg.TokensUsed.HasValue Then
					writer.WriteLine($"(Tokens: {msg.TokensUsed.Value})")
				End If
				writer.WriteLine()
				writer.WriteLine("-------------------------------------------------")
				writer.WriteLine()
			Next
		End Using
	End Sub

	Private Sub ExportAsHtml(history As List(Of ConversationMessage), filePath As String)
		Using writer As New StreamWriter(filePath, False, System.Text.Encoding.UTF8)
			writer.WriteLine("<!DOCTYPE html>")
			writer.WriteLine("<html><head><meta charset='utf-8'>")
			writer.WriteLine("<title>AI Chat History</title>")
			writer.WriteLine("<style>")
			writer.WriteLine("body { font-family: Arial, sans-serif; margin: 20px; background: #f5f5f5; }")
			writer.WriteLine(".header { background: #2196F3; color: white; padding: 20px; margin-bottom: 20px; }")
			writer.WriteLine(".message { background: white; padding: 15px; margin: 10px 0; border-radius: 5px; box-shadow: 0 2px 4px rgba(0,0,0,0.1); }")
			writer.WriteLine(".user { border-left: 4px solid #4CAF50; }")
			writer.WriteLine(".assistant { border-left: 4px solid #2196F3; }")
			writer.WriteLine(".role { font-weight: bold; color: #333; margin-bottom: 5px; }")
			writer.WriteLine(".timestamp { color: #999; font-size: 0.9em; }")
			writer.WriteLine(".tokens { color: #666; font-size: 0.85em; font-style: italic; margin-top: 5px; }")
			writer.WriteLine("</style>")
			writer.WriteLine("</head><body>")
			writer.WriteLine($"<div class='header'><h1>AI Chat History</h1><p>{DateTime.Now:dd.MM.yyyy HH:mm}</p></div>")

			For Each msg In history
				' Any role other than "user" gets the assistant style.
				Dim roleClass = If(msg.Role = "user", "user", "assistant")
				writer.WriteLine($"<div class='message {roleClass}'>")
				writer.WriteLine($"<div class='role'>{msg.Role.ToUpper()} <span class='timestamp'>{msg.Timestamp:HH:mm:ss}</span></div>")
				' The content is encoded before CRLF is replaced, so the inserted <br> tags stay
				' markup. Bare LF line breaks are not converted.
				writer.WriteLine($"<div>{HttpUtility.HtmlEncode(msg.Content).Replace(vbCrLf, "<br>")}</div>")
				If msg.TokensUsed.HasValue Then
					writer.WriteLine($"<div class='tokens'>Tokens: {msg.TokensUsed.Value}</div>")
				End If
				writer.WriteLine("</div>")
			Next

			writer.WriteLine("</body></html>")
		End Using
	End Sub


End Class
