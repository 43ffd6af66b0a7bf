' Gives the type of a referred document either as a Cd code or as the free-text Prtry string,
' mirroring a two-way choice element. ReferredDocumentType2.CdOrPrtry holds an instance of it.
' Neither property clears the other, so the caller fills only the one it wants.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

Namespace pain_001_001_03_004
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("ReferredDocumentType1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
    Public Class ReferredDocumentType1Choice
        <XmlElement("Cd")> _
        Public Property Cd() As DocumentType5Code
            Get
                Return Me.CdField
            End Get
            Set(ByVal value As DocumentType5Code)
                Me.CdField = value
            End Set
        End Property

        Private CdField As DocumentType5Code

        ''' <summary>
        ''' Cd reaches the XML only while CdSpecified is True. Deserializing a Cd element sets the
        ''' flag, but assigning Cd in code does not.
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

        ''' <summary>
        ''' Prtry must be 1 to 35 characters to pass validation.
        ''' </summary>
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
