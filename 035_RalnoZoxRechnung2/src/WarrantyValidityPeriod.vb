' Adds nothing to PeriodType except the root element name WarrantyValidityPeriod in
' CommonAggregateComponents-2, so XmlSerializer can read or write it as a root.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlRootAttribute("WarrantyValidityPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class WarrantyValidityPeriod
    Inherits PeriodType


End Class
