' Adds nothing to DocumentReferenceType except the root element name WorkOrderDocumentReference in
' CommonAggregateComponents-2, so XmlSerializer can read or write it as a document root.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlRootAttribute("WorkOrderDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class WorkOrderDocumentReference
    Inherits DocumentReferenceType


End Class
