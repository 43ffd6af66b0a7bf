Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraPdfViewer
Imports DorlaVex

''' <summary>
''' The PDF panel of the document forms (invoice, offer, delivery report, order goods, contract):
''' a PDF viewer with its own ribbon, which the forms show only while the panel is maximized.
''' Zoom(key) gives each kind of panel its own zoom mode, kept for the session; docName is the
''' name a saved copy of the shown document gets.
''' </summary>
Public Class ucPDF
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents pvPdf As PdfViewer
    Friend WithEvents rcPdf As RibbonControl
    Friend WithEvents bbiSaveAs As BarButtonItem

    ''' <summary>File name (without extension) offered when the shown document is saved.</summary>
    Public Property docName As String = ""

    Private zoomKey As String = ""
    Private Shared ReadOnly zoomModes As New Dictionary(Of String, PdfZoomMode)

    Public Sub New()
        pvPdf = New PdfViewer With {.Dock = DockStyle.Fill, .ZoomMode = PdfZoomMode.FitToWidth}
        rcPdf = New RibbonControl With {.Dock = DockStyle.Top}
        bbiSaveAs = New BarButtonItem With {.Caption = "Speichern unter"}
        rcPdf.Items.Add(bbiSaveAs)
        Dim rpg As New RibbonPageGroup
        rpg.ItemLinks.Add(bbiSaveAs)
        Dim rp As New RibbonPage
        rp.Groups.Add(rpg)
        rcPdf.Pages.Add(rp)
        Controls.Add(pvPdf)
        Controls.Add(rcPdf)
    End Sub

    ''' <summary>
    ''' Takes the zoom mode this kind of panel had last (fit to width the first time) and keeps
    ''' the panel's mode under pKey when the panel goes.
    ''' </summary>
    Public Sub Zoom(pKey As String)
        zoomKey = pKey
        Dim mode As PdfZoomMode
        pvPdf.ZoomMode = If(zoomModes.TryGetValue(pKey, mode), mode, PdfZoomMode.FitToWidth)
    End Sub

    Public Sub ShowRibbonBar(pVisible As Boolean)
        rcPdf.Visible = pVisible
    End Sub

    ''' <summary>
    ''' Shows the document of an order's goods (AUFTRAG_KOPF_WAREN_DOKUMENTE); without one the
    ''' viewer is emptied. Returns whether a document is shown.
    ''' </summary>
    Public Function AuftragWarenPDFLoad(pIdAuftragKopfWaren As Integer) As Boolean
        Dim dt As DataTable = C_Data.Table("SELECT DOKUMENT, DOKUMENT_FILE FROM AUFTRAG_KOPF_WAREN_DOKUMENTE WHERE ID_AUFTRAG_KOPF_WAREN = @ID", {C_Data.ParBindInt32("ID", pIdAuftragKopfWaren)})
        If dt.Rows.Count = 0 Then Return ShowBytes(Nothing, "")
        Return ShowBytes(TryCast(dt.Rows(0)("DOKUMENT_FILE"), Byte()), dt.Rows(0)("DOKUMENT").ToString)
    End Function

    Protected Function ShowBytes(pData As Byte(), pName As String) As Boolean
        If pData Is Nothing OrElse pData.Length = 0 Then
            pvPdf.CloseDocument()
            Return False
        End If
        pvPdf.LoadDocument(New MemoryStream(pData))
        docName = Path.GetFileNameWithoutExtension(pName)
        Return True
    End Function

    Private Sub bbiSaveAs_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSaveAs.ItemClick
        If Not pvPdf.IsDocumentOpened Then Return
        Using sfd As New SaveFileDialog With {.Filter = "PDF (*.pdf)|*.pdf", .FileName = docName & ".pdf"}
            If sfd.ShowDialog(Me) = DialogResult.OK Then pvPdf.SaveDocument(sfd.FileName)
        End Using
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso zoomKey <> "" Then zoomModes(zoomKey) = pvPdf.ZoomMode
        MyBase.Dispose(disposing)
    End Sub
End Class
