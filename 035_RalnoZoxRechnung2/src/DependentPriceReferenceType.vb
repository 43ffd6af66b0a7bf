Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
'''  A group of business terms related to a reference from one component to another.
''' </summary>
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
<XmlType("DependentPriceReferenceType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlRoot("DependentPriceReference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class DependentPriceReferenceType

    '''<remarks/>
    <XmlElement("Percent", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Percent As PercentType

    '''<remarks/>
    <XmlElement("LocationAddress")>
    Public Property LocationAddress As AddressType

    '''<remarks/>
    <XmlElement("DependentLineReference")>
    Public Property DependentLineReference As LineReferenceType

End Class
