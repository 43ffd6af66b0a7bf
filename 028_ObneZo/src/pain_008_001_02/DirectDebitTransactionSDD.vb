' Carries the mandate-related part of one direct debit transaction as an XML-serializable object,
' referenced from DirectDebitTransactionInformationSdd.DrctDbtTx. It holds two child objects and
' no logic. Its Required rule is applied only when a caller runs a DataAnnotations validator.
Namespace pain_008_001_02
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Xml.Serialization.XmlTypeAttribute("DirectDebitTransactionSDD", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class DirectDebitTransactionSdd
    Private _MndtRltdInf As MandateRelatedInformationSdd

    Private _CdtrSchmeId As PartyIdentificationSepa3

    ''' <summary>
    ''' A validator fails this object while MndtRltdInf is Nothing; the serializer would otherwise
    ''' just leave the element out.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("MndtRltdInf")>
    Public Property MndtRltdInf() As MandateRelatedInformationSdd
        Get
            Return Me._MndtRltdInf
        End Get
        Set(ByVal value As MandateRelatedInformationSdd)
            Me._MndtRltdInf = value
        End Set
    End Property

    ''' <summary>
    ''' CdtrSchmeId may stay Nothing here when the identifier is set on
    ''' PaymentInstructionInformationSdd instead; no code checks that at least one of the two levels
    ''' carries it.
    ''' </summary>
    <System.ComponentModel.DescriptionAttribute("It is recommended that all transactions within the same ‘Payment Information’ b" &
        "lock have the same ‘Creditor Scheme Identification’. This data element must be p" &
        "resent at either ‘Payment Information’ or ‘Direct Debit Transaction’ level.")>
    <System.Xml.Serialization.XmlElementAttribute("CdtrSchmeId")>
    Public Property CdtrSchmeId() As PartyIdentificationSepa3
        Get
            Return Me._CdtrSchmeId
        End Get
        Set(ByVal value As PartyIdentificationSepa3)
            Me._CdtrSchmeId = value
        End Set
    End Property
End Class
End Namespace
