' Provides a two-operand custom function for DevExpress criteria expressions that turns a Kopf id
' plus a varbinary value into RTF text. Evaluate converts the first operand to Integer and passes
' both operands to the shared WfpRtfZustext. That method returns non-byte values as they are and
' sends byte arrays to C_ReportHelper.FillZustexfRTF. The remaining members give the expression
' editor the function's name, category, arity, description and result type.
Imports DevExpress.Data.Filtering
Imports ObtaTro.ReportComm

Namespace DxReport
    Public Class WfpRtfZustextFunction
        Implements ICustomFunctionOperatorBrowsable

        ''' <summary>
        ''' Same null, DBNull and non-byte pass-through as WfpRtfVarbinary. Only byte arrays reach
        ''' C_ReportHelper.FillZustexfRTF together with IdKopf.
        ''' </summary>
        Public Shared Function WfpRtfZustext(IdKopf As Integer, value As Object) As String
            If value Is Nothing Then Return Nothing
            If IsDBNull(value) Then Return Nothing
            ' A non-byte value goes back through the implicit Object-to-String conversion, so an
            ' Integer 5 comes back as "5".
            If Not TypeOf value Is Byte() Then Return value


            ' The result of FillZustexfRTF is returned unchanged, with no further null or format
            ' check.
            Dim match = C_ReportHelper.FillZustexfRTF(IdKopf, value)

            Return match


        End Function

        Public ReadOnly Property MinOperandCount As Integer Implements ICustomFunctionOperatorBrowsable.MinOperandCount
            Get
                ' MinOperandCount, MaxOperandCount and IsValidOperandCount all require exactly two
                ' operands, so a change to the arity must touch all three.
                Return 2
            End Get
        End Property

        Public ReadOnly Property MaxOperandCount As Integer Implements ICustomFunctionOperatorBrowsable.MaxOperandCount
            Get
                Return 2
            End Get
        End Property

        Public ReadOnly Property Description As String Implements ICustomFunctionOperatorBrowsable.Description
            Get
                Return "Winforstpro" & vbCrLf & "Convert varbinary dataof Zustexte + TextBaustein to RTF text" +
                    "Parameters:" & vbCrLf & vbCrLf & "1) IdKopf: Id of Kopf entry." & vbCrLf & "2) value: varbinary fields."
            End Get
        End Property

        Public ReadOnly Property Category As FunctionCategory Implements ICustomFunctionOperatorBrowsable.Category
            Get
                Return FunctionCategory.Custom
            End Get
        End Property

        Public ReadOnly Property Name As String Implements ICustomFunctionOperatorBrowsable.Name
            Get
                ' Expressions call the function by this exact text.
                Return "WfpRtfZustext"
            End Get
        End Property

        Public Function IsValidOperandCount(count As Integer) As Boolean Implements ICustomFunctionOperatorBrowsable.IsValidOperandCount
            Return count = 2
        End Function

        Public Function IsValidOperandType(operandIndex As Integer, operandCount As Integer, type As Type) As Boolean Implements ICustomFunctionOperatorBrowsable.IsValidOperandType
            ' Every operand type is accepted, so a wrong first operand fails only at evaluation,
            ' in the CInt call.
            Dim IsValid As Boolean = True

            Return IsValid
        End Function

        Public Function ResultType(ParamArray operands() As Type) As Type Implements ICustomFunctionOperatorBrowsable.ResultType
            ' The result type is String for any operands, but the call can still yield Nothing.
            Return GetType(String)
        End Function

        Public Function Evaluate(ParamArray operands() As Object) As Object Implements ICustomFunctionOperatorBrowsable.Evaluate
            ' CInt turns a null first operand into 0 and throws for DBNull or non-numeric text.
            ' The null checks in WfpRtfZustext cover only the second operand.
            Return WfpRtfZustext(CInt(operands(0)), operands(1))
        End Function
    End Class
End Namespace
