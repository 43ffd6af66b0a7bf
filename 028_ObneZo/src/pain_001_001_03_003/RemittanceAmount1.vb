' Breaks a remittance down into amounts: due payable, discount applied, credit note, tax, a list
' of adjustments with reasons, and the amount remitted. Each single amount is written only when
' non-null, while the adjustment list relies on a count-based Specified property. The class only
' stores these values; it neither sums them nor checks them against one another.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

Namespace pain_001_001_03_003
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute("RemittanceAmount1", _
     Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    Public Class RemittanceAmount1

        Private _DuePyblAmt As ActiveOrHistoricCurrencyAndAmount

        Private _DscntApldAmt As ActiveOrHistoricCurrencyAndAmount

        Private _CdtNoteAmt As ActiveOrHistoricCurrencyAndAmount

        Private _TaxAmt As ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' Only the constructor assigns this field. AdjstmntAmtAndRsnSpecified relies on that when
        ''' it reads Count.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Private _adjstmntAmtAndRsn As Collection(Of DocumentAdjustment1)

        Private _RmtdAmt As ActiveOrHistoricCurrencyAndAmount

        <System.Xml.Serialization.XmlElementAttribute("DuePyblAmt")>
        Public Property DuePyblAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._DuePyblAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me._DuePyblAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("DscntApldAmt")>
        Public Property DscntApldAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._DscntApldAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me._DscntApldAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("CdtNoteAmt")>
        Public Property CdtNoteAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._CdtNoteAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me._CdtNoteAmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("TaxAmt")>
        Public Property TaxAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._TaxAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me._TaxAmt = value
            End Set
        End Property

        ''' <summary>
        ''' Each DocumentAdjustment1 becomes its own AdjstmntAmtAndRsn element. Because the setter
        ''' is private, callers and the serializer add to the existing instance.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AdjstmntAmtAndRsn")>
        Public Property AdjstmntAmtAndRsn() As Collection(Of DocumentAdjustment1)
            Get
                Return Me._adjstmntAmtAndRsn
            End Get
            Private Set(ByVal value As Collection(Of DocumentAdjustment1))
                Me._adjstmntAmtAndRsn = value
            End Set
        End Property

        ''' <summary>
        ''' True when at least one adjustment is present. For example, an empty list gives False and
        ''' no AdjstmntAmtAndRsn elements, and after one Add it gives True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public ReadOnly Property AdjstmntAmtAndRsnSpecified() As Boolean
            Get
                Return (Me.AdjstmntAmtAndRsn.Count <> 0)
            End Get
        End Property

        ''' <summary>
        ''' Creating the list here means a new object serializes with no adjustments, and reading
        ''' AdjstmntAmtAndRsnSpecified never meets a null list.
        ''' </summary>
        Public Sub New()
            MyBase.New

            Me._adjstmntAmtAndRsn = New Collection(Of DocumentAdjustment1)

        End Sub

        <System.Xml.Serialization.XmlElementAttribute("RmtdAmt")>
        Public Property RmtdAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._RmtdAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me._RmtdAmt = value
            End Set
        End Property

    End Class

End Namespace
