' Defines the classes an Eldat wood allocation document is serialized from and read into with
' Newtonsoft.Json. Document is the root. It holds a meta block built by its constructor and an
' eldat block whose single WoodAllocation nests lists of WoodData, AllocatedWood and ProductData,
' so one allocation can carry many entries at each level. Each JsonProperty attribute fixes the
' key a property is written under, so renaming a VB property leaves the JSON unchanged, while
' editing an attribute changes the output.
Imports Newtonsoft.Json
Imports ObneZo.MidetorControls

Namespace EldatExport
Public Class Document
    <JsonProperty("meta")>
    Public Property Meta As Meta
    <JsonProperty("eldat")>
    Public Property Eldat As Eldat
    ''' <summary>
    ''' Fills only the meta block: the code goes to Meta.Version.Code, and the other four arguments
    ''' go into the FileCompany under Meta.CreatedBy.WoodAllocation. Eldat stays Nothing, so the
    ''' caller must assign it before serializing; otherwise default Newtonsoft settings write the
    ''' eldat key as null.
    ''' </summary>
    Public Sub New(_code As String, _application As String, _company As String, _href As String, _uuid As String)
        Meta = New Meta With {
            .Version = New Version With {.Code = _code},
            .CreatedBy = New FileDescription With {
                .WoodAllocation = New FileCompany With {
                    .Application = _application,
                    .Company = _company,
                    .Href = _href,
                    .Uuid = _uuid
                }
            }
      }
    End Sub
End Class
#Region "Eldat"
Public Class Eldat
    <JsonProperty("wood_allocation")>
    Public Property WoodAllocation As WoodAllocation
End Class
#End Region
#Region "Wood Allocation"
Public Class WoodAllocation
    <JsonProperty("doc_type")>
    Public Property DocType As String
    <JsonProperty("address")>
    Public Property Address As Address
    <JsonProperty("wood_data")>
    Public Property WoodData As List(Of WoodData)
    <JsonProperty("delivery_inf")>
    Public Property DeliveryInf As DeliveryInf
    <JsonProperty("status")>
    Public Property Status As Status
End Class
#End Region
#Region "Wood Data"
Public Class WoodData
    <JsonProperty("wood_id")>
    Public Property WoodId As List(Of WoodId)
    <JsonProperty("measurement_method")>
    Public Property MeasurementMethod As String
    ''' <summary>
    ''' Dates are plain strings, so their format is whatever the caller stores; the same holds for
    ''' TransClearanceDate and CreationDatetime.
    ''' </summary>
    <JsonProperty("felling_date")>
    Public Property FellingDate As String
    <JsonProperty("allocated_wood")>
    Public Property AllocatedWood As List(Of AllocatedWood)
    <JsonProperty("wood_certification")>
    Public Property WoodCertification As WoodCertification
    <JsonProperty("wood_depiction")>
    Public Property WoodDepiction As String
    <JsonProperty("product_data")>
    Public Property ProductData As List(Of ProductData)
End Class

Public Class WoodCertification
    <JsonProperty("wood_origin")>
    Public Property WoodOrigin As WoodOrigin
    <JsonProperty("wood_certificat")>
    Public Property WoodCertificat As List(Of WoodCertificat)
End Class

Public Class AllocatedWood
    <JsonProperty("wood_id")>
    Public Property WoodId As List(Of WoodId)
    <JsonProperty("product_data")>
    Public Property ProductData As List(Of ProductData)
    ''' <summary>
    ''' Value types such as this Double and the Boolean Preservation cannot be Nothing, so an unset
    ''' field is written as 0 or false rather than omitted.
    ''' </summary>
    <JsonProperty("conversion_factor")>
    Public Property ConversionFactor As Double
    <JsonProperty("coordinate")>
    Public Property Coordinate As Coordinate
    <JsonProperty("preservation")>
    Public Property Preservation As Boolean
    <JsonProperty("all_wood_text")>
    Public Property AllWoodText As String
    <JsonProperty("other_file")>
    Public Property OtherFile As List(Of OtherFile)
End Class

Public Class WoodOrigin
    <JsonProperty("state")>
    Public Property State As String
    <JsonProperty("state_subdivision")>
    Public Property StateSubdivision As String
End Class

Public Class WoodCertificat
    <JsonProperty("wood_certificat_type")>
    Public Property WoodCertificatType As String
    <JsonProperty("wood_certificat_ratio")>
    Public Property WoodCertificatRatio As Double
    <JsonProperty("wood_certificat_id")>
    Public Property WoodCertificatId As String
End Class
#End Region
#Region "Product Data"
Public Class ProductData
    <JsonProperty("aggregation_type")>
    Public Property AggregationType As String
    <JsonProperty("wood_definition")>
    Public Property WoodDefinition As WoodDefinition
    <JsonProperty("wood_id")>
    Public Property WoodId As List(Of WoodId)
    <JsonProperty("part_no")>
    Public Property PartNo As Double
    <JsonProperty("mean_length")>
    Public Property MeanLength As Double
    <JsonProperty("diameter")>
    Public Property Diameter As Diameter
    <JsonProperty("thickness_class")>
    Public Property ThicknessClass As String
    ''' <summary>
    ''' Plain strings, so each quality attribute becomes a bare JSON string inside an array.
    ''' </summary>
    <JsonProperty("quality_attribute")>
    Public Property QualityAttribute As List(Of String)
    <JsonProperty("vat_rate")>
    Public Property VatRate As Double
End Class
#End Region
#Region "Delivery Info."
Public Class DeliveryInf
    <JsonProperty("delivery_term")>
    Public Property DeliveryTerm As String
    <JsonProperty("trans_clearance_date")>
    Public Property TransClearanceDate As String
    <JsonProperty("trans_period_days")>
    Public Property TransPeriodDays As Integer
    ''' <summary>
    ''' OtherFile is also used by AllocatedWood, so changing its keys changes both parts of the
    ''' output.
    ''' </summary>
    <JsonProperty("other_file")>
    Public Property OtherFile As List(Of OtherFile)
    <JsonProperty("del_inf_text")>
    Public Property DelInfText As String
End Class

Public Class OtherFile
    <JsonProperty("path")>
    Public Property Path As String
    <JsonProperty("file_text")>
    Public Property FileText As String
End Class
#End Region

#Region "Status"
Public Class Status
    <JsonProperty("creation_datetime")>
    Public Property CreationDatetime As String
    ''' <summary>
    ''' This key has no underscore, unlike the others in this class; the attribute string, not the
    ''' property name, decides it.
    ''' </summary>
    <JsonProperty("statusid")>
    Public Property Statusid As String
    <JsonProperty("additionalinformation")>
    Public Property Additionalinformation As String
    <JsonProperty("coordinate")>
    Public Property Coordinate As Coordinate
End Class
#End Region

End Namespace
