' Adds nothing to AmountType3Choice; every element and rule comes from the base class, while this
' subclass has its own XML type name.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' Only the XmlType attribute makes this class differ from its base when serialized.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_AmountType3Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtAmountType3Choice
        Inherits AmountType3Choice

    End Class

End Namespace
