''' <summary>
''' Models a UBL capability entry for XML: a type code, free-text descriptions, a value given as an
''' amount or a quantity, supporting evidence and a validity period. The repeatable parts,
''' Description and EvidenceSupplied, are collections created by the constructor, with private
''' setters and Count-based Specified flags, so empty lists are omitted on write and filled in place
''' on read. The XmlInclude list registers Capability, FinancialCapability and TechnicalCapability
''' with the serializer, so objects of those types placed where this type is declared can be written
''' and read back, tagged with xsi:type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("CapabilityType", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Capability)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FinancialCapability)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TechnicalCapability))>
Public Class CapabilityType
    Private _CapabilityTypeCode As CapabilityTypeCodeType
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As Global.System.Collections.ObjectModel.Collection(Of DescriptionType)
    ''' <summary>
    ''' ValueAmount and ValueQuantity are independent fields, and nothing here requires exactly one
    ''' of them, so both, one or neither may be written.
    ''' </summary>
    Private _ValueAmount As ValueAmountType
    Private _ValueQuantity As ValueQuantityType
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _evidenceSupplied As Global.System.Collections.ObjectModel.Collection(Of EvidenceSuppliedType)
    Private _ValidityPeriod As PeriodType

    <System.Xml.Serialization.XmlElementAttribute("CapabilityTypeCode", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CapabilityTypeCode() As CapabilityTypeCodeType
        Get
            Return Me._CapabilityTypeCode
        End Get
        Set(value As CapabilityTypeCodeType)
            Me._CapabilityTypeCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Global.System.Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(value As Global.System.Collections.ObjectModel.Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Only the two list fields are created; CapabilityTypeCode, the value fields and
    ''' ValidityPeriod stay unset until assigned, so code that reads them must handle an absent
    ''' value.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._description = New Global.System.Collections.ObjectModel.Collection(Of DescriptionType)()
        Me._evidenceSupplied = New Global.System.Collections.ObjectModel.Collection(Of EvidenceSuppliedType)()
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("ValueAmount", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ValueAmount() As ValueAmountType
        Get
            Return Me._ValueAmount
        End Get
        Set(value As ValueAmountType)
            Me._ValueAmount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ValueQuantity", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ValueQuantity() As ValueQuantityType
        Get
            Return Me._ValueQuantity
        End Get
        Set(value As ValueQuantityType)
            Me._ValueQuantity = value
        End Set
    End Property

    ''' <summary>
    ''' Each EvidenceSuppliedType in the list is written as one EvidenceSupplied element in the
    ''' aggregate namespace, in list order; reading appends to the existing list instead of
    ''' replacing it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("EvidenceSupplied")>
    Public Property EvidenceSupplied() As Global.System.Collections.ObjectModel.Collection(Of EvidenceSuppliedType)
        Get
            Return Me._evidenceSupplied
        End Get
        Private Set(value As Global.System.Collections.ObjectModel.Collection(Of EvidenceSuppliedType))
            Me._evidenceSupplied = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property EvidenceSuppliedSpecified() As Boolean
        Get
            ' False for a new instance, so no EvidenceSupplied element appears until at least one
            ' item is added.
            Return Me.EvidenceSupplied.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' PeriodType is an aggregate, so, like EvidenceSupplied, this element is not placed in the
    ''' basic-components namespace but takes the class's own namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ValidityPeriod")>
    Public Property ValidityPeriod() As PeriodType
        Get
            Return Me._ValidityPeriod
        End Get
        Set(value As PeriodType)
            Me._ValidityPeriod = value
        End Set
    End Property
End Class
