' Groups the energy and water parts of a utility statement for XmlSerializer into four repeatable
' element lists: consumption reports, energy tax reports, consumption averages and consumption
' corrections. The constructor creates every list, so deserialization can append to the get-only
' properties. Each Specified getter returns False for an empty list, which keeps that element out
' of the output. The class holds no other state and relates none of the lists to each other.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Xml.Serialization

<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("EnergyWaterSupplyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("EnergyWaterSupply", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class EnergyWaterSupplyType
    ''' <summary>
    ''' Each ConsumptionReportType added here is written as a separate ConsumptionReport element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ConsumptionReport")> _
    Public ReadOnly Property ConsumptionReport As Collection(Of ConsumptionReportType)


    ''' <summary>
    ''' With zero reports this returns False, so no ConsumptionReport element is produced.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property ConsumptionReportSpecified As Boolean
        Get
            Return ConsumptionReport.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Without these assignments the four get-only collections would be Nothing, so deserialization
    ''' could not add to them and every Specified getter would throw.
    ''' </summary>
    Public Sub New()
        Me._consumptionReport = New System.Collections.ObjectModel.Collection(Of ConsumptionReportType)
        Me._energyTaxReport = New System.Collections.ObjectModel.Collection(Of EnergyTaxReportType)
        Me._consumptionAverage = New System.Collections.ObjectModel.Collection(Of ConsumptionAverageType)
        Me._energyWaterConsumptionCorrection = New System.Collections.ObjectModel.Collection(Of ConsumptionCorrectionType)
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("EnergyTaxReport")> _
    Public ReadOnly Property EnergyTaxReport As Collection(Of EnergyTaxReportType)

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property EnergyTaxReportSpecified As Boolean
        Get
            Return EnergyTaxReport.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' This list is only stored and serialized; no average is computed from the consumption
    ''' reports.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ConsumptionAverage")> _
    Public ReadOnly Property ConsumptionAverage As Collection(Of ConsumptionAverageType)

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property ConsumptionAverageSpecified As Boolean
        Get
            Return ConsumptionAverage.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The XML element is named EnergyWaterConsumptionCorrection, while the items are
    ''' ConsumptionCorrectionType.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("EnergyWaterConsumptionCorrection")> _
    Public ReadOnly Property EnergyWaterConsumptionCorrection As Collection(Of ConsumptionCorrectionType)

    ''' <summary>
    ''' This returns False when no correction was added, leaving the element out.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property EnergyWaterConsumptionCorrectionSpecified As Boolean
        Get
            Return Me.EnergyWaterConsumptionCorrection.Count <> 0
        End Get
    End Property
End Class
