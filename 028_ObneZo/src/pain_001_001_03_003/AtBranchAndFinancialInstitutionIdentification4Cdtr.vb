' Empty subclass of BranchAndFinancialInstitutionIdentification4 for the creditor side; it carries
' the same members but is serialized under its own XML type name.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' Because no members are added, changes to the creditor-side fields must be made in the base
    ''' class.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_BranchAndFinancialInstitutionIdentification4_Cdtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtBranchAndFinancialInstitutionIdentification4Cdtr
        Inherits BranchAndFinancialInstitutionIdentification4

    End Class

End Namespace
