' Gives ConsumptionPointType a root element named ConsumptionPoint in the
' CommonAggregateComponents-2 namespace, so XmlSerializer can read or write it as a document root.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlRootAttribute("ConsumptionPoint", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ConsumptionPoint
    Inherits ConsumptionPointType


End Class
