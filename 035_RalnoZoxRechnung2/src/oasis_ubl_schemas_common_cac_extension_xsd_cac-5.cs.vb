' Represents a UBL performance data line for XML serialization: a required ID, a measured quantity
' and a metric type code, plus an optional period and item and a repeating note list. The
' constructor creates the note list and NoteSpecified reports on it, so XmlSerializer skips the
' list when it is empty.
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations

<System.Serializable>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Xml.Serialization.XmlType("PerformanceDataLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<System.Diagnostics.DebuggerStepThrough>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlRoot("PerformanceDataLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class PerformanceDataLineType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As Collection(Of NoteType)

    ''' <summary>
    ''' Required, like on the quantity and metric code below, is checked by DataAnnotations
    ''' validation and fails only when the value is Nothing.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElement("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id As IdType

    <System.Xml.Serialization.XmlElement("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note As Collection(Of NoteType)
        Get
            Return _note
        End Get
        Private Set(value As Collection(Of NoteType))
            _note = value
        End Set
    End Property

    ''' <summary>
    ''' The flag is computed from the list: no notes gives False and no Note element, while one note
    ''' gives True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified As Boolean
        Get
            Return Note.Count <> 0
        End Get
    End Property

    Public Sub New()
        _note = New Collection(Of NoteType)
    End Sub

    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElement("PerformanceValueQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PerformanceValueQuantity As PerformanceValueQuantityType

    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElement("PerformanceMetricTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PerformanceMetricTypeCode As PerformanceMetricTypeCodeType

    ''' <summary>
    ''' Period and Item have no Namespace, so they are written in the aggregate-components namespace
    ''' of the XmlType.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("Period")>
    Public Property Period As PeriodType

    <System.Xml.Serialization.XmlElement("Item")>
    Public Property Item As ItemType
End Class
