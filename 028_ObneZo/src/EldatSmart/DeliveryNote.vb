' Maps the JSON layout of a timber delivery note onto plain classes that Newtonsoft.Json reads and
' writes through the snake_case names in each JsonProperty attribute. DeliveryNote is the root. It
' holds a list of Origin entries, and each Origin holds a Load and a list of PileData. Each pile
' in turn nests ProductData, WoodDefinition, wood ids and EUDR entries, so a note is built
' top-down with no state shared between instances. Properties marked NullValueHandling.Ignore are
' left out of the output when Nothing, and skipped when the input holds null. Under default
' settings the others are written as null, and a plain Double is written as 0 when unset.
Imports Newtonsoft.Json

Namespace EldatSmart

#Region "Basic Classes, available for all Modules"

#Region "Certification"
  Public Class WoodCertification
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Omitted when Nothing, whereas wood_origin below is written as null when unset.
    ''' </summary>
    <JsonProperty("wood_certificat", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property WoodCertificat As List(Of WoodCertificat)

    <JsonProperty("wood_origin")>
    Public Property WoodOrigin As WoodOrigin
  End Class

  Public Class WoodCertificat
    Public Sub New()

    End Sub

    <JsonProperty("wood_certificat_id")>
    Public Property WoodCertificatId As String
    ''' <summary>
    ''' A plain Double, so a ratio absent from the input reads back as 0 and cannot be told apart
    ''' from an explicit 0.
    ''' </summary>
    <JsonProperty("wood_certificat_ratio")>
    Public Property WoodCertificatRatio As Double
    <JsonProperty("wood_certificat_type")>
    Public Property WoodCertificatType As String
  End Class
  Public Class WoodOrigin
    Public Sub New()

    End Sub

    <JsonProperty("state")>
    Public Property State As String
    ''' <summary>
    ''' State has no Ignore and is written as null when unset, while an unset subdivision is dropped
    ''' from the output.
    ''' </summary>
    <JsonProperty("state_subdivision", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property StateSubdivision As String
  End Class
  Public Class WoodId
    Public Sub New()

    End Sub

    <JsonProperty("wood_id_no")>
    Public Property WoodIdNo As String
    <JsonProperty("wood_id_type")>
    Public Property WoodIdType As String
  End Class
#End Region

#Region "EUDR"
#End Region

#Region "Payee"
  Public Class Payee
    Public Sub New()

    End Sub

    <JsonProperty("bank_data", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property BankData As BankData

    ''' <summary>
    ''' Not nullable, so it is always written, even when bank_data is left out.
    ''' </summary>
    <JsonProperty("payee_vat_rate")>
    Public Property PayeeVatRate As Double
  End Class
#End Region

#Region "Vat"
  ''' <summary>
  ''' None of the four properties is nullable or marked Ignore, so every Vat object carries all four
  ''' keys.
  ''' </summary>
  Public Class Vat
    Public Sub New()

    End Sub

    <JsonProperty("vat_comp_contr")>
    Public Property VatCompContr As Double

    <JsonProperty("vat_percent")>
    Public Property VatPercent As Double

    <JsonProperty("vat_text")>
    Public Property VatText As String

    <JsonProperty("vat_value")>
    Public Property VatValue As Double
  End Class
#End Region

#Region "Status"
  ''' <summary>
  ''' Every property is marked Ignore, so a Status with nothing set is written as an empty object.
  ''' </summary>
  Public Class Status
    Public Sub New()

    End Sub

    <JsonProperty("additionalinformation", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Additionalinformation As String

    <JsonProperty("coordinate", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Coordinate As Coordinate

    <JsonProperty("creation_datetime", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property CreationDatetime As String

    <JsonProperty("statusid", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Statusid As String
  End Class
#End Region

#Region "Delivery Note"
  ''' <summary>
  ''' Of the root's four parts only status may be dropped; origin, transfer and transfer_address
  ''' come out as null when unset.
  ''' </summary>
  Public Class DeliveryNote
    Public Sub New()

    End Sub

    <JsonProperty("origin")>
    Public Property Origin As List(Of Origin)

    <JsonProperty("status", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Status As Status

    <JsonProperty("transfer")>
    Public Property Transfer As Transfer

    <JsonProperty("transfer_address")>
    Public Property TransferAddress As TransferAddress
  End Class

  ''' <summary>
  ''' Has no explicit constructor, but VB supplies a parameterless one, so deserialization creates
  ''' it the same way as the classes that declare one.
  ''' </summary>
  Public Class Origin

    <JsonProperty("load")>
    Public Property Load As Load

    <JsonProperty("pile_data")>
    Public Property PileData As List(Of PileData)
  End Class
  Public Class Load
    <JsonProperty("estimated_amount")>
    Public Property EstimatedAmount As List(Of EstimatedAmount)

    <JsonProperty("loading_time", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property LoadingTime As String

    ''' <summary>
    ''' Optional, unlike estimated_amount, which is written as null when unset.
    ''' </summary>
    <JsonProperty("residual_amount", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property ResidualAmount As List(Of ResidualAmount)
  End Class
  Public Class EstimatedAmount

    <JsonProperty("amount")>
    Public Property Amount As List(Of Amount)
  End Class
  ''' <summary>
  ''' Same shape as EstimatedAmount: one list of Amount under the key "amount".
  ''' </summary>
  Public Class ResidualAmount

    <JsonProperty("amount")>
    Public Property Amount As List(Of Amount)
  End Class
  Public Class PileData
    Public Sub New()

    End Sub


    <JsonProperty("coordinate")>
    Public Property Coordinate As Coordinate

    <JsonProperty("other_file", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property OtherFile As List(Of OtherFile)

    ''' <summary>
    ''' Nullable so it has three states: Nothing drops the key, while True and False are both
    ''' written.
    ''' </summary>
    <JsonProperty("pile_preservation", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property PilePreservation As Boolean?

    <JsonProperty("pile_text", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property PileText As String

    <JsonProperty("product_data")>
    Public Property ProductData As List(Of ProductData)

    ''' <summary>
    ''' At pile level, wood_id is written as null when unset; the wood_id in ProductData is omitted
    ''' instead.
    ''' </summary>
    <JsonProperty("wood_id")>
    Public Property WoodId As List(Of WoodId)

    <JsonProperty("EUDR_DDS_JSON")>
    Public Property EudrDdsJson As List(Of EudrDdsJson)
  End Class
  Public Class OtherFile
    Public Sub New()

    End Sub

    <JsonProperty("file_text")>
    Public Property FileText As String

    <JsonProperty("path")>
    Public Property Path As String
  End Class


#End Region


  Public Class ProductData
    Public Sub New()

    End Sub
    <JsonProperty("aggregation_type")>
    Public Property AggregationType As String

    <JsonProperty("diameter", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Diameter As Diameter

    <JsonProperty("mean_length", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property MeanLength As Double?

    ''' <summary>
    ''' Held as Double?, so a whole part number such as 3 is written by Newtonsoft as 3.0.
    ''' </summary>
    <JsonProperty("part_no", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property PartNo As Double?

    <JsonProperty("quality_attribute", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property QualityAttribute As List(Of String)

    <JsonProperty("thickness_class", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property ThicknessClass As String

    ''' <summary>
    ''' Nullable and omitted when Nothing, unlike Payee.PayeeVatRate, which always appears.
    ''' </summary>
    <JsonProperty("vat_rate", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property VatRate As Double?

    <JsonProperty("wood_definition")>
    Public Property WoodDefinition As WoodDefinition

    <JsonProperty("wood_id", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property WoodId As List(Of WoodId)
  End Class
  ''' <summary>
  ''' None of these properties is marked Ignore, so an unset list or string comes out as null.
  ''' </summary>
  Public Class WoodDefinition

    <JsonProperty("amount")>
    Public Property Amount As List(Of Amount)

    <JsonProperty("grade")>
    Public Property Grade As String

    <JsonProperty("quality")>
    Public Property Quality As List(Of Quality)

    <JsonProperty("species")>
    Public Property Species As String

    <JsonProperty("use")>
    Public Property Use As String
  End Class

  Public Class EudrDdsJson
    <JsonProperty("EUDR_DDS_Referenznummer")>
    Public Property EudrDdsReferenznummer As String

    <JsonProperty("EUDR_DDS_Verifizierungsnummer_1")>
    Public Property EudrDdsVerifizierungsnummer1 As String

    ''' <summary>
    ''' Typed as Object: on read, Newtonsoft stores a JToken for a JSON object or array and a
    ''' primitive for a scalar; on write, the assigned value is serialized by its runtime type.
    ''' </summary>
    <JsonProperty("EUDR_DDS_Georeferenz", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property EudrDdsGeoeferenz As Object

    <JsonProperty("EUDR_DDS_URL", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property EudrDdsUrl As String

    <JsonProperty("EUDR_DDS_Zusatzinfo", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property EudrDdsZusatzinfo As String
  End Class

  Public Class CarbonFootprintTimberHarvest

    <JsonProperty("co2_equivalents_bound_wood", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Co2EquivalentsBoundWood As Double?

    <JsonProperty("co2_footprint_timber_harvest", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Co2FootprintTimberHarvest As Double?
  End Class
  ''' <summary>
  ''' Inherits the two harvest figures, so a logistics object can carry all three co2 keys, each
  ''' dropped when Nothing.
  ''' </summary>
  Public Class CarbonFootprintTimberLogistics
    Inherits CarbonFootprintTimberHarvest

    <JsonProperty("co2_footprint_timber_logistics", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Co2FootprintTimberLogistics As Double?
  End Class

#Region "Transfer"

  ''' <summary>
  ''' All three parts lack Ignore, so an unset delivery, haul_means or haulier is written as null.
  ''' </summary>
  Public Class Transfer
    Public Sub New()

    End Sub

    <JsonProperty("delivery")>
    Public Property Delivery As Delivery

    <JsonProperty("haul_means")>
    Public Property HaulMeans As List(Of HaulMean)

    <JsonProperty("haulier")>
    Public Property Haulier As Haulier
  End Class

#End Region

#End Region


End Namespace
