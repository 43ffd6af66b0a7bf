' Adds nothing to LocationType except an XmlRoot, letting XmlSerializer read or write it as a
' standalone ActivityFinalLocation element in the UBL aggregate-components namespace.
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ActivityFinalLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ActivityFinalLocation
    Inherits LocationType
End Class
