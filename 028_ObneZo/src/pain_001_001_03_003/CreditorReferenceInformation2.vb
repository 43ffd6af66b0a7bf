' Holds a creditor reference for XML serialization: an optional Tp block of type
' CreditorReferenceType2 and an optional Ref string, both written as child elements in the STUZZA
' pain.001.001.03 namespace declared on the type. The XmlInclude registration lets an
' AtCreditorReferenceInformation2 instance be serialized wherever this type is expected.
Imports System.Xml.Serialization

Namespace pain_001_001_03_003
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute("CreditorReferenceInformation2", Namespace _
     :="ISO:pain.001.001.03:APC:STUZZA:payments:003"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCreditorReferenceInformation2))> _
    Public Class CreditorReferenceInformation2

        Private _Tp As CreditorReferenceType2

        Private _Ref As String

        <System.Xml.Serialization.XmlElementAttribute("Tp")> _
        Public Property Tp() As CreditorReferenceType2
            Get
                Return Me._Tp
            End Get
            Set(ByVal value As CreditorReferenceType2)
                Me._Tp = value
            End Set
        End Property

        ''' <summary>
        ''' The 1 to 35 character limit is checked only when a DataAnnotations validator runs, not
        ''' by this setter or by the serializer. While Ref is null, no Ref element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Ref"), _
         System.ComponentModel.DataAnnotations.MinLengthAttribute(1), _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)> _
        Public Property Ref() As String
            Get
                Return Me._Ref
            End Get
            Set(ByVal value As String)
                Me._Ref = value
            End Set
        End Property

    End Class

End Namespace
