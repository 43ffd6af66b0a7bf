' Describes one adjustment to a referred document's amount: the adjusting Amt, an optional
' credit/debit indicator, a short reason code and free text. RemittanceAmount1 keeps a list of
' these in AdjstmntAmtAndRsn, and each instance becomes one XML element of that name.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

Namespace pain_001_001_03_004
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("DocumentAdjustment1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
    Public Class DocumentAdjustment1
        ''' <summary>
        ''' DataAnnotations validation fails on a null Amt, but serialization on its own does not
        ''' check it.
        ''' </summary>
        <Required(AllowEmptyStrings:=True), XmlElement("Amt")> _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me.AmtField
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.AmtField = value
            End Set
        End Property

        Private AmtField As ActiveOrHistoricCurrencyAndAmount

        <XmlElement("CdtDbtInd")> _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                Return Me.CdtDbtIndField
            End Get
            Set(ByVal value As CreditDebitCode)
                Me.CdtDbtIndField = value
            End Set
        End Property

        Private CdtDbtIndField As CreditDebitCode

        ''' <summary>
        ''' CdtDbtInd is written only while this flag is True. The serializer sets the flag when
        ''' reading the element, but assigning CdtDbtInd in code does not, so set both together.
        ''' </summary>
        <XmlIgnore()> _
        Public Property CdtDbtIndSpecified() As Boolean
            Get
                Return Me.CdtDbtIndFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.CdtDbtIndFieldSpecified = value
            End Set
        End Property

        Private CdtDbtIndFieldSpecified As Boolean

        ''' <summary>
        ''' Under DataAnnotations validation Rsn must be 1 to 4 characters and AddtlInf 1 to 140.
        ''' XmlSerializer enforces neither length.
        ''' </summary>
        <MinLengthAttribute(1), MaxLengthAttribute(4), XmlElement("Rsn")> _
        Public Property Rsn() As String
            Get
                Return Me.RsnField
            End Get
            Set(ByVal value As String)
                Me.RsnField = value
            End Set
        End Property

        Private RsnField As String

        <MinLengthAttribute(1), MaxLengthAttribute(140), XmlElement("AddtlInf")> _
        Public Property AddtlInf() As String
            Get
                Return Me.AddtlInfField
            End Get
            Set(ByVal value As String)
                Me.AddtlInfField = value
            End Set
        End Property

        Private AddtlInfField As String
    End Class
End Namespace
