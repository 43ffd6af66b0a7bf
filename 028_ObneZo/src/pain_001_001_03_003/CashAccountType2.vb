' Carries an account type either as a CashAccountType4Code enum value or as a 1 to 35 character
' string, serialized as Cd and Prtry elements.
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
 System.Xml.Serialization.XmlTypeAttribute("CashAccountType2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CashAccountType2
    
    <Xml.Serialization.XmlElementAttribute("Cd")>  _
    Public Property Cd() As CashAccountType4Code
    
    ''' <summary>
    ''' Cd is a value type, so XmlSerializer writes it only while this flag is True. Setting Cd
    ''' alone leaves the flag False and the element out, and reading a Cd element sets the flag
    ''' True.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CdSpecified() As Boolean
    
    <Xml.Serialization.XmlElementAttribute("Prtry"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>  _
    Public Property Prtry() As String
End Class
End Namespace
