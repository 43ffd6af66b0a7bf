' Adds nothing to PartyType except the root element name UtilitySupplierParty in
' CommonAggregateComponents-2, so XmlSerializer can handle it as a document root.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlRootAttribute("UtilitySupplierParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class UtilitySupplierParty
    Inherits PartyType


End Class
