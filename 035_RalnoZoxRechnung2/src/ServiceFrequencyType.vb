' Maps the UBL service frequency aggregate, a single week-day code, for XmlSerializer. Two further
' types are registered through XmlInclude so they can stand in for it during serialization.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Diagnostics
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Serializable>
<DebuggerStepThroughAttribute>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(TypeName:="ServiceFrequencyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlIncludeAttribute(GetType(ScheduledServiceFrequency))>
<XmlIncludeAttribute(GetType(ServiceFrequency))>
Public Class ServiceFrequencyType
    Private _WeekDayCode As WeekDayCodeType

    ''' <summary>
    ''' Required is enforced only by a DataAnnotations validator, which rejects Nothing. The
    ''' serializer simply omits a missing code.
    ''' </summary>
    <Required(AllowEmptyStrings:=True), XmlElement("WeekDayCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property WeekDayCode() As WeekDayCodeType
        Get
            Return Me._WeekDayCode
        End Get
        Set(ByVal value As WeekDayCodeType)
            Me._WeekDayCode = value
        End Set
    End Property
End Class
