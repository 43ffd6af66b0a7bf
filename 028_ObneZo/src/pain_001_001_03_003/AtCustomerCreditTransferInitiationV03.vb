Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    '''<summary>
    '''ISO 20022
    ''' CustomerCreditTransferInitiationV03
    ''' This version defines the restrictions based on ImplementationRecommendations of EPC and the extensions for use in Austria
    '''</summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_CustomerCreditTransferInitiationV03", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtCustomerCreditTransferInitiationV03
        Inherits CustomerCreditTransferInitiationV03

    End Class


End Namespace
