' Defines the XmlSerializer data classes for remittance document lines, remittance amounts and tax
' details, each mapped to a named XML type in the pain.008.001.08 namespace. The classes nest into
' a tree: DocumentLineInformation1 holds DocumentLineIdentification1 entries, each typed by
' DocumentLineType1 and its Cd/Prtry choice, plus a RemittanceAmount3 that holds discount, tax and
' adjustment lists. The classes hold no logic and share no state; they only carry values between a
' caller and the serializer. Optional value-typed fields are paired with a Specified flag, and
' repeating fields are collections that the constructors create and that are emitted only when
' non-empty. The DataAnnotations length and required attributes take effect only when the caller
' runs a Validator; serializing or deserializing never checks them.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel

Imports ObneZo.pain_001_001_03_003
Namespace pain_008_001_08
    
    ''' <summary>
    ''' One remittance document line: one or more identifications, an optional free-text description
    ''' and optional amounts. XmlType fixes the schema type name and namespace the serializer uses;
    ''' DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("DocumentLineInformation1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class DocumentLineInformation1
        
        ''' <summary>
        ''' XmlIgnore has no effect on a private field, because XmlSerializer only maps public
        ''' members; the list reaches the XML through the public Id property.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Private _id As Collection(Of DocumentLineIdentification1)
        
        Private _Desc As String
        
        Private _Amt As RemittanceAmount3
        
        ''' <summary>
        ''' XmlElement on a collection writes one repeated Id element per item, with no wrapper
        ''' element. The setter is private, so on read the serializer adds items to the list the
        ''' constructor created. Required only rejects Nothing, and this list is never Nothing, so
        ''' an empty list still passes validation.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
         System.Xml.Serialization.XmlElementAttribute("Id")>  _
        Public Property Id As Collection(Of DocumentLineIdentification1)
            Get
                Return Me._id
            End Get
            Private Set
                Me._id = value
            End Set
        End Property
        
        ''' <summary>
        ''' The list must be created here because the Id setter is private; without it, callers and
        ''' the serializer would have no list to add to.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me._id = New Collection(Of DocumentLineIdentification1)()
        End Sub
        
        ''' <summary>
        ''' Validator checks the 1 to 2048 character range only when it is run; Nothing passes,
        ''' since MinLength accepts a null value. A null Desc is left out of the XML.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(2048),  _
         System.Xml.Serialization.XmlElementAttribute("Desc")>  _
        Public Property Desc As String
            Get
                Return Me._Desc
            End Get
            Set
                Me._Desc = value
            End Set
        End Property
        
        ''' <summary>
        ''' A null reference element is not written, so leaving Amt unset drops the whole amount
        ''' block from the document line.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Amt")>  _
        Public Property Amt As RemittanceAmount3
            Get
                Return Me._Amt
            End Get
            Set
                Me._Amt = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Identifies one document line by an optional type, an optional number of up to 35 characters
    ''' and an optional related date.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("DocumentLineIdentification1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class DocumentLineIdentification1
        
        Private _Tp As DocumentLineType1
        
        Private _Nb As String
        
        ''' <summary>
        ''' Date is a value type and always holds a value, so its default cannot mean absent;
        ''' _RltdDtSpecified carries that meaning instead.
        ''' </summary>
        Private _RltdDt As Date
        
        ''' <summary>
        ''' Backs the flag that decides whether RltdDt is written at all.
        ''' </summary>
        Private _RltdDtSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute("Tp")>  _
        Public Property Tp As DocumentLineType1
            Get
                Return Me._Tp
            End Get
            Set
                Me._Tp = value
            End Set
        End Property
        
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("Nb")>  _
        Public Property Nb As String
            Get
                Return Me._Nb
            End Get
            Set
                Me._Nb = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType "date" makes the serializer write only the calendar date; any time of day set
        ''' on the value is dropped. The element is written only while RltdDtSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RltdDt", DataType:="date")>  _
        Public Property RltdDt As Date
            Get
                Return Me._RltdDt
            End Get
            Set
                Me._RltdDt = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer reads a Boolean named after a member plus Specified: on write, False omits
        ''' RltdDt; on read, the flag is set to True when RltdDt is present. A caller who sets
        ''' RltdDt must also set this to True, or the date is silently lost.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RltdDtSpecified As Boolean
            Get
                Return Me._RltdDtSpecified
            End Get
            Set
                Me._RltdDtSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Types a document line by a code-or-proprietary choice and an optional issuer name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("DocumentLineType1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class DocumentLineType1
        
        Private _CdOrPrtry As DocumentLineType1Choice
        
        Private _Issr As String
        
        ''' <summary>
        ''' Required only rejects a null CdOrPrtry during validation; the serializer itself omits a
        ''' null value rather than failing.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
         System.Xml.Serialization.XmlElementAttribute("CdOrPrtry")>  _
        Public Property CdOrPrtry As DocumentLineType1Choice
            Get
                Return Me._CdOrPrtry
            End Get
            Set
                Me._CdOrPrtry = value
            End Set
        End Property
        
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("Issr")>  _
        Public Property Issr As String
            Get
                Return Me._Issr
            End Get
            Set
                Me._Issr = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds a short code or a proprietary text. Nothing here enforces that only one is set; each
    ''' non-null property is written as its own element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("DocumentLineType1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class DocumentLineType1Choice
        
        Private _Cd As String
        
        Private _Prtry As String
        
        ''' <summary>
        ''' The code must be 1 to 4 characters when checked by Validator; for example, a 5-character
        ''' value fails MaxLength, while Nothing passes.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(4),  _
         System.Xml.Serialization.XmlElementAttribute("Cd")>  _
        Public Property Cd As String
            Get
                Return Me._Cd
            End Get
            Set
                Me._Cd = value
            End Set
        End Property
        
        ''' <summary>
        ''' The proprietary alternative allows up to 35 characters, so it can carry values that are
        ''' too long for Cd.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("Prtry")>  _
        Public Property Prtry As String
            Get
                Return Me._Prtry
            End Get
            Set
                Me._Prtry = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Remittance amounts for one document line: the due, credit-note and remitted amounts as
    ''' single optional elements, and discount, tax and adjustment entries as repeatable lists.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("RemittanceAmount3", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class RemittanceAmount3
        
        ''' <summary>
        ''' The single amounts are references, so a null field means absent and needs no Specified
        ''' flag.
        ''' </summary>
        Private _DuePyblAmt As ActiveOrHistoricCurrencyAndAmount
        
        ''' <summary>
        ''' The three list fields are created in the constructor and only read through properties
        ''' with private setters, so they are never null after construction.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Private _dscntApldAmt As Collection(Of DiscountAmountAndType1)
        
        Private _CdtNoteAmt As ActiveOrHistoricCurrencyAndAmount
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Private _taxAmt As Collection(Of TaxAmountAndType1)
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Private _adjstmntAmtAndRsn As Collection(Of DocumentAdjustment1)
        
        Private _RmtdAmt As ActiveOrHistoricCurrencyAndAmount
        
        <System.Xml.Serialization.XmlElementAttribute("DuePyblAmt")>  _
        Public Property DuePyblAmt As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._DuePyblAmt
            End Get
            Set
                Me._DuePyblAmt = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as repeated DscntApldAmt elements with no wrapper; on read, the serializer fills
        ''' the existing list.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DscntApldAmt")>  _
        Public Property DscntApldAmt As Collection(Of DiscountAmountAndType1)
            Get
                Return Me._dscntApldAmt
            End Get
            Private Set
                Me._dscntApldAmt = value
            End Set
        End Property
        
        ''' <summary>
        ''' Computed from the list, so an empty list emits no elements: Count 0 gives False, Count 2
        ''' gives True and both entries are written. It has no setter, so the serializer cannot
        ''' change it on read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadOnly Property DscntApldAmtSpecified As Boolean
            Get
                Return (Me.DscntApldAmt.Count <> 0)
            End Get
        End Property
        
        ''' <summary>
        ''' All three lists must exist before any Specified getter runs; each getter reads Count,
        ''' which would throw on a null list.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me._dscntApldAmt = New Collection(Of DiscountAmountAndType1)()
            Me._taxAmt = New Collection(Of TaxAmountAndType1)()
            Me._adjstmntAmtAndRsn = New Collection(Of DocumentAdjustment1)()
        End Sub
        
        <System.Xml.Serialization.XmlElementAttribute("CdtNoteAmt")>  _
        Public Property CdtNoteAmt As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._CdtNoteAmt
            End Get
            Set
                Me._CdtNoteAmt = value
            End Set
        End Property
        
        ''' <summary>
        ''' Repeated TaxAmt elements, one per TaxAmountAndType1 entry; items are added to the
        ''' existing list, not assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TaxAmt")>  _
        Public Property TaxAmt As Collection(Of TaxAmountAndType1)
            Get
                Return Me._taxAmt
            End Get
            Private Set
                Me._taxAmt = value
            End Set
        End Property
        
        ''' <summary>
        ''' False while the tax list is empty, which keeps the serializer from writing any TaxAmt
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadOnly Property TaxAmtSpecified As Boolean
            Get
                Return (Me.TaxAmt.Count <> 0)
            End Get
        End Property
        
        ''' <summary>
        ''' Repeated AdjstmntAmtAndRsn elements, one per DocumentAdjustment1 entry.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AdjstmntAmtAndRsn")>  _
        Public Property AdjstmntAmtAndRsn As Collection(Of DocumentAdjustment1)
            Get
                Return Me._adjstmntAmtAndRsn
            End Get
            Private Set
                Me._adjstmntAmtAndRsn = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same rule as TaxAmtSpecified: an empty list writes nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadOnly Property AdjstmntAmtAndRsnSpecified As Boolean
            Get
                Return (Me.AdjstmntAmtAndRsn.Count <> 0)
            End Get
        End Property
        
        ''' <summary>
        ''' Declared last, so with no explicit element Order it follows the lists in the order the
        ''' serializer reflects the properties, which tracks the declaration order here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RmtdAmt")>  _
        Public Property RmtdAmt As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._RmtdAmt
            End Get
            Set
                Me._RmtdAmt = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One discount entry: an optional discount type and a required amount.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("DiscountAmountAndType1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class DiscountAmountAndType1
        
        Private _Tp As DiscountAmountType1Choice
        
        Private _Amt As ActiveOrHistoricCurrencyAndAmount
        
        <System.Xml.Serialization.XmlElementAttribute("Tp")>  _
        Public Property Tp As DiscountAmountType1Choice
            Get
                Return Me._Tp
            End Get
            Set
                Me._Tp = value
            End Set
        End Property
        
        ''' <summary>
        ''' Required only flags a null amount when validated; a null Amt is otherwise just left out
        ''' of the XML.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
         System.Xml.Serialization.XmlElementAttribute("Amt")>  _
        Public Property Amt As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._Amt
            End Get
            Set
                Me._Amt = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Discount type as a code of 1 to 4 characters or proprietary text of up to 35; both can be
    ''' set, and each non-null one is written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("DiscountAmountType1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class DiscountAmountType1Choice
        
        Private _Cd As String
        
        Private _Prtry As String
        
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(4),  _
         System.Xml.Serialization.XmlElementAttribute("Cd")>  _
        Public Property Cd As String
            Get
                Return Me._Cd
            End Get
            Set
                Me._Cd = value
            End Set
        End Property
        
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("Prtry")>  _
        Public Property Prtry As String
            Get
                Return Me._Prtry
            End Get
            Set
                Me._Prtry = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One tax entry: an optional tax type and a required amount.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("TaxAmountAndType1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class TaxAmountAndType1
        
        Private _Tp As TaxAmountType1Choice
        
        Private _Amt As ActiveOrHistoricCurrencyAndAmount
        
        <System.Xml.Serialization.XmlElementAttribute("Tp")>  _
        Public Property Tp As TaxAmountType1Choice
            Get
                Return Me._Tp
            End Get
            Set
                Me._Tp = value
            End Set
        End Property
        
        ''' <summary>
        ''' Validation reports a null amount; serialization does not.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
         System.Xml.Serialization.XmlElementAttribute("Amt")>  _
        Public Property Amt As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._Amt
            End Get
            Set
                Me._Amt = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Tax type, shaped like the other choice classes: Cd up to 4 characters, Prtry up to 35.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("TaxAmountType1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class TaxAmountType1Choice
        
        Private _Cd As String
        
        Private _Prtry As String
        
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(4),  _
         System.Xml.Serialization.XmlElementAttribute("Cd")>  _
        Public Property Cd As String
            Get
                Return Me._Cd
            End Get
            Set
                Me._Cd = value
            End Set
        End Property
        
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("Prtry")>  _
        Public Property Prtry As String
            Get
                Return Me._Prtry
            End Get
            Set
                Me._Prtry = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One adjustment: a required amount, an optional credit/debit direction, an optional reason
    ''' code and optional text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("DocumentAdjustment1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class DocumentAdjustment1
        
        Private _Amt As ActiveOrHistoricCurrencyAndAmount
        
        ''' <summary>
        ''' Paired with _CdtDbtIndSpecified because this field has no null state that could mark it
        ''' absent.
        ''' </summary>
        Private _CdtDbtInd As CreditDebitCode
        
        Private _CdtDbtIndSpecified As Boolean
        
        Private _Rsn As String
        
        Private _AddtlInf As String
        
        ''' <summary>
        ''' Required flags a null Amt only when a Validator runs.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
         System.Xml.Serialization.XmlElementAttribute("Amt")>  _
        Public Property Amt As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._Amt
            End Get
            Set
                Me._Amt = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only while CdtDbtIndSpecified is True; otherwise the direction is left out even
        ''' if it was set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CdtDbtInd")>  _
        Public Property CdtDbtInd As CreditDebitCode
            Get
                Return Me._CdtDbtInd
            End Get
            Set
                Me._CdtDbtInd = value
            End Set
        End Property
        
        ''' <summary>
        ''' The caller must set this to True along with CdtDbtInd; on read, the serializer sets it
        ''' when the element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CdtDbtIndSpecified As Boolean
            Get
                Return Me._CdtDbtIndSpecified
            End Get
            Set
                Me._CdtDbtIndSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reason code limited to 1 to 4 characters under validation.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(4),  _
         System.Xml.Serialization.XmlElementAttribute("Rsn")>  _
        Public Property Rsn As String
            Get
                Return Me._Rsn
            End Get
            Set
                Me._Rsn = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free text of 1 to 140 characters under validation; Nothing is omitted from the output.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(140),  _
         System.Xml.Serialization.XmlElementAttribute("AddtlInf")>  _
        Public Property AddtlInf As String
            Get
                Return Me._AddtlInf
            End Get
            Set
                Me._AddtlInf = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same members, constructor and Specified rules as RemittanceAmount3; only the XML
    ''' type name differs, so a change to one usually needs the same change in the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("RemittanceAmount2", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class RemittanceAmount2
        
        ''' <summary>
        ''' References, so a null value means the element is absent.
        ''' </summary>
        Private _DuePyblAmt As ActiveOrHistoricCurrencyAndAmount
        
        ''' <summary>
        ''' Created in the constructor and exposed only through properties with private setters.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Private _dscntApldAmt As Collection(Of DiscountAmountAndType1)
        
        Private _CdtNoteAmt As ActiveOrHistoricCurrencyAndAmount
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Private _taxAmt As Collection(Of TaxAmountAndType1)
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Private _adjstmntAmtAndRsn As Collection(Of DocumentAdjustment1)
        
        Private _RmtdAmt As ActiveOrHistoricCurrencyAndAmount
        
        <System.Xml.Serialization.XmlElementAttribute("DuePyblAmt")>  _
        Public Property DuePyblAmt As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._DuePyblAmt
            End Get
            Set
                Me._DuePyblAmt = value
            End Set
        End Property
        
        ''' <summary>
        ''' Repeated DscntApldAmt elements; the serializer adds to the list the constructor made.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DscntApldAmt")>  _
        Public Property DscntApldAmt As Collection(Of DiscountAmountAndType1)
            Get
                Return Me._dscntApldAmt
            End Get
            Private Set
                Me._dscntApldAmt = value
            End Set
        End Property
        
        ''' <summary>
        ''' True only when at least one discount entry exists.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadOnly Property DscntApldAmtSpecified As Boolean
            Get
                Return (Me.DscntApldAmt.Count <> 0)
            End Get
        End Property
        
        ''' <summary>
        ''' Needed before any Specified getter reads Count, or that getter would throw.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me._dscntApldAmt = New Collection(Of DiscountAmountAndType1)()
            Me._taxAmt = New Collection(Of TaxAmountAndType1)()
            Me._adjstmntAmtAndRsn = New Collection(Of DocumentAdjustment1)()
        End Sub
        
        <System.Xml.Serialization.XmlElementAttribute("CdtNoteAmt")>  _
        Public Property CdtNoteAmt As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._CdtNoteAmt
            End Get
            Set
                Me._CdtNoteAmt = value
            End Set
        End Property
        
        ''' <summary>
        ''' Repeated TaxAmt elements, filled in place on read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TaxAmt")>  _
        Public Property TaxAmt As Collection(Of TaxAmountAndType1)
            Get
                Return Me._taxAmt
            End Get
            Private Set
                Me._taxAmt = value
            End Set
        End Property
        
        ''' <summary>
        ''' An empty tax list suppresses all TaxAmt output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadOnly Property TaxAmtSpecified As Boolean
            Get
                Return (Me.TaxAmt.Count <> 0)
            End Get
        End Property
        
        ''' <summary>
        ''' Repeated AdjstmntAmtAndRsn elements, filled in place on read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AdjstmntAmtAndRsn")>  _
        Public Property AdjstmntAmtAndRsn As Collection(Of DocumentAdjustment1)
            Get
                Return Me._adjstmntAmtAndRsn
            End Get
            Private Set
                Me._adjstmntAmtAndRsn = value
            End Set
        End Property
        
        ''' <summary>
        ''' An empty adjustment list suppresses all AdjstmntAmtAndRsn output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadOnly Property AdjstmntAmtAndRsnSpecified As Boolean
            Get
                Return (Me.AdjstmntAmtAndRsn.Count <> 0)
            End Get
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("RmtdAmt")>  _
        Public Property RmtdAmt As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._RmtdAmt
            End Get
            Set
                Me._RmtdAmt = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Tax details: creditor and debtor tax parties, zone, reference and method texts, total
    ''' amounts, an optional date and sequence number, and a repeatable list of tax records.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute("TaxInformation7", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class TaxInformation7
        
        ''' <summary>
        ''' The creditor and both debtor fields are references, so null means the party element is
        ''' absent.
        ''' </summary>
        Private _Cdtr As TaxParty1
        
        Private _Dbtr As TaxParty2
        
        Private _UltmtDbtr As TaxParty2
        
        Private _AdmstnZone As String
        
        Private _RefNb As String
        
        Private _Mtd As String
        
        ''' <summary>
        ''' Both totals are optional references; a null total is not written.
        ''' </summary>
        Private _TtlTaxblBaseAmt As ActiveOrHistoricCurrencyAndAmount
        
        Private _TtlTaxAmt As ActiveOrHistoricCurrencyAndAmount
        
        ''' <summary>
        ''' Date and Long cannot be null, so each is paired with its own Specified flag to mark
        ''' presence.
        ''' </summary>
        Private _Dt As Date
        
        Private _DtSpecified As Boolean
        
        ''' <summary>
        ''' The flag matters because 0 is both the default and a value that could be meant; without
        ''' SeqNbSpecified set to True, SeqNb is never written.
        ''' </summary>
        Private _SeqNb As Long
        
        Private _SeqNbSpecified As Boolean
        
        ''' <summary>
        ''' Created in the constructor, so RcrdSpecified can always read Count.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Private _rcrd As Collection(Of TaxRecord2)
        
        <System.Xml.Serialization.XmlElementAttribute("Cdtr")>  _
        Public Property Cdtr As TaxParty1
            Get
                Return Me._Cdtr
            End Get
            Set
                Me._Cdtr = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Dbtr")>  _
        Public Property Dbtr As TaxParty2
            Get
                Return Me._Dbtr
            End Get
            Set
                Me._Dbtr = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("UltmtDbtr")>  _
        Public Property UltmtDbtr As TaxParty2
            Get
                Return Me._UltmtDbtr
            End Get
            Set
                Me._UltmtDbtr = value
            End Set
        End Property
        
        ''' <summary>
        ''' AdmstnZone and Mtd allow 1 to 35 characters and RefNb up to 140, checked only when
        ''' validated.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("AdmstnZone")>  _
        Public Property AdmstnZone As String
            Get
                Return Me._AdmstnZone
            End Get
            Set
                Me._AdmstnZone = value
            End Set
        End Property
        
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(140),  _
         System.Xml.Serialization.XmlElementAttribute("RefNb")>  _
        Public Property RefNb As String
            Get
                Return Me._RefNb
            End Get
            Set
                Me._RefNb = value
            End Set
        End Property
        
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
         System.Xml.Serialization.XmlElementAttribute("Mtd")>  _
        Public Property Mtd As String
            Get
                Return Me._Mtd
            End Get
            Set
                Me._Mtd = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("TtlTaxblBaseAmt")>  _
        Public Property TtlTaxblBaseAmt As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._TtlTaxblBaseAmt
            End Get
            Set
                Me._TtlTaxblBaseAmt = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("TtlTaxAmt")>  _
        Public Property TtlTaxAmt As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._TtlTaxAmt
            End Get
            Set
                Me._TtlTaxAmt = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only the date part is written, and only when DtSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Dt", DataType:="date")>  _
        Public Property Dt As Date
            Get
                Return Me._Dt
            End Get
            Set
                Me._Dt = value
            End Set
        End Property
        
        ''' <summary>
        ''' On read, set to True when Dt is present; a caller writing Dt must set it to True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DtSpecified As Boolean
            Get
                Return Me._DtSpecified
            End Get
            Set
                Me._DtSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Long element gated by SeqNbSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SeqNb")>  _
        Public Property SeqNb As Long
            Get
                Return Me._SeqNb
            End Get
            Set
                Me._SeqNb = value
            End Set
        End Property
        
        ''' <summary>
        ''' Lets the serializer tell an absent SeqNb from one that is present with the value 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SeqNbSpecified As Boolean
            Get
                Return Me._SeqNbSpecified
            End Get
            Set
                Me._SeqNbSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Repeated Rcrd elements with no wrapper; the private setter means the serializer fills
        ''' the existing list.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Rcrd")>  _
        Public Property Rcrd As Collection(Of TaxRecord2)
            Get
                Return Me._rcrd
            End Get
            Private Set
                Me._rcrd = value
            End Set
        End Property
        
        ''' <summary>
        ''' Suppresses all Rcrd elements while the list is empty.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadOnly Property RcrdSpecified As Boolean
            Get
                Return (Me.Rcrd.Count <> 0)
            End Get
        End Property
        
        ''' <summary>
        ''' Placed after the properties, unlike the other classes; where the constructor sits makes
        ''' no difference to the XML, but it must still create the list before RcrdSpecified is
        ''' read.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me._rcrd = New Collection(Of TaxRecord2)()
        End Sub
    End Class
End Namespace
