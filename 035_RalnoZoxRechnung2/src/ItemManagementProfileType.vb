' Maps a UBL item management profile to XML through XmlSerializer: inventory and ordering figures
' as CommonBasicComponents elements, followed by an effective period, the item and a location
' quantity as aggregate elements. Only the replenishment owner description repeats. Its list is
' created in the constructor, cannot be replaced from outside, and has a computed Specified flag
' that keeps an empty list out of the output.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("ItemManagementProfileType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
<XmlRoot("ItemManagementProfile", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ItemManagementProfileType
    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property FrozenPeriodDaysNumeric As FrozenPeriodDaysNumericType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MinimumInventoryQuantity As MinimumInventoryQuantityType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MultipleOrderQuantity As MultipleOrderQuantityType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OrderIntervalDaysNumeric As OrderIntervalDaysNumericType

    <XmlIgnore()>
    Private _replenishmentOwnerDescription As Collection(Of ReplenishmentOwnerDescriptionType)

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ReplenishmentOwnerDescription As Collection(Of ReplenishmentOwnerDescriptionType)
        Get
            Return _replenishmentOwnerDescription
        End Get
        Private Set(value As Collection(Of ReplenishmentOwnerDescriptionType))
            _replenishmentOwnerDescription = value
        End Set
    End Property

    ''' <summary>
    ''' Before writing a member, XmlSerializer checks a Boolean whose name is that member's name
    ''' plus Specified. This flag therefore emits ReplenishmentOwnerDescription elements only when
    ''' the list holds at least one entry, and XmlIgnore keeps the flag from becoming an element
    ''' itself. It reads Count without a null check and relies on the constructor having set the
    ''' list.
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property ReplenishmentOwnerDescriptionSpecified As Boolean
        Get
            Return Me.ReplenishmentOwnerDescription.Count <> 0
        End Get
    End Property

    Public Sub New()
        _replenishmentOwnerDescription = New Collection(Of ReplenishmentOwnerDescriptionType)()
    End Sub

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TargetServicePercent As TargetServicePercentType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TargetInventoryQuantity As TargetInventoryQuantityType

    ''' <summary>
    ''' Required is checked only by DataAnnotations validation, where only Nothing fails.
    ''' XmlSerializer does not enforce it, so a profile without an EffectivePeriod still serializes
    ''' and simply omits the element.
    ''' </summary>
    <XmlElement("EffectivePeriod")>
    <Required(AllowEmptyStrings:=True)>
    Public Property EffectivePeriod As PeriodType

    <XmlElement("Item")>
    <Required(AllowEmptyStrings:=True)>
    Public Property Item As ItemType

    <XmlElement("ItemLocationQuantity")>
    Public Property ItemLocationQuantity As ItemLocationQuantityType
End Class
