' Debtor-side subclass of OrganisationIdentification4; it keeps every base member and changes only
' the XML type name written and read.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' Shares its members with the plain and initiating-party variants through the common base.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_OrganisationIdentification4_Dbtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtOrganisationIdentification4Dbtr
        Inherits OrganisationIdentification4

    End Class

End Namespace
