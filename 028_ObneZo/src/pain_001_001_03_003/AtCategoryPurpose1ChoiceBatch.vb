' Batch-level counterpart of the category purpose type; it inherits CategoryPurpose1Choice
' unchanged and differs only in its XML type name.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' The XmlType name here differs from the plain category purpose subclass, though both have the
    ''' same members.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_CategoryPurpose1Choice_Batch", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtCategoryPurpose1ChoiceBatch
        Inherits CategoryPurpose1Choice

    End Class

End Namespace
