'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestForQuotationDocumentReference))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderDocumentReference))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(OriginatorDocumentReference))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AdditionalDocumentReference))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractDocumentReference))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(BlanketOrderDocumentReference))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(DespatchDocumentReference))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceiptDocumentReference))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(StatementDocumentReference))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(DespatchAdviceDocumentReference))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceiptAdviceDocumentReference))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(OriginatorReference))> _
Partial Public Class DocumentReferenceType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("DocumentTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DocumentTypeCode() As DocumentTypeCodeType
        Get
            ' No element here sets an Order, so the output order follows the order in which the
            ' serializer reflects the properties. Moving a property can move its element in the
            ' XML. A member left as Nothing is omitted rather than written as nil, because
            ' IsNullable is not set.
            Return Me._documentTypeCode
        End Get
        Set
            ' The setter stores any value without checks, Nothing included. XmlSerializer calls it
            ' when it reads a DocumentTypeCode element. Setting Nothing drops that element from
            ' the next serialized output.
            Me._documentTypeCode = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            ' The XML name comes from the attribute ("ID"), not from the property name Id.
            ' Renaming the property leaves the XML unchanged, but editing the attribute string
            ' stops existing documents from binding here.
            Return Me._Id
        End Get
        Set
            ' XmlSerializer maps only properties with a public getter and setter. Removing this
            ' setter would make it skip ID both when reading and when writing.
            Me._Id = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("UUID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Uuid() As UuidType
        Get
            ' If a document has no UUID element, the serializer never calls the setter, so this
            ' getter returns whatever the field held before.
            Return Me._uuid
        End Get
        Set
            Me._uuid = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("VersionID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property VersionId() As VersionIdType
        Get
            ' Like the other elements, VersionID is in the CommonBasicComponents-2 namespace,
            ' while the class root uses CommonAggregateComponents-2. Both namespaces must match
            ' the document for binding to succeed.
            Return Me._versionId
        End Get
        Set
            Me._versionId = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("DocumentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DocumentType() As DocumentTypeType
        Get
            Return Me._documentType
        End Get
        Set
            ' DocumentType is a separate element from DocumentTypeCode. Setting one does not fill
            ' or clear the other.
            Me._documentType = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("XPath", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Xpath() As XpathType
        Get
            ' Element names are matched case-sensitively, so the element must be spelled "XPath"
            ' even though the property is named Xpath.
            Return Me._xpath
        End Get
        Set
            Me._xpath = value
        End Set
    End Property

End Class
