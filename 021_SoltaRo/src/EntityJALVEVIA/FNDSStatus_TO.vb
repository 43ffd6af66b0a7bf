' Carries an array of FNDSStatus that XmlSerializer writes as repeated Status elements without a
' wrapper. The array is Nothing by default, so no Status elements are written until it is set.
Namespace EntityJALVEVIA
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSStatus_TO

    <System.Xml.Serialization.XmlElementAttribute("Status")>
    Public Property Status As FNDSStatus()

End Class
End Namespace
