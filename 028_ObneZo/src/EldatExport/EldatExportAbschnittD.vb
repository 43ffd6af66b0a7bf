' Plain data classes that Newtonsoft.Json maps to and from a nested JSON document with snake_case
' keys, where each JsonProperty attribute fixes the key independently of the VB property name. The
' classes hold no logic and nest by reference. Address holds one Supplier and a list of
' OtherAddress entries, and each of those pairs a business record with a list of contacts. Both
' kinds of business record share BusinessData and Tax. WoodDefinition, Diameter and WoodId are not
' referenced by any other class here. Every property is public and settable, so callers fill them
' before serializing or read them after deserializing.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports Newtonsoft.Json

Namespace EldatExport


    Public Class Forestry
        ''' <summary>
        ''' The attribute string, not the VB name, decides the JSON key. Renaming a property keeps
        ''' the JSON shape, while editing the string changes the document that is written and read.
        ''' </summary>
        <JsonProperty("business_type")> Public Property BusinessType As String
        <JsonProperty("office_no")> Public Property OfficeNo As String
        <JsonProperty("office_name")> Public Property OfficeName As String
        <JsonProperty("district_no")> Public Property DistrictNo As String
        <JsonProperty("district_name")> Public Property DistrictName As String

    End Class

    Public Class BankData
        <JsonProperty("payee_name")> Public Property PayeeName As String
        <JsonProperty("payee_iban")> Public Property PayeeIban As String
        <JsonProperty("payee_bic")> Public Property PayeeBic As String

    End Class

    Public Class Process
        <JsonProperty("ref_type")> Public Property RefType As String
        <JsonProperty("ref_no")> Public Property RefNo As String
        ''' <summary>
        ''' The date is held as text, so the serializer does no date parsing or formatting here, and
        ''' the assigned string is written unchanged.
        ''' </summary>
        <JsonProperty("date")> Public Property DateProcess As String

    End Class

    Public Class Coordinate
        ''' <summary>
        ''' Longitude and latitude are Doubles and cannot be Nothing. An unset coordinate is 0, and
        ''' a document lacking these keys deserializes to 0 rather than to an absent value.
        ''' </summary>
        <JsonProperty("longitude")> Public Property Longitude As Double
        <JsonProperty("latitude")> Public Property Latitude As Double
        <JsonProperty("crs")> Public Property Crs As String

    End Class

    Public Class BusinessData
        <JsonProperty("name")> Public Property Name As String
        <JsonProperty("street")> Public Property Street As String
        <JsonProperty("postcode")> Public Property Postcode As String
        <JsonProperty("city")> Public Property City As String
        <JsonProperty("state")> Public Property State As String
        ''' <summary>
        ''' Like every List property in these classes, this stays Nothing until assigned, so
        ''' consumers must check it before iterating.
        ''' </summary>
        <JsonProperty("certification")> Public Property Certification As List(Of Certification)
        <JsonProperty("forestry")> Public Property Forestry As Forestry
        <JsonProperty("bank_data")> Public Property BankData As BankData
        ''' <summary>
        ''' Process is a list, so one business can carry several reference entries, each with its
        ''' own type, number and date string.
        ''' </summary>
        <JsonProperty("process")> Public Property Process As List(Of Process)
        <JsonProperty("coordinate")> Public Property Coordinate As Coordinate

    End Class

    Public Class Tax
        <JsonProperty("tax_no_type")> Public Property TaxNoType As String
        <JsonProperty("tax_no")> Public Property TaxNo As String
        <JsonProperty("tax_type")> Public Property TaxType As String
    End Class

    Public Class Business
        ''' <summary>
        ''' Business and OtherBusiness reuse the same BusinessData and Tax classes. A change to
        ''' either class therefore alters both the supplier block and every other-address block.
        ''' </summary>
        <JsonProperty("business_data")> Public Property BusinessData As BusinessData
        <JsonProperty("tax")> Public Property Tax As Tax

    End Class

    Public Class Contact
        <JsonProperty("role_contact")> Public Property RoleContact As String
        <JsonProperty("contact_surname")> Public Property ContactSurname As String
        ''' <summary>
        ''' Telephone is a list while email is a single string, so a contact can hold several
        ''' numbers but only one email.
        ''' </summary>
        <JsonProperty("contact_telephone")> Public Property ContactTelephone As List(Of String)
        <JsonProperty("contact_email")> Public Property ContactEmail As String
        <JsonProperty("contact_name")> Public Property ContactName As String


    End Class

    Public Class Supplier
        <JsonProperty("business")> Public Property Business As Business
        <JsonProperty("contact")> Public Property Contact As List(Of Contact)

    End Class

    Public Class OtherBusiness
        <JsonProperty("role_business")> Public Property RoleBusiness As String
        <JsonProperty("business_data")> Public Property BusinessData As BusinessData
        <JsonProperty("tax")> Public Property Tax As Tax

    End Class

    Public Class OtherContact
        ''' <summary>
        ''' These fields repeat Contact's fields under prefixed JSON keys, so the two classes cannot
        ''' be swapped without changing the keys written.
        ''' </summary>
        <JsonProperty("other_contact_role")> Public Property OtherContactRole As String
        <JsonProperty("other_contact_name")> Public Property OtherContactName As String
        <JsonProperty("other_contact_surname")> Public Property OtherContactSurname As String
        <JsonProperty("other_contact_telephone")> Public Property OtherContactTelephone As List(Of String)
        <JsonProperty("other_contact_email")> Public Property OtherContactEmail As String

    End Class

    Public Class OtherAddress
        <JsonProperty("other_business")> Public Property OtherBusiness As OtherBusiness
        <JsonProperty("other_contact")> Public Property OtherContact As List(Of OtherContact)

    End Class

    Public Class Address
        ''' <summary>
        ''' Supplier is a single object while OtherAddress is a list. For example, an address with a
        ''' supplier and two other parties serializes as one supplier object plus an other_address
        ''' array of two objects.
        ''' </summary>
        <JsonProperty("supplier")> Public Property Supplier As Supplier
        <JsonProperty("other_address")> Public Property OtherAddress As List(Of OtherAddress)

    End Class

    Public Class WoodId
        <JsonProperty("wood_id_type")> Public Property WoodIdType As String
        <JsonProperty("wood_id_no")> Public Property WoodIdNo As String

    End Class

    Public Class Quality
        <JsonProperty("qual_type")> Public Property QualType As String
        ''' <summary>
        ''' QualRat is a Double, so an unset rating reads as 0 and cannot be told apart from a real
        ''' rating of 0.
        ''' </summary>
        <JsonProperty("qual_rat")> Public Property QualRat As Double
        <JsonProperty("other_qual_type")> Public Property OtherQualType As String

    End Class

    Public Class Amount
        <JsonProperty("amount_value")> Public Property AmountValue As Double
        <JsonProperty("amount_unit")> Public Property AmountUnit As String

    End Class

    Public Class WoodDefinition
        <JsonProperty("quality")> Public Property Quality As List(Of Quality)
        <JsonProperty("grade")> Public Property Grade As String
        <JsonProperty("use")> Public Property Use As String
        <JsonProperty("species")> Public Property Species As String
        ''' <summary>
        ''' Amount is a list, so one wood definition can carry several value-and-unit pairs.
        ''' </summary>
        <JsonProperty("amount")> Public Property Amount As List(Of Amount)

    End Class

    Public Class Diameter
        <JsonProperty("diameter_value")> Public Property DiameterValue As Double
        <JsonProperty("dia_measurement")> Public Property DiaMeasurement As String
        <JsonProperty("bark_condition")> Public Property BarkCondition As String
        ''' <summary>
        ''' Diameter value, bark thickness and on-bark diameter are independent Doubles. Nothing
        ''' here derives one from the others, so callers must keep them consistent.
        ''' </summary>
        <JsonProperty("bark_thickness")> Public Property BarkThickness As Double
        <JsonProperty("dia_on_bark")> Public Property DiaOnBark As Double

    End Class


End Namespace
