' Header of a credit transfer initiation: message id, creation timestamp, optional authorisations,
' transaction count, optional control sum, initiating party and optional forwarding agent. The
' optional value members use two serializer-recognised patterns: CtrlSum pairs with a settable
' CtrlSumSpecified flag, while the Authstn flag is computed from the collection's count.
' AuthstnSpecified depends on the constructor having created the collection.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

Namespace pain_001_001_03_003


    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute("GroupHeader32", _
     Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003"), _
     XmlInclude(GetType(AtGroupHeader32))> _
    Public Class GroupHeader32

        Private _MsgId As String

        Private _CreDtTm As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Private _authstn As Collection(Of Authorisation1Choice)

        Private _NbOfTxs As String

        Private _CtrlSum As Decimal

        ''' <summary>
        ''' This flag must be True for CtrlSum to be written. For example, CtrlSum = 250.50 with the
        ''' flag left False produces no CtrlSum element.
        ''' </summary>
        Private _CtrlSumSpecified As Boolean

        Private _InitgPty As PartyIdentification32

        Private _FwdgAgt As BranchAndFinancialInstitutionIdentification4

        <System.Xml.Serialization.XmlElementAttribute("MsgId"),
         System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
         System.ComponentModel.DataAnnotations.MinLengthAttribute(1),
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        Public Property MsgId() As String
            Get
                Return Me._MsgId
            End Get
            Set(ByVal value As String)
                Me._MsgId = value
            End Set
        End Property

        ''' <summary>
        ''' Date is a value type, so Required never fails here, and an unset value is written as
        ''' Date.MinValue. DataType "dateTime" makes the serializer emit a full date and time.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CreDtTm", DataType:="dateTime"),
         System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)>
        Public Property CreDtTm() As Date
            Get
                Return Me._CreDtTm
            End Get
            Set(ByVal value As Date)
                Me._CreDtTm = value
            End Set
        End Property

        ''' <summary>
        ''' Items are written as repeated Authstn elements. Because the setter is private, both
        ''' callers and the serializer add to the instance created in the constructor.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Authstn")>
        Public Property Authstn() As Collection(Of Authorisation1Choice)
            Get
                Return Me._authstn
            End Get
            Private Set(ByVal value As Collection(Of Authorisation1Choice))
                Me._authstn = value
            End Set
        End Property

        ''' <summary>
        ''' True once the collection holds at least one entry. For example, two added entries give
        ''' True and two Authstn elements, while an empty collection gives False and no Authstn
        ''' output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public ReadOnly Property AuthstnSpecified() As Boolean
            Get
                Return (Me.Authstn.Count <> 0)
            End Get
        End Property

        Public Sub New()
            MyBase.New

            Me._authstn = New Collection(Of Authorisation1Choice)

        End Sub


        ''' <summary>
        ''' The pattern must match the whole value, so "12" passes while "12a" or a 16-digit count
        ''' fails. Nothing here compares the count with the actual transactions.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("NbOfTxs"),
         System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[0-9]{1,15}"),
         System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)>
        Public Property NbOfTxs() As String
            Get
                Return Me._NbOfTxs
            End Get
            Set(ByVal value As String)
                Me._NbOfTxs = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("CtrlSum")>
        Public Property CtrlSum() As Decimal
            Get
                Return Me._CtrlSum
            End Get
            Set(ByVal value As Decimal)
                Me._CtrlSum = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property CtrlSumSpecified() As Boolean
            Get
                Return Me._CtrlSumSpecified
            End Get
            Set(ByVal value As Boolean)
                Me._CtrlSumSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Required flags only a null InitgPty during validation.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("InitgPty"),
         System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)>
        Public Property InitgPty() As PartyIdentification32
            Get
                Return Me._InitgPty
            End Get
            Set(ByVal value As PartyIdentification32)
                Me._InitgPty = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("FwdgAgt")>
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
