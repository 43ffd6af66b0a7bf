Option Strict Off
Option Explicit On

Namespace pain_001_001_03_003
    
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("AccountIdentification4Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtAccountIdentification4ChoiceDbtr)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtAccountIdentification4ChoiceCdtr))>  _
    Public Class AccountIdentification4Choice
        
        Private _Iban As String
        
        Private _Othr As GenericAccountIdentification1
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z]{2,2}[0-9]{2,2}[a-zA-Z0-9]{1,30}"),  _
         System.Xml.Serialization.XmlElementAttribute("IBAN")>  _
        Public Property Iban() As String
            Get
                Return Me._Iban
            End Get
            Set
                Me._Iban = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Othr")>  _
        Public Property Othr() As GenericAccountIdentification1
            Get
                Return Me._Othr
            End Get
            Set
                Me._Othr = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("GenericAccountIdentification1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
    Public Class GenericAccountIdentification1
        
        Private _Id As String
        
        Private _SchmeNm As AccountSchemeName1Choice
        
        Private _Issr As String
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
         System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(34),  _
         System.Xml.Serialization.XmlElementAttribute("Id")>  _
        Public Property Id() As String
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SchmeNm")>  _
        Public Property SchmeNm() As AccountSchemeName1Choice
            Get
                Return Me._SchmeNm
            End Get
            Set
                Me._SchmeNm = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("Issr")>  _
        Public Property Issr() As String
            Get
                Return Me._Issr
            End Get
            Set
                Me._Issr = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("AccountSchemeName1Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
    Public Class AccountSchemeName1Choice
        
        Private _Cd As String
        
        Private _Prtry As String
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(4),  _
         System.Xml.Serialization.XmlElementAttribute("Cd")>  _
        Public Property Cd() As String
            Get
                Return Me._Cd
            End Get
            Set
                Me._Cd = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("Prtry")>  _
        Public Property Prtry() As String
            Get
                Return Me._Prtry
            End Get
            Set
                Me._Prtry = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("ActiveOrHistoricCurrencyAndAmount", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtActiveOrHistoricCurrencyAndAmount))>  _
    Public Class ActiveOrHistoricCurrencyAndAmount
        
        Private _Value As Decimal
        
        Private _Ccy As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Decimal
            Get
                Return Me._Value
            End Get
            Set
                Me._Value = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z]{3,3}"),  _
         System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
         System.Xml.Serialization.XmlAttributeAttribute("Ccy")>  _
        Public Property Ccy() As String
            Get
                Return Me._Ccy
            End Get
            Set
                Me._Ccy = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("AmountType3Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtAmountType3Choice))>  _
    Public Class AmountType3Choice
        
        Private _InstdAmt As ActiveOrHistoricCurrencyAndAmount
        
        Private _EqvtAmt As EquivalentAmount2
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("InstdAmt")>  _
        Public Property InstdAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._InstdAmt
            End Get
            Set
                Me._InstdAmt = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("EqvtAmt")>  _
        Public Property EqvtAmt() As EquivalentAmount2
            Get
                Return Me._EqvtAmt
            End Get
            Set
                Me._EqvtAmt = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("EquivalentAmount2", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtEquivalentAmount2))>  _
    Public Class EquivalentAmount2
        
        Private _Amt As ActiveOrHistoricCurrencyAndAmount
        
        Private _CcyOfTrf As String
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
         System.Xml.Serialization.XmlElementAttribute("Amt")>  _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._Amt
            End Get
            Set
                Me._Amt = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z]{3,3}"),  _
         System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
         System.Xml.Serialization.XmlElementAttribute("CcyOfTrf")>  _
        Public Property CcyOfTrf() As String
            Get
                Return Me._CcyOfTrf
            End Get
            Set
                Me._CcyOfTrf = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("Authorisation1Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
    Public Class Authorisation1Choice
        
        Private _Cd As Authorisation1Code
        
        Private _CdSpecified As Boolean
        
        Private _Prtry As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Cd")>  _
        Public Property Cd() As Authorisation1Code
            Get
                Return Me._Cd
            End Get
            Set
                Me._Cd = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CdSpecified() As Boolean
            Get
                Return Me._CdSpecified
            End Get
            Set
                Me._CdSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(128),  _
         System.Xml.Serialization.XmlElementAttribute("Prtry")>  _
        Public Property Prtry() As String
            Get
                Return Me._Prtry
            End Get
            Set
                Me._Prtry = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("BranchAndFinancialInstitutionIdentification4", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtBranchAndFinancialInstitutionIdentification4Dbtr)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtBranchAndFinancialInstitutionIdentification4Cdtr))>  _
    Public Class BranchAndFinancialInstitutionIdentification4
        
        Private _FinInstnId As FinancialInstitutionIdentification7
        
        Private _BrnchId As BranchData2
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
         System.Xml.Serialization.XmlElementAttribute("FinInstnId")>  _
        Public Property FinInstnId() As FinancialInstitutionIdentification7
            Get
                Return Me._FinInstnId
            End Get
            Set
                Me._FinInstnId = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("BrnchId")>  _
        Public Property BrnchId() As BranchData2
            Get
                Return Me._BrnchId
            End Get
            Set
                Me._BrnchId = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("FinancialInstitutionIdentification7", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtFinancialInstitutionIdentification7DbtrAgt)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtFinancialInstitutionIdentification7CdtrAgt))>  _
    Public Class FinancialInstitutionIdentification7
        
        Private _Bic As String
        
        Private _ClrSysMmbId As ClearingSystemMemberIdentification2
        
        Private _Nm As String
        
        Private _PstlAdr As PostalAddress6
        
        Private _Othr As GenericFinancialIdentification1
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z]{6,6}[A-Z2-9][A-NP-Z0-9]([A-Z0-9]{3,3}){0,1}"),  _
         System.Xml.Serialization.XmlElementAttribute("BIC")>  _
        Public Property Bic() As String
            Get
                Return Me._Bic
            End Get
            Set
                Me._Bic = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ClrSysMmbId")>  _
        Public Property ClrSysMmbId() As ClearingSystemMemberIdentification2
            Get
                Return Me._ClrSysMmbId
            End Get
            Set
                Me._ClrSysMmbId = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(140),  _
         System.Xml.Serialization.XmlElementAttribute("Nm")>  _
        Public Property Nm() As String
            Get
                Return Me._Nm
            End Get
            Set
                Me._Nm = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PstlAdr")>  _
        Public Property PstlAdr() As PostalAddress6
            Get
                Return Me._PstlAdr
            End Get
            Set
                Me._PstlAdr = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Othr")>  _
        Public Property Othr() As GenericFinancialIdentification1
            Get
                Return Me._Othr
            End Get
            Set
                Me._Othr = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("ClearingSystemMemberIdentification2", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
    Public Class ClearingSystemMemberIdentification2
        
        Private _ClrSysId As ClearingSystemIdentification2Choice
        
        Private _MmbId As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ClrSysId")>  _
        Public Property ClrSysId() As ClearingSystemIdentification2Choice
            Get
                Return Me._ClrSysId
            End Get
            Set
                Me._ClrSysId = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
         System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("MmbId")>  _
        Public Property MmbId() As String
            Get
                Return Me._MmbId
            End Get
            Set
                Me._MmbId = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("ClearingSystemIdentification2Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
    Public Class ClearingSystemIdentification2Choice
        
        Private _Cd As String
        
        Private _Prtry As String
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(5),  _
         System.Xml.Serialization.XmlElementAttribute("Cd")>  _
        Public Property Cd() As String
            Get
                Return Me._Cd
            End Get
            Set
                Me._Cd = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("Prtry")>  _
        Public Property Prtry() As String
            Get
                Return Me._Prtry
            End Get
            Set
                Me._Prtry = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("PostalAddress6", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPostalAddress6))>  _
    Public Class PostalAddress6
        
        Private _AdrTp As AddressType2Code
        
        Private _AdrTpSpecified As Boolean
        
        Private _Dept As String
        
        Private _SubDept As String
        
        Private _StrtNm As String
        
        Private _BldgNb As String
        
        Private _PstCd As String
        
        Private _TwnNm As String
        
        Private _CtrySubDvsn As String
        
        Private _Ctry As String
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Private _adrLine As System.Collections.ObjectModel.Collection(Of String)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("AdrTp")>  _
        Public Property AdrTp() As AddressType2Code
            Get
                Return Me._AdrTp
            End Get
            Set
                Me._AdrTp = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AdrTpSpecified() As Boolean
            Get
                Return Me._AdrTpSpecified
            End Get
            Set
                Me._AdrTpSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(70),  _
         System.Xml.Serialization.XmlElementAttribute("Dept")>  _
        Public Property Dept() As String
            Get
                Return Me._Dept
            End Get
            Set
                Me._Dept = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(70),  _
         System.Xml.Serialization.XmlElementAttribute("SubDept")>  _
        Public Property SubDept() As String
            Get
                Return Me._SubDept
            End Get
            Set
                Me._SubDept = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(70),  _
         System.Xml.Serialization.XmlElementAttribute("StrtNm")>  _
        Public Property StrtNm() As String
            Get
                Return Me._StrtNm
            End Get
            Set
                Me._StrtNm = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(16),  _
         System.Xml.Serialization.XmlElementAttribute("BldgNb")>  _
        Public Property BldgNb() As String
            Get
                Return Me._BldgNb
            End Get
            Set
                Me._BldgNb = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(16),  _
         System.Xml.Serialization.XmlElementAttribute("PstCd")>  _
        Public Property PstCd() As String
            Get
                Return Me._PstCd
            End Get
            Set
                Me._PstCd = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("TwnNm")>  _
        Public Property TwnNm() As String
            Get
                Return Me._TwnNm
            End Get
            Set
                Me._TwnNm = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("CtrySubDvsn")>  _
        Public Property CtrySubDvsn() As String
            Get
                Return Me._CtrySubDvsn
            End Get
            Set
                Me._CtrySubDvsn = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z]{2,2}"),  _
         System.Xml.Serialization.XmlElementAttribute("Ctry")>  _
        Public Property Ctry() As String
            Get
                Return Me._Ctry
            End Get
            Set
                Me._Ctry = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("AdrLine")>  _
        Public Property AdrLine() As System.Collections.ObjectModel.Collection(Of String)
            Get
                Return Me._adrLine
            End Get
            Private Set
                Me._adrLine = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadOnly Property AdrLineSpecified() As Boolean
            Get
                Return (Me.AdrLine.Count <> 0)
            End Get
        End Property
        
        Public Sub New()
            Me._adrLine = New System.Collections.ObjectModel.Collection(Of String)()
        End Sub
    End Class
End Namespace
