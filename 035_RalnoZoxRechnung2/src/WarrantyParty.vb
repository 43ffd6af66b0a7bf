' Adds nothing to PartyType except the root element name WarrantyParty in
' CommonAggregateComponents-2, which XmlSerializer uses when this class is the root.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlRootAttribute("WarrantyParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class WarrantyParty
    Inherits PartyType


End Class
