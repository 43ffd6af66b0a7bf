' Describes one adjustment inside RemittanceAmount1.AdjstmntAmtAndRsn: a required amount, an
' optional credit/debit indicator, a short reason and free text. Values are stored exactly as
' given. The length limits are checked only when a DataAnnotations validator is run over the
' object.
Imports System.Xml.Serialization

Namespace pain_001_001_03_003
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute("DocumentAdjustment1", _
     Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    Public Class DocumentAdjustment1

        Private _Amt As ActiveOrHistoricCurrencyAndAmount

        Private _CdtDbtInd As CreditDebitCode

        ''' <summary>
        ''' Defaults to False, so CdtDbtInd is serialized only when this flag is also True. For
        ''' example, setting CdtDbtInd alone produces no CdtDbtInd element.
        ''' </summary>
        Private _CdtDbtIndSpecified As Boolean

        Private _Rsn As String

        Private _AddtlInf As String

        ''' <summary>
        ''' Validation fails only when Amt is null. AllowEmptyStrings does not apply because Amt is
        ''' an object, not a string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Amt"), _
         System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)> _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._Amt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me._Amt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("CdtDbtInd")> _
        Public Property CdtDbtInd() As CreditDebitCode
            Get
                Return Me._CdtDbtInd
            End Get
            Set(ByVal value As CreditDebitCode)
                Me._CdtDbtInd = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer finds this flag by its name and sets it to True when it reads a CdtDbtInd
        ''' element. XmlIgnore keeps the flag out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CdtDbtIndSpecified() As Boolean
            Get
                Return Me._CdtDbtIndSpecified
            End Get
            Set(ByVal value As Boolean)
                Me._CdtDbtIndSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Rsn accepts 1 to 4 characters under validation. For example, "ABCD" passes and "ABCDE"
        ''' fails.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Rsn"), _
         System.ComponentModel.DataAnnotations.MinLengthAttribute(1), _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(4)> _
        Public Property Rsn() As String
            Get
                Return Me._Rsn
            End Get
            Set(ByVal value As String)
                Me._Rsn = value
            End Set
        End Property

        ''' <summary>
        ''' Free text of 1 to 140 characters when validated. A null value is simply left out of the
        ''' XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AddtlInf"), _
         System.ComponentModel.DataAnnotations.MinLengthAttribute(1), _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(140)> _
        Public Property AddtlInf() As String
            Get
                Return Me._AddtlInf
            End Get
            Set(ByVal value As String)
                Me._AddtlInf = value
            End Set
        End Property

    End Class

End Namespace
