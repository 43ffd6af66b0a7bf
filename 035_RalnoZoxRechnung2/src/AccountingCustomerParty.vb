' Adds nothing to CustomerPartyType but an XmlRoot, so XmlSerializer can read or write it as a
' standalone AccountingCustomerParty element in the UBL aggregate-components namespace.
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("AccountingCustomerParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class AccountingCustomerParty
    Inherits CustomerPartyType
End Class
