' Wraps a single code string for the local instrument, serialized as a Cd child element in the
' pain.008.001.02 namespace.
Namespace pain_008_001_02
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Xml.Serialization.XmlTypeAttribute("LocalInstrumentSEPA", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class LocalInstrumentSepa
    Private _Cd As String

    ''' <summary>
    ''' The limits apply only under validation. A 35-character code passes and 36 fails. An empty
    ''' string fails MinLength(1) even though Required allows empty strings, while Nothing passes
    ''' the length checks but fails Required. The allowed values named on
    ''' PaymentTypeInformationSdd.LclInstrm are not checked here.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLength(1)>
    <System.ComponentModel.DataAnnotations.MaxLength(35)>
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
