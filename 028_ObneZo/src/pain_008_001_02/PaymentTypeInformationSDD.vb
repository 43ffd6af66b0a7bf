' Groups the payment type details of a payment information block (service level, local instrument,
' sequence type and optional category purpose), each written as an XML child element.
' PaymentInstructionInformationSdd holds one instance in PmtTpInf.
Namespace pain_008_001_02
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Xml.Serialization.XmlTypeAttribute("PaymentTypeInformationSDD", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class PaymentTypeInformationSdd
    Private _SvcLvl As ServiceLevel

    Private _LclInstrm As LocalInstrumentSepa

    Private _SeqTp As SequenceType1Code

    Private _CtgyPurp As CategoryPurposeSepa

    ''' <summary>
    ''' SvcLvl and LclInstrm are objects, so Required makes a validator fail while either one is
    ''' Nothing.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("SvcLvl")>
    Public Property SvcLvl() As ServiceLevel
        Get
            Return Me._SvcLvl
        End Get
        Set(ByVal value As ServiceLevel)
            Me._SvcLvl = value
        End Set
    End Property

    ''' <summary>
    ''' The value restriction in the description is not enforced here or in LocalInstrumentSepa,
    ''' whose Cd has only length limits of 1 to 35.
    ''' </summary>
    <System.ComponentModel.DescriptionAttribute("Only ‘B2B’ and 'CORE' is allowed. The mixing of different Local Instrument values" &
        " is not allowed in the same message.")>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("LclInstrm")>
    Public Property LclInstrm() As LocalInstrumentSepa
        Get
            Return Me._LclInstrm
        End Get
        Set(ByVal value As LocalInstrumentSepa)
            Me._LclInstrm = value
        End Set
    End Property

    ''' <summary>
    ''' SeqTp is an enum, so Required never fails for it. With no SeqTpSpecified flag, the zero
    ''' member is serialized when nothing was assigned.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("SeqTp")>
    Public Property SeqTp() As SequenceType1Code
        Get
            Return Me._SeqTp
        End Get
        Set(ByVal value As SequenceType1Code)
            Me._SeqTp = value
        End Set
    End Property

    ''' <summary>
    ''' Optional; when left as Nothing, the CtgyPurp element is omitted.
    ''' </summary>
    <System.ComponentModel.DescriptionAttribute("Depending on the agreement between the Creditor and the Creditor Bank, ‘Categor" &
        "y Purpose’ may be forwarded to the Debtor Bank.")>
    <System.Xml.Serialization.XmlElementAttribute("CtgyPurp")>
    Public Property CtgyPurp() As CategoryPurposeSepa
        Get
            Return Me._CtgyPurp
        End Get
        Set(ByVal value As CategoryPurposeSepa)
            Me._CtgyPurp = value
        End Set
    End Property
End Class
End Namespace
