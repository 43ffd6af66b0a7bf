Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    '''<summary>
    '''ISO 20022
    ''' Account identification
    '''</summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_AccountIdentification4Choice_Dbtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtAccountIdentification4ChoiceDbtr
        Inherits AccountIdentification4Choice

    End Class

End Namespace
