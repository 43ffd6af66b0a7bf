' Registers a create_pdf tool whose handler only records the requested report title in
' C_AI_ToolSession and tells the model that a PDF will be offered. No document is built here; the
' handler just returns a status object. The tool description asks the model to call it last, after
' its queries and charts are done.
Imports Newtonsoft.Json.Linq

Public Class C_AI_PdfTools

	''' <summary>Meldet das PDF-Werkzeug an der Registry an.</summary>
	Public Shared Sub RegisterAll(pRegistry As C_AI_ToolRegistry)
		pRegistry.RegisterTool(
		  New WfpAI_Entity.AIToolDefinition(
		   "create_pdf",
		   "Stellt diese Antwort als PDF-Bericht bereit. Der Benutzer bekommt unter der Antwort eine Leiste zum Öffnen und Speichern des Dokuments. Aufrufen, wenn der Benutzer ein PDF, einen Ausdruck, einen Bericht oder ein weitergabefähiges Dokument möchte. Als LETZTES Werkzeug der Antwort aufrufen, nachdem alle Abfragen und Diagramme fertig sind – der Bericht enthält den vollständigen Antworttext samt Tabellen und Diagrammen. Schreibe die Antwort ganz normal aus; erkläre NICHT, wo die Schaltflächen sind, und kündige kein Fenster an. Ein Satz wie 'Der Bericht steht als PDF bereit' genügt. Behaupte NIEMALS, du könntest kein PDF erzeugen.",
		   JObject.Parse("{""type"":""object"",""properties"":{""title"":{""type"":""string"",""description"":""Überschrift des Dokuments, z.B. 'Holzhandel 2024 – Auswertung'""}},""required"":[]}")),
		   AddressOf HandleCreatePdf)
	End Sub


	''' <summary>
	''' The title is optional in the schema, so an absent or blank title reaches RequestPdf as an
	''' empty string. The returned status and note are text for the model, not a confirmation that a
	''' file exists.
	''' </summary>
	Private Shared Function HandleCreatePdf(pInput As JObject, pContext As C_AI_ToolContext, pCt As Threading.CancellationToken) As Task(Of String)
		Dim title As String = (If(pInput("title")?.ToString(), "")).Trim
		C_AI_ToolSession.RequestPdf(title)
		Dim result As New JObject From {
		  {"status", "pdf_wird_bereitgestellt"},
		  {"title", title},
		  {"note", "Der Bericht wird direkt nach dieser Antwort erzeugt; unter der Antwort erscheint eine Leiste zum Öffnen und Speichern. Er enthält die Frage und diese Antwort inklusive Tabellen und Diagrammen."}}
		Return Task.FromResult(result.ToString(Newtonsoft.Json.Formatting.None))
	End Function

End Class
