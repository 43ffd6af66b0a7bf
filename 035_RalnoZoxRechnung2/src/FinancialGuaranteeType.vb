' Models a UBL financial guarantee for XmlSerializer. It has a required type code, a repeating
' Description collection created in the constructor, and optional amount, rate and period
' children. The XmlInclude entries register three subclasses so the serializer accepts them
' wherever this type is declared, marking each with an xsi:type attribute.
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<Serializable(), _
XmlInclude(GetType(FinalFinancialGuarantee)), _
XmlInclude(GetType(RequiredFinancialGuarantee)), _
XmlInclude(GetType(FinancialGuarantee)), _
XmlType("FinancialGuaranteeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.Diagnostics.DebuggerStepThrough(), _
System.ComponentModel.DesignerCategory("code")> _
Public Class FinancialGuaranteeType
#Region "Property"

#Region "Property GuaranteeTypeCode As GuaranteeTypeCodeType"

    ' GuaranteeTypeCode As GuaranteeTypeCodeType ' 1..1 Required
    <Required(AllowEmptyStrings:=True), _
    XmlElement("GuaranteeTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property GuaranteeTypeCode() As GuaranteeTypeCodeType

#End Region

#Region "Property Description As Collection(Of DescriptionType)"

    <XmlIgnore()> _
    Private _description As Collections.ObjectModel.Collection(Of DescriptionType)

    ''' <summary>
    ''' A repeating element, filled by Add on the collection the getter returns because the setter
    ''' is private. The constructor must therefore have run first.
    ''' </summary>
    <XmlElement("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Description() As Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    ''' <summary>
    ''' The serializer's Specified hook: it reports whether any description exists, so an empty
    ''' collection writes nothing.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates the only collection this class holds. Without it, DescriptionSpecified would throw
    ''' on Nothing.
    ''' </summary>
    Public Sub New()
        Me._description = New Collections.ObjectModel.Collection(Of DescriptionType)()
    End Sub

#End Region

#Region "Property LiabilityAmount As LiabilityAmountType"

    Private _LiabilityAmount As LiabilityAmountType

    ''' <summary>
    ''' Optional: when it is Nothing the serializer writes no LiabilityAmount. The same applies to
    ''' AmountRate and ConstitutionPeriod.
    ''' </summary>
    <XmlElement("LiabilityAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property LiabilityAmount() As LiabilityAmountType
        Get
            Return Me._LiabilityAmount
        End Get
        Set(value As LiabilityAmountType)
            Me._LiabilityAmount = value
        End Set
    End Property

#End Region

#Region "Property AmountRate As AmountRateType"

    Private _AmountRate As AmountRateType

    <XmlElement("AmountRate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property AmountRate() As AmountRateType
        Get
            Return Me._AmountRate
        End Get
        Set(value As AmountRateType)
            Me._AmountRate = value
        End Set
    End Property

#End Region

#Region "Property ConstitutionPeriod As PeriodType"

    Private _ConstitutionPeriod As PeriodType

    ''' <summary>
    ''' No namespace is given, so the element falls in this type's aggregate-components namespace,
    ''' unlike the basic-components amounts above.
    ''' </summary>
    <XmlElement("ConstitutionPeriod")> _
    Public Property ConstitutionPeriod() As PeriodType
        Get
            Return Me._ConstitutionPeriod
        End Get
        Set(value As PeriodType)
            Me._ConstitutionPeriod = value
        End Set
    End Property

#End Region
#End Region
End Class
