' Carries a creditor reference type either as the Cd code or as the free-text Prtry string,
' matching a two-way choice element. The class does not pick between them: the caller fills one,
' and when using Cd must also set CdSpecified.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

Namespace pain_001_001_03_004
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("CreditorReferenceType1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), XmlIncludeAttribute(GetType(AtCreditorReferenceType1Choice))> _
    Public Class CreditorReferenceType1Choice
        <XmlElement("Cd")> _
        Public Property Cd() As DocumentType3Code
            Get
                Return Me.CdField
            End Get
            Set(ByVal value As DocumentType3Code)
                Me.CdField = value
            End Set
        End Property

        Private CdField As DocumentType3Code

        ''' <summary>
        ''' XmlSerializer writes Cd only while this is True, and sets it to True when it reads a Cd
        ''' element. Assigning Cd in code leaves it False, so the code would be dropped from the
        ''' output.
        ''' </summary>
        <XmlIgnore()> _
        Public Property CdSpecified() As Boolean
            Get
                Return Me.CdFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.CdFieldSpecified = value
            End Set
        End Property

        Private CdFieldSpecified As Boolean

        <MinLengthAttribute(1), MaxLengthAttribute(35), XmlElement("Prtry")> _
        Public Property Prtry() As String
            Get
                Return Me.PrtryField
            End Get
            Set(ByVal value As String)
                Me.PrtryField = value
            End Set
        End Property

        Private PrtryField As String
    End Class
End Namespace
