' Maps the UBL unqualified data types in the namespace
' urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2 onto classes that
' XmlSerializer reads and writes. There are two kinds of class: amount and binary-object wrappers
' built on base classes declared elsewhere, and three standalone holders of a single Date. No
' method here does any real work. Behaviour comes from the attributes, which set each class's XML
' type name and namespace, list the subtypes the serializer must accept in place of a class, and
' choose the XSD text format used for a Date. XmlSerializer rejects a subtype that is not in the
' XmlInclude list of the declared type, unless the type is made known to it some other way, so
' each new subtype needs an entry in the matching list.
Imports System.Xml.Serialization

''' <summary>
''' Adds no members to AmountType, so it only changes how the serializer sees the type.
''' XmlTypeAttribute renames it to AmountType in the unqualified-data-types namespace, so code uses
''' AmountType1 while the XML says AmountType. XmlRootAttribute lets an amount be serialized as a
''' document root under that same name. The XmlInclude entries name every amount subtype the
''' serializer should recognise and write with an xsi:type marker. The DescriptionAttribute text is
''' CCTS dictionary metadata, including the definition "a number of monetary units in a given
''' currency". It can be read through TypeDescriptor and does not affect the XML.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute("AmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes" & _
    "-2"), System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00000" & _
    "1</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentat" & _
    "ion:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unec" & _
    "e:uncefact:documentation:2"">Amount. Type</ccts:DictionaryEntryName> <ccts:VersionID x" & _
    "mlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definit" & _
    "ion xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A number of monetary units " & _
    "specified using a given unit of currency.</ccts:Definition> <ccts:RepresentationTer" & _
    "mName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Amount</ccts:Representatio" & _
    "nTermName>"), System.Xml.Serialization.XmlRootAttribute("AmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), System.Xml.Serialization.XmlIncludeAttribute(GetType(AdvertisementAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(AllowanceTotalAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(AmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(AnnualAverageAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AverageAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(AverageSubsequentContractAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BalanceAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CallBaseAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(CallExtensionAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CorporateStockAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(CorrectionAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CorrectionUnitAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(CreditLineAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DebitLineAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(DeclaredCarriageValueAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DeclaredCustomsValueAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(DeclaredForCarriageValueAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DeclaredStatisticsValueAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentationFeeAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedOverallContractAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FaceValueAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(FeeAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FreeOnBoardValueAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(HigherTenderAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ChargeTotalAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(InsurancePremiumAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InsuranceValueAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(InventoryValueAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LiabilityAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(LineExtensionAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LowerTenderAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(MarketValueAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumAdvertisementAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumPaidAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PaidAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(PartyCapacityAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PayableAlternativeAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(PayableAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PayableRoundingAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(PenaltyAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PerUnitAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(PrepaidAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RequiredFeeAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RoundingAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(SettlementDiscountAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxableAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxEnergyAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxEnergyBalanceAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxEnergyOnAccountAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxExclusiveAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxInclusiveAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ThresholdAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalBalanceAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalCreditAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalDebitAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalInvoiceAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalPaymentAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalTaskAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalTaxAmountType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactionCurrencyTaxAmountType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ValueAmountType))> _
Public Class AmountType1
    Inherits AmountType

End Class

''' <summary>
''' Follows the same pattern as the amount wrapper: no new members, the XML type and root name
''' BinaryObjectType, and a namespace attribute. Its only XmlInclude entry is
''' EmbeddedDocumentBinaryObjectType, which is therefore the only subtype the serializer expects
''' here. GraphicType, PictureType, SoundType and VideoType inherit BinaryObjectType directly, not
''' this class, so they are not in this list. If they need to be accepted where this class is
''' declared, they would have to be listed.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute("BinaryObjectType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00000" & _
    "2</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentat" & _
    "ion:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unec" & _
    "e:uncefact:documentation:2"">Binary Object. Type</ccts:DictionaryEntryName> <ccts:Ve" & _
    "rsionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <cc" & _
    "ts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A set of finite-le" & _
    "ngth sequences of binary octets.</ccts:Definition> <ccts:RepresentationTermName xm" & _
    "lns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object</ccts:RepresentationT" & _
    "ermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">bin" & _
    "ary</ccts:PrimitiveType>"), System.Xml.Serialization.XmlRootAttribute("BinaryObjectType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), System.Xml.Serialization.XmlIncludeAttribute(GetType(EmbeddedDocumentBinaryObjectType))> _
Public Class BinaryObjectType1
    Inherits BinaryObjectType

End Class

''' <summary>
''' Inherits all content from BinaryObjectType and adds nothing of its own. XmlTypeAttribute gives
''' only a namespace, so the XML type name stays the class name, GraphicType. There is no XmlRoot or
''' XmlInclude, so no subtypes are declared for it. The description marks the primitive type as
''' binary.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00000" & _
    "3</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentat" & _
    "ion:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unec" & _
    "e:uncefact:documentation:2"">Graphic. Type</ccts:DictionaryEntryName> <ccts:VersionI" & _
    "D xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Defi" & _
    "nition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A diagram, graph, mathema" & _
    "tical curve, or similar representation.</ccts:Definition> <ccts:RepresentationTerm" & _
    "Name xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Graphic</ccts:Representatio" & _
    "nTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">b" & _
    "inary</ccts:PrimitiveType>")> _
Public Class GraphicType
    Inherits BinaryObjectType
End Class

''' <summary>
''' Has the same shape as GraphicType: it inherits BinaryObjectType, adds no members and keeps its
''' class name as the XML type name. Its CCTS definition text is word for word the same as
''' GraphicType's, so only the type name and the representation term Picture tell the two apart in
''' the XML.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00000" & _
    "4</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentat" & _
    "ion:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unec" & _
    "e:uncefact:documentation:2"">Picture. Type</ccts:DictionaryEntryName> <ccts:VersionI" & _
    "D xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Defi" & _
    "nition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A diagram, graph, mathema" & _
    "tical curve, or similar representation.</ccts:Definition> <ccts:RepresentationTerm" & _
    "Name xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Picture</ccts:Representatio" & _
    "nTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">b" & _
    "inary</ccts:PrimitiveType>")> _
Public Class PictureType
    Inherits BinaryObjectType
End Class

''' <summary>
''' Inherits BinaryObjectType without adding members and keeps the XML type name SoundType in the
''' unqualified-data-types namespace. It has no XmlRoot and no subtypes. The description defines it
''' as an audio representation with a binary primitive type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00000" & _
    "5</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentat" & _
    "ion:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unec" & _
    "e:uncefact:documentation:2"">Sound. Type</ccts:DictionaryEntryName> <ccts:VersionID " & _
    "xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definit" & _
    "ion xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">An audio representation.</cc" & _
    "ts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:doc" & _
    "umentation:2"">Sound</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""" & _
    "urn:un:unece:uncefact:documentation:2"">binary</ccts:PrimitiveType>")> _
Public Class SoundType
    Inherits BinaryObjectType
End Class

''' <summary>
''' Inherits BinaryObjectType without adding members and keeps the XML type name VideoType in the
''' unqualified-data-types namespace. It has no XmlRoot and no subtypes. The description defines it
''' as a video representation with a binary primitive type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00000" & _
    "6</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentat" & _
    "ion:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unec" & _
    "e:uncefact:documentation:2"">Video. Type</ccts:DictionaryEntryName> <ccts:VersionID x" & _
    "mlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definit" & _
    "ion xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A video representation.</cc" & _
    "ts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:doc" & _
    "umentation:2"">Video</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""u" & _
    "rn:un:unece:uncefact:documentation:2"">binary</ccts:PrimitiveType>")> _
Public Class VideoType
    Inherits BinaryObjectType
End Class

''' <summary>
''' Stands alone rather than deriving from a base class. It wraps one Date that the serializer
''' writes as the element's text. The XML type and root name are DateTimeType, although the class is
''' called DateTimeType1. There is no XmlInclude list, so the serializer knows of no subtypes for
''' it. The CCTS usage rule says the value can carry a date, a time or both, but the dateTime format
''' on Value always writes both parts.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("DateTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00000" & _
    "8</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentat" & _
    "ion:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unec" & _
    "e:uncefact:documentation:2"">Date Time. Type</ccts:DictionaryEntryName> <ccts:Versio" & _
    "nID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:De" & _
    "finition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A particular point in " & _
    "the progression of time, together with relevant supplementary information.</ccts:De" & _
    "finition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documenta" & _
    "tion:2"">Date Time</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn" & _
    ":un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType> <ccts:UsageRule xml" & _
    "ns:ccts=""urn:un:unece:uncefact:documentation:2"">Can be used for a date and/or time" & _
    ".</ccts:UsageRule>"), System.Xml.Serialization.XmlRootAttribute("DateTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2")> _
Public Class DateTimeType1

    ''' <summary>
    ''' Backing field for Value. Date is a value type, so there is no empty or Nothing state. A new
    ''' instance holds Date.MinValue until it is set, and that value is serialized like any other.
    ''' </summary>
    Private _Value As Date

    ''' <summary>
    ''' XmlTextAttribute writes the value as the element's own text, not as a child element, so the
    ''' element can still carry attributes. DataType "dateTime" selects the xs:dateTime text form,
    ''' with the date, the time and any fractional seconds. The Date's Kind decides whether a UTC
    ''' marker, a local offset or no zone is written. Element text that cannot be parsed as
    ''' xs:dateTime, including empty text, makes deserialization throw instead of leaving a default.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="dateTime")> _
    Public Property Value() As Date
        Get
            ' Returns the stored value unchanged, with its Kind kept. No time-zone conversion
            ' happens here; any conversion happens only when the serializer formats the value.
            Return Me._Value
        End Get
        Set(ByVal value As Date)
            ' Stores the value without range checks or normalisation. Any Date is accepted, and
            ' what reaches the XML is decided later by the dateTime format on the property.
            Me._Value = value
        End Set
    End Property

End Class

''' <summary>
''' Stands alone, holding one Date written as element text in the unqualified-data-types namespace,
''' under the XML type name DateType. The XmlInclude entries list the date subtypes the serializer
''' must accept wherever DateType is declared, including DateType itself. There is no XmlRoot, so
''' this class sets no root element name of its own. To add a date subtype, put it in this list so
''' that serialization through a DateType member does not fail.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00000" & _
    "9</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentat" & _
    "ion:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unec" & _
    "e:uncefact:documentation:2"">Date. Type</ccts:DictionaryEntryName> <ccts:VersionID x" & _
    "mlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definit" & _
    "ion xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">One calendar day according " & _
    "the Gregorian calendar.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=" & _
    """urn:un:unece:uncefact:documentation:2"">Date</ccts:RepresentationTermName> <ccts:Pr" & _
    "imitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:Primitiv" & _
    "eType>"), System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualDeliveryDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualDespatchDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualPickupDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ApprovalDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(AvailabilityDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(AwardDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(BestBeforeDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(BirthDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(CallDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ComparisonForecastIssueDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(DateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(DueDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(EarliestPickupDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(EffectiveDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(EndDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedDeliveryDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedDespatchDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ExpiryDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstShipmentAvailibilityDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(GuaranteedDespatchDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(InstallmentDueDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(IssueDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(LastRevisionDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(LatestDeliveryDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(LatestMeterReadingDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(LatestPickupDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(LatestProposalAcceptanceDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(LatestSecurityClearanceDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ManufactureDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(NominationDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(OccurrenceDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(PaidDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(PaymentDueDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(PlannedDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(PreviousMeterReadingDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ReferenceDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RegisteredDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RegistrationDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RegistrationExpirationDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestedDeliveryDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestedDespatchDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestedPublicationDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RequiredDeliveryDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ResolutionDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RevisionDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(SourceForecastIssueDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(StartDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(SubmissionDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(SubmissionDueDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxPointDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidationDateType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidityStartDateType))> _
Public Class DateType

    ''' <summary>
    ''' Holds the date. The time-of-day part of the Date is kept in memory but is lost once the
    ''' value passes through XML, because of the "date" format on Value.
    ''' </summary>
    Private _Value As Date

    ''' <summary>
    ''' DataType "date" makes the serializer write only the calendar day, in the form
    ''' year-month-day, and drop the time of day. For example, a value at 15:30 on some day is
    ''' written as just that day and reads back at 00:00 on the same day. Comparisons after a round
    ''' trip should therefore use only the date part.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="date")> _
    Public Property Value() As Date
        Get
            ' Returns the stored Date as it is, including any time of day that the XML form would
            ' not keep.
            Return Me._Value
        End Get
        Set(ByVal value As Date)
            ' Accepts any Date without truncating it. The time part is removed only when the value
            ' is serialized, so in-memory copies can differ from what was written.
            Me._Value = value
        End Set
    End Property

End Class

''' <summary>
''' Stands alone, holding one Date written as element text under the XML type name TimeType in the
''' unqualified-data-types namespace. The XmlInclude entries list the time subtypes the serializer
''' accepts wherever TimeType is declared. There is no XmlRoot. The CCTS definition describes a time
''' that recurs every day, which is why only the time of day matters here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00000" & _
    "10</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documenta" & _
    "tion:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:une" & _
    "ce:uncefact:documentation:2"">Time. Type</ccts:DictionaryEntryName> <ccts:VersionID " & _
    "xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Defini" & _
    "tion xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">An instance of time that o" & _
    "ccurs every day.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un" & _
    ":unece:uncefact:documentation:2"">Time</ccts:RepresentationTermName> <ccts:Primitive" & _
    "Type xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualDeliveryTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualDespatchTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualPickupTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(AwardTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(CallTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ComparisonForecastIssueTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(EarliestPickupTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(EffectiveTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(EndTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedDeliveryTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedDespatchTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ExpiryTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(GuaranteedDespatchTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(IssueTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(LastRevisionTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(LatestDeliveryTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(LatestPickupTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ManufactureTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(NominationTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(OccurrenceTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(PaidTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ReferenceTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RegisteredTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestedDespatchTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RequiredDeliveryTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ResolutionTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(RevisionTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(SourceForecastIssueTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(StartTimeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidationTimeType))> _
Public Class TimeType

    ''' <summary>
    ''' Holds the time. Date has no time-only form, so the value also carries a date part, which the
    ''' "time" format on Value does not write.
    ''' </summary>
    Private _Value As Date

    ''' <summary>
    ''' DataType "time" makes the serializer write only the time of day as element text. For
    ''' example, a value whose clock part is 15:30:00 is written starting with 15:30:00, and the
    ''' year, month and day are not emitted. After deserialization, the date part of Value does not
    ''' come from the XML, so callers should read only its time of day.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="time")> _
    Public Property Value() As Date
        Get
            ' Returns the stored Date unchanged, including a date part that the XML form does not
            ' carry.
            Return Me._Value
        End Get
        Set(ByVal value As Date)
            ' Stores any Date without validation. The date part is kept in memory but is dropped
            ' when the value is written as xs:time.
            Me._Value = value
        End Set
    End Property

End Class
