' Implements a DevExpress custom criteria function, WfpRound, that rounds a value to a given
' number of decimal places, with midpoint values rounded away from zero. The expression engine
' uses the operand-count members to accept exactly two operands and then calls Evaluate, which
' passes both operands to the shared WfpRound. WfpRound parses each operand from its string form.
' It yields Nothing when the value is missing or not a number, which is why ResultType reports a
' nullable Decimal.
Imports DevExpress.Data.Filtering

Namespace DxReport
    Public Class WfpRoundFunction
        Implements ICustomFunctionOperatorBrowsable

        Public Shared Function WfpRound(value As Object, decimals As Object) As Decimal?
            Dim pValue, result As Decimal

            If value Is Nothing Then Return Nothing
            Dim pDecimals As Integer = 0
            If decimals IsNot Nothing Then
                ' A decimals operand that does not parse as an integer falls back to 0, so the
                ' value is rounded to a whole number.
                If Not Integer.TryParse(decimals, pDecimals) Then pDecimals = 0
            End If
            ' Parsing uses the string form of value under the current culture, so unparsable input
            ' returns Nothing instead of raising.
            If Decimal.TryParse(value, pValue) Then
                ' With AwayFromZero, 2.345 at 2 decimals gives 2.35 and -2.5 at 0 decimals gives
                ' -3, where default banker's rounding would give 2.34 and -2. Decimals outside 0
                ' to 28 make Math.Round throw ArgumentOutOfRangeException.
                result = Math.Round(pValue, pDecimals, MidpointRounding.AwayFromZero)

            Else
                Return Nothing

            End If
            Return result
        End Function

        Public ReadOnly Property MinOperandCount As Integer Implements ICustomFunctionOperatorBrowsable.MinOperandCount
            Get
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
                Return "Winforstpro" & vbCrLf & "Rounds a decimal value to a specified number of fractional digits. A parameter specifies how to round the value if it is midway between two numbers." & vbCrLf & vbCrLf & "Parameters:" & vbCrLf & vbCrLf & "1) value: A decimal number to be rounded." & vbCrLf & "2) decimals: The number of decimal places in the return value."
            End Get
        End Property

        Public ReadOnly Property Category As FunctionCategory Implements ICustomFunctionOperatorBrowsable.Category
            Get
                Return FunctionCategory.Custom
            End Get
        End Property

        Public ReadOnly Property Name As String Implements ICustomFunctionOperatorBrowsable.Name
            Get
                Return "WfpRound"
            End Get
        End Property

        Public Function IsValidOperandCount(count As Integer) As Boolean Implements ICustomFunctionOperatorBrowsable.IsValidOperandCount
            Return count = 2
        End Function

        Public Function IsValidOperandType(operandIndex As Integer, operandCount As Integer, type As Type) As Boolean Implements ICustomFunctionOperatorBrowsable.IsValidOperandType
            Return True
        End Function

        Public Function ResultType(ParamArray operands() As Type) As Type Implements ICustomFunctionOperatorBrowsable.ResultType
            Return GetType(Nullable(Of Decimal))
        End Function

        Public Function Evaluate(ParamArray operands() As Object) As Object Implements ICustomFunctionOperatorBrowsable.Evaluate
            ' Reading operands(0) and operands(1) relies on IsValidOperandCount admitting only two
            ' operands.
            Return WfpRound(operands(0), operands(1))
        End Function
    End Class
End Namespace
