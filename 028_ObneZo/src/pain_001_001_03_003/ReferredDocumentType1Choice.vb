' Choice between a coded referred-document type Cd of type DocumentType5Code and a proprietary
' text Prtry. It has the same shape as CreditorReferenceType1Choice but no XmlInclude
' registration. Cd reaches the XML only while CdSpecified is True, and Prtry whenever it is
' non-null.
Imports System.Xml.Serialization

Namespace pain_001_001_03_003
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute("ReferredDocumentType1Choice", Namespace _
     :="ISO:pain.001.001.03:APC:STUZZA:payments:003")> Public Class ReferredDocumentType1Choice

        Private _Cd As DocumentType5Code

        Private _CdSpecified As Boolean

        Private _Prtry As String

        <System.Xml.Serialization.XmlElementAttribute("Cd")> _
        Public Property Cd() As DocumentType5Code
            Get
                Return Me._Cd
            End Get
            Set(ByVal value As DocumentType5Code)
                Me._Cd = value
            End Set
        End Property

        ''' <summary>
        ''' Starts as False, so set it to True together with Cd. The serializer sets it to True
        ''' itself when it reads a Cd element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdSpecified() As Boolean
            Get
                Return Me._CdSpecified
            End Get
            Set(ByVal value As Boolean)
                Me._CdSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Prtry must be 1 to 35 characters, but that rule is checked only by DataAnnotations
        ''' validation.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Prtry"), _
         System.ComponentModel.DataAnnotations.MinLengthAttribute(1), _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)> _
        Public Property Prtry() As String
            Get
                Return Me._Prtry
            End Get
            Set(ByVal value As String)
                Me._Prtry = value
            End Set
        End Property

    End Class

End Namespace
