' Holds one tendering party's qualification as an XML-serializable object in the UBL
' CommonAggregateComponents-2 namespace. It has a single main qualifying party and two repeatable
' lists: interested lots and additional qualifying parties. The constructor creates both lists,
' and each list has a read-only Specified flag that the XML serializer checks before writing it.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel
Imports System.Diagnostics


<Serializable(),  _
 DebuggerStepThrough(),  _
 DesignerCategory("code"),  _
 XmlType("TendererPartyQualificationType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 XmlRoot("TendererPartyQualification", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>  _
Public Class TendererPartyQualificationType

<XmlIgnore()>  _
Private _interestedProcurementProjectLot As Collection(Of ProcurementProjectLotType)

Private _MainQualifyingParty As QualifyingPartyType

<XmlIgnore()>  _
Private _additionalQualifyingParty As Collection(Of QualifyingPartyType)

<XmlElement("InterestedProcurementProjectLot")>  _
Public Property InterestedProcurementProjectLot() As Collection(Of ProcurementProjectLotType)
Get
Return Me._interestedProcurementProjectLot
End Get
Private set
Me._interestedProcurementProjectLot = value
End Set
End Property

''' <summary>
''' With zero lots this returns False, so no InterestedProcurementProjectLot element is written.
''' With three lots it returns True, and three sibling elements are written with no wrapper element.
''' </summary>
<XmlIgnore()>  _
Public ReadOnly Property InterestedProcurementProjectLotSpecified() As Boolean
Get
Return ((Me.InterestedProcurementProjectLot.Count <> 0))
End Get
End Property

''' <summary>
''' Both lists must exist from the start. The Specified getters call Count on them, and because
''' their setters are private, XML reading adds items into these instances.
''' </summary>
Public Sub New
MyBase.New
Me._interestedProcurementProjectLot = New Collection(Of ProcurementProjectLotType)
Me._additionalQualifyingParty = New Collection(Of QualifyingPartyType)
End Sub

''' <summary>
''' DataAnnotations validation fails when this is Nothing. AllowEmptyStrings has no effect because
''' the value is not a string.
''' </summary>
<Required(AllowEmptyStrings:=true),  _
XmlElement("MainQualifyingParty")>  _
Public Property MainQualifyingParty() As QualifyingPartyType
Get
Return Me._MainQualifyingParty
End Get
Set
Me._MainQualifyingParty = value
End Set
End Property

<XmlElement("AdditionalQualifyingParty")>  _
Public Property AdditionalQualifyingParty() As Collection(Of QualifyingPartyType)
Get
Return Me._additionalQualifyingParty
End Get
Private set
Me._additionalQualifyingParty = value
End Set
End Property

<XmlIgnore()>  _
Public ReadOnly Property AdditionalQualifyingPartySpecified() As Boolean
Get
Return ((Me.AdditionalQualifyingParty.Count <> 0))
End Get
End Property
End Class
