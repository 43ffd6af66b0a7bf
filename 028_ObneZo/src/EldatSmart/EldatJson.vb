' Models a JSON document with snake_case keys for Newtonsoft.Json to read and write. EldatJson is
' the root, holding a Document, which holds the Eldat payload and a Meta block. Eldat carries
' optional sections such as clearing, delivery note and wood allocation. Clearing nests down
' through addresses, businesses and contacts. EldatBM builds a root whose payload holds only a
' wood allocation, while Document's five-argument constructor fills the Meta chain.
Imports Newtonsoft.Json


Namespace EldatSmart


    ''' <summary>
    ''' Serializes as an object with the single key "document"; with no NullValueHandling set, a
    ''' missing Document is written as null.
    ''' </summary>
    Public Class EldatJson


        <JsonProperty("document")>
        Public Property Document As Document


    End Class


    Public Class EldatBM
        Inherits EldatJson


        ''' <summary>
        ''' Lets Newtonsoft.Json create the object when deserializing, leaving Document to be filled
        ''' through its setter.
        ''' </summary>
        Sub New()

        End Sub
        ''' <summary>
        ''' The passed Document is kept by reference and changed in place, so the caller's object
        ''' sees the new Eldat. A null _dokument throws at the next assignment. A null
        ''' _woodAlocation leaves the payload empty, since wood_allocation is ignored when null.
        ''' </summary>
        Sub New(_dokument As Document, _woodAlocation As WoodAllocation)

            Document = _dokument
            ' Replaces any Eldat the document already had, so the result carries only the wood
            ' allocation section.
            Document.Eldat = New Eldat
            Document.Eldat.WoodAllocation = _woodAlocation

        End Sub

    End Class

    Public Class Document

        <JsonProperty("eldat")>
        Public Property Eldat As Eldat
        <JsonProperty("meta")>
        Public Property Meta As Meta

        ''' <summary>
        ''' Leaves Eldat and Meta Nothing; these two properties lack NullValueHandling.Ignore, so
        ''' they serialize as explicit nulls.
        ''' </summary>
        Sub New()

        End Sub


        ''' <summary>
        ''' Fills only Meta: the version code, plus application, company, href and uuid under
        ''' created-by and wood allocation. Eldat stays Nothing until set, for example by EldatBM.
        ''' </summary>
        Sub New(_code As String, _application As String, _company As String, _href As String, _uuid As String)
            Me.Meta = New Meta With {.Version = New Version With {.Code = _code}, .CreatedBy = New FileDescription With {.WoodAllocation = New FileCompany With {.Application = _application, .Company = _company, .Href = _href, .Uuid = _uuid}}}


        End Sub

    End Class

    ''' <summary>
    ''' Every section is skipped when null, so a wood-allocation-only payload serializes as just
    ''' {"wood_allocation": {...}}.
    ''' </summary>
    Public Class Eldat


        <JsonProperty("clearing", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Clearing As Clearing
        <JsonProperty("delivery_note", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property DeliveryNote As DeliveryNote
        <JsonProperty("measurement_journal", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property MeasurementJournal As MeasurementJournal
        <JsonProperty("transfer_order", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property TransferOrder As TransferOrder
        <JsonProperty("wood_allocation", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property WoodAllocation As WoodAllocation

    End Class

    ''' <summary>
    ''' Only status is omitted when null; a missing address or invoice header list is written as
    ''' null.
    ''' </summary>
    Public Class Clearing
        <JsonProperty("clearing_address")>
        Public Property ClearingAddress As ClearingAddress
        <JsonProperty("invoice_header")>
        Public Property InvoiceHeader As List(Of InvoiceHeader)
        <JsonProperty("status", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Status As Status
    End Class

    Public Class ClearingAddress
        <JsonProperty("consumer")>
        Public Property Consumer As Consumer
        <JsonProperty("supplier")>
        Public Property Supplier As Supplier
    End Class

    ''' <summary>
    ''' Shares its shape with Supplier, so both sides of a clearing address hold a business and a
    ''' contact list.
    ''' </summary>
    Public Class Consumer
        <JsonProperty("business")>
        Public Property Business As Business
        <JsonProperty("contact")>
        Public Property Contact As List(Of Contact)
    End Class

    Public Class Business
        <JsonProperty("business_data")>
        Public Property BusinessData As BusinessData
        <JsonProperty("tax", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Tax As Tax
    End Class

    Public Class BusinessData
        <JsonProperty("bank_data", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property BankData As BankData
        <JsonProperty("certification", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Certification As List(Of Certification)
        <JsonProperty("city")>
        Public Property City As String
        <JsonProperty("coordinate", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Coordinate As Coordinate
        <JsonProperty("forestry", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Forestry As Forestry
        <JsonProperty("name")>
        Public Property Name As String
        <JsonProperty("postcode")>
        Public Property Postcode As String
        <JsonProperty("process", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Process As List(Of Process)
        <JsonProperty("state")>
        Public Property State As String
        <JsonProperty("street")>
        Public Property Street As String
    End Class

    ''' <summary>
    ''' Only the BIC is optional; an unset IBAN or payee name serializes as null.
    ''' </summary>
    Public Class BankData
        <JsonProperty("payee_bic", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property PayeeBic As String
        <JsonProperty("payee_iban")>
        Public Property PayeeIban As String
        <JsonProperty("payee_name")>
        Public Property PayeeName As String
    End Class

    Public Class Certification
        <JsonProperty("cert_no")>
        Public Property CertNo As String
        <JsonProperty("cert_type")>
        Public Property CertType As String
    End Class

    ''' <summary>
    ''' Latitude and longitude are non-nullable Doubles, so they are always written, and a JSON
    ''' object without them reads back as 0.
    ''' </summary>
    Public Class Coordinate
        <JsonProperty("crs")>
        Public Property Crs As String
        <JsonProperty("latitude")>
        Public Property Latitude As Double
        <JsonProperty("longitude")>
        Public Property Longitude As Double
    End Class

    Public Class Forestry
        <JsonProperty("business_type", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property BusinessType As String
        <JsonProperty("district_name", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property DistrictName As String
        <JsonProperty("district_no", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property DistrictNo As String
        <JsonProperty("office_name", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property OfficeName As String
        <JsonProperty("office_no", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property OfficeNo As String
    End Class

    ''' <summary>
    ''' The date is kept as a raw string with no parsing, so its format passes through unchanged.
    ''' </summary>
    Public Class Process
        <JsonProperty("date", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property DateProcess As String
        <JsonProperty("ref_no")>
        Public Property RefNo As String
        <JsonProperty("ref_type")>
        Public Property RefType As String
    End Class

    Public Class Tax
        <JsonProperty("tax_no")>
        Public Property TaxNo As String
        <JsonProperty("tax_no_type")>
        Public Property TaxNoType As String
        <JsonProperty("tax_type", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property TaxType As String
    End Class

    ''' <summary>
    ''' Holds several telephone numbers as a list, and only the contact's first name is dropped when
    ''' null.
    ''' </summary>
    Public Class Contact
        <JsonProperty("contact_email")>
        Public Property ContactEmail As String
        <JsonProperty("contact_name", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property ContactName As String
        <JsonProperty("contact_surname")>
        Public Property ContactSurname As String
        <JsonProperty("contact_telephone")>
        Public Property ContactTelephone As List(Of String)
        <JsonProperty("role_contact")>
        Public Property RoleContact As String
    End Class

    Public Class Supplier
        <JsonProperty("business")>
        Public Property Business As Business
        <JsonProperty("contact")>
        Public Property Contact As List(Of Contact)
    End Class


End Namespace
