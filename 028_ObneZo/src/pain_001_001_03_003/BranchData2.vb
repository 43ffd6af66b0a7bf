' Holds branch identification data as an XML-serializable type. XmlSerializer maps each public
' property to a child element of the BranchData2 type in the namespace given on the class. It
' leaves out any string or PostalAddress6 element whose property is Nothing.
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
 System.Xml.Serialization.XmlTypeAttribute("BranchData2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class BranchData2
    
    ''' <summary>
    ''' The 1 to 35 length limits are checked only when DataAnnotations validation runs.
    ''' XmlSerializer writes any string, and Nothing passes both limits.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Id")>  _
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>  _
    Public Property Id() As String
    
    <Xml.Serialization.XmlElementAttribute("Nm")>  _
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(140)>  _
    Public Property Nm() As String
    
    <Xml.Serialization.XmlElementAttribute("PstlAdr")>  _
    Public Property PstlAdr() As PostalAddress6
End Class
End Namespace
