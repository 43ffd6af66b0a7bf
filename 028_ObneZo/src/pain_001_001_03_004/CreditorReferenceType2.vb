' Describes the kind of creditor reference. CdOrPrtry holds the code-or-proprietary choice, and
' Issr optionally names an issuer. CreditorReferenceInformation2.Tp refers to this type.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

Namespace pain_001_001_03_004
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("CreditorReferenceType2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), XmlIncludeAttribute(GetType(AtCreditorReferenceType2))> _
    Public Class CreditorReferenceType2
        ''' <summary>
        ''' Under DataAnnotations validation only a null CdOrPrtry fails, since AllowEmptyStrings
        ''' has no effect on this non-string property. XmlSerializer itself just omits a null value.
        ''' </summary>
        <Required(AllowEmptyStrings:=True), XmlElement("CdOrPrtry")> _
        Public Property CdOrPrtry() As CreditorReferenceType1Choice
            Get
                Return Me.CdOrPrtryField
            End Get
            Set(ByVal value As CreditorReferenceType1Choice)
                Me.CdOrPrtryField = value
            End Set
        End Property

        Private CdOrPrtryField As CreditorReferenceType1Choice

        ''' <summary>
        ''' When set, Issr must be 1 to 35 characters to pass validation.
        ''' </summary>
        <MinLengthAttribute(1), MaxLengthAttribute(35), XmlElement("Issr")> _
        Public Property Issr() As String
            Get
                Return Me.IssrField
            End Get
            Set(ByVal value As String)
                Me.IssrField = value
            End Set
        End Property

        Private IssrField As String
    End Class
End Namespace
