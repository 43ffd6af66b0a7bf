' Adds nothing to LocationType but an XmlRoot, so XmlSerializer can read or write it as a
' standalone ActivityOriginLocation element in the UBL aggregate-components namespace.
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ActivityOriginLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ActivityOriginLocation
    Inherits LocationType
End Class
