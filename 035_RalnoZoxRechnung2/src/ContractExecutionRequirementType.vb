' Holds one UBL contract execution requirement for XmlSerializer: optional names, an optional
' requirement code and optional descriptions, all written in the CommonBasicComponents namespace.
' The constructor creates both collections empty, and their setters are private, so callers add
' items to the existing collections. Each collection has a read-only ...Specified companion that
' the serializer consults, so an empty collection writes no element at all.
Imports System
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization
Imports System.ComponentModel

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ContractExecutionRequirementType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ContractExecutionRequirement", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class ContractExecutionRequirementType
    
    ''' <summary>
    ''' The backing fields are never serialized directly; the public properties below carry the
    ''' element names and namespaces.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _name As Collection(Of NameType)
    Private _ExecutionRequirementCode As ExecutionRequirementCodeType
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _description As Collection(Of DescriptionType)
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Name", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Name() As Collection(Of NameType)
        Get
            Return Me._name
        End Get
        Private Set(value As Collection(Of NameType))
            Me._name = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property NameSpecified() As Boolean
        Get
            ' The XmlSerializer ...Specified convention ties this property to Name: it returns
            ' False when the collection is empty, so zero names gives no Name element on output.
            ' It relies on the constructor having set _name.
            Return Me.Name.Count <> 0
        End Get
    End Property
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
        ' The collections start empty rather than Nothing, so the ...Specified checks and callers
        ' can use Count and Add straight away.
        Me._name = New Collection(Of NameType)
        Me._description = New Collection(Of DescriptionType)
    End Sub
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ExecutionRequirementCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property ExecutionRequirementCode() As ExecutionRequirementCodeType
        Get
            Return Me._ExecutionRequirementCode
        End Get
        Set
            Me._ExecutionRequirementCode = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Description() As Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(value As Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property
End Class
