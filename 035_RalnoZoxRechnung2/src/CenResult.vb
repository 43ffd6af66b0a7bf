' Holds the result of a tender for reading and writing as UBL XML through XmlSerializer.
' TenderResultType carries the award data and owns WinningPartyType entries, an
' AwardedTenderedProject of TenderedProjectType and subcontract terms. TenderedProjectType holds
' TenderLineType entries, and each TenderLineType can hold further TenderLineType entries of its
' own. Single-valued members are plain backing fields behind get/set properties, and a member left
' as Nothing produces no element. Each repeating member is a collection created in its class's
' constructor and exposed with a private setter, so callers add items to it instead of replacing
' it. A matching read-only ...Specified property reports whether that collection has items, and
' the serializer checks it before writing the elements.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization
Imports CalbeTra
Imports RalnoZo.Cen16931.cac
Imports RalnoZo.Cen16931.cbc

'''<remarks/>
<Serializable(), System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),
XmlType("TenderResultType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code"),
XmlRoot("TenderResult", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class TenderResultType

''' <summary>
''' Result code. Like every single-valued field in these classes it stays Nothing until assigned,
''' and XmlSerializer writes no element for a member that is Nothing.
''' </summary>
Private _TenderResultCode As TenderResultCodeType

''' <summary>
''' Repeating Description values. Only the constructor and the private setter assign this field, so
''' outside code always sees the non-null collection the constructor created.
''' </summary>
<XmlIgnore()>
Private _description As Collections.ObjectModel.Collection(Of DescriptionType)

Private _AdvertisementAmount As AdvertisementAmountType

''' <summary>
''' Award date, the one member of this class marked Required.
''' </summary>
Private _AwardDate As AwardDateType

Private _AwardTime As AwardTimeType

''' <summary>
''' Total count of received tenders. This count and the electronic and foreign counts further down
''' are stored independently, and nothing in this class relates them to one another.
''' </summary>
Private _ReceivedTenderQuantity As ReceivedTenderQuantityType

''' <summary>
''' Lower and higher tender amounts are kept as two separate fields, and this class does not check
''' their relative size.
''' </summary>
Private _LowerTenderAmount As LowerTenderAmountType

Private _HigherTenderAmount As HigherTenderAmountType

Private _StartDate As StartDateType

Private _ReceivedElectronicTenderQuantity As ReceivedElectronicTenderQuantityType

Private _ReceivedForeignTenderQuantity As ReceivedForeignTenderQuantityType

''' <summary>
''' Aggregate members from here on are declared without a Namespace argument, so their elements go
''' into the namespace of this type's XmlType, which is the aggregate-components namespace.
''' </summary>
Private _Contract As ContractType

Private _AwardedTenderedProject As TenderedProjectType

Private _ContractFormalizationPeriod As PeriodType

''' <summary>
''' Subcontract terms, created in the constructor and held under the same never-Nothing rule as the
''' Description collection.
''' </summary>
<XmlIgnore()>
Private _subcontractTerms As Collections.ObjectModel.Collection(Of SubcontractTermsType)

''' <summary>
''' Winning parties, each able to carry its own rank. The list's order is the order of Add calls and
''' is written in that order.
''' </summary>
<XmlIgnore()>
Private _winningParty As Collections.ObjectModel.Collection(Of WinningPartyType)

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("TenderResultCode",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property TenderResultCode() As TenderResultCodeType
    Get
        Return Me._TenderResultCode
    End Get
    Set(ByVal value As TenderResultCodeType)
        ' Assigning Nothing removes the TenderResultCode element from the next serialized output.
        Me._TenderResultCode = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("Description",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property Description() As Collections.ObjectModel.Collection(Of DescriptionType)
    Get
        ' Returns the live collection object, not a copy, so items added by a caller, or by the
        ' serializer while reading XML, land directly in this instance.
        Return Me._description
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of DescriptionType))
        ' Private, so outside code cannot set the field to Nothing. The Count check in
        ' DescriptionSpecified relies on that, because calling Count on Nothing would throw.
        Me._description = value
    End Set
End Property

''' <summary>
''' XmlSerializer pairs a property named after a member plus "Specified" with that member and skips
''' writing the member's elements when this returns False. XmlIgnore keeps the flag itself out of
''' the XML.
''' </summary>
<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property DescriptionSpecified() As Boolean
    Get
        ' A new instance has Count 0, so this returns False and no Description element is written.
        ' After one Add it returns True and one element is written.
        Return Me.Description.Count <> 0
    End Get
End Property

''' <summary>
''' Creates all three collections up front, so each collection getter and each ...Specified property
''' can be used right after construction with no null check.
''' </summary>
Public Sub New()
    MyBase.New()
    Me._description = New Collections.ObjectModel.Collection(Of DescriptionType)
    Me._subcontractTerms = New Collections.ObjectModel.Collection(Of SubcontractTermsType)
    Me._winningParty = New Collections.ObjectModel.Collection(Of WinningPartyType)
End Sub

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("AdvertisementAmount",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property AdvertisementAmount() As AdvertisementAmountType
    Get
        Return Me._AdvertisementAmount
    End Get
    Set(ByVal value As AdvertisementAmountType)
        ' Replaces the amount reference outright. The previous object is not changed.
        Me._AdvertisementAmount = value
    End Set
End Property

'''<remarks/>
<System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
<Xml.Serialization.XmlElementAttribute("AwardDate",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property AwardDate() As AwardDateType
    Get
        ' Required only affects DataAnnotations validation, which reports a Nothing value. The
        ' serializer ignores the annotation, still writes an object whose AwardDate is Nothing,
        ' and simply leaves the element out. AllowEmptyStrings has no effect here because the
        ' value is an object, not a string.
        Return Me._AwardDate
    End Get
    Set(ByVal value As AwardDateType)
        Me._AwardDate = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("AwardTime",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property AwardTime() As AwardTimeType
    Get
        ' Award time is stored separately from AwardDate. The two are not combined or checked
        ' against each other anywhere in this class.
        Return Me._AwardTime
    End Get
    Set(ByVal value As AwardTimeType)
        Me._AwardTime = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("ReceivedTenderQuantity",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property ReceivedTenderQuantity() As ReceivedTenderQuantityType
    Get
        Return Me._ReceivedTenderQuantity
    End Get
    Set(ByVal value As ReceivedTenderQuantityType)
        Me._ReceivedTenderQuantity = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("LowerTenderAmount",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property LowerTenderAmount() As LowerTenderAmountType
    Get
        Return Me._LowerTenderAmount
    End Get
    Set(ByVal value As LowerTenderAmountType)
        Me._LowerTenderAmount = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("HigherTenderAmount",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property HigherTenderAmount() As HigherTenderAmountType
    Get
        Return Me._HigherTenderAmount
    End Get
    Set(ByVal value As HigherTenderAmountType)
        Me._HigherTenderAmount = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("StartDate",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property StartDate() As StartDateType
    Get
        Return Me._StartDate
    End Get
    Set(ByVal value As StartDateType)
        ' The start date is independent of AwardDate. No ordering between the two is enforced
        ' here.
        Me._StartDate = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("ReceivedElectronicTenderQuantity",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property ReceivedElectronicTenderQuantity() As ReceivedElectronicTenderQuantityType
    Get
        Return Me._ReceivedElectronicTenderQuantity
    End Get
    Set(ByVal value As ReceivedElectronicTenderQuantityType)
        ' Electronic tender count, set and read with no link to ReceivedTenderQuantity.
        Me._ReceivedElectronicTenderQuantity = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("ReceivedForeignTenderQuantity",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property ReceivedForeignTenderQuantity() As ReceivedForeignTenderQuantityType
    Get
        Return Me._ReceivedForeignTenderQuantity
    End Get
    Set(ByVal value As ReceivedForeignTenderQuantityType)
        Me._ReceivedForeignTenderQuantity = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("Contract")>
Public Property Contract() As ContractType
    Get
        ' Contract is written as an aggregate-namespace element, unlike the basic-component
        ' members above, which name their namespace explicitly.
        Return Me._Contract
    End Get
    Set(ByVal value As ContractType)
        Me._Contract = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("AwardedTenderedProject")>
Public Property AwardedTenderedProject() As TenderedProjectType
    Get
        ' The attribute gives the element name, so the TenderedProjectType instance held here is
        ' written as an AwardedTenderedProject element rather than under its type name.
        Return Me._AwardedTenderedProject
    End Get
    Set(ByVal value As TenderedProjectType)
        Me._AwardedTenderedProject = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("ContractFormalizationPeriod")>
Public Property ContractFormalizationPeriod() As PeriodType
    Get
        ' The same PeriodType is used for the warranty validity period of TenderLineType.
        Return Me._ContractFormalizationPeriod
    End Get
    Set(ByVal value As PeriodType)
        Me._ContractFormalizationPeriod = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("SubcontractTerms")>
Public Property SubcontractTerms() As Collections.ObjectModel.Collection(Of SubcontractTermsType)
    Get
        ' Hands back the same collection the constructor created. Clearing it is the way to drop
        ' all subcontract terms, since the setter is private.
        Return Me._subcontractTerms
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of SubcontractTermsType))
        Me._subcontractTerms = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property SubcontractTermsSpecified() As Boolean
    Get
        ' False while no terms have been added, in which case no SubcontractTerms element is
        ' written.
        Return Me.SubcontractTerms.Count <> 0
    End Get
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("WinningParty")>
Public Property WinningParty() As Collections.ObjectModel.Collection(Of WinningPartyType)
    Get
        ' The live list of winners. Adding a WinningPartyType here is enough for it to be
        ' serialized.
        Return Me._winningParty
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of WinningPartyType))
        Me._winningParty = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property WinningPartySpecified() As Boolean
    Get
        ' Example: with two winners added, Count is 2, so this returns True and two WinningParty
        ' elements are written in insertion order.
        Return Me.WinningParty.Count <> 0
    End Get
End Property
End Class

'''<remarks/>
<Serializable(), System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),
XmlType("WinningPartyType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code"),
XmlRoot("WinningParty", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class WinningPartyType

''' <summary>
''' Position of this party among the winners. Nothing here checks that ranks are unique or
''' consecutive.
''' </summary>
Private _Rank As RankType

''' <summary>
''' The party itself, marked Required on its property.
''' </summary>
Private _Party As PartyType

''' <summary>
''' This class has no collections, so the constructor only chains to the base, and both fields start
''' as Nothing.
''' </summary>
Public Sub New()
    MyBase.New()
End Sub

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("Rank",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property Rank() As RankType
    Get
        Return Me._Rank
    End Get
    Set(ByVal value As RankType)
        Me._Rank = value
    End Set
End Property

'''<remarks/>
<System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
<Xml.Serialization.XmlElementAttribute("Party")>
Public Property Party() As PartyType
    Get
        ' Required matters only to DataAnnotations validation. A Nothing party passes through
        ' serialization with its element omitted.
        Return Me._Party
    End Get
    Set(ByVal value As PartyType)
        Me._Party = value
    End Set
End Property
End Class

'''<remarks/>
<Serializable(), System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),
XmlType("TenderedProjectType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code"),
XmlInclude(GetType(AwardedTenderedProject)), XmlInclude(GetType(TenderedProject))>
Public Class TenderedProjectType

''' <summary>
''' Variant identifier of the tendered project, written in the basic-components namespace.
''' </summary>
Private _VariantId As VariantIdType

Private _FeeAmount As FeeAmountType

''' <summary>
''' Fee descriptions, created in the constructor and never replaced from outside the class.
''' </summary>
<XmlIgnore()>
Private _feeDescription As Collections.ObjectModel.Collection(Of FeeDescriptionType)

Private _TenderEnvelopeId As TenderEnvelopeIdType

Private _TenderEnvelopeTypeCode As TenderEnvelopeTypeCodeType

''' <summary>
''' Single lot reference. Unlike the collections below, this can be Nothing.
''' </summary>
Private _ProcurementProjectLot As ProcurementProjectLotType

<XmlIgnore()>
Private _evidenceDocumentReference As Collections.ObjectModel.Collection(Of DocumentReferenceType)

''' <summary>
''' Tax totals are a list here, while LegalMonetaryTotal further down is a single object.
''' </summary>
<XmlIgnore()>
Private _taxTotal As Collections.ObjectModel.Collection(Of TaxTotalType)

''' <summary>
''' Overall monetary total. This class does not derive it from TaxTotal or TenderLine, so a caller
''' must keep the values consistent.
''' </summary>
Private _LegalMonetaryTotal As MonetaryTotalType

<XmlIgnore()>
Private _tenderLine As Collections.ObjectModel.Collection(Of TenderLineType)

<XmlIgnore()>
Private _awardingCriterionResponse As Collections.ObjectModel.Collection(Of AwardingCriterionResponseType)

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("VariantID",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property VariantId() As VariantIdType
    Get
        Return Me._VariantId
    End Get
    Set(ByVal value As VariantIdType)
        Me._VariantId = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("FeeAmount",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property FeeAmount() As FeeAmountType
    Get
        Return Me._FeeAmount
    End Get
    Set(ByVal value As FeeAmountType)
        Me._FeeAmount = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("FeeDescription",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property FeeDescription() As Collections.ObjectModel.Collection(Of FeeDescriptionType)
    Get
        ' The live list, so items added here are written on the next serialization.
        Return Me._feeDescription
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of FeeDescriptionType))
        Me._feeDescription = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property FeeDescriptionSpecified() As Boolean
    Get
        ' Follows the ...Specified convention: an empty FeeDescription list leaves the element out
        ' entirely.
        Return Me.FeeDescription.Count <> 0
    End Get
End Property

''' <summary>
''' Builds all five collections, so a project read from XML, or built in code, has non-null lists
''' even when the XML holds none of these elements.
''' </summary>
Public Sub New()
    MyBase.New()
    Me._feeDescription = New Collections.ObjectModel.Collection(Of FeeDescriptionType)
    Me._evidenceDocumentReference = New Collections.ObjectModel.Collection(Of DocumentReferenceType)
    Me._taxTotal = New Collections.ObjectModel.Collection(Of TaxTotalType)
    Me._tenderLine = New Collections.ObjectModel.Collection(Of TenderLineType)
    Me._awardingCriterionResponse = New Collections.ObjectModel.Collection(Of AwardingCriterionResponseType)
End Sub

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("TenderEnvelopeID",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property TenderEnvelopeId() As TenderEnvelopeIdType
    Get
        Return Me._TenderEnvelopeId
    End Get
    Set(ByVal value As TenderEnvelopeIdType)
        Me._TenderEnvelopeId = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("TenderEnvelopeTypeCode",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property TenderEnvelopeTypeCode() As TenderEnvelopeTypeCodeType
    Get
        Return Me._TenderEnvelopeTypeCode
    End Get
    Set(ByVal value As TenderEnvelopeTypeCodeType)
        Me._TenderEnvelopeTypeCode = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("ProcurementProjectLot")>
Public Property ProcurementProjectLot() As ProcurementProjectLotType
    Get
        Return Me._ProcurementProjectLot
    End Get
    Set(ByVal value As ProcurementProjectLotType)
        ' Assigning Nothing drops the ProcurementProjectLot element from the output.
        Me._ProcurementProjectLot = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("EvidenceDocumentReference")>
Public Property EvidenceDocumentReference() As Collections.ObjectModel.Collection(Of DocumentReferenceType)
    Get
        Return Me._evidenceDocumentReference
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of DocumentReferenceType))
        Me._evidenceDocumentReference = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property EvidenceDocumentReferenceSpecified() As Boolean
    Get
        ' Example: with one evidence reference added, this returns True and one
        ' EvidenceDocumentReference element is written.
        Return Me.EvidenceDocumentReference.Count <> 0
    End Get
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("TaxTotal")>
Public Property TaxTotal() As Collections.ObjectModel.Collection(Of TaxTotalType)
    Get
        Return Me._taxTotal
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of TaxTotalType))
        Me._taxTotal = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property TaxTotalSpecified() As Boolean
    Get
        ' False for an empty list, so a project with no taxes writes no TaxTotal element rather
        ' than an empty one.
        Return Me.TaxTotal.Count <> 0
    End Get
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("LegalMonetaryTotal")>
Public Property LegalMonetaryTotal() As MonetaryTotalType
    Get
        Return Me._LegalMonetaryTotal
    End Get
    Set(ByVal value As MonetaryTotalType)
        Me._LegalMonetaryTotal = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("TenderLine")>
Public Property TenderLine() As Collections.ObjectModel.Collection(Of TenderLineType)
    Get
        Return Me._tenderLine
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of TenderLineType))
        Me._tenderLine = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property TenderLineSpecified() As Boolean
    Get
        ' Only tells whether this project has direct lines. Sub-lines nested inside those lines
        ' are counted by each line's own SubTenderLineSpecified.
        Return Me.TenderLine.Count <> 0
    End Get
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("AwardingCriterionResponse")>
Public Property AwardingCriterionResponse() As Collections.ObjectModel.Collection(Of AwardingCriterionResponseType)
    Get
        Return Me._awardingCriterionResponse
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of AwardingCriterionResponseType))
        Me._awardingCriterionResponse = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property AwardingCriterionResponseSpecified() As Boolean
    Get
        ' Same empty-means-omitted rule for awarding criterion responses.
        Return Me.AwardingCriterionResponse.Count <> 0
    End Get
End Property
End Class

'''<remarks/>
<Serializable(), System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),
XmlType("TenderLineType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code"),
XmlInclude(GetType(SubTenderLine)), XmlInclude(GetType(TenderLine))>
Public Class TenderLineType

''' <summary>
''' Line identifier. Nothing in this class checks that identifiers are unique among the lines or
''' sub-lines.
''' </summary>
Private _Id As IdType

<XmlIgnore()>
Private _note As Collections.ObjectModel.Collection(Of NoteType)

''' <summary>
''' Quantity offered on this line. The minimum and maximum order quantities below are separate
''' fields, and this class does not check the quantity against them.
''' </summary>
Private _Quantity As QuantityType

Private _LineExtensionAmount As LineExtensionAmountType

''' <summary>
''' Tax amount for the line, kept apart from LineExtensionAmount. This class does not compute either
''' one from the other.
''' </summary>
Private _TotalTaxAmount As TotalTaxAmountType

Private _OrderableUnit As OrderableUnitType

Private _ContentUnitQuantity As ContentUnitQuantityType

Private _OrderQuantityIncrementNumeric As OrderQuantityIncrementNumericType

''' <summary>
''' Minimum and maximum order quantities are independent values, with no ordering enforced between
''' them.
''' </summary>
Private _MinimumOrderQuantity As MinimumOrderQuantityType

Private _MaximumOrderQuantity As MaximumOrderQuantityType

<XmlIgnore()>
Private _warrantyInformation As Collections.ObjectModel.Collection(Of WarrantyInformationType)

Private _PackLevelCode As PackLevelCodeType

<XmlIgnore()>
Private _documentReference As Collections.ObjectModel.Collection(Of DocumentReferenceType)

''' <summary>
''' The item offered on this line. It may be Nothing, which leaves out the Item element.
''' </summary>
Private _Item As ItemType

<XmlIgnore()>
Private _offeredItemLocationQuantity As Collections.ObjectModel.Collection(Of ItemLocationQuantityType)

<XmlIgnore()>
Private _replacementRelatedItem As Collections.ObjectModel.Collection(Of RelatedItemType)

''' <summary>
''' Warranty provider and warranty period are two separate references, and either can be set without
''' the other.
''' </summary>
Private _WarrantyParty As PartyType

Private _WarrantyValidityPeriod As PeriodType

''' <summary>
''' Sub-lines use this same type, so a line can contain lines to any depth. The structure must stay
''' a tree: a line that reaches itself through SubTenderLine cannot be serialized, because
''' XmlSerializer reports a circular reference.
''' </summary>
<XmlIgnore()>
Private _subTenderLine As Collections.ObjectModel.Collection(Of TenderLineType)

''' <summary>
''' Reference back to the matching line of the call for tenders, stored as given.
''' </summary>
Private _CallForTendersLineReference As LineReferenceType

Private _CallForTendersDocumentReference As DocumentReferenceType

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("ID",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property Id() As IdType
    Get
        Return Me._Id
    End Get
    Set(ByVal value As IdType)
        Me._Id = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("Note",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property Note() As Collections.ObjectModel.Collection(Of NoteType)
    Get
        Return Me._note
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of NoteType))
        Me._note = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property NoteSpecified() As Boolean
    Get
        Return Me.Note.Count <> 0
    End Get
End Property

''' <summary>
''' Each line, including each nested sub-line, gets its own six empty collections, so no two lines
''' ever share a list.
''' </summary>
Public Sub New()
    MyBase.New()
    Me._note = New Collections.ObjectModel.Collection(Of NoteType)
    Me._warrantyInformation = New Collections.ObjectModel.Collection(Of WarrantyInformationType)
    Me._documentReference = New Collections.ObjectModel.Collection(Of DocumentReferenceType)
    Me._offeredItemLocationQuantity = New Collections.ObjectModel.Collection(Of ItemLocationQuantityType)
    Me._replacementRelatedItem = New Collections.ObjectModel.Collection(Of RelatedItemType)
    Me._subTenderLine = New Collections.ObjectModel.Collection(Of TenderLineType)
End Sub

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("Quantity",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property Quantity() As QuantityType
    Get
        Return Me._Quantity
    End Get
    Set(ByVal value As QuantityType)
        Me._Quantity = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("LineExtensionAmount",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property LineExtensionAmount() As LineExtensionAmountType
    Get
        Return Me._LineExtensionAmount
    End Get
    Set(ByVal value As LineExtensionAmountType)
        Me._LineExtensionAmount = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("TotalTaxAmount",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property TotalTaxAmount() As TotalTaxAmountType
    Get
        Return Me._TotalTaxAmount
    End Get
    Set(ByVal value As TotalTaxAmountType)
        Me._TotalTaxAmount = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("OrderableUnit",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property OrderableUnit() As OrderableUnitType
    Get
        Return Me._OrderableUnit
    End Get
    Set(ByVal value As OrderableUnitType)
        Me._OrderableUnit = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("ContentUnitQuantity",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property ContentUnitQuantity() As ContentUnitQuantityType
    Get
        Return Me._ContentUnitQuantity
    End Get
    Set(ByVal value As ContentUnitQuantityType)
        Me._ContentUnitQuantity = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("OrderQuantityIncrementNumeric",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property OrderQuantityIncrementNumeric() As OrderQuantityIncrementNumericType
    Get
        Return Me._OrderQuantityIncrementNumeric
    End Get
    Set(ByVal value As OrderQuantityIncrementNumericType)
        Me._OrderQuantityIncrementNumeric = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("MinimumOrderQuantity",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property MinimumOrderQuantity() As MinimumOrderQuantityType
    Get
        Return Me._MinimumOrderQuantity
    End Get
    Set(ByVal value As MinimumOrderQuantityType)
        Me._MinimumOrderQuantity = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("MaximumOrderQuantity",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property MaximumOrderQuantity() As MaximumOrderQuantityType
    Get
        Return Me._MaximumOrderQuantity
    End Get
    Set(ByVal value As MaximumOrderQuantityType)
        Me._MaximumOrderQuantity = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("WarrantyInformation",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property WarrantyInformation() As Collections.ObjectModel.Collection(Of WarrantyInformationType)
    Get
        Return Me._warrantyInformation
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of WarrantyInformationType))
        Me._warrantyInformation = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property WarrantyInformationSpecified() As Boolean
    Get
        ' Returns False until warranty text is added, and then WarrantyInformation elements are
        ' written one per entry.
        Return Me.WarrantyInformation.Count <> 0
    End Get
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("PackLevelCode",
Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Property PackLevelCode() As PackLevelCodeType
    Get
        Return Me._PackLevelCode
    End Get
    Set(ByVal value As PackLevelCodeType)
        Me._PackLevelCode = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("DocumentReference")>
Public Property DocumentReference() As Collections.ObjectModel.Collection(Of DocumentReferenceType)
    Get
        Return Me._documentReference
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of DocumentReferenceType))
        Me._documentReference = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property DocumentReferenceSpecified() As Boolean
    Get
        ' The ...Specified check keeps an empty DocumentReference list out of the XML.
        Return Me.DocumentReference.Count <> 0
    End Get
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("Item")>
Public Property Item() As ItemType
    Get
        Return Me._Item
    End Get
    Set(ByVal value As ItemType)
        Me._Item = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("OfferedItemLocationQuantity")>
Public Property OfferedItemLocationQuantity() As Collections.ObjectModel.Collection(Of ItemLocationQuantityType)
    Get
        Return Me._offeredItemLocationQuantity
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of ItemLocationQuantityType))
        Me._offeredItemLocationQuantity = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property OfferedItemLocationQuantitySpecified() As Boolean
    Get
        ' Example: two location quantities added gives Count 2, so this returns True and two
        ' OfferedItemLocationQuantity elements are written.
        Return Me.OfferedItemLocationQuantity.Count <> 0
    End Get
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("ReplacementRelatedItem")>
Public Property ReplacementRelatedItem() As Collections.ObjectModel.Collection(Of RelatedItemType)
    Get
        Return Me._replacementRelatedItem
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of RelatedItemType))
        Me._replacementRelatedItem = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property ReplacementRelatedItemSpecified() As Boolean
    Get
        ' Same empty-means-omitted rule for replacement items.
        Return Me.ReplacementRelatedItem.Count <> 0
    End Get
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("WarrantyParty")>
Public Property WarrantyParty() As PartyType
    Get
        Return Me._WarrantyParty
    End Get
    Set(ByVal value As PartyType)
        Me._WarrantyParty = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("WarrantyValidityPeriod")>
Public Property WarrantyValidityPeriod() As PeriodType
    Get
        Return Me._WarrantyValidityPeriod
    End Get
    Set(ByVal value As PeriodType)
        Me._WarrantyValidityPeriod = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("SubTenderLine")>
Public Property SubTenderLine() As Collections.ObjectModel.Collection(Of TenderLineType)
    Get
        Return Me._subTenderLine
    End Get
    Private Set(ByVal value As Collections.ObjectModel.Collection(Of TenderLineType))
        Me._subTenderLine = value
    End Set
End Property

<Xml.Serialization.XmlIgnoreAttribute()>
Public ReadOnly Property SubTenderLineSpecified() As Boolean
    Get
        ' Example: an outer line with two sub-lines that have none of their own gives True here
        ' and False on each sub-line, so the recursion ends at the inner lines.
        Return Me.SubTenderLine.Count <> 0
    End Get
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("CallForTendersLineReference")>
Public Property CallForTendersLineReference() As LineReferenceType
    Get
        Return Me._CallForTendersLineReference
    End Get
    Set(ByVal value As LineReferenceType)
        Me._CallForTendersLineReference = value
    End Set
End Property

'''<remarks/>
<Xml.Serialization.XmlElementAttribute("CallForTendersDocumentReference")>
Public Property CallForTendersDocumentReference() As DocumentReferenceType
    Get
        Return Me._CallForTendersDocumentReference
    End Get
    Set(ByVal value As DocumentReferenceType)
        ' Assigning Nothing removes the CallForTendersDocumentReference element from the output of
        ' this line.
        Me._CallForTendersDocumentReference = value
    End Set
End Property
End Class
