' Describes a response entry, such as a discrepancy response on a credit-note line, for
' XmlSerializer. It holds reference, code, date and time values in the basic namespace, plus
' repeating Description and Status lists. The lists follow the same pattern as the line class: the
' constructor creates them, their setters are private, and Specified companions leave empty lists
' out of the output.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

''' <summary>
''' The two XmlInclude entries let DiscrepancyResponse and Response instances be written wherever
''' ResponseType is declared, such as the DiscrepancyResponse collection on a credit-note line.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType("ResponseType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<Serializable>
<XmlInclude(GetType(DiscrepancyResponse))>
<XmlInclude(GetType(Response))>
Public Class ResponseType

    Private _ReferenceId As ReferenceIdType

    Private _ResponseCode As ResponseCodeType

    <System.Xml.Serialization.XmlIgnore>
    Private _description As Collection(Of DescriptionType)

    Private _EffectiveDate As EffectiveDateType

    Private _EffectiveTime As EffectiveTimeType

    <System.Xml.Serialization.XmlIgnore>
    Private _status As Collection(Of StatusType)

    <System.Xml.Serialization.XmlElement("ReferenceID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ReferenceId As ReferenceIdType
        Get
            Return _ReferenceId
        End Get
        Set(value As ReferenceIdType)
            _ReferenceId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("ResponseCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ResponseCode As ResponseCodeType
        Get
            Return _ResponseCode
        End Get
        Set(value As ResponseCodeType)
            _ResponseCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description As Collection(Of DescriptionType)
        Get
            Return _description
        End Get
        Private Set(value As Collection(Of DescriptionType))
            _description = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property DescriptionSpecified As Boolean
        Get
            Return Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both lists must exist before deserialization adds entries or before DescriptionSpecified or
    ''' StatusSpecified read Count. Otherwise reading would fail and writing would throw.
    ''' </summary>
    Public Sub New()
        _description = New Collection(Of DescriptionType)()
        _status = New Collection(Of StatusType)()
    End Sub


    <System.Xml.Serialization.XmlElement("EffectiveDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property EffectiveDate As EffectiveDateType
        Get
            Return _EffectiveDate
        End Get
        Set(value As EffectiveDateType)
            _EffectiveDate = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("EffectiveTime", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property EffectiveTime As EffectiveTimeType
        Get
            Return _EffectiveTime
        End Get
        Set(value As EffectiveTimeType)
            _EffectiveTime = value
        End Set
    End Property

    ''' <summary>
    ''' Without a Namespace argument, Status takes the aggregate namespace of ResponseType, unlike
    ''' Description above, which names the basic namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("Status")>
    Public Property Status As Collection(Of StatusType)
        Get
            Return _status
        End Get
        Private Set(value As Collection(Of StatusType))
            _status = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property StatusSpecified As Boolean
        Get
            Return Me.Status.Count <> 0
        End Get
    End Property
End Class
