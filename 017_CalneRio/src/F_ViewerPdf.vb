Imports System.IO

''' <summary>
''' Written from its callers (the document, invoice, forest-plan and mail forms; no part holds it): shows a PDF in a
''' viewer dialog, from a file or from the bytes stored in the database.
''' </summary>
Public Class F_ViewerPdf
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents pdfViewer As New DevExpress.XtraPdfViewer.PdfViewer With {.Dock = DockStyle.Fill}

    Public Sub New()
        Controls.Add(pdfViewer)
        Size = New Size(900, 1000)
        StartPosition = FormStartPosition.CenterParent
    End Sub

    Public Sub Run(pFileName As String)
        Text = Path.GetFileName(pFileName)
        pdfViewer.LoadDocument(pFileName)
        ShowDialog()
    End Sub

    Public Sub Run(pPdf As Byte())
        Run(pPdf, "")
    End Sub

    Public Sub Run(pPdf As Byte(), pFileName As String)
        Text = pFileName
        pdfViewer.LoadDocument(New MemoryStream(pPdf))
        ShowDialog()
    End Sub

End Class
