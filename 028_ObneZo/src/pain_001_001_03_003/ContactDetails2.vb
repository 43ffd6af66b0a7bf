' Groups contact data for XML serialization. It holds an optional NamePrefix1Code guarded by
' NmPrfxSpecified, a name, three number fields sharing one pattern, EmailAdr and a free text
' field. Each string element is omitted when Nothing. The length and pattern rules apply only when
' DataAnnotations validation is run.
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
 System.Xml.Serialization.XmlTypeAttribute("ContactDetails2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ContactDetails2
    
    <Xml.Serialization.XmlElementAttribute("NmPrfx")>  _
    Public Property NmPrfx() As NamePrefix1Code
    
    <Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property NmPrfxSpecified() As Boolean
    
    <Xml.Serialization.XmlElementAttribute("Nm"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(140)>  _
    Public Property Nm() As String
    
    ''' <summary>
    ''' The pattern needs a plus sign, one to three digits, a hyphen, then 1 to 30 digits,
    ''' parentheses, plus or hyphen signs, matched over the whole value. For example, "+43-1234567"
    ''' passes, while "+431234567" fails because no hyphen follows the prefix.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("PhneNb"),  _
     System.ComponentModel.DataAnnotations.RegularExpressionAttribute("\+[0-9]{1,3}-[0-9()+\-]{1,30}")>  _
    Public Property PhneNb() As String
    
    <Xml.Serialization.XmlElementAttribute("MobNb"),  _
     System.ComponentModel.DataAnnotations.RegularExpressionAttribute("\+[0-9]{1,3}-[0-9()+\-]{1,30}")>  _
    Public Property MobNb() As String
    
    <Xml.Serialization.XmlElementAttribute("FaxNb"),  _
     System.ComponentModel.DataAnnotations.RegularExpressionAttribute("\+[0-9]{1,3}-[0-9()+\-]{1,30}")>  _
    Public Property FaxNb() As String
    
    ''' <summary>
    ''' Only length is checked here, from 1 to 2048 characters; no pattern applies.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("EmailAdr"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(2048)>  _
    Public Property EmailAdr() As String
    
    <Xml.Serialization.XmlElementAttribute("Othr"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>  _
    Public Property Othr() As String
End Class
End Namespace
