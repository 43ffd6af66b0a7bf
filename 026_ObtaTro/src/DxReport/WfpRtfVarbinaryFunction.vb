' Implements a DevExpress custom criteria function, WfpRtfVarbinary, that turns binary column data
' holding an RTF document into RTF text. Evaluate passes the single operand to the shared
' WfpRtfVarbinary, which loads the bytes into a RichEditDocumentServer and returns the document's
' RtfText. Nothing and DBNull give Nothing. Any value that is not a byte array is returned as its
' string form, so a column that already holds text passes through.
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraRichEdit
Imports System.IO

Namespace DxReport
    Public Class WfpRtfVarbinaryFunction
        Implements ICustomFunctionOperatorBrowsable

        Public Shared Function WfpRtfVarbinary(value As Object) As String
            If value Is Nothing Then Return Nothing
            If IsDBNull(value) Then Return Nothing
            If Not TypeOf value Is Byte() Then Return value
            Using doc As RichEditDocumentServer = New RichEditDocumentServer With {
                        .Text = value.ToString
                    }
                If Not Convert.IsDBNull(value) Then
                    Using astrm = New IO.MemoryStream(CType(value, Byte()))
                        ' LoadDocument replaces the Text set above with the document parsed from
                        ' the bytes as RTF.
                        doc.Document.LoadDocument(astrm, DocumentFormat.Rtf)
                        ' RtfText re-serializes the loaded document, so the result is the server's
                        ' own RTF output rather than a byte-for-byte copy of the input. The Using
                        ' blocks still dispose the stream and the server after this Return.
                        Return doc.RtfText
                    End Using
                Else
                    Return value
                End If
            End Using

        End Function

        Public ReadOnly Property MinOperandCount As Integer Implements ICustomFunctionOperatorBrowsable.MinOperandCount
            Get
                Return 1
            End Get
        End Property

        Public ReadOnly Property MaxOperandCount As Integer Implements ICustomFunctionOperatorBrowsable.MaxOperandCount
            Get
                Return 1
            End Get
        End Property

        Public ReadOnly Property Description As String Implements ICustomFunctionOperatorBrowsable.Description
            Get
                Return "Winforstpro" & vbCrLf & "Convert varbinary data to RTF text"
            End Get
        End Property

        Public ReadOnly Property Category As FunctionCategory Implements ICustomFunctionOperatorBrowsable.Category
            Get
                Return FunctionCategory.Custom
            End Get
        End Property

        Public ReadOnly Property Name As String Implements ICustomFunctionOperatorBrowsable.Name
            Get
                Return "WfpRtfVarbinary"
            End Get
        End Property

        Public Function IsValidOperandCount(count As Integer) As Boolean Implements ICustomFunctionOperatorBrowsable.IsValidOperandCount
            Return count = 1
        End Function

        Public Function IsValidOperandType(operandIndex As Integer, operandCount As Integer, type As Type) As Boolean Implements ICustomFunctionOperatorBrowsable.IsValidOperandType
            ' Any operand type is accepted here; type handling happens at run time in
            ' WfpRtfVarbinary.
            Dim IsValid As Boolean = True

            Return IsValid
        End Function

        Public Function ResultType(ParamArray operands() As Type) As Type Implements ICustomFunctionOperatorBrowsable.ResultType
            Return GetType(String)
        End Function

        Public Function Evaluate(ParamArray operands() As Object) As Object Implements ICustomFunctionOperatorBrowsable.Evaluate
            Return WfpRtfVarbinary(operands(0))
        End Function
    End Class
End Namespace
