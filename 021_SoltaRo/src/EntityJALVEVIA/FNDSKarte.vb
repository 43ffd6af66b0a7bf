' Wraps a list of map elements that XmlSerializer writes as repeated DS_GEO elements with no
' enclosing element. The list starts empty, so an unfilled map produces no DS_GEO children.
Namespace EntityJALVEVIA
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSKarte

    Private listGeoField As List(Of FNDSKarteElement) = New List(Of FNDSKarteElement)()
    <System.Xml.Serialization.XmlElement("DS_GEO")>
    Public Property ListGeo As List(Of FNDSKarteElement)
        Get
            Return Me.listGeoField
        End Get
        Set
            Me.listGeoField = Value
        End Set
    End Property
End Class
End Namespace
