' Represents a choice between a coded value of 1 to 4 characters and a free text value of 1 to 35
' characters, each written as its own element when not Nothing. The class does not itself choose
' between the two. XmlInclude registers AtCategoryPurpose1Choice and AtCategoryPurpose1ChoiceBatch
' so XmlSerializer can handle those derived instances wherever this type is declared.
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
 System.Xml.Serialization.XmlTypeAttribute("CategoryPurpose1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCategoryPurpose1Choice)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCategoryPurpose1ChoiceBatch))>  _
Public Class CategoryPurpose1Choice
    
    ''' <summary>
    ''' A five-character value such as "ABCDE" fails MaxLength(4) on validation but is still
    ''' serialized as it stands.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Cd"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(4)>  _
    Public Property Cd() As String
    
    <Xml.Serialization.XmlElementAttribute("Prtry"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>  _
    Public Property Prtry() As String
End Class
End Namespace
