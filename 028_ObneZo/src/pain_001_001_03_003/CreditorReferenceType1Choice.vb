' Models a choice between a coded reference type Cd and a free-text Prtry, serialized into the
' STUZZA pain.001.001.03 namespace. Cd is a DocumentType3Code value, and the paired CdSpecified
' flag decides whether a Cd element is written. Prtry is written whenever it is non-null.
Imports System.Xml.Serialization

Namespace pain_001_001_03_003

    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute("CreditorReferenceType1Choice", Namespace _
     :="ISO:pain.001.001.03:APC:STUZZA:payments:003"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCreditorReferenceType1Choice))> _
    Public Class CreditorReferenceType1Choice

        Private _Cd As DocumentType3Code

        ''' <summary>
        ''' Starts as False, so a Cd value assigned without also setting this flag is left out of
        ''' the XML.
        ''' </summary>
        Private _CdSpecified As Boolean

        Private _Prtry As String

        <System.Xml.Serialization.XmlElementAttribute("Cd")> _
        Public Property Cd() As DocumentType3Code
            Get
                Return Me._Cd
            End Get
            Set(ByVal value As DocumentType3Code)
                Me._Cd = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer pairs this flag with Cd by name. It reads the flag when writing and sets
        ''' it to True when it reads a Cd element. XmlIgnore keeps the flag itself out of the
        ''' document.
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
