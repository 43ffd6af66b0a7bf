' Holds one creditor reference for XmlSerializer. Tp is a nested CreditorReferenceType2 that says
' what kind of reference it is, and Ref carries the reference text. Each property maps to a child
' element of the same name.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

Namespace pain_001_001_03_004
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("CreditorReferenceInformation2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), XmlIncludeAttribute(GetType(AtCreditorReferenceInformation2))> _
    Public Class CreditorReferenceInformation2
        <XmlElement("Tp")> _
        Public Property Tp() As CreditorReferenceType2
            Get
                Return Me.TpField
            End Get
            Set(ByVal value As CreditorReferenceType2)
                Me.TpField = value
            End Set
        End Property

        Private TpField As CreditorReferenceType2

        ''' <summary>
        ''' MinLength 1 and MaxLength 35 are checked only by DataAnnotations validation, not by
        ''' XmlSerializer, and a null Ref simply leaves the Ref element out.
        ''' </summary>
        <MinLengthAttribute(1), MaxLengthAttribute(35), XmlElement("Ref")> _
        Public Property Ref() As String
            Get
                Return Me.RefField
            End Get
            Set(ByVal value As String)
                Me.RefField = value
            End Set
        End Property

        Private RefField As String
    End Class
End Namespace
