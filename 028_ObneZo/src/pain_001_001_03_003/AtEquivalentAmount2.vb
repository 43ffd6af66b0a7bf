' Gives EquivalentAmount2 its own XML type name without adding or changing any member.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' Reading and writing follow the base class, because this class declares nothing itself.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_EquivalentAmount2", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtEquivalentAmount2
        Inherits EquivalentAmount2

    End Class

End Namespace
