' Reuses CategoryPurpose1Choice as it is; the subclass exists so the serializer sees a separate
' XML type name in the payments namespace.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' Holds no state of its own; all values live in the inherited members.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_CategoryPurpose1Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtCategoryPurpose1Choice
        Inherits CategoryPurpose1Choice

    End Class

End Namespace
