' Wraps a referred document's type: CdOrPrtry carries the code-or-proprietary choice, and Issr
' optionally names an issuer. It serves as the Tp of ReferredDocumentInformation3.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

Namespace pain_001_001_03_004
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("ReferredDocumentType2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
    Public Class ReferredDocumentType2
        ''' <summary>
        ''' A null CdOrPrtry fails DataAnnotations validation; AllowEmptyStrings does not apply to
        ''' this non-string property.
        ''' </summary>
        <Required(AllowEmptyStrings:=True), XmlElement("CdOrPrtry")> _
        Public Property CdOrPrtry() As ReferredDocumentType1Choice
            Get
                Return Me.CdOrPrtryField
            End Get
            Set(ByVal value As ReferredDocumentType1Choice)
                Me.CdOrPrtryField = value
            End Set
        End Property

        Private CdOrPrtryField As ReferredDocumentType1Choice

        ''' <summary>
        ''' When set, Issr must be 1 to 35 characters for validation, and a null Issr omits the
        ''' element.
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
