' Maps a UBL miscellaneous event to and from XML through XmlSerializer. It holds a required type
' code in the basic-components namespace and a list of event line items. The constructor creates
' that list, so deserialization fills it through the getter.
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations

<System.Serializable>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Xml.Serialization.XmlType("MiscellaneousEventType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<System.Diagnostics.DebuggerStepThrough>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlRoot("MiscellaneousEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class MiscellaneousEventType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _eventLineItem As Collection(Of EventLineItemType)

    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElement("MiscellaneousEventTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MiscellaneousEventTypeCode As MiscellaneousEventTypeCodeType

    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElement("EventLineItem")>
    Public Property EventLineItem As Collection(Of EventLineItemType)
        Get
            Return _eventLineItem
        End Get
        Private Set(value As Collection(Of EventLineItemType))
            _eventLineItem = value
        End Set
    End Property

    ''' <summary>
    ''' Creating the list here keeps EventLineItem non-null, so the Required check passes even with
    ''' zero items. XmlSerializer adds parsed elements to this instance, because the private setter
    ''' stops anyone outside the class from replacing it.
    ''' </summary>
    Public Sub New()
        _eventLineItem = New Collection(Of EventLineItemType)
    End Sub
End Class
