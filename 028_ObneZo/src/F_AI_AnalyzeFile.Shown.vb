' Uploads the form's data to the configured AI service when the form is shown, choosing the format
' by service type: CSV text sent as a .txt file for GallebexServiceFile, or a PDF export for
' OpenAIServiceFile. Any other or missing service shows an error and closes the form, and a failed
' upload does the same using the returned message.
Imports DevExpress.AIIntegration.Blazor.Chat
Imports DevExpress.Utils.Extensions
Imports ObneZo.MidetorAI_Service
Imports DevExpress.Utils.Extensions.Base
Imports LanviVo

Partial Public Class F_AI_AnalyzeFile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Async Sub F_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ValvaLia.WaitCursor.Show(Me)

        Dim uploadSuccess As Boolean
        Dim uploadResult As String

        If m_AiService IsNot Nothing AndAlso TypeOf m_AiService Is GallebexServiceFile Then
            ' Gallebex supports CSV via Files API
            Dim csvBytes = System.Text.Encoding.UTF8.GetBytes(m_CsvData)
            Dim fileName = $"data_{Date.Now:yyyyMMdd_HHmmss}.txt"

            Dim result = Await m_AiService.UploadDataAsync(csvBytes, fileName, "text/plain")
            uploadSuccess = result.Item1
            uploadResult = result.Item2

        ElseIf m_AiService IsNot Nothing AndAlso TypeOf m_AiService Is OpenAIServiceFile Then
            ' OpenAI requires binary - generate Pdf
            Dim tmpFile = C_AI.ExportDataTableToPdf(m_pData)
            Dim pdfBytes = System.IO.File.ReadAllBytes(tmpFile)
            Dim fileName = $"data_{Date.Now:yyyyMMdd_HHmmss}.pdf"

            Dim result = Await m_AiService.UploadDataAsync(pdfBytes, fileName, "application/pdf")
            uploadSuccess = result.Item1
            uploadResult = result.Item2

            ' Cleanup temp file
            Try
                ' The PDF bytes are already in memory, so the temp file can go before the upload
                ' result is checked; a failed delete is ignored.
                System.IO.File.Delete(tmpFile)
            Catch
            End Try
        Else
            ' The wait cursor is closed before each message box so it does not stay over the
            ' dialog.
            ValvaLia.WaitCursor.Close()
            C_MssgBox.Meldung("FE-AI-03{" & AIConfig.Instance.SelectedProvider & "}", ucMssgBoxTyp.Critical, "", "")

            Me.Close()
            Exit Sub
        End If

        ValvaLia.WaitCursor.Close()

        If Not uploadSuccess Then
            ' Doubled braces give literal braces around the result, as in FE-AI-03{provider}.
            C_MssgBox.Meldung($"FE-AI-05{{{uploadResult}}}", ucMssgBoxTyp.Critical, "", "")
            Me.Close()
            Return
        End If

        ' Reached only after a successful upload.
        aiChat.SetFileUploaded()
        UpdateStatus(String.Format(ColString.Item("5159"), cntRows, cntColumns))

    End Sub

End Class
