' Maps a utility consumption statement to XML for XmlSerializer. It holds a statement type code, a
' main period, lists of allowance charges and tax totals, optional energy/water or
' telecommunications supply blocks and a required monetary total. The constructor creates both
' lists, and their Specified getters drop them from the output when empty. The class stores the
' totals as given and does not sum charges or taxes into LegalMonetaryTotal.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' Utility: Specifies the utility consumption details.
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ConsumptionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("Consumption", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class ConsumptionType

    <System.Xml.Serialization.XmlElementAttribute("UtilityStatementTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property UtilityStatementTypeCode As UtilityStatementTypeCodeType

    <System.Xml.Serialization.XmlElementAttribute("MainPeriod")> _
    Public Property MainPeriod As PeriodType

    ''' <summary>
    ''' This is get-only, so deserialized AllowanceCharge elements are appended to the collection
    ''' made in the constructor.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AllowanceCharge")> _
    Public ReadOnly Property AllowanceCharge As Collection(Of AllowanceChargeType)

    ''' <summary>
    ''' With zero charges this returns False and no AllowanceCharge element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property AllowanceChargeSpecified As Boolean
        Get
            Return Me.AllowanceCharge.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both collections must exist before deserialization adds items or a Specified getter reads
    ''' Count.
    ''' </summary>
    Public Sub New()
        Me._allowanceCharge = New System.Collections.ObjectModel.Collection(Of AllowanceChargeType)
        Me._taxTotal = New System.Collections.ObjectModel.Collection(Of TaxTotalType)
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("TaxTotal")> _
    Public ReadOnly Property TaxTotal As Collection(Of TaxTotalType)

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property TaxTotalSpecified As Boolean
        Get
            Return Me.TaxTotal.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' EnergyWaterSupply and TelecommunicationsSupply are independent optional elements; either,
    ''' both or neither may be set, and a Nothing value is omitted.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("EnergyWaterSupply")> _
    Public Property EnergyWaterSupply As EnergyWaterSupplyType

    <System.Xml.Serialization.XmlElementAttribute("TelecommunicationsSupply")> _
    Public Property TelecommunicationsSupply As TelecommunicationsSupplyType

    ''' <summary>
    ''' DataAnnotations validation fails when LegalMonetaryTotal is Nothing; XmlSerializer itself
    ''' does not check this.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("LegalMonetaryTotal")> _
    Public Property LegalMonetaryTotal As MonetaryTotalType
End Class
