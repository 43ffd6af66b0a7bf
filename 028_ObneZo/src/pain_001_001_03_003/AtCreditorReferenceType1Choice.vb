' Inherits CreditorReferenceType1Choice without changes and is serialized under its own XML type
' name in the payments namespace.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' Since the class body is empty, its behaviour matches the base exactly.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_CreditorReferenceType1Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtCreditorReferenceType1Choice
        Inherits CreditorReferenceType1Choice

    End Class

End Namespace
