Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization
Namespace pain_001_001_03_004
    '''<summary>
    '''" Set of characteristics shared by all individual transactions included in the message. "
    '''</summary>
    <Serializable, _
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     Diagnostics.DebuggerStepThrough, _
     ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType("GroupHeader32", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), _
     XmlInclude(GetType(AtGroupHeader32))> _
    Public Class GroupHeader32

        ''' <summary>
        ''' Validated as 1 to 35 characters. Nothing fails Required, and "" fails MinLength, since
        ''' AllowEmptyStrings only relaxes Required. The serializer does not check these limits;
        ''' they apply only when DataAnnotations validation runs.
        ''' </summary>
        Private _MsgId As String

        ''' <summary>
        ''' Date is a value type, so Required never fails and the element is always written. An
        ''' unset value goes out as the minimum DateTime.
        ''' </summary>
        Private _CreDtTm As Date

        <XmlIgnore()> _
        Private _authstn As Collection(Of Authorisation1Choice)

        ''' <summary>
        ''' Kept as text so up to 15 digits fit. The pattern must match the whole string, so "12"
        ''' passes while "1a", a sign or 16 digits fail. Nothing fails Required, but "" passes both
        ''' attributes.
        ''' </summary>
        Private _NbOfTxs As String

        Private _CtrlSum As Decimal

        ''' <summary>
        ''' CtrlSum is written only while this is True, so setting CtrlSum alone leaves the element
        ''' out. Reading a file that contains CtrlSum sets this True.
        ''' </summary>
        Private _CtrlSumSpecified As Boolean

        ''' <summary>
        ''' Nothing fails Required here, while FwdgAgt is optional and omitted when Nothing.
        ''' </summary>
        Private _InitgPty As PartyIdentification32

        Private _FwdgAgt As BranchAndFinancialInstitutionIdentification4

        '''<summary>
        '''" Point to point reference, as assigned by the instructing party, and send to the next party in the chain to unambiguously identify the message. "
        '''</summary>
        <MinLengthAttribute(1), _
         MaxLengthAttribute(35), _
         Required(AllowEmptyStrings:=True), _
         XmlElement("MsgId")> _
        Public Property MsgId() As String
            Get
                Return Me._MsgId
            End Get
            Set(ByVal value As String)
                Me._MsgId = value
            End Set
        End Property

        '''<summary>
        '''" Date and time at which the message was created. "
        '''</summary>
        <Required(AllowEmptyStrings:=True), _
         XmlElement("CreDtTm", DataType:="dateTime")> _
        Public Property CreDtTm() As Date
            Get
                Return Me._CreDtTm
            End Get
            Set(ByVal value As Date)
                Me._CreDtTm = value
            End Set
        End Property

        '''<summary>
        '''"Optional. Indicates that this is a committed payment. This element has only been introduced for migration purposes and the respective ISO 20022 commitment maintenance messages."
        '''</summary>
        <XmlElement("Authstn")> _
        Public Property Authstn() As Collection(Of Authorisation1Choice)
            Get
                Return Me._authstn
            End Get
            Private Set(ByVal value As Collection(Of Authorisation1Choice))
                Me._authstn = value
            End Set
        End Property

        '''<summary>
        '''<para>Specifies whether the "Authstn" property or its backing field has been initialized, so that it can/should be serialized to XML.</para>
        '''</summary>
        <XmlIgnore()> _
        Public ReadOnly Property AuthstnSpecified() As Boolean
            Get
                ' Derived from the count, so an empty Authstn collection is never written. The
                ' getter relies on the collection created in the constructor.
                Return Me.Authstn.Count <> 0
            End Get
        End Property

        Public Sub New()
            MyBase.New

            ' Must exist before deserializing, because the serializer adds Authstn items through
            ' the getter rather than the private setter.
            Me._authstn = New Collection(Of Authorisation1Choice)
        End Sub

        '''<summary>
        '''" Number of individual transactions contained in the message. "
        '''</summary>
        <RegularExpression("[0-9]{1,15}"), _
         Required(AllowEmptyStrings:=True), _
         XmlElement("NbOfTxs")> _
        Public Property NbOfTxs() As String
            Get
                Return Me._NbOfTxs
            End Get
            Set(ByVal value As String)
                Me._NbOfTxs = value
            End Set
        End Property

        '''<summary>
        '''" Total of all individual amounts included in the message, irrespective of currencies, expressed in euro.  This element is used to provide a control total and is calculated by summing all the values of the instructed amount in the message without taking into account any currency discrepancies ('hash total'). This element is necessary and sufficient for control purposes. "
        '''</summary>
        <XmlElement("CtrlSum")> _
        Public Property CtrlSum() As Decimal
            Get
                Return Me._CtrlSum
            End Get
            Set(ByVal value As Decimal)
                Me._CtrlSum = value
            End Set
        End Property

        '''<summary>
        '''<para>Specifies whether the "CtrlSum" property or its backing field has been initialized, so that it can/should be serialized to XML.</para>
        '''</summary>
        <XmlIgnore()> _
        Public Property CtrlSumSpecified() As Boolean
            Get
                Return Me._CtrlSumSpecified
            End Get
            Set(ByVal value As Boolean)
                Me._CtrlSumSpecified = value
            End Set
        End Property

        '''<summary>
        '''" Party that is initiating the payment. "
        '''</summary>
        <Required(AllowEmptyStrings:=True), _
         XmlElement("InitgPty")> _
        Public Property InitgPty() As PartyIdentification32
            Get
                Return Me._InitgPty
            End Get
            Set(ByVal value As PartyIdentification32)
                Me._InitgPty = value
            End Set
        End Property

        '''<summary>
        '''" Id or the agent immediately (or directly) preceding the segment involved. "
        '''</summary>
        <XmlElement("FwdgAgt")> _
        Public Property FwdgAgt() As BranchAndFinancialInstitutionIdentification4
            Get
                Return Me._FwdgAgt
            End Get
            Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
                Me._FwdgAgt = value
            End Set
        End Property

    End Class
End Namespace
