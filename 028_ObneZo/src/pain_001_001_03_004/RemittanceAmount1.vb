' Groups the amounts tied to a referred document. Each amount is an optional
' ActiveOrHistoricCurrencyAndAmount that XmlSerializer omits when it is Nothing. There is also a
' list of DocumentAdjustment1 entries, which the constructor creates and which is reached only
' through its getter. Whether that list is written is derived from its count rather than from a
' stored flag.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace pain_001_001_03_004
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("RemittanceAmount1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
    Public Class RemittanceAmount1
        Private DuePyblAmtField As ActiveOrHistoricCurrencyAndAmount

        <XmlElement("DuePyblAmt")> _
        Public Property DuePyblAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me.DuePyblAmtField
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.DuePyblAmtField = value
            End Set
        End Property

        Private DscntApldAmtField As ActiveOrHistoricCurrencyAndAmount

        <XmlElement("DscntApldAmt")> _
        Public Property DscntApldAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me.DscntApldAmtField
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.DscntApldAmtField = value
            End Set
        End Property

        Private CdtNoteAmtField As ActiveOrHistoricCurrencyAndAmount

        <XmlElement("CdtNoteAmt")> _
        Public Property CdtNoteAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me.CdtNoteAmtField
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.CdtNoteAmtField = value
            End Set
        End Property

        Private TaxAmtField As ActiveOrHistoricCurrencyAndAmount

        <XmlElement("TaxAmt")> _
        Public Property TaxAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me.TaxAmtField
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.TaxAmtField = value
            End Set
        End Property

        <XmlIgnore()> _
        Private adjstmntAmtAndRsnField As Collection(Of DocumentAdjustment1)

        ''' <summary>
        ''' Each DocumentAdjustment1 becomes its own AdjstmntAmtAndRsn element with no wrapper
        ''' element around them. Add items through the getter, because the setter is private.
        ''' </summary>
        <XmlElement("AdjstmntAmtAndRsn")> _
        Public Property AdjstmntAmtAndRsn() As Collection(Of DocumentAdjustment1)
            Get
                Return Me.adjstmntAmtAndRsnField
            End Get
            Private Set(ByVal value As Collection(Of DocumentAdjustment1))
                Me.adjstmntAmtAndRsnField = value
            End Set
        End Property

        <XmlIgnore()> _
        Public ReadOnly Property AdjstmntAmtAndRsnSpecified() As Boolean
            Get
                ' Being read-only and computed, this makes XmlSerializer write the list only when
                ' it holds at least one item. On a new instance Count is 0, so it returns False;
                ' after one Add, Count is 1 and it returns True. It relies on the constructor
                ' having created the list, or Count would throw.
                Return Me.AdjstmntAmtAndRsn.Count <> 0
            End Get
        End Property

        Private RmtdAmtField As ActiveOrHistoricCurrencyAndAmount

        Public Sub New()
            MyBase.New

            ' Creating the list here lets deserialization and callers append to it, and keeps
            ' AdjstmntAmtAndRsnSpecified from dereferencing Nothing.
            Me.adjstmntAmtAndRsnField = New Collection(Of DocumentAdjustment1)
        End Sub

        <XmlElement("RmtdAmt")> _
        Public Property RmtdAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me.RmtdAmtField
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                Me.RmtdAmtField = value
            End Set
        End Property
    End Class
End Namespace
