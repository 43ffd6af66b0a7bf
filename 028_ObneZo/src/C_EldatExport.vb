' Builds a JSON export document for one purchase head, made from four stored-procedure results,
' and writes it to a timestamped file. Create_Holzbereitstellung loads the tables, then hands
' their rows to the Fill_* builders, which turn them into one nested object tree. Every builder
' reads columns through GetValue and GetStringValue, so a missing column, DBNull and an empty
' string all become Nothing or "". The serializer then leaves out Nothing properties, and this is
' how empty database fields disappear from the output.
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports DorlaVex
Imports GalleZa
Imports LanreTo

''' <summary>Erstellt die JSON-Datei für den ELDAT Export. Holzübernahmedokument</summary>
Public Class C_EldatExport
    ''' <summary> Primary key des Einkaufskopfes - Verwendeter Kopf </summary>
    Private ReadOnly IdBM_Kopf As Integer
    ''' <summary>
    ''' Backing field for PathExport. The constructor fills it from the app setting, and a caller
    ''' may override it before Create_Holzbereitstellung, which reads it only when the file is
    ''' written.
    ''' </summary>
    Private _ExportPath As String = ""
    Property PathExport As String
        Get
            Return _ExportPath
        End Get
        Set
            _ExportPath = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the head key that all four stored-procedure calls filter on, and resolves the default
    ''' export folder once from the configuration.
    ''' </summary>
    Sub New(pIdBM_Kopf As Integer)

        IdBM_Kopf = pIdBM_Kopf
        ' The setting value is passed through C_format.PathEnviroVariables before it is stored. An
        ' empty result later sends the file to the Windows temp folder.
        _ExportPath = C_format.PathEnviroVariables(C_AppSettings.GetAppSettings(Of String)("PFAD_ELDAT_SMART"))

    End Sub

    ''' <summary>
    ''' Converts the GetValue result to text and turns Nothing into "". The many `= ""` checks in
    ''' this class therefore treat a missing column, DBNull and empty text the same way.
    ''' </summary>
    Private Shared Function GetStringValue(dr As DataRow, strFieldName As String) As String
        Dim vvWert = GetValue(dr, strFieldName)
        If vvWert Is Nothing Then
            Return ""
        End If
        Return vvWert.ToString()
    End Function

    Private Shared Function ToNullableDouble(value As Object) As Double?
        If value Is Nothing OrElse DBNull.Value.Equals(value) Then
            Return Nothing
        End If
        Return Convert.ToDouble(value)
    End Function

    ''' <summary> Gibt einen Wert zurück </summary>
    Private Shared Function GetValue(dr As DataRow, strFieldName As String, strFormat As String) As Object

        ' Stays Nothing in each early-exit case below, so callers get Nothing for a missing
        ' column, DBNull, or a value whose text is empty.
        Dim objWert As Object = Nothing

        'häufiges Problem für die Tester
        If dr.Table.Columns.Contains(strFieldName) = False Then
            Return objWert
        End If

        'von einer Maske kommt "auch" "DBNULL" de Wert ist genau wie Nothing
        If DBNull.Value.Equals(dr(strFieldName)) Then
            Return objWert
        End If

        ' An empty string counts as no value, so "" columns are omitted from the JSON the same way
        ' as NULL.
        If String.IsNullOrEmpty(dr(strFieldName).ToString()) Then
            Return objWert
        End If

        ' The branch is chosen by the .NET type name of the column, such as "String" or
        ' "DateTime". Any name not listed keeps the raw cell value.
        Dim vType = dr.Table.Columns(strFieldName).DataType.Name

        Select Case vType

            Case "Boolen"
                objWert = CBool(dr(strFieldName))

            Case "DateTime", "Date"
                ' Dates leave here as text. In this custom format, T and Z are copied as literal
                ' characters, and no time-zone conversion happens.
                objWert = CDate(dr(strFieldName)).ToString("yyyy-MM-ddTHH:mm:ssZ")

            Case "String"
                objWert = dr(strFieldName).ToString

            Case Else
                objWert = dr(strFieldName)

        End Select

        Return objWert

    End Function

    ''' <summary>
    ''' The overload used everywhere in this class. It passes an empty format, which the
    ''' three-argument version never reads.
    ''' </summary>
    Private Shared Function GetValue(dr As DataRow, strFieldName As String) As Object
        Dim objWert = GetValue(dr, strFieldName, "")
        Return objWert
    End Function

    ''' <summary>
    ''' Runs the whole export and returns the full file name, or Nothing after any error message.
    ''' The first three result sets must each have at least one row; the EUDR set may be empty. Only
    ''' row 0 of the summary table feeds the document header, status and delivery data.
    ''' </summary>
    Function Create_Holzbereitstellung() As String

        'export
        Dim strName As String = ""

        'SQL - Stored procedure - die Zusammenfassung
        Dim vSQLsp = C_Optionen.GetText("SQLspBMEldatDoc")
        ' Each stored-procedure name can be overridden through options and falls back to a
        ' built-in default when the option is empty. The same pattern repeats for the other three
        ' calls.
        If vSQLsp = "" Then vSQLsp = "wfp_BM_KOPF_ELDAT_EXPORT_DOKUMENT"

        Dim dt As New DataTable

        Try
            ' All four calls pass the head id, the current user and the current ACL id as Int32
            ' parameters.
            dt = C_Data.Table(vSQLsp, C_Data.ParBindInt32("pID_KOPF", IdBM_Kopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & "SQL Cust Stored procedure [" & vSQLsp & "]" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical + ucMssgBoxTyp.OK)
            ' Exit Function in a String function returns Nothing, which the caller has to treat as
            ' failure.
            Exit Function
        End Try

        ' An empty summary aborts the export, because the header and status are built from row 0.
        If dt.Rows.Count = 0 Then
            C_MssgBox.Meldung("FE-G1-42", ucMssgBoxTyp.Critical + ucMssgBoxTyp.OK)
            Exit Function
        End If

        'SQL - Stored procedure
        vSQLsp = ""
        ' The address table is required. Each row becomes either the supplier or one additional
        ' address in Fill_Adressen.
        Dim dtAdr = New DataTable()
        vSQLsp = C_Optionen.GetText("SQLspBMEldatAdr")

        If vSQLsp = "" Then vSQLsp = "wfp_BM_KOPF_ELDAT_EXPORT_ADR"

        Try
            dtAdr = C_Data.Table(vSQLsp, C_Data.ParBindInt32("pID_KOPF", IdBM_Kopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & "SQL Cust Stored procedure [" & vSQLsp & "]" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical + ucMssgBoxTyp.OK)
            Exit Function
        End Try

        If dtAdr.Rows.Count = 0 Then
            C_MssgBox.Meldung("FE-G1-42", ucMssgBoxTyp.Critical + ucMssgBoxTyp.OK)
            Exit Function
        End If

        'SQL - Stored procedure
        vSQLsp = ""
        ' The wood table is required. Fill_Holzdaten reads row 0 without checking, so an empty
        ' table would fail there.
        Dim dtHolz = New DataTable()
        vSQLsp = C_Optionen.GetText("SQLspBMEldatHolz")

        If vSQLsp = "" Then vSQLsp = "wfp_BM_KOPF_ELDAT_EXPORT_HOLZ"

        Try
            dtHolz = C_Data.Table(vSQLsp, C_Data.ParBindInt32("pID_KOPF", IdBM_Kopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & "SQL Cust Stored procedure [" & vSQLsp & "]" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical + ucMssgBoxTyp.OK)
            Exit Function
        End Try

        If dtHolz.Rows.Count = 0 Then
            C_MssgBox.Meldung("FE-G1-42", ucMssgBoxTyp.Critical + ucMssgBoxTyp.OK)
            Exit Function
        End If

        'SQL - Stored procedure
        vSQLsp = ""

        ' Unlike the other three calls, this one adds a pTYP parameter of "BM" and skips the
        ' row-count check. An empty result just yields an empty EUDR list.
        Dim dtEudr = New DataTable()
        vSQLsp = C_Optionen.GetText("SQLspBMEldatEudr")
        If vSQLsp = "" Then vSQLsp = "wfp_BM_KOPF_ELDAT_EXPORT_EUDR"

        Try
            dtEudr = C_Data.Table(vSQLsp, C_Data.ParBindInt32("pID_KOPF", IdBM_Kopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("pTYP", 20, "BM"))
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & "SQL Cust Stored procedure [" & vSQLsp & "]" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical + ucMssgBoxTyp.OK)
            Exit Function
        End Try

        'DTO-Objekt erstellen und füllen
        Dim dtoDocument = New EldatSmart.Document(GetValue(dt.Rows(0), "CODE"), GetValue(dt.Rows(0), "APPLICATION"), GetValue(dt.Rows(0), "COMPANY"), GetValue(dt.Rows(0), "HREF"), GetStringValue(dt.Rows(0), "UUID"))
        'die Haupt-Einheit, ein Book
        Dim dtoBM = New EldatSmart.WoodAllocation With {
            .DocType = GetValue(dt.Rows(0), "DOC_TYPE"),
            .Address = Fill_Adressen(dtAdr),
            .DeliveryInf = Fill_Lieferinformation(dt.Rows(0)),
            .WoodData = Fill_Holzdaten(dtHolz, dtEudr),
            .Status = Fill_Status(dt.Rows(0))
        }

        ' Wraps the document header and the single allocation into the root object that is
        ' serialized.
        Dim dto = New EldatSmart.EldatBM(dtoDocument, dtoBM)

        ' With NullValueHandling.Ignore, every property left as Nothing by GetValue or by the
        ' builders is dropped from the JSON rather than written as null.
        Dim vPerson = Newtonsoft.Json.JsonConvert.SerializeObject(dto,
                                                              Newtonsoft.Json.Formatting.Indented,
                                                              New Newtonsoft.Json.JsonSerializerSettings With {.NullValueHandling = Newtonsoft.Json.NullValueHandling.Ignore}
                                                             )

        'Datei schreiben
        Dim vPath = PathExport

        'wenn kein Pfad, dann eine temporäre Datei
        If vPath = "" Then
            ' With no configured folder, the file goes to the temp path without asking.
            vPath = C_SharedData.WindowsTempPath
        ElseIf Not System.IO.Directory.Exists(vPath) Then
            ' The user is asked whether to create a configured folder that is missing. Answering
            ' No, or a failed creation, both fall back to the temp path, so the export still
            ' writes a file.
            Select Case C_MssgBox.Meldung("FE-BM-10{" & vPath & "}", ucMssgBoxTyp.Question + ucMssgBoxTyp.YesNo)
                Case ucMssgBoxTyp.Yes
                    Try
                        System.IO.Directory.CreateDirectory(vPath)
                    Catch ex As Exception
                        vPath = C_SharedData.WindowsTempPath
                    End Try
                Case Else
                    vPath = C_SharedData.WindowsTempPath
            End Select
        End If

        'den Dateinamen zusammenbauen mit Pfad
        Dim vFileName = ""

        Try
            ' The name is BM_OBNEZO_<BM_NAME>_<yyyyMMdd>_<HHmmss>.eldat, with one-second
            ' resolution. File.Create overwrites an existing file, so two exports with the same
            ' BM_NAME in one second keep only the last. A missing BM_NAME gives "BM_OBNEZO__…".
            vFileName = IO.Path.Combine(vPath, "BM_OBNEZO_" & GetValue(dt.Rows(0), "BM_NAME") & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".eldat")
            'https://learn.microsoft.com/de-de/dotnet/api/system.io.file.create?view=net-8.0
            'https://www.bytehide.com/blog/filestream-csharp
            'convert string to stream
            Dim byteArray As Byte() = (New System.Text.UTF8Encoding(True)).GetBytes(vPerson)

            'write text to file
            Using fs As IO.FileStream = IO.File.Create(vFileName)

                ' UTF8Encoding(True) affects only GetPreamble. GetBytes returns no byte-order
                ' mark, so the file starts directly with the JSON text.
                fs.Write(byteArray, 0, byteArray.Length)

            End Using

            ' The name is set only after the stream has closed without error. A failure leaves
            ' Nothing as the return value.
            strName = vFileName

        Catch ex As Exception
            ' Write errors show the exception text in a message box, and the function ends without
            ' a file name.
            C_MssgBox.ucMssgBox("Eldat Export" & vbCrLf & ex.Message, ucMssgBoxTyp.Critical + ucMssgBoxTyp.OK)
            Exit Function

        End Try

        Return strName

    End Function

    ''' <summary>
    ''' Builds the status node from the summary row. The creation time arrives as text when its
    ''' column is a date type.
    ''' </summary>
    Private Shared Function Fill_Status(dr As DataRow) As EldatSmart.Status

        Dim obj = New EldatSmart.Status With {
            .Statusid = GetValue(dr, "STATUSID"),
            .CreationDatetime = GetValue(dr, "CREATION_DATETIME"),
            .Additionalinformation = GetValue(dr, "ADDITIONALINFORMATION")
        }

        ' The coordinate is attached only when both longitude and latitude have text. CRS alone,
        ' or one axis alone, produces no coordinate. The same rule is used for addresses and wood
        ' piles.
        If Not GetStringValue(dr, "LONGITUDE") = "" AndAlso Not GetStringValue(dr, "LATITUDE") = "" Then

            obj.Coordinate = New EldatSmart.Coordinate With {
                .Longitude = GetValue(dr, "LONGITUDE"),
                .Latitude = GetValue(dr, "LATITUDE"),
                .Crs = GetValue(dr, "CRS")
            }

        End If

        Return obj

    End Function

    ''' <summary>
    ''' Builds delivery data from the summary row. The period days come through the ToFieldValue
    ''' extension as Double? instead of through GetValue.
    ''' </summary>
    Private Shared Function Fill_Lieferinformation(dr As DataRow) As EldatSmart.DeliveryInf
        Dim objDelInf = New EldatSmart.DeliveryInf With {
            .DeliveryTerm = GetValue(dr, "DELIVERY_TERM"),
            .TransClearanceDate = GetValue(dr, "TRANS_CLEARANCE_DATE"),
            .TransPeriodDays = dr.ToFieldValue(Of Double?)("TRANS_PERIOD_DAYS", True),
            .DelInfText = GetValue(dr, "DEL_INF_TEXT")
        }

        Return objDelInf

    End Function

    ''' <summary>
    ''' Turns each address row into business data. A row with IST_WB true sets the single Supplier,
    ''' and each new supplier row replaces the previous one. All other rows are appended to
    ''' OtherAddress in table order.
    ''' </summary>
    Private Shared Function Fill_Adressen(dtAdr As DataTable) As EldatSmart.Address
        Dim a As EldatSmart.Address = New EldatSmart.Address

        For idx = 0 To dtAdr.Rows.Count - 1
            Dim dr = dtAdr.Rows(idx)

            Dim tax As New EldatSmart.Tax
            ' TAX_NO_TYPE decides whether tax data exists. When it is empty, tax is Nothing and
            ' the Tax property is omitted from the JSON.
            If Not GetStringValue(dr, "TAX_NO_TYPE") = "" Then
                tax = New EldatSmart.Tax() With {
                    .TaxType = GetValue(dr, "TAX_TYPE"),
                    .TaxNoType = GetValue(dr, "TAX_NO_TYPE"),
                    .TaxNo = GetValue(dr, "TAX_NO")
                }
            Else
                tax = Nothing
            End If

            Dim b As EldatSmart.BusinessData = New EldatSmart.BusinessData
            b = New EldatSmart.BusinessData() With {
                    .Name = GetValue(dr, "NAME"),
                    .Street = GetValue(dr, "STREET"),
                    .Postcode = GetValue(dr, "POSTCODE"),
                    .City = GetValue(dr, "CITY"),
                    .State = GetValue(dr, "STATE")
                    }
            ' CERT_TYPE and CERT_NO hold "|"-separated lists that are paired by position.
            If Not GetStringValue(dr, "CERT_TYPE") = "" Then
                Dim lstCert As New List(Of EldatSmart.Certification)
                Dim vaCertType = Split(GetStringValue(dr, "CERT_TYPE"), "|")
                Dim vaCertNo = Split(GetStringValue(dr, "CERT_NO"), "|")
                ' Resizes the numbers to the number of types, adding Nothing entries or dropping
                ' extras. For example, types "A|B" with numbers "1" give the pairs A→"1" and
                ' B→Nothing.
                ReDim Preserve vaCertNo(0 To vaCertType.Length - 1)
                For idxV = 0 To vaCertType.Length - 1
                    ' Blank type slots, as in "A||B", are skipped, and so is the number at that
                    ' position.
                    If Not Trim(vaCertType(idxV)) = "" Then
                        Dim objCert As New EldatSmart.Certification
                        objCert.CertType = vaCertType(idxV)
                        objCert.CertNo = vaCertNo(idxV)
                        lstCert.Add(objCert)
                    End If
                Next
                If lstCert.Count > 0 Then b.Certification = lstCert
            End If
            Dim f As EldatSmart.Forestry
            ' The forestry block appears only when BUSINESS_TYPE is filled. Office and district
            ' fields are not checked.
            If Not GetStringValue(dr, "BUSINESS_TYPE") = "" Then
                f = New EldatSmart.Forestry With {
                   .BusinessType = GetValue(dr, "BUSINESS_TYPE"),
                   .OfficeNo = GetValue(dr, "OFFICE_NO"),
                   .OfficeName = GetValue(dr, "OFFICE_NAME"),
                   .DistrictNo = GetValue(dr, "DISTRICT_NO"),
                   .DistrictName = GetValue(dr, "DISTRICT_NAME")
               }
                b.Forestry = f
            End If
            Dim bd As EldatSmart.BankData
            ' Bank data is keyed on the IBAN column, so a name or BIC without an IBAN is not
            ' exported.
            If Not GetStringValue(dr, "PAYEE_IBAN") = "" Then
                bd = New EldatSmart.BankData With {
                   .PayeeName = GetValue(dr, "PAYEE_NAME"),
                   .PayeeBic = GetValue(dr, "PAYEE_BIC"),
                   .PayeeIban = GetValue(dr, "PAYEE_IBAN")
               }
                b.BankData = bd
            End If

            ' Up to two process references come from the fixed column pairs _1 and _2. Each pair
            ' is taken only when its REF_TYPE is filled.
            Dim p As List(Of EldatSmart.Process) = New List(Of EldatSmart.Process)

            If Not GetStringValue(dr, "REF_TYPE_1") = "" Then
                Dim p1 = New EldatSmart.Process With {
                    .RefType = GetValue(dr, "REF_TYPE_1"),
                    .RefNo = GetValue(dr, "REF_NO_1"),
                    .DateProcess = GetValue(dr, "DATE_1")
                }
                p.Add(p1)
            End If
            If Not GetStringValue(dr, "REF_TYPE_2") = "" Then
                Dim p2 = New EldatSmart.Process With {
                    .RefType = GetValue(dr, "REF_TYPE_2"),
                    .RefNo = GetValue(dr, "REF_NO_2"),
                    .DateProcess = GetValue(dr, "DATE_2")
                }
                p.Add(p2)
            End If
            ' An empty list is not assigned, so Process stays Nothing and is omitted rather than
            ' written as [].
            If p.Count > 0 Then b.Process = p
            If Not GetStringValue(dr, "LONGITUDE") = "" AndAlso Not GetStringValue(dr, "LATITUDE") = "" Then

                b.Coordinate = New EldatSmart.Coordinate With {
                    .Longitude = GetValue(dr, "LONGITUDE"),
                    .Latitude = GetValue(dr, "LATITUDE"),
                    .Crs = GetValue(dr, "CRS")
                }

            End If
            ' The cell is converted directly to Boolean, so this column must be present in every
            ' address row.
            If dr("IST_WB") Then
                'Supplier ergänzen
                a.Supplier = New EldatSmart.Supplier With {
                    .Business = New EldatSmart.Business With {
                        .BusinessData = b,
                        .Tax = tax
                    }
                    }
                ' A contact is added only when ROLE_CONTACT is filled. Telephone numbers are split
                ' on "|" with empty parts removed, so "1||2" gives the two entries "1" and "2".
                If Not GetStringValue(dr, "ROLE_CONTACT") = "" Then
                    a.Supplier.Contact = New List(Of EldatSmart.Contact) From {
                    New EldatSmart.Contact With {
                        .RoleContact = GetValue(dr, "ROLE_CONTACT"),
                        .ContactName = GetValue(dr, "CONTACT_NAME"),
                        .ContactSurname = GetValue(dr, "CONTACT_SURNAME"),
                        .ContactEmail = GetValue(dr, "CONTACT_EMAIL"),
                        .ContactTelephone = Split(GetStringValue(dr, "CONTACT_TELEPHONE"), "|").Where(Function(tel) Not String.IsNullOrEmpty(tel)).ToList
                    }
                }
                End If
            Else
                'OtherAddress ergänzen
                If a.OtherAddress Is Nothing Then a.OtherAddress = New List(Of EldatSmart.OtherAddress)
                ' Other addresses carry ROLE_BUSINESS in addition to the fields a supplier has,
                ' and the contact uses the OtherContact property names.
                Dim oa As EldatSmart.OtherAddress = New EldatSmart.OtherAddress With {
                .OtherBusiness = New EldatSmart.OtherBusiness With {
                    .BusinessData = b,
                    .Tax = tax,
                    .RoleBusiness = GetValue(dr, "ROLE_BUSINESS")
                    }
                }

                If Not GetStringValue(dr, "ROLE_CONTACT") = "" Then
                    oa.OtherContact = New List(Of EldatSmart.OtherContact) From {
                    New EldatSmart.OtherContact With {
                        .OtherContactRole = GetValue(dr, "ROLE_CONTACT"),
                        .OtherContactName = GetValue(dr, "CONTACT_NAME"),
                        .OtherContactSurname = GetValue(dr, "CONTACT_SURNAME"),
                        .OtherContactEmail = GetValue(dr, "CONTACT_EMAIL"),
                        .OtherContactTelephone = Split(GetStringValue(dr, "CONTACT_TELEPHONE"), "|").Where(Function(tel) Not String.IsNullOrEmpty(tel)).ToList
                    }
                }
                End If

                ' The list is created lazily above, so OtherAddress stays Nothing and is left out
                ' when every row is a supplier.
                a.OtherAddress.Add(oa)

            End If

        Next

        ' If no row had IST_WB true, Supplier stays Nothing.
        Return a

    End Function

    ''' <summary> Die eigentlichen Holzdaten einsetzen
    ''' </summary>
    ''' <remarks>
    ''' [OBNEZO-1671]	Ebene "HZT" temporär abbilden
    ''' </remarks>
    Private Shared Function Fill_Holzdaten(dtHolz As DataTable, dtEudr As DataTable) As List(Of EldatSmart.WoodData)

        ' Row 0 supplies every shared value of the single WoodData node: ID type, measuring
        ' method, felling date, origin and certificates.
        Dim installation As DataRow = dtHolz.Rows(0)

        'Für jede HAB muss es einen eigenständigen Wood Data Knoten geben
        'Gruppiert nach WOOD_ID_NO
        Dim groupedByHK = (From row In dtHolz
                           Group row By vKopfName = row.Field(Of String)("WOOD_ID_NO") Into dataList = Group, Count()
                           Select HAB = vKopfName, DataRows = dataList.ToList()).ToList()

        ' Aktuell geht Eldat nur HAB. Die anderen als Chargen-Nummer.
        Dim lstID As New List(Of EldatSmart.WoodId)
        'die Holzdaten sind aufgeteilt nach HAB
        'Laut Verlauf "Layer" HZT
        For idx = 0 To groupedByHK.Count - 1
            ' One WoodId is created per distinct WOOD_ID_NO, in order of first appearance, and all
            ' of them use the ID type from row 0. Rows with A, B, A give the two IDs A and B.
            lstID.Add(
              New EldatSmart.WoodId With {
              .WoodIdType = GetValue(installation, "WOOD_ID_TYPE"),
              .WoodIdNo = groupedByHK(idx).HAB
                }
            )
        Next
        'die unteren Ebene, aufgeteilt nach HAB
        Dim dtoWD = New EldatSmart.WoodData With {
            .WoodId = lstID,
            .MeasurementMethod = GetValue(installation, "MEASUREMENT_METHOD"),
            .FellingDate = GetValue(installation, "FELLING_DATE"),
            .WoodDepiction = GetValue(installation, "WOOD_DEPICTION"),
            .WoodCertification = New EldatSmart.WoodCertification() With {
                .WoodOrigin = New EldatSmart.WoodOrigin() With {
                    .State = GetValue(installation, "STATE"),
                    .StateSubdivision = GetValue(installation, "STATE_SUBDIVISION")
                }
             }
        }
        ' Wood certificates are three parallel "|" lists of type, ratio and id, aligned by
        ' position like the address certificates.
        If Not GetStringValue(installation, "WOOD_CERTIFICAT_TYPE") = "" Then
            Dim lstCert As New List(Of EldatSmart.WoodCertificat)
            Dim vaCertType = Split(GetStringValue(installation, "WOOD_CERTIFICAT_TYPE"), "|")
            Dim vaCertRatio = Split(GetStringValue(installation, "WOOD_CERTIFICAT_RATIO"), "|")
            Dim vaCertID = Split(GetStringValue(installation, "WOOD_CERTIFICAT_ID"), "|")
            ' Both companion arrays are forced to the length of the type list. Missing positions
            ' become Nothing, and extra positions are dropped.
            ReDim Preserve vaCertID(0 To vaCertType.Length - 1)
            ReDim Preserve vaCertRatio(0 To vaCertType.Length - 1)
            For idxV = 0 To vaCertType.Length - 1
                If Not Trim(vaCertType(idxV)) = "" Then
                    'Objekt Zertifizierung füllen
                    Dim objCert As New EldatSmart.WoodCertificat
                    objCert.WoodCertificatType = vaCertType(idxV)
                    objCert.WoodCertificatId = vaCertID(idxV)

                    ' Prefixing "0" turns an empty or Nothing ratio into 0 and leaves numbers
                    ' unchanged: "70" becomes "070", which is 70.
                    objCert.WoodCertificatRatio = CInt("0" & vaCertRatio(idxV))

                    lstCert.Add(objCert)
                End If
            Next
            If lstCert.Count > 0 Then
                dtoWD.WoodCertification.WoodCertificat = lstCert
            End If
        End If
        ' All rows of the wood table, not just row 0, are grouped into piles below this node.
        Dim allocatedWood As List(Of EldatSmart.AllocatedWood) = Fill_Polterdaten(dtHolz)
        dtoWD.AllocatedWood = allocatedWood
        ' EUDR entries are attached to the same single WoodData node, and an empty list is
        ' assigned when no entry qualifies.
        dtoWD.EudrDdsJson = Fill_EudrDdsJson(dtEudr)
        'die Wurzelebene
        Dim listEU As New List(Of EldatSmart.WoodData)
        ' The result always contains exactly one WoodData, however many WOOD_ID_NO groups exist.
        listEU.Add(dtoWD)

        Return listEU

    End Function

    ''' <summary>
    ''' Creates one AllocatedWood per distinct combination of head, lot and pile numbers. Each pile
    ''' takes its three identifiers, factor, coordinate and text from the first row of its group,
    ''' and every row of the group becomes one of its products.
    ''' </summary>
    Private Shared Function Fill_Polterdaten(dtHolz As DataTable) As List(Of EldatSmart.AllocatedWood)
        'Polterdaten ermitteln und eintragen
        Dim listAW As New List(Of EldatSmart.AllocatedWood)

        ' Groups on three strings together, so rows that differ only in the lot number form
        ' separate piles.
        Dim groupedByHKLM = (From row In dtHolz
                             Group row By vKopfName = row.Field(Of String)("WOOD_ID_NO_HK"),
                                       vLosName = row.Field(Of String)("WOOD_ID_NO_LOS"),
                                       vPolterName = row.Field(Of String)("WOOD_ID_NO_POL") Into dataList = Group, Count()
                             Select HAB = vKopfName, LOS = vLosName, POL = vPolterName, DataRows = dataList.ToList()).ToList()

        For childHKHAB As Integer = 0 To groupedByHKLM.Count - 1
            Dim groupByHKLMPOL = groupedByHKLM(childHKHAB)
            If groupByHKLMPOL.DataRows.Count > 0 Then
                'immer den ersten
                Dim drPol = groupByHKLMPOL.DataRows(0)
                ' The identifier list always has three entries in the order head, lot, pile, even
                ' when some of them are Nothing.
                Dim dtoParcel = New EldatSmart.AllocatedWood() With {
                .WoodId = New List(Of EldatSmart.WoodId) From {
                    New EldatSmart.WoodId() With {
                        .WoodIdType = GetValue(drPol, "WOOD_ID_TYPE_HK"),
                        .WoodIdNo = GetValue(drPol, "WOOD_ID_NO_HK")
                    },
                    New EldatSmart.WoodId() With {
                        .WoodIdType = GetValue(drPol, "WOOD_ID_TYPE_LOS"),
                        .WoodIdNo = GetValue(drPol, "WOOD_ID_NO_LOS")
                    },
                    New EldatSmart.WoodId() With {
                        .WoodIdType = GetValue(drPol, "WOOD_ID_TYPE_POL"),
                        .WoodIdNo = GetValue(drPol, "WOOD_ID_NO_POL")
                    }
                },
                    .ConversionFactor = GetValue(drPol, "CONVERSION_FACTOR"),
                    .Preservation = CType(GetValue(drPol, "PRESERVATION"), Boolean?),
                    .AllWoodText = GetValue(drPol, "ALL_WOOD_TEXT")
            }
                ' Pile coordinates follow the same rule as status coordinates: both axes must have
                ' text.
                If Not GetStringValue(drPol, "LONGITUDE") = "" AndAlso Not GetStringValue(drPol, "LATITUDE") = "" Then

                    dtoParcel.Coordinate = New EldatSmart.Coordinate With {
                    .Longitude = GetValue(drPol, "LONGITUDE"),
                    .Latitude = GetValue(drPol, "LATITUDE"),
                    .Crs = GetValue(drPol, "CRS")
                }

                End If
                'unterhalb der Polter liegen die HAB
                dtoParcel.ProductData = Fill_Produktdaten(groupByHKLMPOL.DataRows)
                ' Groups appear in the order in which each combination first occurs in the table.
                listAW.Add(dtoParcel)
            End If

        Next

        Return listAW

    End Function

    ''' <summary>
    ''' Produces one EUDR entry per distinct integer ID in the table. The reference data comes from
    ''' the group's first row, and geometry is collected from all of its rows.
    ''' </summary>
    Private Shared Function Fill_EudrDdsJson(dtEudr As DataTable) As List(Of EldatSmart.EudrDdsJson)

        Dim listToEuDR = New List(Of EldatSmart.EudrDdsJson)

        ' An empty result set gives an empty list, so the serializer writes [] instead of leaving
        ' the property out.
        If dtEudr.Rows.Count = 0 Then Return listToEuDR

        ' Field(Of Integer) expects the ID column to be a non-null integer in every row.
        Dim groupedEudrRows = (From row In dtEudr
                               Group row By vEudrID = row.Field(Of Integer)("ID") Into dataList = Group, Count()
                               Select KopfID = vEudrID, DataRows = dataList.ToList()).ToList()

        For idx = 0 To groupedEudrRows.Count - 1
            Dim id = groupedEudrRows(idx).KopfID
            Dim dr = groupedEudrRows(idx).DataRows.FirstOrDefault()

            If dr Is Nothing Then
                'keinen Datensatz gefunden
                Continue For
            End If

            ' The reference number and the first verification number are required. A group missing
            ' either one is skipped completely, including its geometry.
            Dim EudrDdsReferenznummer = GetStringValue(dr, "EUDR_DDS_REFERENZNUMMER")
            Dim EudrDdsVerifizierungsnummer1 = GetStringValue(dr, "EUDR_DDS_VERIFIZIERUNGSNUMMER_1")
            If EudrDdsReferenznummer = "" Or EudrDdsVerifizierungsnummer1 = "" Then
                'Pflichtfelder
                Continue For
            End If

            Dim objEudr = New EldatSmart.EudrDdsJson With {
                .EudrDdsReferenznummer = EudrDdsReferenznummer,
                .EudrDdsVerifizierungsnummer1 = EudrDdsVerifizierungsnummer1}

            ' The URL and the additional info are set only when filled, so they are omitted from
            ' the JSON otherwise.
            If Not GetStringValue(dr, "EUDR_DDS_URL") = "" Then
                objEudr.EudrDdsUrl = GetStringValue(dr, "EUDR_DDS_URL")
            End If

            If Not GetStringValue(dr, "EUDR_DDS_ZUSATZINFO") = "" Then
                objEudr.EudrDdsZusatzinfo = GetStringValue(dr, "EUDR_DDS_ZUSATZINFO")
            End If

            'ein FeaturArray generieren
            Dim listGeoFeatur As List(Of GeoFeature) = New List(Of GeoFeature)

            ' One converter instance is created per entry and reused for all of that entry's
            ' geometry rows.
            Dim vCoreGeo = New C_GeoData(4326)

            For idxG = 0 To groupedEudrRows(idx).DataRows.Count - 1
                Dim r = groupedEudrRows(idx).DataRows(idxG)
                ' A row adds geometry only when GEO_TYP has text and GEO_BINARY is not NULL. The
                ' binary and its SRID are converted straight to WGS84.
                If Not r("GEO_TYP").ToString() = "" AndAlso Not IsDBNull(r("GEO_BINARY")) Then
                    'bereitet die Koordinate auf
                    'blöd, das geht mit C_GeoTransfomation. Er kann nur die Haupteinheit (Kopf, Los, Polter) lesen, die hier untergeordnet ist
                    'also nur direkt die Binär
                    Dim objCoord As GeoObject = vCoreGeo.ConvertToWGS84(r("GEO_BINARY"), r("GEO_SRID"))

                    'existieren da Koordinaten
                    If Not objCoord.IsEmpty Then
                        'die Eigenschaften
                        Dim vProperties = New Dictionary(Of String, Object) From {
                            {"ProducerName", GetStringValue(r, "GEO_PRODUCERNAME")},
                            {"ProductionPlace", GetStringValue(r, "GEO_PRODUCTIONPLACE")},
                            {"ProducerCountry", GetStringValue(r, "GEO_PRODUCERCOUNTRY")}
                        }

                        ' A point feature takes only the first point of the first element, and
                        ' each feature carries the row's producer name, place and country as
                        ' properties.
                        If objCoord.GeoTyp = "POINT" Then
                            Dim objF As New GeoFeature With {
                                .FeatureType = "POINT",
                                .Points = New List(Of GeoPoint) From {
                                    objCoord.GeoElements(0).geoPoints(0)
                                },
                                .Properties = vProperties
                            }
                            'die Koordinate eintragen
                            listGeoFeatur.Add(objF)

                        ElseIf objCoord.GeoTyp = "POLYGON" Then
                            ' A polygon uses every point of the first element only. Any other
                            ' geometry type is ignored without a message.
                            Dim objF As New GeoFeature With {
                                .FeatureType = "POLYGON",
                                .Points = objCoord.GeoElements(0).geoPoints,
                                .Properties = vProperties
                            }
                            'die Koordinaten eintragen
                            listGeoFeatur.Add(objF)

                        End If

                    End If

                End If

            Next

            ' The feature collection is attached only when at least one feature was built and the
            ' builder returned a result. Otherwise the entry is still added, without a geo
            ' reference.
            If listGeoFeatur.Count > 0 Then
                'das Feature Array
                Dim geoJson = C_GeoJson.CreateGeoJsonFeatureCollection(listGeoFeatur)

                If Not geoJson Is Nothing Then
                    'eintragen
                    objEudr.EudrDdsGeoeferenz = geoJson

                End If
            End If

            listToEuDR.Add(objEudr)

        Next

        Return listToEuDR

    End Function

    ''' <summary>
    ''' die Produktdaten
    ''' </summary>
    Private Shared Function Fill_Produktdaten(listHolzData As List(Of DataRow)) As List(Of EldatSmart.ProductData)

        ' Produces one ProductData per row passed in, in row order. These are the rows of one pile
        ' group from Fill_Polterdaten.
        Dim listProdukt As List(Of EldatSmart.ProductData) = New List(Of EldatSmart.ProductData)

        For idxHolz = 0 To listHolzData.Count - 1
            Dim drPro = listHolzData(idxHolz)
            ' Numeric columns are read as Double? through ToFieldValue, while the text columns go
            ' through GetValue and are omitted when empty.
            Dim productData = New EldatSmart.ProductData() With {
                .AggregationType = GetValue(drPro, "AGGREGATION_TYPE"),
                .PartNo = drPro.ToFieldValue(Of Double?)("PART_NO", True),
                .MeanLength = drPro.ToFieldValue(Of Double?)("MEAN_LENGTH", True),
                .ThicknessClass = GetValue(drPro, "THICKNESS_CLASS"),
                .VatRate = drPro.ToFieldValue(Of Double?)("VAT_RATE", True)
            }
            ' A filled quality attribute is wrapped as a one-element list. An empty one leaves the
            ' list Nothing.
            If Not GetStringValue(drPro, "QUALITY_ATTRIBUTE") = "" Then
                productData.QualityAttribute = New List(Of String) From {GetValue(drPro, "QUALITY_ATTRIBUTE")}
            End If

            ' The lowest-level identifier is attached only when WOOD_ID_NO_HAB is filled.
            If Not GetStringValue(drPro, "WOOD_ID_NO_HAB") = "" Then
                'die HAB eintragen
                productData.WoodId = New List(Of EldatSmart.WoodId) From {
                    New EldatSmart.WoodId() With {
                        .WoodIdType = GetValue(drPro, "WOOD_ID_TYPE_HAB"),
                        .WoodIdNo = GetValue(drPro, "WOOD_ID_NO_HAB")
                    }
                }
            End If

            'jetzt wird es umfangreich
            '2025-04-09 NACHRICHTEN
            'es gibt min. 1 bis 2 Mengen: Stk. und m3 oder Kilo !
            productData.WoodDefinition = New EldatSmart.WoodDefinition() With {.Quality = New List(Of EldatSmart.Quality) From {
                New EldatSmart.Quality() With {
                .QualType = GetValue(drPro, "QUAL_TYPE"),
                .OtherQualType = GetValue(drPro, "OTHER_QUAL_TYPE"),
                .QualRat = GetValue(drPro, "QUAL_RAT")}
            },
                .Grade = GetValue(drPro, "GRADE"),
                .Use = GetValue(drPro, "USE"),
                .Species = GetValue(drPro, "SPECIES"),
                .Amount = New List(Of EldatSmart.Amount) From {
                    New EldatSmart.Amount() With {
                        .AmountValue = GetValue(drPro, "AMOUNT_VALUE"),
                        .AmountUnit = GetValue(drPro, "AMOUNT_UNIT")
                    }
                }
            }
            'es gibt min. 1 bis 2 Mengen: Stk. und m3 oder Kilo !
            If Not GetStringValue(drPro, "AMOUNT_VALUE_2") = "" Then
                'Es gibt 2 Mengen
                ' Stk. und m3 oder Kilo
                If ToNullableDouble(GetValue(drPro, "AMOUNT_VALUE_2")) > 0 Then
                    ' This is reached only when AMOUNT_VALUE_2 converts to a positive number.
                    ' "3.2" and "0.4" are kept, zero and negative values are skipped. The value
                    ' written is the original column value.
                    Dim Amount As New EldatSmart.Amount() With {
                        .AmountValue = GetValue(drPro, "AMOUNT_VALUE_2"),
                        .AmountUnit = GetValue(drPro, "AMOUNT_UNIT_2")
                    }
                    ' The second amount is appended after the first, so the amount list has one or
                    ' two entries.
                    productData.WoodDefinition.Amount.Add(Amount)
                End If
            End If

            ' The diameter block is always created, even when all of its values are Nothing.
            productData.Diameter = New EldatSmart.Diameter() With {
                .DiameterValue = drPro.ToFieldValue(Of Double?)("DIAMETER_VALUE", True),
                .DiaMeasurement = GetValue(drPro, "DIA_MEASUREMENT"),
                .BarkCondition = GetValue(drPro, "BARK_CONDITION"),
                .BarkThickness = drPro.ToFieldValue(Of Double?)("BARK_THICKNESS", True),
                .DiaOnBark = drPro.ToFieldValue(Of Double?)("DIA_ON_BARK", True)
            }

            ' No row is filtered out, so the product count equals the number of rows in the pile
            ' group.
            listProdukt.Add(productData)
        Next

        ' An empty input list gives an empty product list.
        Return listProdukt

    End Function

End Class
