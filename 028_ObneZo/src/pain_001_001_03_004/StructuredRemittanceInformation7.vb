Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization
Imports ObneZo.pain_001_001_03_003
Namespace pain_001_001_03_004
    '''<summary>
    '''" Details of the items being paid/remitted for use with STP across the payment chain "
    '''</summary>
    <Serializable(), _
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     Diagnostics.DebuggerStepThrough(), _
     ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType("StructuredRemittanceInformation7", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), _
     XmlInclude(GetType(AtStructuredRemittanceInformation7))> _
    Public Class StructuredRemittanceInformation7

        ''' <summary>
        ''' Each item in RfrdDocInf and AddtlRmtInf becomes one sibling element; an empty collection
        ''' writes none.
        ''' </summary>
        <XmlIgnore()> _
        Private _rfrdDocInf As Collection(Of ReferredDocumentInformation3)

        ''' <summary>
        ''' RfrdDocAmt, CdtrRefInf, Invcr and Invcee are optional, and any left Nothing is omitted
        ''' from the output.
        ''' </summary>
        Private _RfrdDocAmt As RemittanceAmount1

        Private _CdtrRefInf As CreditorReferenceInformation2

        Private _Invcr As PartyIdentification32

        Private _Invcee As PartyIdentification32

        ''' <summary>
        ''' Each string is written as its own AddtlRmtInf element.
        ''' </summary>
        <XmlIgnore()> _
        Private _addtlRmtInf As Collection(Of String)

        '''<summary>
        ''' Reference to the referred document.
        '''</summary>
        <XmlElement("RfrdDocInf")> _
        Public Property RfrdDocInf() As Collection(Of ReferredDocumentInformation3)
            Get
                Return Me._rfrdDocInf
            End Get
            Private Set(ByVal value As Collection(Of ReferredDocumentInformation3))
                Me._rfrdDocInf = value
            End Set
        End Property

        '''<summary>
        '''<para>Specifies whether the "RfrdDocInf" property or its backing field has been initialized, so that it can/should be serialized to XML.</para>
        '''</summary>
        <XmlIgnore()> _
        Public ReadOnly Property RfrdDocInfSpecified() As Boolean
            Get
                ' Read-only and derived from the count, so an empty list drops the element. The
                ' getter needs the collection the constructor creates.
                Return Me.RfrdDocInf.Count <> 0
            End Get
        End Property

        Public Sub New()
            MyBase.New

            ' Both collections are filled by the serializer through their getters, because the
            ' setters are private. They must therefore exist before reading.
            Me._rfrdDocInf = New Collection(Of ReferredDocumentInformation3)

            Me._addtlRmtInf = New Collection(Of String)
        End Sub

        '''<summary>
        '''" Amount, date and reason for document adjustment. "
        '''</summary>
        <XmlElement("RfrdDocAmt")> _
        Public Property RfrdDocAmt() As RemittanceAmount1
            Get
                Return Me._RfrdDocAmt
            End Get
            Set(ByVal value As RemittanceAmount1)
                Me._RfrdDocAmt = value
            End Set
        End Property

        '''<summary>
        '''" Reference information provided by the creditor to allow the identification of the underlying documents even after the payment clearing systems. "
        '''</summary>
        <XmlElement("CdtrRefInf")> _
        Public Property CdtrRefInf() As CreditorReferenceInformation2
            Get
                Return Me._CdtrRefInf
            End Get
            Set(ByVal value As CreditorReferenceInformation2)
                Me._CdtrRefInf = value
            End Set
        End Property

        '''<summary>
        '''" Party that issues the invoice. "
        '''</summary>
        <XmlElement("Invcr")> _
        Public Property Invcr() As PartyIdentification32
            Get
                Return Me._Invcr
            End Get
            Set(ByVal value As PartyIdentification32)
                Me._Invcr = value
            End Set
        End Property

        '''<summary>
        '''" Party to which an invoice is issued. "
        '''</summary>
        <XmlElement("Invcee")> _
        Public Property Invcee() As PartyIdentification32
            Get
                Return Me._Invcee
            End Get
            Set(ByVal value As PartyIdentification32)
                Me._Invcee = value
            End Set
        End Property

        '''<summary>
        '''" Additional information to match the referred document. "
        '''</summary>
        <XmlElement("AddtlRmtInf")> _
        Public Property AddtlRmtInf() As Collection(Of String)
            Get
                Return Me._addtlRmtInf
            End Get
            Private Set(ByVal value As Collection(Of String))
                Me._addtlRmtInf = value
            End Set
        End Property

        '''<summary>
        '''<para>Specifies whether the "AddtlRmtInf" property or its backing field has been initialized, so that it can/should be serialized to XML.</para>
        '''</summary>
        <XmlIgnore()> _
        Public ReadOnly Property AddtlRmtInfSpecified() As Boolean
            Get
                ' Same rule as RfrdDocInfSpecified: no strings means no AddtlRmtInf element.
                Return Me.AddtlRmtInf.Count <> 0
            End Get
        End Property

    End Class
End Namespace
