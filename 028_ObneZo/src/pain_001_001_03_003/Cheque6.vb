' Describes a cheque for XML serialization through nested parties, a delivery method, a priority,
' a maturity date and memo lines. Enum and date properties pair with XxxSpecified flags that
' decide whether XmlSerializer writes them. Memo lines live in a collection the constructor
' creates, and MemoFldSpecified derives from that collection's size. Strings and nested objects
' are omitted when Nothing.
Imports System
Imports System.CodeDom
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel
Namespace pain_001_001_03_003
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.Xml.Serialization.XmlTypeAttribute("Cheque6", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Cheque6
    
    ''' <summary>
    ''' Backing store for MemoFld, excluded itself so the lines appear only through the public
    ''' property.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _memoFld As Collection(Of String)
    
    <Xml.Serialization.XmlElementAttribute("ChqTp")>  _
    Public Property ChqTp() As ChequeType2Code
    
    <Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ChqTpSpecified() As Boolean
    
    <Xml.Serialization.XmlElementAttribute("ChqNb"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>  _
    Public Property ChqNb() As String
    
    <Xml.Serialization.XmlElementAttribute("ChqFr")>  _
    Public Property ChqFr() As NameAndAddress10
    
    <Xml.Serialization.XmlElementAttribute("DlvryMtd")>  _
    Public Property DlvryMtd() As ChequeDeliveryMethod1Choice
    
    <Xml.Serialization.XmlElementAttribute("DlvrTo")>  _
    Public Property DlvrTo() As NameAndAddress10
    
    <Xml.Serialization.XmlElementAttribute("InstrPrty")>  _
    Public Property InstrPrty() As Priority2Code
    
    <Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property InstrPrtySpecified() As Boolean
    
    ''' <summary>
    ''' DataType date makes XmlSerializer write only the date part in yyyy-MM-dd form, so any time
    ''' of day is dropped. The element appears only when ChqMtrtyDtSpecified is True.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("ChqMtrtyDt", DataType:="date")>  _
    Public Property ChqMtrtyDt() As System.DateTime
    
    <Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ChqMtrtyDtSpecified() As Boolean
    
    <Xml.Serialization.XmlElementAttribute("FrmsCd"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>  _
    Public Property FrmsCd() As String
    
    ''' <summary>
    ''' The setter is private, so callers add memo lines to the existing collection rather than
    ''' replacing it. Each item becomes its own MemoFld element.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("MemoFld")>  _
    Public Property MemoFld() As Collection(Of String)
        Get
            Return Me._memoFld
        End Get
        Private Set(ByVal value As Collection(Of String))
            Me._memoFld = value
        End Set
    End Property
    
    ''' <summary>
    ''' Computed from the collection, so an empty collection writes no MemoFld elements, while two
    ''' added lines give Count 2 and two elements.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property MemoFldSpecified() As Boolean
        Get
            Return Me.MemoFld.Count <> 0
        End Get
    End Property
    
    Public Sub New()
        MyBase.New
        ' Creating the collection here keeps MemoFld non-null, which MemoFldSpecified relies on
        ' when it reads Count.
        Me._memoFld = New Collection(Of String)()
    End Sub
    
    <Xml.Serialization.XmlElementAttribute("RgnlClrZone"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>  _
    Public Property RgnlClrZone() As String
    
    <Xml.Serialization.XmlElementAttribute("PrtLctn"),  _
     System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>  _
    Public Property PrtLctn() As String
End Class
End Namespace
