Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Collections.ObjectModel

''' <summary>
''' The XmlInclude entries let XmlSerializer accept HaulageTradingTerms and TradingTerms instances
''' wherever this type is expected. Any further subtype would need its own entry. Elements whose
''' attribute gives no Namespace, such as ApplicableAddress, are written in this type's
''' CommonAggregateComponents namespace. The others go to CommonBasicComponents.
''' </summary>
<Serializable(), _
System.Diagnostics.DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("TradingTermsType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(HaulageTradingTerms)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(TradingTerms))> _
Public Class TradingTermsType
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _information As Collection(Of InformationType)
	''' <summary>Information about the trading terms.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="Information", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property Information() As Collection(Of InformationType)
		Get
			Return _information
		End Get
		Private Set(ByVal value As Collection(Of InformationType))
			' The setter is private, so XmlSerializer cannot assign a new collection. When
			' reading, it calls the getter and adds each Information element to that instance.
			_information = value
		End Set
	End Property
	''' <summary>
	''' XmlSerializer reads this property before writing Information. It has no setter, so it plays
	''' no part when reading.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property InformationSpecified() As Boolean
		Get
			' Three items give three sibling Information elements with no wrapper. Zero items give
			' none.
			Return Information.Count <> 0
		End Get
	End Property
	Public Sub New()
		MyBase.New()
		' The collection must exist before any read or any InformationSpecified call, because both
		' use it without a Nothing check.
		Me._information = New Collection(Of InformationType)
	End Sub
	''' <summary>A reference to the trading terms.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="Reference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property Reference() As ReferenceType
	''' <summary>The address at which the trading terms apply.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="ApplicableAddress")> _
	Public Property ApplicableAddress() As AddressType
End Class

''' <summary>
''' Elements are written in declaration order, so MaximumTemperature comes before MinimumTemperature
''' here. XmlRoot applies only when an instance is serialized on its own, not as a child element.
''' </summary>
<Serializable(), _
System.Diagnostics.DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("HazardousGoodsTransitType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
System.Xml.Serialization.XmlRootAttribute("HazardousGoodsTransit", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class HazardousGoodsTransitType
	''' <summary>
	''' XmlSerializer needs this public parameterless constructor to create instances while reading.
	''' </summary>
	Public Sub New()
		MyBase.New()
	End Sub
	''' <summary>An identifier for an emergency card (e.g. "orange paper") associated with the transport of the hazardous goods.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="TransportEmergencyCardCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property TransportEmergencyCardCode() As TransportEmergencyCardCodeType
	''' <summary>The "packing criteria" (see ADR2009), expressed as a code.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="PackingCriteriaCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property PackingCriteriaCode() As PackingCriteriaCodeType
	''' <summary>Specifies the regulatory body setting the dangerous goods rules which apply for the Consignment or substances in scope.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="HazardousRegulationCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property HazardousRegulationCode() As HazardousRegulationCodeType
	''' <summary>The abbreviation or code referring to the zone of inhalation toxicity.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="InhalationToxicityZoneCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property InhalationToxicityZoneCode() As InhalationToxicityZoneCodeType
	''' <summary>The authorisation granted by regulatory bodies for substances to be transported.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="TransportAuthorizationCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property TransportAuthorizationCode() As TransportAuthorizationCodeType
	''' <summary>The legally specified maximum temperature for the transport of the packaged substance.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="MaximumTemperature")> _
	Public Property MaximumTemperature() As TemperatureType
	''' <summary>The legally specified minimum temperature for the transport of the packaged substance.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="MinimumTemperature")> _
	Public Property MinimumTemperature() As TemperatureType
End Class
