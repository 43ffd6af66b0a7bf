' Reuses GenericOrganisationIdentification1 with no changes; only the XmlType attribute sets this
' subclass apart when serialized.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' Has no fields of its own, so there is no state to initialise.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_GenericOrganisationIdentification1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtGenericOrganisationIdentification1
        Inherits GenericOrganisationIdentification1

    End Class

End Namespace
