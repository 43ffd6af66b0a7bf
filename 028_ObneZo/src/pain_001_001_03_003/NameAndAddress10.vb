' Pairs a name with a PostalAddress6 and serves as the type of Cheque6's ChqFr and DlvrTo
' elements.
Imports System
Imports System.CodeDom
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Namespace pain_001_001_03_003
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.Xml.Serialization.XmlTypeAttribute("NameAndAddress10", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class NameAndAddress10
    
    ''' <summary>
    ''' AllowEmptyStrings lets an empty string pass the Required check, but MinLength(1) then
    ''' rejects it. As a result, validation accepts only 1 to 140 characters.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Nm"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(140),  _
     System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true)>  _
    Public Property Nm() As String
    
    ''' <summary>
    ''' Validation fails while Adr is Nothing, yet XmlSerializer writes and reads the class without
    ''' it.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Adr"),  _
     System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true)>  _
    Public Property Adr() As PostalAddress6
End Class
End Namespace
