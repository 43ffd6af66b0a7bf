' Debtor-side subclass of GenericOrganisationIdentification1; it inherits every member and carries
' only a distinct XML type name.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' Shares its members with the plain and initiating-party subclasses through the common base.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_GenericOrganisationIdentification1_Dbtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtGenericOrganisationIdentification1Dbtr
        Inherits GenericOrganisationIdentification1

    End Class

End Namespace
