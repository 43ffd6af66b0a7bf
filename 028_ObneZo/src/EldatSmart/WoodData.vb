' Plain data classes that Newtonsoft.Json maps to and from snake_case JSON keys through
' JsonProperty attributes; they carry no logic of their own. WoodData is the root: it holds lists
' of AllocatedWood, which repeat several of its own keys (product_data, wood_id, EUDR_DDS_JSON) at
' the per-allocation level. Meta separately records a version code and which company and
' application created the file. Properties marked NullValueHandling.Ignore are left out of
' serialized output when Nothing; the others are written as null.
Imports Newtonsoft.Json

Namespace EldatSmart
Public Class WoodData
    <JsonProperty("allocated_wood")>
    Public Property AllocatedWood As List(Of AllocatedWood)

    <JsonProperty("felling_date")>
    Public Property FellingDate As String

    <JsonProperty("measurement_method")>
    Public Property MeasurementMethod As String

    ''' <summary>
    ''' Unlike allocated_wood or wood_id, a Nothing list here produces no key at all on
    ''' serialization.
    ''' </summary>
    <JsonProperty("product_data", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property ProductData As List(Of ProductData)

    <JsonProperty("wood_certification", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property WoodCertification As WoodCertification

    <JsonProperty("wood_depiction", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property WoodDepiction As String

    <JsonProperty("wood_id")>
    Public Property WoodId As List(Of WoodId)

    <JsonProperty("EUDR_DDS_JSON")>
    Public Property EudrDdsJson As List(Of EudrDdsJson)

    <JsonProperty("carbon_footprint_timber_harvest", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property CarbonFootprintTimberHarvest As CarbonFootprintTimberHarvest
End Class

Public Class AllocatedWood
    <JsonProperty("all_wood_text", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property AllWoodText As String

    ''' <summary>
    ''' Because Double is not nullable, a missing key reads back as 0, and the value is always
    ''' written.
    ''' </summary>
    <JsonProperty("conversion_factor")>
    Public Property ConversionFactor As Double

    <JsonProperty("coordinate")>
    Public Property Coordinate As Coordinate

    <JsonProperty("other_file", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property OtherFile As List(Of OtherFile)

    ''' <summary>
    ''' Boolean? keeps "not stated" apart from False; Nothing is omitted on output.
    ''' </summary>
    <JsonProperty("preservation", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Preservation As Boolean?

    <JsonProperty("product_data")>
    Public Property ProductData As List(Of ProductData)

    <JsonProperty("wood_id")>
    Public Property WoodId As List(Of WoodId)

    <JsonProperty("EUDR_DDS_JSON")>
    Public Property EudrDdsJson As List(Of EudrDdsJson)

    <JsonProperty("carbon_footprint_timber_harvest", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property CarbonFootprintTimberHarvest As CarbonFootprintTimberHarvest
End Class

Public Class Meta
    <JsonProperty("version")>
    Public Property Version As Version

    <JsonProperty("created_by")>
    Public Property CreatedBy As FileDescription
End Class

Public Class FileDescription
    ''' <summary>
    ''' Either role may be Nothing; a FileDescription with both unset serializes as an empty object.
    ''' </summary>
    <JsonProperty("wood_allocation", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property WoodAllocation As FileCompany

    <JsonProperty("clearing", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Clearing As FileCompany
End Class

Public Class FileCompany
    <JsonProperty("company")>
    Public Property Company As String

    <JsonProperty("application")>
    Public Property Application As String

    <JsonProperty("href")>
    Public Property Href As String

    <JsonProperty("uuid")>
    Public Property Uuid As String
End Class

Public Class Version
    <JsonProperty("code")>
    Public Property Code As String
End Class
End Namespace
