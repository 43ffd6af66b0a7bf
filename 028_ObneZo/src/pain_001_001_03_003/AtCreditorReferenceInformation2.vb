' Adds no members to CreditorReferenceInformation2; its only job is a distinct XML type name, so
' reading and writing follow the base class entirely.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' Any validation attributes that apply come from the inherited properties.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_CreditorReferenceInformation2", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtCreditorReferenceInformation2
        Inherits CreditorReferenceInformation2

    End Class

End Namespace
