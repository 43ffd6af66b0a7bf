' Describes an identifier, with an optional scheme and issuer, for XML payment messages.
' XmlSerializer writes Id, SchmeNm and Issr as child elements and nests the scheme-name choice
' inside SchmeNm. DataAnnotations checks take effect only when a validator is run.
Imports System
Imports System.CodeDom
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Namespace pain_001_001_03_003
''' <summary>
''' Only Id carries Required, so an instance with just a valid Id passes validation while SchmeNm
''' and Issr stay null.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.Xml.Serialization.XmlTypeAttribute("GenericFinancialIdentification1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GenericFinancialIdentification1
    
    ''' <summary>
    ''' As with other required strings, "" passes Required but fails MinLength(1). Validation needs
    ''' one to 35 characters.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Id"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true)>  _
    Public Property Id() As String
    
    ''' <summary>
    ''' A null SchmeNm is omitted from the output.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("SchmeNm")>  _
    Public Property SchmeNm() As FinancialIdentificationSchemeName1Choice
    
    ''' <summary>
    ''' Issr is optional. A null value passes MinLength(1) and is left out of the XML, but a
    ''' non-null value must hold one to 35 characters to validate.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Issr"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>  _
    Public Property Issr() As String
End Class
End Namespace
