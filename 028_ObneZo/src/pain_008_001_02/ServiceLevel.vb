' Wraps the service level code as a single Cd element; PaymentTypeInformationSdd holds it in
' SvcLvl.
Namespace pain_008_001_02
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Xml.Serialization.XmlTypeAttribute("ServiceLevel", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class ServiceLevel
    Private _Cd As String

    ''' <summary>
    ''' Under validation the code must be 1 to 4 characters, so a four-letter code passes and a
    ''' five-letter one fails. An empty string fails MinLength(1) although Required allows empty
    ''' strings.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLength(1)>
    <System.ComponentModel.DataAnnotations.MaxLength(4)>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("Cd")>
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set(ByVal value As String)
            Me._Cd = value
        End Set
    End Property
End Class
End Namespace
