' Turns one invoice held in DataTables into an XRechnung UBL invoice XML file, checks it against
' the UBL 2.1 XSD files, and can also send it to a remote validation service. GenXML is the single
' entry point. It first groups items and Abschlag rows into a per-rate tax table and compares the
' recomputed gross total with the caller's figure, then fills InvoiceType from the columns of the
' first header row. After that it serializes the file and reads it back through a validating
' XmlReader. Schema errors collect in errSepa through the validation event handler. When
' urlService is set and the project is "BB", validateXrechnung logs in with getLoginToken, posts
' the file, and unpacks the returned report zip, whose message elements GenXML turns into its
' result code.
Imports RalnoZo.xRechnung2
Imports System.Reflection
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports System.Text.Json
Imports Newtonsoft.Json
Imports System.IO.Compression
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.Net
Imports System.Collections.ObjectModel

Imports CalbeTra
Imports System.Net.NetworkInformation
Imports System.IO


Namespace Global.RalnoZo

''' <summary>
''' Holds per-instance state across one GenXML call: the project and user names given at
''' construction, plus the public result fields that GenXML and its helpers fill for the caller to
''' read afterwards.
''' </summary>
Public Class Gen
    ''' <summary>
    ''' Shape of the JSON body the validation service returns; validateXrechnung deserializes it
    ''' case-insensitively with camel-case names, and Data carries the base64 text of the report
    ''' zip.
    ''' </summary>
    Public Class ServiceResponse(Of T)
        Public Property Success As Boolean
        Public Property Message As String
        Public Property Data As T
        Public Property ErrorCode As String
        ''' <summary>
        ''' Joins the code and the message with a line break; because VB's = treats Nothing as "", a
        ''' missing ErrorCode also yields the message alone.
        ''' </summary>
        Public ReadOnly Property GetErrorMessage() As String
            Get
                If Me.ErrorCode = "" Then
                    GetErrorMessage = Me.Message
                Else
                    GetErrorMessage = Me.ErrorCode & vbCrLf & Me.Message
                End If
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Request container whose string fields carry base64 XML and XSD content plus a file name;
    ''' nothing in GenXML or validateXrechnung fills it, since they send the XML as a multipart file
    ''' instead.
    ''' </summary>
    Public Class XRechValidationRequest
        Public Property XmlContent As String       ' XML base64 encoded
        Public Property SchemaName As String       ' Ej: "XRechnung"
        Public Property SchemaContent As String    ' XSD base64 encoded
        Public Property FileName As String         ' Nombre del archivo
    End Class
    ''' <summary>
    ''' Compared with "NG" (buyer VAT id becomes mandatory) and "BB" (remote validation is allowed);
    ''' any other value skips both rules.
    ''' </summary>
    Private ReadOnly NameProject As String
    Private ReadOnly UserName As String
    ''' <summary>
    ''' Base address of the service; empty disables remote validation, and getLoginToken and
    ''' validateXrechnung append their "/api/..." paths to it.
    ''' </summary>
    Private ReadOnly urlService As String = ""

    ''' <summary>
    ''' Both paths are set at the end of every GenXML run that passes the XSD check, and stay empty
    ''' when the remote validator was not called or returned no file of that type.
    ''' </summary>
    Public retHtmlFile As String            'Ret Validate HTML File 
    Public retXMLFile As String             'Ret Validate XML File. Same File (.xml) into the .zip
    ''' <summary>
    ''' Accumulate schema warnings and errors from the validation event handler; errSepa is also
    ''' overwritten with the service message or the joined report messages, so after GenXML it holds
    ''' whatever made the result non-successful.
    ''' </summary>
    Public warSepa As String
    Public errSepa As String

    ''' <summary>
    ''' Values are only stored here; nothing is contacted until GenXML decides to call the service.
    ''' </summary>
    Public Sub New(ByVal _NameProject As String, ByVal _UserName As String, ByVal _urlService As String)
        NameProject = _NameProject
        UserName = _UserName
        urlService = _urlService
    End Sub

    ''' <summary>
    ''' Returns 1 on full success, 2 when an "NG" invoice lacks BT48, 3 when the totals check fails,
    ''' 10 for an attachment with an unsupported extension, 9 for XSD errors and 8 for messages from
    ''' the remote report or a failed service call. The 0 set first is never the final value.
    ''' OutFile is written and overwritten; alAttachment holds file paths.
    ''' </summary>
    Public Function GenXML(dtRech As DataTable, dtItem As DataTable, dtAbschlag As DataTable,
                           ByRef OutFile As String, BruttoPreis As Decimal, alAttachment As ArrayList) As Integer
        GenXML = 0
        ' Only the first header row is read, so dtRech must contain at least one row, and its
        ' columns named BT... supply every document-level field below.
        Dim rowItem As DataRow = dtRech.Rows(0)


        ' The project check runs before any other work, so an "NG" invoice without a buyer VAT id
        ' never reaches the totals check.
        If NameProject = "NG" Then
            If rowItem.Item("BT48").ToString = "" Then
                Return 2
            End If
        End If


        'Normalicer "Zeile" in der Rechnung bevor die XML gemacht werden
        Dim dtBT116 As New DataTable         ' BG-23. BREAKDOWN
        ' Tax breakdown table with one row per distinct (category BT118, rate BT119) pair; BT116
        ' gathers taxable net amounts and BT117 receives the computed tax later.
        dtBT116.Columns.Add("BT118", Type.GetType("System.String"))   ' BT-118 USTART
        dtBT116.Columns.Add("BT119", Type.GetType("System.Decimal"))  '         USTPROZ
        dtBT116.Columns.Add("BT116", Type.GetType("System.Decimal"))  ' BT-116 GESEINZEL
        dtBT116.Columns.Add("BT117", Type.GetType("System.Decimal"))  ' BT-117 USTBETRAG
        dtBT116.Columns.Add("BT120", Type.GetType("System.String"))   ' BT-120 AUSGRUND
        dtBT116.Columns.Add("BT121", Type.GetType("System.String"))   ' BT-121 AUSGRUNDCODE

        ' Left after the search loop either at the matching row or at Rows.Count when nothing
        ' matched; the If below relies on this.
        Dim indDtBT116 As Integer
        Dim drow As DataRow
        ' sumPosList here is the net total of items plus Abschlag, used only for the gross check;
        ' it is reset and recomputed from items alone further down.
        Dim sumPosList As Decimal
        Dim stotalPreis As Decimal
        Dim sumUidList As Decimal
        sumPosList = 0  'Summe aus Items ohne Steuer
        'Items
        Dim i As Integer
        ' Item pass: every line lands in the breakdown under its BT151 category and BT152 rate,
        ' and its BT131 net amount adds to the group.
        For i = 0 To dtItem.Rows.Count - 1
            'Search for Ust DBT116
            For indDtBT116 = 0 To dtBT116.Rows.Count - 1
                ' Keys are compared as strings, so a rate held as 19 and one held as 19.00 would
                ' form two separate groups.
                If dtBT116.Rows(indDtBT116).Item("BT119").ToString = dtItem.Rows(i).Item("BT152").ToString _
                    AndAlso dtBT116.Rows(indDtBT116).Item("BT118").ToString = dtItem.Rows(i).Item("BT151").ToString Then
                    Exit For
                End If
            Next
            ' Existing group: an empty line amount leaves the group as is, otherwise it seeds an
            ' empty group total or is added to the present one.
            If indDtBT116 <= dtBT116.Rows.Count - 1 Then
                'Fond
                If dtItem.Rows(i).Item("BT131").ToString <> "" Then
                    ' A group created from a line with empty BT131 has an empty BT116, so the
                    ' first later amount is assigned rather than added.
                    If dtBT116.Rows(indDtBT116).Item("BT116").ToString = "" Then
                        dtBT116.Rows(indDtBT116).Item("BT116") = dtItem.Rows(i).Item("BT131")
                    Else
                        'Sumary
                        dtBT116.Rows(indDtBT116).Item("BT116") = dtBT116.Rows(indDtBT116).Item("BT116") + dtItem.Rows(i).Item("BT131")
                    End If
                End If
            Else
                'Nicht Found
                drow = dtBT116.NewRow()
                ' New group: copies rate, category, amount and exemption reason and code from the
                ' first line that has this pair; later lines of the same pair do not change reason
                ' or code.
                drow("BT119") = dtItem.Rows(i).Item("BT152")     '4  ' BT-119 USTPROZ
                drow("BT116") = dtItem.Rows(i).Item("BT131")     '23 ' BT-116 GESEINZEL
                drow("BT118") = dtItem.Rows(i).Item("BT151")     '5  ' BT-118 USTART
                drow("BT120") = dtItem.Rows(i).Item("BT120")     '7  ' BT-120 AUSGRUND
                drow("BT121") = dtItem.Rows(i).Item("BT121")     '8  ' BT-121 AUSGRUNDCODE
                dtBT116.Rows.Add(drow)
            End If
            ' Only lines with a net amount enter the running total; lines with an empty BT131 add
            ' nothing.
            If dtItem.Rows(i).Item("BT131").ToString <> "" Then
                sumPosList = sumPosList + dtItem.Rows(i).Item("BT131")
            End If
        Next

        'Abschlag
        For i = 0 To dtAbschlag.Rows.Count - 1
            'Prozentsatz Search in Us100
            For indDtBT116 = 0 To dtBT116.Rows.Count - 1
                ' Abschlag rows join the same breakdown keyed by BT95 category and BT96 rate, so
                ' an Abschlag with the same category and rate as an item line shares its group;
                ' BT92 is then also added to sumPosList for every Abschlag row.
                If dtBT116.Rows(indDtBT116).Item("BT119").ToString = dtAbschlag.Rows(i).Item("BT96").ToString _
                    AndAlso dtBT116.Rows(indDtBT116).Item("BT118").ToString = dtAbschlag.Rows(i).Item("BT95").ToString Then
                    Exit For
                End If
            Next
            ' Same found/not-found decision as in the item pass, with BT92 as the amount.
            If indDtBT116 <= dtBT116.Rows.Count - 1 Then
                If dtAbschlag.Rows(i).Item("BT92").ToString <> "" Then
                    'Fond
                    If dtBT116.Rows(indDtBT116).Item("BT116").ToString = "" Then
                        dtBT116.Rows(indDtBT116).Item("BT116") = dtAbschlag.Rows(i).Item("BT92")
                    Else 'Sumary
                        dtBT116.Rows(indDtBT116).Item("BT116") = dtBT116.Rows(indDtBT116).Item("BT116") + dtAbschlag.Rows(i).Item("BT92")
                    End If
                End If
            Else  'Nicht Found
                ' A new group from an Abschlag row takes its exemption reason and code from the
                ' BT120 and BT121 columns of dtAbschlag.
                drow = dtBT116.NewRow()
                drow("BT119") = dtAbschlag.Rows(i).Item("BT96")   '  BT-119 USTPROZ
                drow("BT116") = dtAbschlag.Rows(i).Item("BT92")   '  BT-116 GESEINZEL
                drow("BT118") = dtAbschlag.Rows(i).Item("BT95")   '  BT-118 USTART
                drow("BT120") = dtAbschlag.Rows(i).Item("BT120")  '  BT-120 AUSGRUND
                drow("BT121") = dtAbschlag.Rows(i).Item("BT121")  '  BT-121 AUSGRUNDCODE
                dtBT116.Rows.Add(drow)
            End If
            ' Summe Übertrag Abschlag 
            sumPosList = sumPosList + dtAbschlag.Rows(i).Item("BT92")
        Next

        ' RECLag USt
        sumUidList = 0
        With dtBT116
            ' Tax per group is rate × base / 100. Example: lines of 100 and 50 at 19 % category S
            ' and one of 20 at 7 % give groups (S, 19, 150) and (S, 7, 20), so BT117 is 19 × 150 /
            ' 100 = 28.50 and 7 × 20 / 100 = 1.40.
            For i = 0 To .Rows.Count - 1
                If .Rows(i).Item("BT119").ToString <> "" Then
                    If .Rows(i).Item("BT116").ToString <> "" Then
                        ' The product is formatted with the "0.00" pattern before it is stored in
                        ' the Decimal column, so each group's tax is fixed at two places before
                        ' the sums below.
                        .Rows(i).Item("BT117") = c_format.to_string((.Rows(i).Item("BT119") * .Rows(i).Item("BT116")) / 100, "0.00")
                    End If
                End If
                ' Adds every group's tax, giving the VAT total used in the gross check and again
                ' for BT-110.
                sumUidList = sumUidList + .Rows(i).Item("BT117")
            Next
        End With

        ' The caller's gross price must equal net plus tax at two places. In the example above,
        ' 170 + 29.90 must equal 199.90, otherwise nothing is written and 3 is returned.
        If c_format.to_decimal(sumPosList + sumUidList, 2) <> BruttoPreis Then
            Return 3
        End If

        '----- Check Attachmnet files -------
        For i = 0 To alAttachment.Count - 1
            ' All attachments are checked before any XML is built, so one unknown extension stops
            ' the whole run with 10.
            If GetMimeType(alAttachment(i)) = "" Then
                'Error attachment file extension
                Return 10
            End If
        Next


        ' Fixed customization and profile identifiers that mark the document as an XRechnung 3.0
        ' invoice on the billing profile.
        Dim xRech As New InvoiceType With {
             .CustomizationId = New CustomizationIdType() With {.Value = "urn:cen.eu:en16931:2017#compliant#urn:xeinkauf.de:kosit:xrechnung_3.0"},
             .ProfileId = New ProfileIdType() With {.Value = "urn:fdc:peppol.eu:2017:poacc:billing:01:1.0"}
        }

        'BT-1 Invoice number 
        If rowItem.Item("BT1").ToString <> "" Then
            ' Each optional header field is set only when its column text is non-empty, so the
            ' serializer leaves the element out instead of writing an empty one.
            xRech.Id = New IdType() With {.Value = rowItem.Item("BT1").ToString}       '  BT-1 Invoice Number (XML)
        End If
        'BT-2 Invoice issue date 
        If rowItem.Item("BT2").ToString <> "" Then
            ' The date values are handed over as the raw column objects, so the column types must
            ' convert to the Value type of these classes.
            xRech.IssueDate = New IssueDateType() With {.Value = rowItem.Item("BT2")}     '  BT-2 Invoice issue date
        End If
        'BT-9 Due Date 
        If rowItem.Item("BT9").ToString <> "" Then
            xRech.DueDate = New DueDateType() With {.Value = rowItem.Item("BT9")}         '  BT-9 payment due Date
        End If
        'BT-72 Actual delivery Date
        If rowItem.Item("BT72").ToString <> "" Then
            ' A single delivery entry carries only the actual delivery date.
            xRech.Delivery = New Collection(Of DeliveryType) From {
                New DeliveryType With {.ActualDeliveryDate = New ActualDeliveryDateType With {.Value = rowItem.Item("BT72")}}
                }
        End If
        'Set attachments 
        'BG-24. ADDITIONAL SUPPORTING DOCUMENTS
        If alAttachment.Count > 0 Then
            ' Each attachment file is read fully into memory and embedded as a binary object, with
            ' its file name as both document id and file name.
            Dim additional_document_reference As New Collection(Of DocumentReferenceType)
            For i = 0 To alAttachment.Count - 1
                Dim binFile As Byte() = File.ReadAllBytes(alAttachment(i))
                ' Descriptions are numbered from 1 in attachment order ("Dokument Nr.1", "Dokument
                ' Nr.2", …), and the MIME code comes from the same extension lookup used in the
                ' check above.
                Dim documentRefenceType = New DocumentReferenceType With {
                       .Id = New IdType With {.Value = Path.GetFileName(alAttachment(i))},
                       .DocumentDescription = New Collection(Of DocumentDescriptionType) From {
                           New DocumentDescriptionType With {.Value = "Dokument Nr." & i + 1}},
                       .Attachment = New AttachmentType With {
                            .EmbeddedDocumentBinaryObject = New EmbeddedDocumentBinaryObjectType With {
                                .Value = binFile,
                                .MimeCode = GetMimeType(alAttachment(i)),
                                .Filename = Path.GetFileName(alAttachment(i))
                                }
                            }
                        }
                additional_document_reference.Add(documentRefenceType)
            Next
            ' The reference list is assigned only when at least one attachment exists.
            xRech.AdditionalDocumentReference = additional_document_reference
        End If


        'BT-10. Buyer Reference 
        If rowItem.Item("BT10").ToString <> "" Then
            ' Unlike most fields, the invoice type code below is always set, even when BT3 is
            ' empty.
            xRech.BuyerReference = New BuyerReferenceType() With {.Value = rowItem.Item("BT10").ToString}  '  BT-10 REFERENZ
        End If

        'BT-3 Invoice type code
        xRech.InvoiceTypeCode = New InvoiceTypeCodeType() With {.Value = rowItem.Item("BT3").ToString}     '  BT-3  code type 380=Invoice, 381= Note der Credit

        'BT-11. Project Reference 
        If rowItem.Item("BT11").ToString <> "" Then
            ' Project, contract and order references each wrap the single column value in an Id.
            xRech.ProjectReference = New Collection(Of ProjectReferenceType) From {
                New ProjectReferenceType() With {
                            .Id = New IdType() With {.Value = rowItem.Item("BT11").ToString}        '  BT-11 VORHABEN
                        }
                }
        End If

        'BT-12. ContractDocumentReference 
        If rowItem.Item("BT12").ToString <> "" Then
            xRech.ContractDocumentReference = New Collection(Of DocumentReferenceType) From {
                 New DocumentReferenceType() With {
                     .Id = New IdType() With {.Value = rowItem.Item("BT12").ToString}    '  BT-12 Reference Contract
                  }
              }
        End If

        'BT-13 OrderReference
        If rowItem.Item("BT13").ToString <> "" Then
            xRech.OrderReference = New OrderReferenceType() With {.Id = New IdType() With {.Value = rowItem.Item("BT13").ToString}}     '  BT-13 BESTELLREF
        End If

        'BT-17 OriginatorDocumentReference
        If rowItem.Item("BT17").ToString <> "" Then
            ' The originator reference always carries the fixed document type code "50" alongside
            ' the BT17 value.
            xRech.OriginatorDocumentReference =
                New Collection(Of DocumentReferenceType) From {
                New DocumentReferenceType() With {
                    .Id = New IdType() With {.Value = rowItem.Item("BT17").ToString},
                    .DocumentTypeCode = New DocumentTypeCodeType() With {.Value = "50"}
                }
            }
        End If

        'BT-19. ACCOUNTING_COST
        If rowItem.Item("BT19").ToString() <> "" Then  'Accounting cost
            ' Accounting cost is written as plain text from BT19.
            xRech.AccountingCost = New AccountingCostType() With {.Value = rowItem.Item("BT19").ToString}
        End If

        'BT-22. NOTE 
        If dtRech.Columns.Contains("BT22") AndAlso rowItem.Item("BT22").ToString <> "" Then
            ' BT22 is optional as a column: the Contains test keeps a table without it from
            ' throwing.
            xRech.Note = New Collection(Of NoteType) From {New NoteType With {.Value = rowItem.Item("BT22").ToString()}}
        End If

        'BG-14. Invoice period 
        If dtRech.Columns.Contains("BT73") AndAlso
            Not IsDBNull(rowItem.Item("BT73")) Then
            ' The invoice period needs a BT73 column with a non-null start date; BT74 is then read
            ' without a column check, so a table with BT73 must also have BT74.
            xRech.InvoicePeriod = New Collection(Of PeriodType) From {
                New PeriodType With {.StartDate = New StartDateType With {.Value = rowItem.Item("BT73")}}
                }
            If Not IsDBNull(rowItem.Item("BT74")) Then
                ' The end date goes on the period entry just created, which is always at index 0.
                xRech.InvoicePeriod(0).EndDate = New EndDateType With {.Value = rowItem.Item("BT74")}
            End If
        End If

        'BG-7. Buyer
        'AccountingCustomerParty
        '-----    Empleng
        '-----------------------------------------
        'BT-44 NAME
        '‘PartyName’)
        If rowItem.Item("BT44").ToString <> "" Then  'RegistrationName aus BUPA Name1 = EM
            'BT-44
            xRech.AccountingCustomerParty = New CustomerPartyType() With {
                    .Party = New PartyType() With {
                        .PartyName = New Collection(Of PartyNameType) From {
                            New PartyNameType() With {
                                .Name = New NameType() With {.Value = rowItem.Item("BT44").ToString}       ' Buyer Name
                            }
                        }
                    }
            }

            'BT-44 Registration name
            xRech.AccountingCustomerParty.Party.PartyLegalEntity = New Collection(Of PartyLegalEntityType) From {
            New PartyLegalEntityType() With {
                .RegistrationName = New RegistrationNameType() With {.Value = rowItem.Item("BT44").ToString}  '  Buyer Name
            }
            }

            '‘PartyTaxSchemeType.companyID’)
            'BT-48 Buyer VAT identifier
            If rowItem.Item("BT48").ToString <> "" Then
                ' The whole buyer party exists only when BT44 is non-empty; within it, BT48
                ' becomes the single tax scheme entry under the "VAT" scheme id.
                Dim partyTaxSchemletypeList As New Collection(Of PartyTaxSchemeType) From {
                        New PartyTaxSchemeType() With {
                            .CompanyId = New CompanyIdType() With {.Value = rowItem.Item("BT48").ToString}, '    BT-48 Buyer VAT identifier
                            .TaxScheme = New TaxSchemeType() With {
                                .Id = New IdType() With {.Value = "VAT"}
                                }
                            }
                    }
                ' UStId
                xRech.AccountingCustomerParty.Party.PartyTaxScheme = partyTaxSchemletypeList
            End If


            '‘EndpointID.schemedID@schemedID=OLO’)
            '‘EndpointID’)
            If rowItem.Item("BT49").ToString <> "" Then  'Endpoint EMAIL_ID1 = EM
                'Buyer Email
                xRech.AccountingCustomerParty.Party.EndpointId = New EndpointIdType() With {.SchemeId = "EM", .Value = rowItem.Item("BT49").ToString}  '  BT-49 EMAIL
            End If

            '-----    '‘PostalAddress’)
            ' Buyer Adresss 
            If rowItem.Item("BT50").ToString <> "" OrElse
                    rowItem.Item("BT52").ToString <> "" OrElse
                        rowItem.Item("BT53").ToString <> "" OrElse
                             rowItem.Item("BT55").ToString <> "" Then
                ' The postal address is attached only when at least one of street, city, postal
                ' code or country has text, and each part is set only if present.
                Dim addressType = New AddressType

                '‘AddressLine’)
                ' BT-50 Address  Buyer
                If rowItem.Item("BT50").ToString <> "" Then
                    addressType.StreetName = New StreetNameType With {.Value = rowItem.Item("BT50").ToString}
                End If

                '‘CityName’)
                'BT-52 Add City
                If rowItem.Item("BT52").ToString <> "" Then
                    addressType.CityName = New CityNameType With {.Value = rowItem.Item("BT52").ToString}
                End If

                ' PostalZone’)
                'Buyer Adresscode
                If rowItem.Item("BT53").ToString <> "" Then
                    addressType.PostalZone = New PostalZoneType With {.Value = rowItem.Item("BT53").ToString}
                End If

                '‘Country’)
                ' BT-55 Country Code Buyer 
                If rowItem.Item("BT55").ToString <> "" Then
                    addressType.Country = New CountryType With {.IdentificationCode = New IdentificationCodeType With {.Value = rowItem.Item("BT55").ToString}}
                End If
                ' The finished address replaces any earlier one on the buyer party.
                xRech.AccountingCustomerParty.Party.PostalAddress = addressType
            End If

            '-----    'contact
            '‘Contact’)
            ' BT-56 BUYER CONTACT 	 Buyer G-A 
            ' BT-57! BUYER CONTACT Phone number	 Buyer G-A 
            ' BT-58! BUYER CONTACT Electronic Address	 Buyer G-A 
            If rowItem.Item("BT56").ToString <> "" OrElse
                        rowItem.Item("BT57").ToString <> "" OrElse
                            rowItem.Item("BT58").ToString <> "" Then
                ' Contact is created only when name, phone or e-mail exists, and each sub-element
                ' is filled only from non-empty text.
                Dim contact As New ContactType
                '‘Name’)
                'BT-56
                If rowItem.Item("BT56").ToString <> "" Then
                    contact.Name = New NameType With {.Value = rowItem.Item("BT56").ToString()}
                End If
                '‘Telephone’)
                'BT-57
                If rowItem.Item("BT57").ToString <> "" Then
                    contact.Telephone = New TelephoneType With {.Value = rowItem.Item("BT57").ToString()}
                End If
                '‘ElectronicMail’)
                'BT-58
                If rowItem.Item("BT58").ToString <> "" Then
                    contact.ElectronicMail = New ElectronicMailType With {.Value = rowItem.Item("BT58").ToString()}
                End If
                xRech.AccountingCustomerParty.Party.Contact = contact
            End If
        End If

        'Currency chodeType
        'document_currency_code
        If rowItem.Item("BT5").ToString <> "" Then
            ' Currency code comes from BT5, while every amount below is written with the fixed
            ' currency id "EUR".
            xRech.DocumentCurrencyCode = New DocumentCurrencyCodeType With {.Value = rowItem.Item("BT5").ToString}      '  BT-5 Currency in der Rechnung
        End If

        'BT-7. Tax Point Date
        If rowItem.Item("BT7").ToString() <> "" Then
            ' Tax point date is copied as the raw column value, like the other dates.
            xRech.TaxPointDate = New TaxPointDateType() With {.Value = rowItem.Item("BT7")}     '  BT-7 TAOPDATUM
        End If

        'BT-20 Payment terms 
        If rowItem.Item("BT20").ToString <> "" Then
            ' The payment terms note is BT20 with a line break appended.
            xRech.PaymentTerms = New Collection(Of PaymentTermsType) From {
                    New PaymentTermsType() With {
                        .Note = New Collection(Of NoteType) From {
                            New NoteType() With {
                                .Value = rowItem.Item("BT20") & vbNewLine   ' BT-20 PAYMETTERM
                            }
                        }
                    }
                }
        End If

        'BG-4. SELLER INFORMATION
        ' BT-27. Seller name 
        If rowItem.Item("BT27").ToString <> "" Then  'RegistrationName aus BUPA Name1 = EM

            ' The seller party, including address, tax schemes, legal entity and contact, is built
            ' only when BT27 is non-empty.
            xRech.AccountingSupplierParty = New SupplierPartyType() With {
                    .Party = New PartyType() With {
                            .PartyName = New Collection(Of PartyNameType) From {
                                New PartyNameType() With {
                                    .Name = New NameType() With {.Value = rowItem.Item("BT27").ToString}        ' BT-27 Seller Name
                                }
                            }
                        }
                 }

            'BT-43 Seller Email ID1
            If rowItem.Item("BT43").ToString <> "" Then
                ' BT43 serves twice: as the electronic endpoint here and as the contact e-mail
                ' further down.
                xRech.AccountingSupplierParty.Party.EndpointId = New EndpointIdType() With {.SchemeId = "EM", .Value = rowItem.Item("BT43").ToString}
            End If

            'BG-5 Seller postal address 
            Dim AddressType1 = New AddressType

            ' BT-35 Seller Adresse-Strasse und Hausnummer
            If rowItem.Item("BT35").ToString <> "" Then
                ' Street, city and postal code are each optional, but the address object is
                ' attached regardless.
                AddressType1.StreetName = New StreetNameType With {.Value = rowItem.Item("BT35").ToString}   'this is the street name
            End If

            'BT-37 Seller Adresse Ort
            If rowItem.Item("BT37").ToString <> "" Then
                AddressType1.CityName = New CityNameType With {.Value = rowItem.Item("BT37").ToString}
            End If

            'BT-38 Seller Postleitzahl 
            If rowItem.Item("BT38").ToString <> "" Then
                AddressType1.PostalZone = New PostalZoneType With {.Value = rowItem.Item("BT38").ToString}
            End If

            'BT-40 Seller Land 
            AddressType1.Country = New CountryType With {.IdentificationCode = New IdentificationCodeType With {.Value = rowItem.Item("BT40").ToString}}
            ' Country is set even when BT40 is empty, so the seller address always has a country
            ' element.
            xRech.AccountingSupplierParty.Party.PostalAddress = AddressType1

            'ACCOUNTING_SUPPLIER_PARTY
            'TAX_REPRESENTATIVE_PARTY ' PartyTaxScheme 
            'BT-31. SELLER VAT identifier	Bei Kleinunternehmen. USTIDNR und STEUERNR müssen leer sein
            'BT-32  SELLER TAX Register	Wenn PartyTaxScheme -> (TaxScheme) ID shema=YEST wird.
            If rowItem.Item("BT31").ToString() <> "" Or rowItem.Item("BT32").ToString <> "" Then
                ' Up to two tax scheme entries: BT31 under scheme "VAT" and BT32 under scheme
                ' "FC", in that order; with both empty none is added.
                Dim partyTaxSchemeTypeList = New Collection(Of PartyTaxSchemeType)
                If rowItem.Item("BT31").ToString() <> "" Then
                    partyTaxSchemeTypeList.Add(New PartyTaxSchemeType With {
                                    .CompanyId = New CompanyIdType With {.Value = rowItem.Item("BT31").ToString},        '  BT-31 STEUERNR
                                    .TaxScheme = New TaxSchemeType With {.Id = New IdType With {.Value = "VAT"}}
                          })
                End If
                'BT-32  SELLER TAX Register	.Item("BT32") wenn PartyTaxScheme -> (TaxScheme) ID shema=YEST wird.
                If rowItem.Item("BT32").ToString <> "" Then
                    partyTaxSchemeTypeList.Add(New PartyTaxSchemeType With {
                                    .CompanyId = New CompanyIdType With {.Value = rowItem.Item("BT32").ToString},         '  BT-32 USTIDNR Vat-ID,ESXXXXXXX
                                    .TaxScheme = New TaxSchemeType With {.Id = New IdType With {.Value = "FC"}}
                          })
                End If
                ' Assigned only inside the If, so a seller without either number has no
                ' PartyTaxScheme.
                xRech.AccountingSupplierParty.Party.PartyTaxScheme = partyTaxSchemeTypeList


            End If

            'ACCOUNTING_SUPPLIER_PARTY
            'PARTY_LEGAL_ENTITY
            xRech.AccountingSupplierParty.Party.PartyLegalEntity = New Collection(Of PartyLegalEntityType) From {
                New PartyLegalEntityType() With {
                    .RegistrationName = New RegistrationNameType() With {.Value = rowItem.Item("BT27").ToString}      ' BT-27 Registered name. Muss. 
                }
               }


            'SELLER CONTACT
            '‘Contact’)
            ' BT-41. Seller contact BT-42. Seller contact telephone number  BT-43. Seller contact email address Optional
            If rowItem.Item("BT41").ToString <> "" Then
                ' Seller contact hinges on BT41 alone; phone and e-mail are ignored when the
                ' contact name is empty.
                xRech.AccountingSupplierParty.Party.Contact = New ContactType With {
                    .Name = New NameType With {.Value = rowItem.Item("BT41").ToString()}
                }
                '‘Telephone’)
                'BT-42 Seller contact telephone number 
                If rowItem.Item("BT42").ToString <> "" Then
                    xRech.AccountingSupplierParty.Party.Contact.Telephone = New TelephoneType With {.Value = rowItem.Item("BT42").ToString()}

                End If

                '‘ElectronicMail’)
                ' BT-43 Seller contact email address 
                If rowItem.Item("BT43").ToString <> "" Then
                    ' Same BT43 value as the endpoint set above.
                    xRech.AccountingSupplierParty.Party.Contact.ElectronicMail = New ElectronicMailType With {.Value = rowItem.Item("BT43").ToString()}
                End If
            End If
        End If


        'BT-81 PAYMENT MEANS CODE
        xRech.PaymentMeans = New Collection(Of PaymentMeansType) From {
            New PaymentMeansType() With {
                .PaymentMeansCode = New PaymentMeansCodeType() With {.Value = rowItem.Item("BT81").ToString}       ' BT-81 Payment means. 58 SEPA payment
            }
        }

        'BT-83
        'NCHNUNG -> PAYMENT_MEANS -> PAYMENT_ID ‘.Item("BT83")’)
        If rowItem.Item("BT83").ToString <> "" Then
            ' Exactly one payment means entry exists, created with code BT81, so the later steps
            ' address it as index 0.
            xRech.PaymentMeans(0).PaymentId = New Collection(Of PaymentIdType) From {
                New PaymentIdType With {.Value = rowItem.Item("BT83").ToString}
                }
        End If

        'BT-84 IBAN CREDIT_TRANSFER	    VERBINDUNGSNUMMER
        '‘Payee Finance Account BT-84 Payment account identifier. IBAN
        If rowItem.Item("BT84").ToString <> "" Then
            ' The payee account is created only with an IBAN in BT84; the account name and branch
            ' id are added only inside that case.
            xRech.PaymentMeans(0).PayeeFinancialAccount = New FinancialAccountType() With {.Id = New IdType() With {.Value = rowItem.Item("BT84").ToString}}

            'BT-85 Payment account name
            If rowItem.Item("BT85").ToString <> "" Then
                xRech.PaymentMeans(0).PayeeFinancialAccount.Name = New NameType With {.Value = rowItem.Item("BT85").ToString}     ' BT-85 Payment account name
            End If
            'CREDIT_TRANSFER -> PAYEE_FINANCIAL_ACCOUNT -> FINANCIAL_INSTITUTION_BRANCH ‘ ID
            ' BT-86
            If rowItem.Item("BT86").ToString <> "" Then
                ' The branch id from BT86 goes under the account created just above.
                xRech.PaymentMeans(0).PayeeFinancialAccount.FinancialInstitutionBranch = New BranchType With {.Id = New IdType With {.Value = rowItem.Item("BT86").ToString}}
            End If
        End If


        '####################Add Allowance (BG-20) o Charge (BG-21)
        ' BG-20 Document level allowances 0..n A group of business terms providing information about allowances applicable to the entire invoice.
        ' BG-21 Document level charges 0..n A group of business terms providing information about charges applicable to the entire invoice.
        'Es gibt für mich reabatt oder Übertrag von Anzahlungen

        ' BT-92 Document level amount The total amount at document level without VAT.
        ' BT-96 Document level VAT rate The VAT rate, represented as percentage
        ' BT-97 ANMERKUNG Document level reason  ALLOWANCE_CHARGE_REASON

        Dim allowanceCharge As New Collection(Of AllowanceChargeType)
        ' Net total of all Abschlag rows; it becomes the document ChargeTotalAmount.
        Dim sumPosNettoAbschlag As Decimal    'TotalCharge is in Abschlag
        sumPosNettoAbschlag = 0      ' Summer Positionen Abschlag ohne Steuer
        ' stotalPreis gathers Abschlag plus item net amounts and becomes BT-109, the tax exclusive
        ' amount.
        stotalPreis = 0  ' Summe ALLE Preisanteile (Item+Abschlag) ohne Steuer

        'LINE_EXTENSION_AMOUNT  Die Summe aller Sachverhalte Abschlag und ITEMS

        For i = 0 To dtAbschlag.Rows.Count - 1
            ' Every Abschlag row becomes a document-level charge (ChargeIndicator "true") with its
            ' reason, the amount handed to c_format.to_decimal with 2, and its own VAT category
            ' and rate; there is no document-level allowance.
            allowanceCharge.Add(New AllowanceChargeType With {
                 .ChargeIndicator = New ChargeIndicatorType With {.Value = "true"},
                 .AllowanceChargeReason = New Collection(Of AllowanceChargeReasonType) From {
                    New AllowanceChargeReasonType With {.Value = dtAbschlag.Rows(i).Item("BT97").ToString}        '(1) BT-97 GRUND RaBatt, Anzahlung 
                 },
                .Amount = New AmountType With {
                            .CurrencyId = "EUR",
                            .Value = c_format.to_decimal(dtAbschlag.Rows(i).Item("BT92"), 2)
                        },
                   .TaxCategory = New Collection(Of TaxCategoryType) From {
                            New TaxCategoryType With {
                                .Id = New IdType With {.Value = dtAbschlag.Rows(i).Item("BT95")},   '(1) BT-95   USTART
                                .Percent = New PercentType With {
                                        .Value = c_format.to_decimal(dtAbschlag.Rows(i).Item("BT96"), 2)     '(1) BT-96  ProzAbschlag   BT-96    USTPROZ 
                                      },
                                 .TaxScheme = New TaxSchemeType With {.Id = New IdType() With {.Value = "VAT"}}
                                 }
                            }
            })
            ' Unlike the first pass, these sums add BT92 unconditionally for every row.
            sumPosNettoAbschlag = sumPosNettoAbschlag + dtAbschlag.Rows(i).Item("BT92")
            stotalPreis = stotalPreis + dtAbschlag.Rows(i).Item("BT92")
        Next

        'NCHNUNG -> ALLOWANCE_CHARGE

        If allowanceCharge.Count > 0 Then
            ' The collection is attached only when dtAbschlag has rows, so an invoice without
            ' Abschlag has no AllowanceCharge element.
            xRech.AllowanceCharge = allowanceCharge
        End If

        'Sum Items
        sumPosList = 0 'Summe Positionen ohne Steuer Items
        ' Second item pass: sumPosList now holds the item net total only (BT-106), while
        ' stotalPreis gains the same amounts on top of the Abschlag sum.
        For i = 0 To dtItem.Rows.Count - 1
            'LINE_EXTENSION_AMOUNT
            If dtItem.Rows(i).Item("BT131").ToString <> "" Then
                sumPosList = sumPosList + dtItem.Rows(i).Item("BT131")
                ' Example: items 170 plus Abschlag 30 leave sumPosList = 170 and stotalPreis =
                ' 200.
                stotalPreis = stotalPreis + dtItem.Rows(i).Item("BT131")
            End If
        Next

        'BG-23 Math for US
        sumUidList = 0  'sum IUst
        With dtBT116
            For i = 0 To .Rows.Count - 1
                ' Re-adds the per-group taxes stored by the first pass; the result equals the VAT
                ' total already checked against BruttoPreis.
                sumUidList = sumUidList + .Rows(i).Item("BT117")
            Next

            'TaxTotal
            'NCHNUNG -> TAX_TOTAL -> TAX_AMOUNT -> amount
            'BT-110 Invoice total VAT amount
            xRech.TaxTotal = New Collection(Of TaxTotalType) From {
                New TaxTotalType() With {
                    .TaxAmount = New TaxAmountType() With {
                       .CurrencyId = "EUR",
                       .Value = c_format.to_decimal(sumUidList, 2)        '(1) BT-110
                       }
                    }
                 }

            '(1)
            'TaxSubTotal Ueb,
            Dim xTaxSubTotal As Collection(Of TaxSubtotalType)
            ' One tax subtotal per breakdown row, in the order the groups were first met.
            xTaxSubTotal = New Collection(Of TaxSubtotalType)
            For i = 0 To .Rows.Count - 1
                drow = .Rows(i) ' assign current row to drow
                ' Category id and rate come from the group key, always under the "VAT" scheme.
                Dim xUstTaxCategory As New TaxCategoryType() With {
                        .Id = New IdType() With {.Value = drow.Item("BT118").ToString},                 '(3) BT-118 USTART 
                        .Percent = New PercentType() With {
                                .Value = c_format.to_decimal(drow.Item("BT119"), 2)                            '(4) USTPROZ BT-119
                                },
                        .TaxScheme = New TaxSchemeType() With {.Id = New IdType() With {.Value = "VAT"}}
                        }

                'NCHNUNG -> TAX_SUB_TOTAL -> TAX_CATEGORY -> TAX_EXEMPTION_REASON ‘Exemption Reason’)
                ' (6) BT-120 Umsatz  MWST ausgrund BT-120 	AUSGRUND
                If drow.Item("BT120").ToString <> "" Then
                    ' Exemption reason and code are attached only when the group row carries text
                    ' in BT120 or BT121.
                    xUstTaxCategory.TaxExemptionReason =
                        New Collection(Of TaxExemptionReasonType) From {New TaxExemptionReasonType With {.Value = drow.Item("BT120").ToString}}

                End If

                'NCHNUNG -> TAX_SUB_TOTAL -> TAX_CATEGORY -> TAX_EXEMPTION_REASON_CODE ‘Exemption Code’
                'BT-121 Umsatz MWST Ausgrundcode	AUSGRUNCODE
                If drow.Item("BT121").ToString <> "" Then
                    xUstTaxCategory.TaxExemptionReasonCode =
                                New TaxExemptionReasonCodeType With {.Value = drow.Item("BT121").ToString}
                End If
                ' Taxable amount is the group's BT116 and tax amount its BT117 as computed in the
                ' first pass.
                xTaxSubTotal.Add(New TaxSubtotalType With {
                    .TaxableAmount = New TaxableAmountType() With {.CurrencyId = "EUR", .Value = c_format.to_decimal(drow.Item("BT116"), 2)},     ' (1) Gesamtpreis BT-116 TaxableAmount
                    .TaxAmount = New TaxAmountType() With {.CurrencyId = "EUR", .Value = c_format.to_decimal(drow.Item("BT117"), 2)},
                    .TaxCategory = xUstTaxCategory
                    })
            Next
            ' The subtotals go on the single TaxTotal entry created above.
            xRech.TaxTotal(0).TaxSubtotal = xTaxSubTotal
            '-----------------------

            'stotalPreis = Summ Preis sin steuern.

            'BG-22 Document totals
            ' LEGAL_MONETARY_TOTAL
            ' Betrag exkl. MwSt. BT-109  PSUMNOTAX
            xRech.LegalMonetaryTotal = New MonetaryTotalType With {
                 .LineExtensionAmount = New LineExtensionAmountType With {
                                    .CurrencyId = "EUR",
                                    .Value = c_format.to_decimal(sumPosList, 2)           '  BT-106 LINE_EXTENSION_AMOUNT  Sum of Invoice line net amount
                                    },
                 .TaxExclusiveAmount = New TaxExclusiveAmountType With {
                                     .CurrencyId = "EUR",
                                     .Value = c_format.to_decimal(stotalPreis, 2)          '  BT-109 TAX_EXCLUSIVE_AMOUNT  Invoice total amount without VAT
                                     },
                 .TaxInclusiveAmount = New TaxInclusiveAmountType With {
                                    .CurrencyId = "EUR",
                                    .Value = c_format.to_decimal(stotalPreis + sumUidList, 2)          '  BT-112 TAX_INCLUSIVE_AMOUNT   Invoice total amount with VAT
                                    },
                 .AllowanceTotalAmount = New AllowanceTotalAmountType With {
                                    .CurrencyId = "EUR",
                                    .Value = c_format.to_decimal(0, 2)                   'Sum Allowance
                                    },
                 .ChargeTotalAmount = New ChargeTotalAmountType With {
                                    .CurrencyId = "EUR",
                                     .Value = c_format.to_decimal(sumPosNettoAbschlag, 2)                  ' Sume Zurveil Anzahlung/Abschlag
                                     },
                .PrepaidAmount = New PrepaidAmountType With {
                                    .CurrencyId = "EUR",
                                    .Value = c_format.to_decimal(0, 2)                   '  BT-113   PBEZAHLT
                                    },
                .PayableAmount = New PayableAmountType With {
                                    .CurrencyId = "EUR",
                                     .Value = c_format.to_decimal(stotalPreis + sumUidList, 2)              '  BT-115 Brutto . PAMOTMT
                                     }
                               }
        End With

        'INVOICE_LINE       ERSTELLUNG DER ZEILENARTIKEL
        Dim xInvoicelineList As New Collection(Of InvoiceLineType)

        ' One invoice line per dtItem row, numbered 1, 2, 3… in row order as BT-126.
        For i = 0 To dtItem.Rows.Count - 1
            drow = dtItem.Rows(i)
            ' Quantity defaults to 1 when BT129 is empty.
            Dim ars As Decimal = c_format.to_decimal(1, 2)     'The invoiced quantity. BG-25 BT-129 
            If drow.Item("BT129").ToString <> "" Then
                ars = drow.Item("BT129")     'Für Menge BT-129  Invoiced quantity
                ' The quantity is rewritten as text with at least two decimals and parsed back, so
                ' the Decimal keeps that scale. InStr is 1-based: "3" gets the current culture's
                ' separator plus "00", and with "." as separator "2.5" (separator at position 2 of
                ' length 3) gets one "0" to become "2.50".
                Dim arss As String = ars.ToString("G29")
                Dim pos = InStr(arss, Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)   'find .
                If pos = 0 Then
                    arss = arss & Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & "00"
                ElseIf pos = arss.Length - 1 Then
                    arss = arss & "0"
                End If
                ' Assigning the string back converts it with the current culture, the same culture
                ' that supplied the separator above.
                ars = arss
            End If
            ' An empty BT131 gives a line amount of 0 here, while such a line added nothing to the
            ' sums above.
            xInvoicelineList.Add(New InvoiceLineType With {
                    .Id = New IdType With {.Value = CStr(i + 1)},          ' BT-126 A unique identifier for this line in the opriginal invoice.
                    .InvoicedQuantity = New InvoicedQuantityType() With {
                                .UnitCode = drow.Item("BT130").ToString,        '  BT-130 Unit of measure
                                .Value = ars
                                },
                    .LineExtensionAmount = New LineExtensionAmountType With {
                            .CurrencyId = "EUR",
                            .Value = c_format.to_decimal(IIf(drow.Item("BT131").ToString = "", 0, drow.Item("BT131")), 2) ' BT-131 The total amount without VAT.        = LINEEXTENSIONAMOUNT
                    }
                 })

            'INVOICE_LINE_ALLOWANCE_CHARGE
            'Date Abschlag und rabatt
            allowanceCharge = New Collection(Of AllowanceChargeType)

            ' BT-138 Invoice line allowance rate
            ' BT-136 Invoice line allowance amount
            ' BT-139 Invoice line allowance reason
            If drow.Item("BT139").ToString <> "" AndAlso drow.Item("BT136").ToString <> "" Then
                ' A line allowance (ChargeIndicator "false") is added only when both reason BT139
                ' and amount BT136 are present. The base amount is net plus allowance, e.g. net 90
                ' with allowance 10 gives a base of 100.
                allowanceCharge.Add(New AllowanceChargeType() With {
                    .ChargeIndicator = New ChargeIndicatorType() With {.Value = "false"},
                    .AllowanceChargeReason = New Collection(Of AllowanceChargeReasonType) From {
                        New AllowanceChargeReasonType With {
                        .Value = drow.Item("BT139")   'BT-139
                        }
                    },
                    .MultiplierFactorNumeric = New MultiplierFactorNumericType() With {.Value = drow.Item("BT138")}, 'BT-138 allowance rate
                    .Amount = New AmountType With {
                        .CurrencyId = "EUR",
                        .Value = c_format.to_decimal(drow.Item("BT136"), 2)     'Amount of Allowance 
                        },
                    .BaseAmount = New BaseAmountType With {            'Summe of charge base amount 
                        .CurrencyId = "EUR",
                        .Value = c_format.to_decimal(drow.Item("BT131") + drow.Item("BT136"), 2)     'Base amount of Allowance 
                        }
                    })
            End If

            '###########################################################
            ' Line Allowances -> AMOUNT ‘Amount’)
            ' Line Allowances -> BASE_AMOUNT ‘Invoice line tax amount’)
            ' Line Allowances -> ALLOWANCE_CHARGE_REASON ‘Reason for allowance’)
            '    ‘AllowanceCharge’)
            ' INVOICE_LINE_ALLOWANCE_CHARGE
            ' charge_indicator = false und die value = true wird der Rabbatt von den Value produziert.

            ' Line Charges - > ALLOWANCE_CHARGE_REASON ‘Reason for charge’
            ' Line Charges - > AMOUNT ‘Amount’)
            'charge_indicator = true sig of monto

            If drow.Item("BT144").ToString <> "" AndAlso drow.Item("BT141").ToString <> "" Then
                ' A line charge needs both reason BT144 and amount BT141; it carries no rate or
                ' base amount.
                allowanceCharge.Add(New AllowanceChargeType With {
                        .ChargeIndicator = New ChargeIndicatorType With {.Value = "true"},
                         .AllowanceChargeReason = New Collection(Of AllowanceChargeReasonType) From {
                            New AllowanceChargeReasonType With {.Value = drow.Item("BT144")}    'AnmArtikelabschlag Anmerkung  Invoice line charge reason
                         },
                            .Amount = New AmountType With {
                                .CurrencyId = "EUR",
                                .Value = c_format.to_decimal(drow.Item("BT141"), 2)        'Invoiceline charge amount  Artikelabschlag ArtikelaschlagSumme. 
                            }
                        })

            End If

            'Line Allowances Charges
            If allowanceCharge.Count > 0 Then
                ' Count - 1 is the line added at the top of this iteration; a new collection is
                ' created for each line, so lines never share allowance entries.
                xInvoicelineList(xInvoicelineList.Count - 1).AllowanceCharge = allowanceCharge
            End If
            '--------------------------------------------------------------------------------------================================================


            ' BT-146 NETTO	PINNOHNESTEUER

            '(2)

            If drow.Item("BT146").ToString <> "" Then
                ' The unit price element exists only when BT146 has text.
                xInvoicelineList(xInvoicelineList.Count - 1).Price = New PriceType With {
                       .PriceAmount = New PriceAmountType With {.CurrencyId = "EUR", .Value = c_format.to_decimal(IIf(drow.Item("BT146").ToString = "", 0, drow.Item("BT146")), 2)}
                       }
            End If

            'ITEM	'Item Description	Produktbeschreibung	Spezifische Informationen über das ausgelieferte Produkt
            'ITEM	'Item Name	Kurzbezeichnung oder Name des ausgelieferten Produkts
            'ITEM	'Seller's Item Identifier	Artikelnummer	Eindeutige Nummer des Produkts
            'Invoiceline ITEM -> CLASSIFIED_TAX_CATEGORY -> ID

            'BT-152 Invoice line VAT rate

            'NCHNUNG -> INVOICE_LINE ‘ITEM’)
            'INVOICE_LINE_ITEM
            If drow.Item("BT154").ToString <> "" OrElse drow.Item("BT153").ToString <> "" OrElse
                    drow.Item("BT155").ToString <> "" OrElse drow.Item("BT152").ToString <> "" Then
                ' The item element is created only when name, description, seller id or VAT rate
                ' exists, and each sub-element is filled only from its own non-empty column.
                xInvoicelineList(xInvoicelineList.Count - 1).Item = New ItemType
                'NCHNUNG -> INVOICE_LINE -> ITEM ‘Description’)
                If drow.Item("BT154").ToString <> "" Then
                    xInvoicelineList(xInvoicelineList.Count - 1).Item.Description = New Collection(Of DescriptionType) From {
                            New DescriptionType() With {.Value = drow.Item("BT154").ToString}
                          }
                End If
                'NCHNUNG -> INVOICE_LINE -> ITEM ‘Name’)
                If drow.Item("BT153").ToString <> "" Then
                    xInvoicelineList(xInvoicelineList.Count - 1).Item.Name = New NameType() With {.Value = drow.Item("BT153").ToString}
                End If
                'NCHNUNG -> INVOICE_LINE -> ITEM -> SELLER_ITEM_IDENTIFICATION ‘ID’)
                If drow.Item("BT155").ToString <> "" Then
                    xInvoicelineList(xInvoicelineList.Count - 1).Item.SellersItemIdentification = New ItemIdentificationType() With {
                        .Id = New IdType() With {.Value = drow.Item("BT155").ToString}
                       }
                End If

                'NCHNUNG -> INVOICE_LINE -> ITEM -> CLASSIFIED_TAX_CATEGORY
                'NCHNUNG -> INVOICE_LINE -> ITEM -> CLASSIFIED_TAX_CATEGORY  -> ID ‘Invoiced Item VAT Category code’)
                'BT-151 Invoiced item VAT category code
                'NCHNUNG -> INVOICE_LINE -> ITEM -> CLASSIFIED_TAX_CATEGORY  -> PERCENT 'Invoiced Item VAT rate’)
                If drow.Item("BT152").ToString <> "" Then
                    ' The classified tax category needs a rate in BT152 and then takes its id from
                    ' BT151, which is not checked for text.
                    xInvoicelineList(xInvoicelineList.Count - 1).Item.ClassifiedTaxCategory = New Collection(Of TaxCategoryType) From {
                        New TaxCategoryType() With {
                            .Id = New IdType() With {.Value = drow.Item("BT151").ToString},
                            .Percent = New PercentType() With {.Value = drow.Item("BT152")},
                            .TaxScheme = New TaxSchemeType() With {.Id = New IdType() With {.Value = "VAT"}}
                        }
                    }
                End If
            End If 'Item
        Next

        ' All lines are assigned in one step after the loop.
        xRech.InvoiceLine = xInvoicelineList

        '*********************
        ' Part Enviar XML
        '********************

        ' Creación XmlSerializerNamespaces
        Dim NSList As New System.Xml.Serialization.XmlSerializerNamespaces
        'namespace
        NSList.Add("ubl", "urn:oasis:names:specification:ubl:schema:xsd:Invoice-2")
        ' Prefixes given to the serializer decide how the namespaces appear in the written file;
        ' the cac, cbc, ext, qdt, udt and ccts-cct prefixes are added next to the schemas below.
        NSList.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")

        ' Creación XmlSchemaSet
        Dim XSchemaSet As New XmlSchemaSet
        ' Schema paths are relative, so they resolve against the process's current directory,
        ' which must contain the UblXSD folder; the main invoice schema is added with a null
        ' target namespace, meaning it is taken from the file.
        XSchemaSet.Add(Nothing, "UblXSD\maindoc\UBL-invoice-2.1.xsd")
        XSchemaSet.Add("urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2", "UblXSD\common\UBL-CommonAggregateComponents-2.1.xsd")
        NSList.Add("cac", "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")

        XSchemaSet.Add("urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", "UblXSD\common\UBL-CommonBasicComponents-2.1.xsd")
        NSList.Add("cbc", "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")

        XSchemaSet.Add("urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2", "UblXSD\common\UBL-CommonExtensionComponents-2.1.xsd")
        NSList.Add("ext", "urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2")

        XSchemaSet.Add("urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", "UblXSD\common\UBL-CommonBasicComponents-2.1.xsd")
        NSList.Add("cbc", "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")

        XSchemaSet.Add("urn:oasis:names:specification:ubl:schema:xsd:QualifiedDataTypes-2", "UblXSD\common\UBL-QualifiedDataTypes-2.1.xsd")
        NSList.Add("qdt", "urn:oasis:names:specification:ubl:schema:xsd:QualifiedDataTypes-2")

        XSchemaSet.Add("urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2", "UblXSD\common\UBL-UnqualifiedDataTypes-2.1.xsd")
        NSList.Add("udt", "urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2")

        XSchemaSet.Add("urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2", "UblXSD\common\UBL-UnqualifiedDataTypes-2.1.xsd")
        NSList.Add("udt", "urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2")

        XSchemaSet.Add("urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2", "UblXSD\common\CCTS_CCT_SchemaModule-2.1.xsd")
        NSList.Add("ccts-cct", "urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2")

        XSchemaSet.Add("urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2", "UblXSD\common\UBL-UnqualifiedDataTypes-2.1.xsd")
        NSList.Add("udt", "urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2")

        XSchemaSet.Add("urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", "UblXSD\common\UBL-CommonBasicComponents-2.1.xsd")
        XSchemaSet.Add("urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2", "UblXSD\common\UBL-ExtensionContentDataType-2.1.xsd")

        ' Compile builds the set once all schemas are added; the reader settings below then use
        ' the compiled set.
        XSchemaSet.Compile()

        ' Creación XmlSerializer
        Dim serializer As New XmlSerializer(GetType(InvoiceType))
        ' The file at OutFile is created or replaced with the serialized invoice.
        Using writer As New StreamWriter(OutFile)
            serializer.Serialize(writer, xRech, NSList)
        End Using

        ' Valida el archivo XML cargado con el esquema XSD cargado. 
        ' La validación se inicia agregando un controlador del 
        ' evento ValidationEventHandler a los objetos XmlReaderSettings. 
        ' El archivo XML se carga comprobando con el esquema XSD en 
        ' los valores de XmlReaderSettings. 
        ' El objeto XmlReader se usa para recorrer el árbol de documentos. 
        Dim Settings As XmlReaderSettings = New XmlReaderSettings
        ' Validation happens while reading: the reader checks the written file against the schema
        ' set and reports through the handler instead of throwing.
        Settings.Schemas = XSchemaSet
        Settings.ValidationType = ValidationType.Schema
        AddHandler Settings.ValidationEventHandler, AddressOf booksSettingsValidationEventHandler

        ' Both collectors are cleared here, just before the read loop, so they reflect only this
        ' file.
        warSepa = ""
        errSepa = ""
        ' The empty loop reads the whole document; each Read step is what triggers schema checks
        ' and handler calls.
        Using reader As XmlReader = XmlReader.Create(OutFile, Settings)
            While (reader.Read())
            End While
        End Using


        ' Any XSD error stops processing with 9, and the remote validator is then not contacted.
        If errSepa = "" Then
            'xmlrechnung schemavalidator
            Dim strLX As String = ""
            Dim strMsgSV As String = ""
            ' This local shares the field's name; it is filled ByRef by validateXrechnung and
            ' copied to the field below.
            Dim retHtmlFile As String = ""


            ' Remote validation needs both a service URL and the "BB" project; otherwise both
            ' paths stay empty and the result is decided by errSepa alone.
            If urlService <> "" Then
                If NameProject = "BB" Then
                    Call validateXrechnung(OutFile, strLX, retHtmlFile)
                End If
            End If

            ' Both public result fields are overwritten on every run that gets this far, even with
            ' empty values.
            Me.retHtmlFile = retHtmlFile
            Me.retXMLFile = strLX

            ' With no report XML the message is errSepa, which is empty after a clean schema check
            ' but holds the service message when validateXrechnung failed, so a failed call
            ' returns 8.
            If strLX = "" Then
                strMsgSV = errSepa
            Else
                ' The report is scanned for every element whose local name is "message", at any
                ' depth and in any namespace.
                Dim xDocumSV As XDocument = XDocument.Load(strLX)

                For Each errorElementSV As XElement In xDocumSV.Descendants()
                    If errorElementSV.Name.LocalName = "message" Then
                        Dim ATTSV = errorElementSV.Attribute("level")
                        ' Missing level or xpathLocation attributes give empty text instead of
                        ' failing.
                        Dim levelSV As String = If(ATTSV IsNot Nothing, ATTSV.Value, "")
                        Dim locationSV = errorElementSV.Attribute("xpathLocation")
                        Dim pathSV As String = If(locationSV IsNot Nothing, locationSV.Value, "")
                        ' Messages are separated by a blank line, each as "level: text" followed
                        ' by a tab-indented "Path:" line.
                        strMsgSV = strMsgSV & IIf(strMsgSV = "", "", vbNewLine & vbNewLine) _
                        & levelSV & ": " & errorElementSV.Value & vbNewLine & vbTab & vbTab & "Path: " & pathSV
                    End If
                Next
                ' The joined report text replaces errSepa so the caller can show it.
                errSepa = strMsgSV
            End If

            ' Success means no XSD error and no message element in the report, or no report was
            ' requested.
            If strMsgSV = "" Then
                'Erfolgreich fertig
                Return 1
            Else
                Return 8
            End If
        Else
            Return 9
        End If
    End Function

    ''' <summary>
    ''' Maps the file extension, case-insensitively, to a MIME type for pdf, xlsx, csv, jpeg/jpg and
    ''' png, and returns "" for anything else; GenXML treats "" as a rejected attachment.
    ''' </summary>
    Public Function GetMimeType(ByVal file As String) As String
        Const mimeUnknown = ""
        Const mimeApplication = "application/"
        Const mimeText = "text/"
        Const mimeImage = "image/"

        ' GetExtension includes the dot, so Mid from position 2 drops it: "Report.PDF" gives "pdf"
        ' and then "application/pdf"; a file without an extension gives "" and falls to Case Else.
        Dim Extension As String = Mid(Path.GetExtension(file).ToLower(), 2)

        Select Case Extension

            Case "pdf"
                ' The pdf, csv and png types are built by joining the prefix and the extension,
                ' e.g. "csv" → "text/csv".
                Return mimeApplication + Extension

            Case "xlsx"
                Return "application/vnd.openxmlformats-officedocument.spreadsheetml.sheet"

            Case "csv"
                Return mimeText + Extension

            Case "jpeg", "jpg"
                Return "image/jpeg"

            Case "png"
                Return mimeImage + Extension

            Case Else
                Return mimeUnknown

        End Select

    End Function

    '==== Validation Event handler ======
    Private Sub booksSettingsValidationEventHandler(ByVal sender As Object, ByVal e As ValidationEventArgs)
        ' Hooked to the validating reader in GenXML; each event appends a line break and the
        ' message, so non-empty errSepa and warSepa always start with a line break.
        Select Case e.Severity
            Case XmlSeverityType.Error
                ' Only errors decide the result; warnings are collected but never checked by
                ' GenXML.
                errSepa = errSepa & vbNewLine & e.Message
            Case XmlSeverityType.Warning
                warSepa = warSepa & vbNewLine & e.Message
        End Select
    End Sub

    ''' <summary>
    ''' Uploads the XML file to the service, writes the returned base64 zip next to the file, and
    ''' extracts its .xml and .html entries into that folder, handing their paths back through the
    ''' ByRef parameters. On failure it leaves the parameters untouched and puts the service message
    ''' in errSepa.
    ''' </summary>
    Private Sub validateXrechnung(ByVal pFilePath As String, ByRef retFileXML As String, ByRef retFileHtml As String)

        ' Starts with Success False, so any path that fails to fill the response counts as failure
        ' below.
        Dim defServiceResponse As New ServiceResponse(Of String)
        ' The zip takes the XML's name with a .zip extension in the same folder, replacing any
        ' file of that name.
        Dim pFileValidateZip As String = Path.ChangeExtension(pFilePath, "zip")

        Dim pFileValidateS As String = urlService & "/api/XRechnung"

        ' The client allows five minutes before the request is cancelled, which surfaces as the
        ' TaskCanceledException handled below.
        Dim http As New HttpClient
        http.Timeout = TimeSpan.FromMinutes(5)

        ' Header pFileValidateS
        Dim hederName As String = "NgApi-Metadata"
        Dim hederStr As String = ""

        ' The metadata header carries the physical address of the first interface returned that is
        ' up and not loopback; it stays empty when no such interface exists.
        Dim MacAddress = ""
        For Each NetWk As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
            If NetWk.OperationalStatus = OperationalStatus.Up AndAlso Not NetWk.NetworkInterfaceType = NetworkInterfaceType.Loopback Then
                MacAddress = NetWk.GetPhysicalAddress.ToString
                Exit For
            End If
        Next

        ' Name of the process's entry assembly, sent as AppName in the metadata header.
        Dim appName As String = Assembly.GetEntryAssembly().GetName().Name
        Dim dictHeders As New Dictionary(Of String, String) From
            {{"UserName", UserName}, {"DeviceID", MacAddress}, {"AppName", appName}, {"Action", "Xrech Validation"}}
        ' The metadata header value is the JSON object with UserName, DeviceID, AppName and
        ' Action.
        hederStr = JsonConvert.SerializeObject(dictHeders)


        ' Case-insensitive matching lets the service's camel-case JSON fill the Pascal-case
        ' properties of ServiceResponse.
        Dim jsonOptions = New JsonSerializerOptions With {
                .PropertyNamingPolicy = JsonNamingPolicy.CamelCase,
                .PropertyNameCaseInsensitive = True
            }

        Try
            ' The login runs inside the Try, so its failures land in the catches below;
            ' Task.Result wraps them in AggregateException, which reaches the general catch as
            ' CLI05. A failed login that returns "" still sends a "Bearer " header.
            Dim login_token = getLoginToken("YOUR_USER", "YOUR_PASSWORD", "XRECH")

            'Add Header
            http.DefaultRequestHeaders.Add(hederName, hederStr)
            ' Headers are added to the client's defaults, so they go with the single request this
            ' client sends.
            http.DefaultRequestHeaders.Add("Authorization", "Bearer " & login_token)

            Using multipartContent = New MultipartFormDataContent()
                ' Agrega el archivo XML
                Using fileStream = New FileStream(pFilePath, FileMode.Open, FileAccess.Read)
                    Using fileContent = New StreamContent(fileStream)
                        fileContent.Headers.ContentType = New MediaTypeHeaderValue("application/xml")
                        multipartContent.Add(fileContent, "xmlFile", Path.GetFileName(pFilePath))

                        ' Envía la petición usando el HTTP client normal
                        Dim sendResponse = http.PostAsync($"{pFileValidateS}/Validate", multipartContent).GetAwaiter().GetResult()
                        Dim jsonResponse = sendResponse.Content.ReadAsStringAsync().GetAwaiter().GetResult()

                        If sendResponse.IsSuccessStatusCode Then
                            ' On success the whole response, including Success and Data, comes
                            ' from the service's JSON.
                            defServiceResponse = System.Text.Json.JsonSerializer.Deserialize(Of ServiceResponse(Of String))(jsonResponse, jsonOptions)
                        Else
                            Try
                                ' For a failing status the service's own message and code are
                                ' kept; if that body cannot be parsed, CLI02 with the HTTP status
                                ' and raw body is used instead.
                                Dim errorResponse = System.Text.Json.JsonSerializer.Deserialize(Of ServiceResponse(Of String))(jsonResponse, jsonOptions)
                                defServiceResponse.Success = False
                                defServiceResponse.Message = errorResponse.Message
                                defServiceResponse.ErrorCode = errorResponse.ErrorCode
                            Catch ex As Exception
                                defServiceResponse.Success = False
                                defServiceResponse.Message = $"HTTP {sendResponse.StatusCode}: {jsonResponse}"
                                defServiceResponse.ErrorCode = "CLI02"
                            End Try
                        End If
                    End Using
                End Using
            End Using

        Catch httpEx As HttpRequestException
            ' Network failures (CLI03), timeouts (CLI04) and any other exception (CLI05) all leave
            ' Success False and go to errSepa below.
            defServiceResponse.Success = False
            defServiceResponse.Message = $"Network error: {httpEx.Message}"
            defServiceResponse.ErrorCode = "CLI03"
        Catch timeoutEx As TaskCanceledException
            defServiceResponse.Success = False
            defServiceResponse.Message = "Request timeout"
            defServiceResponse.ErrorCode = "CLI04"
        Catch ex As Exception
            defServiceResponse.Success = False
            defServiceResponse.Message = $"Unexpected error: {ex.Message}"
            defServiceResponse.ErrorCode = "CLI05"
        Finally
            ' The client is disposed on every path, success or exception.
            http.Dispose()
        End Try

        If defServiceResponse.Success Then
            ' Data holds the zip as base64; it is decoded and written to disk before extraction.
            Dim pFileZipBs64 As Byte() = Convert.FromBase64String(defServiceResponse.Data)
            File.WriteAllBytes(pFileValidateZip, pFileZipBs64)

            Dim zipFolder As String = Path.GetDirectoryName(pFileValidateZip)
            Dim zip As ZipArchive = ZipFile.OpenRead(pFileValidateZip)
            Try
                ' Entries are matched by their exact lowercase extension; when several .xml or
                ' .html entries exist, the last one extracted is the path returned.
                For ii As Integer = 0 To zip.Entries.Count - 1
                    If Path.GetExtension(zip.Entries(ii).FullName) = ".xml" Then
                        ' Target paths join the zip's folder and the entry's stored name, and an
                        ' entry whose resolved path falls outside that folder is skipped and not
                        ' returned.
                        Dim targetXml As String = zipFolder & "\" & zip.Entries(ii).FullName
                        If IsInsideFolder(zipFolder, targetXml) Then
                            retFileXML = targetXml
                            ' ExtractToFile with overwrite replaces a target that already exists,
                            ' for example from an earlier run.
                            zip.Entries(ii).ExtractToFile(retFileXML, True)
                        End If
                    End If
                    ' The .html report follows the same folder check and overwrite rule as the
                    ' .xml entry.
                    If Path.GetExtension(zip.Entries(ii).FullName) = ".html" Then
                        Dim targetHtml As String = zipFolder & "\" & zip.Entries(ii).FullName
                        If IsInsideFolder(zipFolder, targetHtml) Then
                            retFileHtml = targetHtml
                            zip.Entries(ii).ExtractToFile(retFileHtml, True)
                        End If
                    End If
                Next
            Finally
                ' The archive is closed before the delete, since the file cannot be deleted while
                ' the archive still holds it open; the Finally removes the zip even when an
                ' extraction throws.
                zip.Dispose()
                Call File.Delete(pFileValidateZip)
            End Try
        Else
            ' On failure only the message text, without the error code, reaches errSepa, which
            ' GenXML then returns as result 8.
            errSepa = defServiceResponse.Message
        End If

    End Sub


    ''' <summary>
    ''' Tests by prefix whether pFile, after full path resolution, lies under pFolder, ignoring
    ''' case.
    ''' </summary>
    Private Shared Function IsInsideFolder(ByVal pFolder As String, ByVal pFile As String) As Boolean
        ' The trailing separator keeps sibling folders with a shared prefix apart: for folder
        ' C:\out, C:\outer\a.xml does not start with C:\out\ and is rejected, while
        ' C:\out\sub\a.xml passes.
        Dim baseFull As String = Path.GetFullPath(pFolder & "\")
        Dim fileFull As String = Path.GetFullPath(pFile)
        Return fileFull.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Posts the credentials as JSON to the service's login endpoint and returns the "token" value
    ''' from the reply, or "" when the status is not successful.
    ''' </summary>
    Private Function getLoginToken(ByVal pUserName As String, ByVal pPsw As String, Optional pAppName As String = "NG") As String
        Dim ret = ""
        'call xrechnung action login 
        Dim loginUrl As String = urlService & "/api/Service/Login"
        ' The JSON property names are UserName, psw and AppName, exactly as written in the
        ' anonymous type.
        Dim jsonString As String = JsonConvert.SerializeObject(New With {
                .UserName = pUserName,
                .psw = pPsw,
                .AppName = pAppName}
                )

        Dim jsonContent As New StringContent(jsonString, Encoding.UTF8, "application/json")
        ' Send POST request
        Using client As New HttpClient()
            ' Blocks on the POST with .Result; a network failure surfaces as an AggregateException
            ' to the caller.
            Using response As HttpResponseMessage = client.PostAsync(loginUrl, jsonContent).Result

                If response.IsSuccessStatusCode Then
                    Dim responseString As String = response.Content.ReadAsStringAsync().Result
                    Dim responseObject As Dictionary(Of String, String) = JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(responseString)
                    ' The reply must be a flat JSON object with a "token" key; a missing key
                    ' throws KeyNotFoundException to the caller.
                    ret = responseObject("token")
                Else
                    ' A failed login is only written to the console, and the caller receives "".
                    Console.WriteLine("Login failed: " & response.StatusCode)
                End If
            End Using
        End Using
        Return ret
    End Function
End Class

End Namespace
