' Models a cash account for XML serialization, with a required Id choice, an optional type, a
' currency code and a name. The XmlInclude entries let XmlSerializer accept and emit
' AtCashAccount16Cdtr and AtCashAccount16Dbtr instances where this class is declared, marking them
' with xsi:type.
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
 System.Xml.Serialization.XmlTypeAttribute("CashAccount16", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCashAccount16Cdtr)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCashAccount16Dbtr))>  _
Public Class CashAccount16
    
    ''' <summary>
    ''' Required with AllowEmptyStrings makes validation reject only Nothing here. Deserializing a
    ''' document without Id still succeeds and leaves it Nothing.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Id"),  _
     System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true)>  _
    Public Property Id() As AccountIdentification4Choice
    
    <Xml.Serialization.XmlElementAttribute("Tp")>  _
    Public Property Tp() As CashAccountType2
    
    ''' <summary>
    ''' The pattern must cover the whole value, so "EUR" passes while "eur" or "EURO" fail. Nothing
    ''' or an empty string pass, because the attribute skips them.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Ccy"),  _
     System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z]{3,3}")>  _
    Public Property Ccy() As String
    
    <Xml.Serialization.XmlElementAttribute("Nm"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(70)>  _
    Public Property Nm() As String
End Class
End Namespace
