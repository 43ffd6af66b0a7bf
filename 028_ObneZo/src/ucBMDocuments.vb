''' <summary>
''' Shows two PDF documents for one header id, a customer document and a carrier document, each in
''' its own tab page. LoadDocuments sets both zooms and loads both documents without changing tabs,
''' while each public loader loads one document and brings its tab to the front. Each loader fetches
''' bytes from a new C_Dok_File_BM instance and loads them through a memory stream. When no bytes
''' come back, the loader returns False and the viewer is not touched. ShowRibbonBar toggles both
''' ribbons together.
''' </summary>
Public Class ucBMDocuments

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub
    Public Sub LoadDocuments(ByVal Id_Kopf As Integer)
        ucDocKunde.Zoom("BM_KUNDE")
        ucDocTransp.Zoom("BM_TRANSP")
        ' Passing False keeps the currently selected tab during the combined load.
        LoadKundeDocument(Id_Kopf, False)
        LoadFrachterDocument(Id_Kopf, False)
    End Sub
    Public Function LoadKundeDocument(ByVal Id_Kopf As Integer) As Boolean
        Dim Value As Boolean = LoadKundeDocument(Id_Kopf, True)
        Return Value
    End Function
    Private Function LoadKundeDocument(ByVal Id_Kopf As Integer, ByVal bolChangePage As Boolean) As Boolean
        Dim bolLoad As Boolean = False

        Dim bFile As Byte() = New LanreTo.C_Dok_File_BM().GetKundeDokumentByte(Id_Kopf)
        If bFile IsNot Nothing Then
            ' Only the customer path wraps the load and tab switch in BeginUpdate and EndUpdate.
            xtcPdfDocuments.BeginUpdate()
            Dim msFile As New System.IO.MemoryStream(bFile)
            ucDocKunde.pvPdf.LoadDocument(msFile)
            bolLoad = True
            If bolChangePage Then
                xtcPdfDocuments.SelectedTabPage = xtpDocKunde
            End If
            ucDocKunde.pvPdf.Refresh()
            xtcPdfDocuments.EndUpdate()
        End If
        Return bolLoad
    End Function
    Public Function LoadFrachterDocument(ByVal Id_Kopf As Integer) As Boolean
        Dim Value As Boolean = LoadFrachterDocument(Id_Kopf, True)
        Return Value
    End Function
    Private Function LoadFrachterDocument(ByVal Id_Kopf As Integer, ByVal bolChangePage As Boolean) As Boolean
        Dim bolLoad As Boolean = False

        Dim bFile As Byte() = New LanreTo.C_Dok_File_BM().GetSpediteurDokumentByte(Id_Kopf)
        If bFile IsNot Nothing Then
            Dim msFile As New System.IO.MemoryStream(bFile)
            ucDocTransp.pvPdf.LoadDocument(msFile)
            bolLoad = True
            If bolChangePage Then
                xtcPdfDocuments.SelectedTabPage = xtpDocTransp
            End If
        End If
        Return bolLoad
    End Function

    Public Sub ShowRibbonBar(ByVal bolValue As Boolean)
        ucDocKunde.rcPdf.Visible = bolValue
        ucDocTransp.rcPdf.Visible = bolValue
        If bolValue Then
            ' Only the selected tab's control is laid out again, matched by tab page name.
            Select Case xtcPdfDocuments.SelectedTabPage.Name
                Case xtpDocTransp.Name
                    ucDocTransp.PerformLayout()
                Case xtpDocKunde.Name
                    ucDocKunde.PerformLayout()
            End Select
        End If
    End Sub

    Private Sub ucRechDocuments_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
    End Sub
End Class
