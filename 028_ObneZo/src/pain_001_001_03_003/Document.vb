Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' This is the root Document element in the STUZZA namespace. Required rejects a null
    ''' CstmrCdtTrfInitn only under DataAnnotations validation; the serializer itself just omits a
    ''' null child.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("Document", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <XmlRoot("Document", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class Document

        '''<summary>
        '''ISO 20022
        ''' This version defines the restrictions based on ImplementationRecommendations of EPC and the extensions for use in Austria
        '''</summary>
        <Description("This version defines the restrictions based on ImplementationRecommendations of EPC and the extensions for use in Austria")>
        <DataAnnotations.Required(AllowEmptyStrings:=True)>
        <XmlElement("CstmrCdtTrfInitn")>
        Public Property CstmrCdtTrfInitn As AtCustomerCreditTransferInitiationV03

    End Class

End Namespace
