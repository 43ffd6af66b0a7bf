' Describes a UBL contracting party for XmlSerializer: an optional buyer profile URI, lists of
' party type classifications and contracting activities, and the party details. The constructor
' prepares both lists as empty collections that callers fill in place. Read-only ...Specified
' flags tell the serializer to skip those lists when they are empty. Party carries a
' DataAnnotations Required marker, which validation code can check but XmlSerializer ignores.
Imports System
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ContractingPartyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ContractingParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class ContractingPartyType
    
    Private _BuyerProfileUri As BuyerProfileUriType
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _contractingPartyTypeProperty As Collection(Of ContractingPartyTypeType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _contractingActivity As Collection(Of ContractingActivityType)
    Private _Party As PartyType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("BuyerProfileURI", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property BuyerProfileUri() As BuyerProfileUriType
        Get
            Return Me._BuyerProfileUri
        End Get
        Set
            Me._BuyerProfileUri = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ContractingPartyType")>  _
    Public Property ContractingPartyTypeProperty() As Collection(Of ContractingPartyTypeType)
        Get
            ' The attribute fixes the XML element name as ContractingPartyType, so the property
            ' name can differ without changing the document. The element lands in the aggregate
            ' namespace because no namespace is given.
            Return Me._contractingPartyTypeProperty
        End Get
        Private Set(value As Collection(Of ContractingPartyTypeType))
            Me._contractingPartyTypeProperty = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property ContractingPartyTypePropertySpecified() As Boolean
        Get
            ' This returns False for an empty list, which omits every ContractingPartyType
            ' element; otherwise one element is written per item.
            Return Me.ContractingPartyTypeProperty.Count <> 0
        End Get
    End Property
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
        Me._contractingPartyTypeProperty = New Collection(Of ContractingPartyTypeType)
        Me._contractingActivity = New Collection(Of ContractingActivityType)
    End Sub
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ContractingActivity")>  _
    Public Property ContractingActivity() As Collection(Of ContractingActivityType)
        Get
            Return Me._contractingActivity
        End Get
        Private Set(value As Collection(Of ContractingActivityType))
            Me._contractingActivity = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property ContractingActivitySpecified() As Boolean
        Get
            ' Three activities give True and three ContractingActivity elements, each serialized
            ' through ContractingActivityType.
            Return Me.ContractingActivity.Count <> 0
        End Get
    End Property
    
    '''<remarks/>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("Party")>  _
    Public Property Party() As PartyType
        Get
            ' Required fails DataAnnotations validation only when this is Nothing;
            ' AllowEmptyStrings has no effect because the value is not a string. The serializer
            ' itself omits a missing Party.
            Return Me._Party
        End Get
        Set
            Me._Party = value
        End Set
    End Property
End Class
