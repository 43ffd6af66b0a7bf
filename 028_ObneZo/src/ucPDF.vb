Imports DorlaVex

''' <summary>
''' The PDF panel of the program's document forms (offer, delivery report, order goods,
''' contract): ValvaLia's PDF panel (viewer, own ribbon, Zoom(key), docName) that also loads the
''' stored documents of the program's records.
''' </summary>
Public Class ucPDF
    Inherits ValvaLia.ucPDF

    ''' <summary>
    ''' Shows the document of an order's goods (AUFTRAG_KOPF_WAREN_DOKUMENTE); without one the
    ''' viewer is emptied. Returns whether a document is shown.
    ''' </summary>
    Public Function AuftragWarenPDFLoad(pIdAuftragKopfWaren As Integer) As Boolean
        Dim dt As DataTable = C_Data.Table("SELECT DOKUMENT, DOKUMENT_FILE FROM AUFTRAG_KOPF_WAREN_DOKUMENTE WHERE ID_AUFTRAG_KOPF_WAREN = @ID", {C_Data.ParBindInt32("ID", pIdAuftragKopfWaren)})
        If dt.Rows.Count = 0 Then Return ShowBytes(Nothing, "")
        Return ShowBytes(TryCast(dt.Rows(0)("DOKUMENT_FILE"), Byte()), dt.Rows(0)("DOKUMENT").ToString)
    End Function

    ''' <summary>Shows a stored document (pData) named pName; no bytes empty the viewer.</summary>
    Protected Function ShowBytes(pData As Byte(), pName As String) As Boolean
        If pData IsNot Nothing AndAlso pData.Length = 0 Then pData = Nothing
        docName = IO.Path.GetFileNameWithoutExtension(pName)
        Return Run("", pData)
    End Function
End Class
