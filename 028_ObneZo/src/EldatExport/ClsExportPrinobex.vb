' Defines the JSON shape of a wood allocation export, using Newtonsoft JsonProperty attributes to
' map each property to a snake_case key. EldatBM is the root object. Its constructor takes a
' Document and attaches a new Eldat that carries the given WoodAllocation. Meta holds the version
' and creator details.
Imports Newtonsoft.Json

Namespace EldatExport

    Public Class EldatBM

        <JsonProperty("document")>
        Public Property Document As Document

        ''' <summary>
        ''' pDokument must not be Nothing, because its Eldat is set straight after. Any Eldat
        ''' already on that document is replaced.
        ''' </summary>
        Public Sub New(pDokument As Document, pWoodAlocation As WoodAllocation)

            Me.Document = pDokument
            Me.Document.Eldat = New Eldat With {.WoodAllocation = pWoodAlocation}

        End Sub

    End Class

    Public Class Version
        <JsonProperty("code")>
        Public Property Code As String
    End Class

    Public Class FileDescription
        <JsonProperty("wood_allocation")>
        Public Property WoodAllocation As FileCompany
    End Class

    ''' <summary>
    ''' Nested under the wood_allocation key of FileDescription, so created_by serializes as
    ''' {"wood_allocation": {"company": ..., "application": ..., "href": ..., "uuid": ...}}.
    ''' </summary>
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

    Public Class Meta
        <JsonProperty("version")>
        Public Property Version As Version
        <JsonProperty("created_by")>
        Public Property CreatedBy As FileDescription
    End Class

    Public Class Certification
        <JsonProperty("cert_type")>
        Public Property CertType As String
        <JsonProperty("cert_no")>
        Public Property CertNo As String
    End Class

End Namespace
