' Creditor-agent subclass of FinancialInstitutionIdentification7; it keeps every base member and
' differs only in the XML type name it serializes under.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' It shares all its members with the debtor-agent sibling through the common base.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_FinancialInstitutionIdentification7_CdtrAgt", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtFinancialInstitutionIdentification7CdtrAgt
        Inherits FinancialInstitutionIdentification7

    End Class

End Namespace
