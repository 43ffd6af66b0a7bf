' Shares every member of TaxTotalType with TaxTotal and differs only in its root element name,
' WithholdingTaxTotal, in CommonAggregateComponents-2.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlRootAttribute("WithholdingTaxTotal", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class WithholdingTaxTotal
    Inherits TaxTotalType


End Class
