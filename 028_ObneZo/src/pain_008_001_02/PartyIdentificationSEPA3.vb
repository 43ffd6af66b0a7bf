' Wraps one Id child of type PartySepa2, so that a party given only by identifier can be
' serialized; PaymentInstructionInformationSdd and DirectDebitTransactionSdd use it for
' CdtrSchmeId.
Namespace pain_008_001_02
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Xml.Serialization.XmlTypeAttribute("PartyIdentificationSEPA3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class PartyIdentificationSepa3
    Private _Id As PartySepa2

    ''' <summary>
    ''' This is the only member. A validator rejects the object while Id is Nothing, and in that
    ''' state the serializer writes the wrapper with no Id element.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("Id")>
    Public Property Id() As PartySepa2
        Get
            Return Me._Id
        End Get
        Set(ByVal value As PartySepa2)
            Me._Id = value
        End Set
    End Property
End Class
End Namespace
