' Maps the UBL ContractingPartyType element onto a plain class that XmlSerializer reads and
' writes. The party type is given as a code, as text, or both, each as a child element in the
' CommonBasicComponents-2 namespace. The properties only store and return their backing fields, so
' no validation happens here.
Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ContractingPartyTypeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ContractingPartyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class ContractingPartyTypeType
    
    ''' <summary>
    ''' This type maps the ContractingPartyType element, per its XmlRoot. The ContractingPartyType
    ''' class maps the ContractingParty element instead. Either member may be Nothing and is then
    ''' omitted.
    ''' </summary>
    Private _PartyTypeCode As PartyTypeCodeType
    Private _PartyType As PartyTypeType
    
    '''<remarks/>
    Public Sub New()
        ' XmlSerializer needs this public parameterless constructor to create the object before it
        ' fills the properties from XML.
        MyBase.New
    End Sub
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("PartyTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property PartyTypeCode() As PartyTypeCodeType
        Get
            Return Me._PartyTypeCode
        End Get
        Set
            Me._PartyTypeCode = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("PartyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property PartyType() As PartyTypeType
        Get
            ' After deserialization this is Nothing if the XML had no PartyType child.
            Return Me._PartyType
        End Get
        Set
            Me._PartyType = value
        End Set
    End Property
End Class
