
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute("OrderLineReferenceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
<System.Xml.Serialization.XmlRootAttribute("OrderLineReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class OrderLineReferenceType

    ''' <summary>
    ''' The fields mirror one UBL OrderLineReference. LineID, SalesOrderLineID, UUID and
    ''' LineStatusCode are basic components, and OrderReference is an aggregate. None is
    ''' initialised, so each starts as Nothing and is omitted on serialization until set. XmlRoot
    ''' lets this type also be serialized on its own as a top-level OrderLineReference element.
    ''' </summary>
    Private _LineId As LineIdType

    Private _SalesOrderLineId As SalesOrderLineIdType

    Private _Uuid As UuidType

    Private _LineStatusCode As LineStatusCodeType

    Private _OrderReference As OrderReferenceType

    '''<remarks/>
    <System.ComponentModel.DataAnnotations.RequiredAttribute([AllowEmptyStrings]:=True)>
    <System.Xml.Serialization.XmlElementAttribute("LineID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LineId() As LineIdType
        Get
            ' LineID is the only member marked Required, with empty strings allowed; the accessors
            ' still accept Nothing, so enforcement is left to a validator that reads the
            ' attribute.
            Return Me._LineId
        End Get
        Set
            Me._LineId = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("SalesOrderLineID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SalesOrderLineId() As SalesOrderLineIdType
        Get
            Return Me._SalesOrderLineId
        End Get
        Set
            Me._SalesOrderLineId = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("UUID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Uuid() As UuidType
        Get
            Return Me._Uuid
        End Get
        Set
            Me._Uuid = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("LineStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LineStatusCode() As LineStatusCodeType
        Get
            Return Me._LineStatusCode
        End Get
        Set
            Me._LineStatusCode = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OrderReference")>
    Public Property OrderReference() As OrderReferenceType
        Get
            ' OrderReference has no namespace in its XmlElement attribute, so it is serialized in
            ' this type's aggregate-components namespace, unlike the four basic-component elements
            ' above.
            Return Me._OrderReference
        End Get
        Set
            Me._OrderReference = value
        End Set
    End Property
End Class
