' Root payload of a credit transfer initiation: one GroupHeader32 in GrpHdr plus the payment
' blocks in PmtInf. The constructor creates the PmtInf collection up front, so callers fill it
' with Add instead of assigning a new list. For the same reason, the serializer appends the PmtInf
' elements it reads to that same instance.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

Namespace pain_001_001_03_003


    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute("CustomerCreditTransferInitiationV03", _
     Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003"), _
     XmlInclude(GetType(AtCustomerCreditTransferInitiationV03))> _
    Public Class CustomerCreditTransferInitiationV03

        Private _GrpHdr As GroupHeader32

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Private _pmtInf As Collection(Of PaymentInstructionInformation3)

        <System.Xml.Serialization.XmlElementAttribute("GrpHdr"),
         System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)>
        Public Property GrpHdr() As GroupHeader32
            Get
                Return Me._GrpHdr
            End Get
            Set(ByVal value As GroupHeader32)
                Me._GrpHdr = value
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on a collection writes each item as a repeated PmtInf element with no wrapper
        ''' element. The setter is private, so code outside this class cannot replace the list.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PmtInf"),
         System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)>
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

            Me._pmtInf = New Collection(Of PaymentInstructionInformation3)
        End Sub

    End Class

End Namespace
