' Adds nothing to DocumentReferenceType but an XmlRoot, so that XmlSerializer can read or write it
' as a standalone CallForTendersDocumentReference element in the UBL aggregate-components
' namespace.
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("CallForTendersDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class CallForTendersDocumentReference
    Inherits DocumentReferenceType
End Class
