' Converts document files on disk to PDF or to another rich-text format through a DevExpress
' RichEditDocumentServer, and turns stored PDF bytes into a JPEG preview. Both file conversions
' follow the same steps. They map the source extension to an input format, load the file, and
' report a load failure in a message box and return False. On success they write the result beside
' the source under a new extension, replacing any file already there, and hand the new path back
' through the ByRef argument. ToImage works on bytes rather than paths and passes non-PDF content
' through unchanged.
Imports DevExpress.XtraEditors
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Globalization

Public Class c_convertFile

    ''' <summary>
    ''' Returns True only after the PDF is written, and then pFilePathByRef holds the output path,
    ''' e.g. C:\a\letter.docx becomes C:\a\letter.pdf; a missing source returns False and leaves the
    ''' path as it was.
    ''' </summary>
    Public Shared Function toPDF(ByRef pFilePathByRef As String) As Boolean
        toPDF = False
        If File.Exists(pFilePathByRef) = True Then
            Dim vFileInfo As New FileInfo(pFilePathByRef)

            Dim vDocumentFormat As DevExpress.XtraRichEdit.DocumentFormat

            ' Any extension not listed, including .docx and no extension at all, is loaded as
            ' OpenXml, so content that is not OpenXml fails in LoadDocument below.
            Select Case vFileInfo.Extension.ToLower
                Case ".doc" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.Doc
                Case ".txt" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.PlainText
                Case ".rtf" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.Rtf
                Case ".odt" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.OpenDocument
                Case ".htm" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.Html
                Case ".html" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.Html
                Case ".mht" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.Mht
                Case ".xml" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.WordML
                Case Else : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.OpenXml
            End Select

            Dim vDoc As New DevExpress.XtraRichEdit.RichEditDocumentServer
            Try
                vDoc.LoadDocument(pFilePathByRef, vDocumentFormat)
            Catch ex As Exception
                ' On a load failure the error is shown with the time and source path, the server
                ' is disposed and the function returns False with the path unchanged.
                vDoc.CreateNewDocument(False)
                DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("{0:T} Error:{1} -> {2}", Date.Now, ex.Message, pFilePathByRef) + Environment.NewLine,
                                                "Fehlermeldung", MessageBoxButtons.OK, MessageBoxIcon.Error)
                vDoc.Dispose()
                Exit Function
            End Try

            ' ChangeExtension swaps only the last extension, so report.v2.doc becomes
            ' report.v2.pdf.
            pFilePathByRef = Path.ChangeExtension(pFilePathByRef, "pdf")

            ' Any older output is removed before FileMode.Create reopens the path.
            If File.Exists(pFilePathByRef) Then File.Delete(pFilePathByRef)

            Dim stream1 As System.IO.FileStream
            stream1 = File.Open(pFilePathByRef, FileMode.Create)
            ' The PDF description is built from the output file name without its extension, e.g.
            ' "letter", at the highest JPEG image quality.
            vDoc.ExportToPdf(stream1, C_PrintXtra.AddPdfDocumentDescription(Path.GetFileNameWithoutExtension(pFilePathByRef), "Export", "", DevExpress.XtraPrinting.PdfJpegImageQuality.Highest))
            stream1.Close()
            toPDF = True
            vDoc.Dispose()
        End If
    End Function
    ''' <summary>
    ''' Same loading and error handling as toPDF, but saves in pTargetFormat and returns the new
    ''' path through pFilePathByRef.
    ''' </summary>
    Public Shared Function ToDocumentFormat(ByRef pFilePathByRef As String, pTargetFormat As DevExpress.XtraRichEdit.DocumentFormat) As Boolean
        ToDocumentFormat = False
        If File.Exists(pFilePathByRef) = True Then
            Dim vFileInfo As New FileInfo(pFilePathByRef)

            Dim vDocumentFormat As DevExpress.XtraRichEdit.DocumentFormat

            Select Case vFileInfo.Extension.ToLower
                Case ".doc" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.Doc
                Case ".txt" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.PlainText
                Case ".rtf" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.Rtf
                Case ".odt" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.OpenDocument
                Case ".htm" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.Html
                Case ".html" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.Html
                Case ".mht" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.Mht
                Case ".xml" : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.WordML
                Case Else : vDocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.OpenXml
            End Select

            Dim vDoc As New DevExpress.XtraRichEdit.RichEditDocumentServer
            Try
                vDoc.LoadDocument(pFilePathByRef, vDocumentFormat)
            Catch ex As Exception
                vDoc.CreateNewDocument(False)
                DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("{0:T} Error:{1} -> {2}", Date.Now, ex.Message, pFilePathByRef) + Environment.NewLine,
                                                "Fehlermeldung", MessageBoxButtons.OK, MessageBoxIcon.Error)
                vDoc.Dispose()
                Exit Function
            End Try

            Dim vNewExtension As String
            ' Doc, PlainText, Rtf and Html get their own extensions; every other target, including
            ' OpenDocument and Mht, is written with a .docx extension, e.g. letter.doc with target
            ' Rtf becomes letter.rtf.
            If pTargetFormat = DevExpress.XtraRichEdit.DocumentFormat.Doc Then
                vNewExtension = "doc"
            ElseIf pTargetFormat = DevExpress.XtraRichEdit.DocumentFormat.PlainText Then
                vNewExtension = "txt"
            ElseIf pTargetFormat = DevExpress.XtraRichEdit.DocumentFormat.Rtf Then
                vNewExtension = "rtf"
            ElseIf pTargetFormat = DevExpress.XtraRichEdit.DocumentFormat.Html Then
                vNewExtension = "html"
            Else
                vNewExtension = "docx"
            End If
            pFilePathByRef = Path.ChangeExtension(pFilePathByRef, vNewExtension)

            ' The document is already in memory, so when the new path equals the source, as with
            ' letter.rtf converted to Rtf, the source file is overwritten by the saved copy.
            If File.Exists(pFilePathByRef) Then File.Delete(pFilePathByRef)

            Dim stream1 As System.IO.FileStream
            stream1 = File.Open(pFilePathByRef, FileMode.Create)
            vDoc.SaveDocument(stream1, pTargetFormat)
            stream1.Close()
            ToDocumentFormat = True
            vDoc.Dispose()
        End If
    End Function

    ''' <summary>
    ''' FileByte is the raw file content and may be Nothing or DBNull, both returning Nothing;
    ''' fileName only supplies the extension that decides whether to render.
    ''' </summary>
    Public Shared Function ToImage(ByVal fileName As String, FileByte As Object) As Byte()
        If FileByte Is Nothing OrElse IsDBNull(FileByte) Then Return Nothing

        Dim ext As String = Path.GetExtension(fileName).ToLower(System.Globalization.CultureInfo.CurrentCulture)
        If ext = ".pdf" Then
            ' Passed to CreateBitmap as the length in pixels of the bitmap's longest edge.
            Dim ImageQuality As Integer = 1000
            Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream
            Try
                Using pdfProcessor = New DevExpress.Pdf.PdfDocumentProcessor
                    pdfProcessor.LoadDocument(New MemoryStream(CType(FileByte, Byte())))
                    Dim pageCount As Integer = pdfProcessor.Document.Pages.Count
                    ' Pages are numbered from 1; the return inside the first pass means only page
                    ' 1 is rendered, and a PDF with no pages skips the loop and falls through to
                    ' Return Nothing.
                    For i As Integer = 1 To pageCount
                        ' Travel to page, and create the image
                        Using image As Image = pdfProcessor.CreateBitmap(i, ImageQuality)
                            ' only the first page is returned
                            image.Save(ms, Imaging.ImageFormat.Jpeg)
                            Return ms.ToArray
                        End Using
                    Next
                End Using
            Catch ex As Exception
                ' A load or render failure is shown to the user and the function then returns
                ' Nothing.
                XtraMessageBox.Show(String.Format("{0:T} Error:{1} -> {2}", Date.Now, ex.Message, fileName) + Environment.NewLine,
                                                "Fehlermeldung", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            Return FileByte
        End If
        Return Nothing
    End Function
End Class
