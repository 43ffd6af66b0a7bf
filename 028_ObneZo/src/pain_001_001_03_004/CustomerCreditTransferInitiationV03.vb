' Models the top of a credit transfer initiation message for XmlSerializer: one GroupHeader32 in
' GrpHdr, followed by PmtInf, a list of PaymentInstructionInformation3 written as repeated PmtInf
' elements. The constructor creates that list once. Callers and the serializer then fill it
' through the getter rather than replacing it.
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization
Namespace pain_001_001_03_004
    <Serializable(), _
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     Diagnostics.DebuggerStepThrough(), _
     ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType("CustomerCreditTransferInitiationV03", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), _
     XmlInclude(GetType(AtCustomerCreditTransferInitiationV03))> _
    Public Class CustomerCreditTransferInitiationV03

        Private _GrpHdr As GroupHeader32

        <XmlIgnore()> _
        Private _pmtInf As Collection(Of PaymentInstructionInformation3)

        '''<summary>
        '''Message header. It identifies the payments that will be included in the message.
        '''</summary>
        <Required(AllowEmptyStrings:=True), _
         XmlElement("GrpHdr")> _
        Public Property GrpHdr() As GroupHeader32
            Get
                Return Me._GrpHdr
            End Get
            Set(ByVal value As GroupHeader32)
                Me._GrpHdr = value
            End Set
        End Property

        '''<summary>
        '''Payment information section of the message.
        '''</summary>
        <Required(AllowEmptyStrings:=True), _
         XmlElement("PmtInf")> _
        Public Property PmtInf() As Collection(Of PaymentInstructionInformation3)
            Get
                Return Me._pmtInf
            End Get
            Private Set(ByVal value As Collection(Of PaymentInstructionInformation3))
                Me._pmtInf = value
            End Set
        End Property

        Public Sub New()
            MyBase.New

            ' PmtInf has a private setter, so XmlSerializer and callers add items through the
            ' getter to this instance. Without this line the property would be Nothing and Add
            ' would throw. An empty list writes no PmtInf element at all, despite the Required
            ' attribute.
            Me._pmtInf = New Collection(Of PaymentInstructionInformation3)
        End Sub
    End Class
End Namespace
