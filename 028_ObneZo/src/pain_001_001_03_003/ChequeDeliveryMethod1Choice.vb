' Holds a cheque delivery method as either a ChequeDelivery1Code enum value or a 1 to 35 character
' string, written as Cd and Prtry elements.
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
 System.Xml.Serialization.XmlTypeAttribute("ChequeDeliveryMethod1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ChequeDeliveryMethod1Choice
    
    <Xml.Serialization.XmlElementAttribute("Cd")>  _
    Public Property Cd() As ChequeDelivery1Code
    
    ''' <summary>
    ''' Being an enum, Cd always holds a value. This flag is False by default and keeps the Cd
    ''' element out of the XML until a caller sets it True.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CdSpecified() As Boolean
    
    <Xml.Serialization.XmlElementAttribute("Prtry"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>  _
    Public Property Prtry() As String
End Class
End Namespace
