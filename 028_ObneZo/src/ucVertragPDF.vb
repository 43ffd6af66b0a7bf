Imports DorlaVex

''' <summary>
''' The PDF panel of the contract form: the printed contract that VERTRAG_KOPF keeps
''' (DOKUMENT, DOKUMENT_FILE), or the file just printed.
''' </summary>
Public Class ucVertragPDF
    Inherits ucPDF

    ''' <summary>Shows the contract's stored document; False when it has none.</summary>
    Public Function PDFLoad(pIdVertragKopf As Integer) As Boolean
        Dim dt As DataTable = C_Data.Table("SELECT DOKUMENT, DOKUMENT_FILE FROM VERTRAG_KOPF WHERE ID = @ID", {C_Data.ParBindInt32("ID", pIdVertragKopf)})
        If dt.Rows.Count = 0 Then Return ShowBytes(Nothing, "")
        Return ShowBytes(TryCast(dt.Rows(0)("DOKUMENT_FILE"), Byte()), dt.Rows(0)("DOKUMENT").ToString)
    End Function

    ''' <summary>Shows the PDF file at this path.</summary>
    Public WriteOnly Property PDFfile As String
        Set(value As String)
            docName = IO.Path.GetFileNameWithoutExtension(value.Substring(value.LastIndexOf("\") + 1))
            Run(value, Nothing)
        End Set
    End Property
End Class
