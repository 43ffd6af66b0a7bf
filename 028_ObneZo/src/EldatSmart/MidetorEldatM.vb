' Plain data classes that Newtonsoft.Json maps to and from snake_case JSON for a delivery record:
' hauling means, haulier, transfer addresses with their locations, and a measurement journal. Each
' class holds only auto-properties whose JsonProperty attribute fixes the JSON key, so renaming a
' VB property leaves the wire format unchanged, while editing the attribute string changes it.
' Objects nest through property types, for example TransferAddress to LoadingLocation to Location
' to LocationData, and the whole tree is serialized or deserialized in one call. Properties marked
' NullValueHandling.Ignore are left out of output when Nothing and skip JSON nulls on reading;
' unmarked properties are written as an explicit null.
Imports Newtonsoft.Json
Namespace EldatSmart

#Region "Classes"

    ''' <summary>
    ''' The delivery number is always emitted as a key, even when Nothing, while the signature drops
    ''' out of the output when it is unset.
    ''' </summary>
    Public Class Delivery
        <JsonProperty("delivery_no")>
        Public Property DeliveryNo As String

        <JsonProperty("signature", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Signature As String
    End Class

    ''' <summary>
    ''' Amount and EudrDdsJson carry no Ignore setting, so when unassigned they serialize as null
    ''' instead of being omitted; the haul text and carbon footprint disappear when Nothing.
    ''' </summary>
    Public Class HaulMean
        <JsonProperty("amount")>
        Public Property Amount As List(Of Amount)

        <JsonProperty("haul_means_no")>
        Public Property HaulMeansNo As String

        <JsonProperty("haul_text", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property HaulText As String

        ''' <summary>
        ''' This key is uppercase, unlike the other snake_case keys, and is written exactly as given
        ''' in the attribute.
        ''' </summary>
        <JsonProperty("EUDR_DDS_JSON")>
        Public Property EudrDdsJson As List(Of EudrDdsJson)

        <JsonProperty("carbon_footprint_timber_logistics", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property CarbonFootprintTimberLogistics As CarbonFootprintTimberLogistics
    End Class

    ''' <summary>
    ''' HaulierSurname is the only field here without Ignore. An unset surname therefore appears as
    ''' "haulier_surname": null, while an unset email, name or telephone list is left out.
    ''' </summary>
    Public Class Haulier
        <JsonProperty("haulier_email", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property HaulierEmail As String

        <JsonProperty("haulier_name", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property HaulierName As String

        <JsonProperty("haulier_surname")>
        Public Property HaulierSurname As String

        ''' <summary>
        ''' Held as a list, so one haulier can carry several telephone numbers.
        ''' </summary>
        <JsonProperty("haulier_telephone", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property HaulierTelephone As List(Of String)
    End Class


    ''' <summary>
    ''' None of the four parties uses Ignore, so a missing party is serialized as a null key rather
    ''' than being dropped.
    ''' </summary>
    Public Class TransferAddress
        <JsonProperty("loading_location")>
        Public Property LoadingLocation As LoadingLocation

        <JsonProperty("shipper")>
        Public Property Shipper As Shipper

        <JsonProperty("transfer_employer")>
        Public Property TransferEmployer As TransferEmployer

        <JsonProperty("unloading_location")>
        Public Property UnloadingLocation As UnloadingLocation
    End Class

    ''' <summary>
    ''' This class has the same properties and keys as UnloadingLocation but is a separate type, so
    ''' an edit to one is not carried over to the other.
    ''' </summary>
    Public Class LoadingLocation
        <JsonProperty("location", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Location As Location

        <JsonProperty("location_type", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property LocationType As String

        <JsonProperty("other_contact")>
        Public Property OtherContact As List(Of OtherContact)
    End Class

    ''' <summary>
    ''' Splits a place into descriptive data and tax data. Both parts are optional, so a Location
    ''' with neither set serializes as {}.
    ''' </summary>
    Public Class Location
        <JsonProperty("location_data", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property LocationData As LocationData

        <JsonProperty("location_tax", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property LocationTax As LocationTax
    End Class

    ''' <summary>
    ''' Every property here uses Ignore. A LocationData with only LocationCity set to "X" serializes
    ''' as {"location_city":"X"}, and the nested bank, forestry and other objects stay absent.
    ''' </summary>
    Public Class LocationData
        <JsonProperty("bank_data", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property BankData As BankData

        <JsonProperty("certification", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Certification As List(Of Certification)

        <JsonProperty("coordinate", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Coordinate As Coordinate

        <JsonProperty("forestry", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Forestry As Forestry

        <JsonProperty("location_city", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property LocationCity As String

        <JsonProperty("location_name", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property LocationName As String

        <JsonProperty("location_postcode", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property LocationPostcode As String

        <JsonProperty("location_state", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property LocationState As String

        <JsonProperty("location_street", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property LocationStreet As String

        <JsonProperty("process", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Process As List(Of Process)
    End Class

    ''' <summary>
    ''' The tax number and its type are always written, even as null; tax_type appears only when it
    ''' is set.
    ''' </summary>
    Public Class LocationTax
        <JsonProperty("tax_no")>
        Public Property TaxNo As String

        <JsonProperty("tax_no_type")>
        Public Property TaxNoType As String

        <JsonProperty("tax_type", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property TaxType As String
    End Class

    Public Class OtherContact
        <JsonProperty("other_contact_email", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property OtherContactEmail As String

        <JsonProperty("other_contact_name", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property OtherContactName As String

        <JsonProperty("other_contact_role")>
        Public Property OtherContactRole As String

        <JsonProperty("other_contact_surname", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property OtherContactSurname As String

        <JsonProperty("other_contact_telephone", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property OtherContactTelephone As List(Of String)
    End Class

    ''' <summary>
    ''' Has the same shape as TransferEmployer: one business plus a list of contacts, both always
    ''' emitted.
    ''' </summary>
    Public Class Shipper
        <JsonProperty("business")>
        Public Property Business As Business

        <JsonProperty("contact")>
        Public Property Contact As List(Of Contact)
    End Class

    Public Class TransferEmployer
        <JsonProperty("business")>
        Public Property Business As Business

        <JsonProperty("contact")>
        Public Property Contact As List(Of Contact)
    End Class


    Public Class UnloadingLocation
        <JsonProperty("location", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Location As Location

        <JsonProperty("location_type", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property LocationType As String

        <JsonProperty("other_contact")>
        Public Property OtherContact As List(Of OtherContact)
    End Class

#End Region

#Region "Measurment"

    ''' <summary>
    ''' Groups the measurement entries with other addresses; status is the only optional key.
    ''' </summary>
    Public Class MeasurementJournal
        <JsonProperty("measurement_data")>
        Public Property MeasurementData As List(Of MeasurementData)

        <JsonProperty("other_address")>
        Public Property OtherAddress As List(Of OtherAddress)

        <JsonProperty("status", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Status As Status
    End Class

    Public Class MeasurementData
        ''' <summary>
        ''' Calibration and screening dates are kept as String, and this code does no date
        ''' conversion, so their format is whatever the JSON holds.
        ''' </summary>
        <JsonProperty("calibrated_until")>
        Public Property CalibratedUntil As String

        <JsonProperty("calibration_id")>
        Public Property CalibrationId As String

        <JsonProperty("measurement")>
        Public Property Measurement As Measurement

        <JsonProperty("measurement_method")>
        Public Property MeasurementMethod As String

        <JsonProperty("measurer")>
        Public Property Measurer As Measurer

        <JsonProperty("measuring_medium")>
        Public Property MeasuringMedium As String

        <JsonProperty("screening_valid_to", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property ScreeningValidTo As String

        ''' <summary>
        ''' The wood IDs are optional and are omitted when the list is Nothing.
        ''' </summary>
        <JsonProperty("wood_id", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property WoodId As List(Of WoodId)
    End Class

    ''' <summary>
    ''' Holds one list per measuring method, all marked Ignore. A record with only SingleLog
    ''' assigned serializes with just the "single_log" key.
    ''' </summary>
    Public Class Measurement
        <JsonProperty("gravimetric", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Gravimetric As List(Of Gravimetric)

        <JsonProperty("multi_log", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property MultiLog As List(Of MultiLog)

        <JsonProperty("photo_optical", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property PhotoOptical As List(Of PhotoOptical)

        <JsonProperty("single_log", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property SingleLog As List(Of SingleLog)
    End Class

#End Region

End Namespace
