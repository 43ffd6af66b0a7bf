' Converts logistics records between ADO.NET DataSets, the XmlFNLogistik object model and XML
' documents. Incoming XML, from a string or a file, is deserialized and split into one
' XmlFNLogistik per DS entry. During that split, PHA_ values of acceptance notes are moved into
' their regular fields. Outgoing data runs from CreateFromDataSet through CreateFromTable and
' CreateDS_FromTable, which pick named tables out of each DataSet and pass them to the Fill_
' methods and the JALVEVIA_ row mappers; GenerateXML then serializes the stored fnData and may
' strip nodes by name. Instance state is fnData plus a JalveviaType that decides which document
' section is built, either given to a constructor or inferred from the first DS entry.
' GenerateXML_Picture and GenerateXML_Documents overwrite fnData with a picture-only or
' document-only record before serializing.
Imports System.Globalization
Imports System.IO
Imports System.Xml

Imports System.Xml.Linq
Imports System.Xml.Serialization


Imports SoltaRo.EntityJALVEVIA
Imports GalleZa
Imports CalbeTra

''' <summary>
''' Holds one logistics record and the document type used to build or read it; instances come from
''' the constructors or from CreateFromDataSet, and every serializing method reads or replaces
''' fnData.
''' </summary>
Public Class C_LogistikDataJALVEVIA


    ''' <summary>
    ''' Document type that selects which section CreateDS_FromTable fills; set by a constructor or
    ''' filled in lazily by the JalveviaType property, and treated as unknown while IsUndefined is
    ''' true.
    ''' </summary>
    Private JALVEVIA_TYPE As JalveviaType
    ''' <summary>
    ''' The record itself; Nothing after New(JalveviaType) until CreateFromTable,
    ''' GenerateXML_Picture or GenerateXML_Documents assigns it, so GenerateXML and
    ''' RemoveImagesFromFile need one of those to run first.
    ''' </summary>
    Private fnData As XmlFNLogistik

    ''' <summary>
    ''' Parses an XML string into one XmlFNLogistik per DS entry of the root. Each result copies the
    ''' header (VersionID, Authorisation, Language, OrgRoot), gets a fresh FNApp with the device
    ''' fields when App is present, sets Filename to "" and holds exactly one DS entry after
    ''' ConvertFromPHA has rewritten it. A root with three DS entries yields three records sharing
    ''' header values. An IOException is rethrown as a plain Exception; any other failure, including
    ''' malformed XML in XDocument.Parse, is rethrown as InvalidCastException with the original as
    ''' inner exception.
    ''' </summary>
    Public Shared Function ParseFromXML_Data(xmlData As String) As List(Of XmlFNLogistik)
        Dim ActJalveviaFn As New List(Of XmlFNLogistik)
        Dim ListALL As New List(Of XmlFNLogistik)
        Try
            ' JalveviaXMLHelper maps the parsed document onto the XmlFNLogistik model; everything
            ' after this works on the object graph, not on XML.
            Dim deserialized = JalveviaXMLHelper.Deserialize(Of XmlFNLogistik)(XDocument.Parse(xmlData))

            For i = 0 To deserialized.DS.Count - 1
                Dim XmlFN As New XmlFNLogistik With {
                    .VersionID = deserialized.VersionID,
                    .Authorisation = deserialized.Authorisation,
                    .Language = deserialized.Language,
                    .Filename = "",
                    .OrgRoot = deserialized.OrgRoot
                }

                ' App is optional; without it the per-entry record leaves its App member
                ' unassigned.
                If deserialized.App IsNot Nothing Then
                    XmlFN.App = New FNApp With {.DEVICE_ID = deserialized.App.DEVICE_ID,
                           .DEVICE_MANUFACTURER = deserialized.App.DEVICE_MANUFACTURER,
                           .DEVICE_MODEL = deserialized.App.DEVICE_MODEL,
                           .DEVICE_NAME = deserialized.App.DEVICE_NAME,
                           .Version = deserialized.App.Version}
                End If


                ' Runs before the entry is attached, so the returned record already carries the
                ' acceptance note fields taken from the PHA_ elements.
                ConvertFromPHA(deserialized.DS(i))
                ' Each returned record wraps exactly one entry of the deserialized document, in
                ' the order the entries appeared.
                XmlFN.DS = New List(Of FNDS) From {deserialized.DS(i)}
                ListALL.Add(XmlFN)
            Next

        Catch ex As IOException
            ' Both Catch clauses belong to the same Try, so the Exception thrown here is not
            ' caught again by the general clause below; callers see IOException failures as
            ' Exception and all others as InvalidCastException.
            Throw New Exception("Error[ParseFromXML_Data] IOException:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & ex.ToString, ex)
        Catch ex2 As Exception
            Throw New InvalidCastException("Error[ParseFromXML_Data] Parse data:" & vbNewLine & ex2.Message & vbNewLine & vbNewLine & ex2.ToString, ex2)
        End Try

        Return ListALL

    End Function

    ''' <summary>
    ''' Reads an XML file and delegates to ParseFromXML_Data; the file is opened read-only with
    ''' FileShare.Read, so other readers may keep it open while it is parsed, and the stream closes
    ''' when the Using block ends.
    ''' </summary>
    Public Shared Function ParseFromXMLPath(FilePath As String) As List(Of XmlFNLogistik)
        Dim ListALL As New List(Of XmlFNLogistik)
        Dim ActJalveviaFn As New List(Of XmlFNLogistik)

        Try
            Using fileStream As New FileStream(FilePath, FileMode.Open, FileAccess.Read, FileShare.Read)
                ' The loaded document is turned back into text and parsed again by
                ' ParseFromXML_Data; XDocument.ToString leaves out the XML declaration, so only
                ' the element tree reaches the second parse.
                ListALL = ParseFromXML_Data(XDocument.Load(fileStream).ToString)

            End Using
        Catch ex As IOException
            ' A missing or locked file surfaces here as an IOException. Parse errors arrive
            ' already wrapped by ParseFromXML_Data as Exception or InvalidCastException, land in
            ' the next clause and are wrapped a second time with the ParseFromXMLPath prefix.
            Throw New Exception("Error[ParseFromXMLPath] IOException:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & ex.ToString, ex)
        Catch ex2 As Exception
            Throw New InvalidCastException("Error[ParseFromXMLPath] Parse data:" & vbNewLine & ex2.Message & vbNewLine & vbNewLine & ex2.ToString, ex2)
        End Try

        Return ListALL
    End Function


    ''' <summary>
    ''' Moves the PHA_ values of an acceptance note into its regular fields. It acts only when both
    ''' AcceptanceNote and Project are set, reads only Project(0), copies the PHA_GESAMT totals into
    ''' AcceptanceNote, and, when PHA_DETAIL exists, replaces the Project array with one FNDSProject
    ''' per detail. Any exception inside the Try is caught and ignored, so fields copied before it
    ''' stay set and Project keeps its old array unless the replacement was reached. Entries without
    ''' AcceptanceNote pass through unchanged.
    ''' </summary>
    Private Shared Sub ConvertFromPHA(ByRef data As FNDS)

        If data.AcceptanceNote IsNot Nothing Then
            Try
                If data.Project IsNot Nothing Then
                    ' With an empty Project array this index throws, and the empty Catch below
                    ' ends the conversion without changes.
                    Dim _Project = data.Project(0)
                    If _Project.PHA_GESAMT IsNot Nothing Then
                        data.AcceptanceNote.UA_ID = _Project.PHA_GESAMT.PHA_UA_ID
                        data.AcceptanceNote.EH_GES_MENGE = _Project.PHA_GESAMT.PHA_EH_GES_MENGE
                        data.AcceptanceNote.EINGABE_BRUTTO = _Project.PHA_GESAMT.PHA_EINGABE_BRUTTO
                        data.AcceptanceNote.EINGABE_TARA = _Project.PHA_GESAMT.PHA_EINGABE_TARA
                        data.AcceptanceNote.FUHR_ID = _Project.PHA_GESAMT.PHA_FUHR_ID
                        data.AcceptanceNote.MESS_DATUM = _Project.PHA_GESAMT.PHA_MESS_DAT
                        data.AcceptanceNote.MESS_TIME_IN = _Project.PHA_GESAMT.PHA_MESS_TIME_IN
                        data.AcceptanceNote.MESS_TIME_OUT = _Project.PHA_GESAMT.PHA_MESS_TIME_OUT
                        data.AcceptanceNote.FUHR_BRUTTO = _Project.PHA_GESAMT.PHA_FUHR_BRUTTO
                        data.AcceptanceNote.FUHR_TARA = _Project.PHA_GESAMT.PHA_FUHR_TARA
                        data.AcceptanceNote.FUHR_NETTO = _Project.PHA_GESAMT.PHA_FUHR_NETTO

                        If _Project.PHA_DETAIL IsNot Nothing Then
                            ' Starts as a zero-length array and grows by one slot per detail, so
                            ' after the loop it has exactly PHA_DETAIL.Length entries in detail
                            ' order.
                            Dim _projects(-1) As FNDSProject
                            For i = 0 To _Project.PHA_DETAIL.Length - 1
                                ReDim Preserve _projects(i)
                                ' ProjectNumber takes PHA_AUFTLG_POS_PROZ, or the one-based
                                ' position when that is empty; VB's = treats Nothing as equal to
                                ' "", so a missing value also falls back. With three details whose
                                ' second value is empty, the numbers are the first and third
                                ' values with "2" in between. Only species, assortment, quantity
                                ' and unit are carried over; other members of the new entries stay
                                ' unset.
                                _projects(i) = New FNDSProject With {
                                            .ProjectNumber = If(_Project.PHA_DETAIL(i).PHA_AUFTLG_POS_PROZ = "", i + 1, _Project.PHA_DETAIL(i).PHA_AUFTLG_POS_PROZ),
                                            .Species = _Project.PHA_DETAIL(i).PHA_SPECIES,
                                            .Assortment = _Project.PHA_DETAIL(i).PHA_ASSORTMENT,
                                            .Quantity = _Project.PHA_DETAIL(i).POS_MENGE,
                                            .QuantityUnit = _Project.PHA_DETAIL(i).EH_POS_MENGE
                                        }
                            Next
                            ' Replaces every previous project entry, including Project(0) that
                            ' held the PHA data and any further projects it had.
                            data.Project = _projects
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Single-DataSet overload; wraps the set in a list, so the result holds one DS entry.
    ''' </summary>
    Public Shared Function CreateFromDataSet(_JALVEVIA_TYPE As JalveviaType, ds As DataSet) As C_LogistikDataJALVEVIA
        Return CreateFromDataSet(_JALVEVIA_TYPE, New List(Of DataSet) From {ds})
    End Function
    ''' <summary>
    ''' Builds an instance for the given type and fills fnData from the DataSets, one DS entry per
    ''' set in list order. Exceptions from missing tables or columns propagate to the caller, so no
    ''' partly filled instance is returned.
    ''' </summary>
    Public Shared Function CreateFromDataSet(_JALVEVIA_TYPE As JalveviaType, lds As List(Of DataSet)) As C_LogistikDataJALVEVIA
        ' The type must be set before CreateFromTable, because the table lookup, the section
        ' chosen and the header VersionID all read it.
        Dim var As New C_LogistikDataJALVEVIA(_JALVEVIA_TYPE)
        var.CreateFromTable(lds)
        Return var
    End Function


    ''' <summary>
    ''' GUID of the record's main section, read from DS(0) only and checked in the order delivery
    ''' note, transport order, delivery confirmation, supply information, acceptance note. It
    ''' returns "" when the type is undefined, when fnData is Nothing or when none of those sections
    ''' exists. A record holding only SupplierDeliveryNote also yields "", because that section is
    ''' not checked here. An empty DS list makes DS(0) throw.
    ''' </summary>
    Public ReadOnly Property RecordGUID As String
        Get
            Dim myReturn As String = ""
            If JALVEVIA_TYPE.IsUndefined Then
                Return ""
            End If
            If fnData IsNot Nothing Then
                If fnData.DS(0).TransportDeliveryNote IsNot Nothing Then
                    myReturn = fnData.DS(0).TransportDeliveryNote.GUID
                ElseIf fnData.DS(0).TransportOrder IsNot Nothing Then
                    myReturn = fnData.DS(0).TransportOrder.GUID
                ElseIf fnData.DS(0).DeliveryConfirmation IsNot Nothing Then
                    myReturn = fnData.DS(0).DeliveryConfirmation.GUID
                ElseIf fnData.DS(0).SupplyInformation IsNot Nothing Then
                    myReturn = fnData.DS(0).SupplyInformation.GUID
                ElseIf fnData.DS(0).AcceptanceNote IsNot Nothing Then
                    myReturn = fnData.DS(0).AcceptanceNote.GUID
                End If
            End If
            Return myReturn
        End Get
    End Property


    ''' <summary>
    ''' Starts with a type and no data; CreateFromTable or one of the GenerateXML_ methods must
    ''' supply fnData before GenerateXML or RecordGUID return anything.
    ''' </summary>
    Public Sub New(_JALVEVIA_TYPE As JalveviaType)
        JALVEVIA_TYPE = _JALVEVIA_TYPE
    End Sub
    ''' <summary>
    ''' Wraps an existing record and infers its type from DS(0), using RecordGUID's section order
    ''' with SupplierDeliveryNote as the last choice. If DS(0) has none of these sections the field
    ''' keeps its default; if _fn is Nothing or has no DS entries, this throws.
    ''' </summary>
    Public Sub New(_fn As XmlFNLogistik)
        fnData = _fn
        If fnData.DS(0).TransportDeliveryNote IsNot Nothing Then
            JALVEVIA_TYPE = JalveviaType.Lieferschein
        ElseIf fnData.DS(0).TransportOrder IsNot Nothing Then
            JALVEVIA_TYPE = JalveviaType.Transport
        ElseIf fnData.DS(0).DeliveryConfirmation IsNot Nothing Then
            JALVEVIA_TYPE = JalveviaType.Anlieferung
        ElseIf fnData.DS(0).SupplyInformation IsNot Nothing Then
            JALVEVIA_TYPE = JalveviaType.Bereitstellungsmeldung
        ElseIf fnData.DS(0).AcceptanceNote IsNot Nothing Then
            JALVEVIA_TYPE = JalveviaType.Annahmeschein
        ElseIf fnData.DS(0).SupplierDeliveryNote IsNot Nothing Then
            JALVEVIA_TYPE = JalveviaType.Lieferantenleiferschien
        End If
    End Sub

    ''' <summary>
    ''' Exposes fnData; Nothing until a constructor or builder method has set it.
    ''' </summary>
    Public ReadOnly Property JalveviaData As XmlFNLogistik
        Get
            Return fnData
        End Get
    End Property
    ''' <summary>
    ''' Returns the stored type when it is defined. Otherwise it infers the type from DS(0) of
    ''' fnData with the constructor's section order and stores it in the field, so detection repeats
    ''' only until a section is found. With no fnData the undefined value is returned unchanged.
    ''' </summary>
    Public ReadOnly Property JalveviaType As JalveviaType
        Get
            If Not JALVEVIA_TYPE.IsUndefined Then Return Me.JALVEVIA_TYPE

            If fnData Is Nothing Then Return Me.JALVEVIA_TYPE
            If fnData.DS(0).TransportDeliveryNote IsNot Nothing Then
                JALVEVIA_TYPE = JalveviaType.Lieferschein
            ElseIf fnData.DS(0).TransportOrder IsNot Nothing Then
                JALVEVIA_TYPE = JalveviaType.Transport
            ElseIf fnData.DS(0).DeliveryConfirmation IsNot Nothing Then
                JALVEVIA_TYPE = JalveviaType.Anlieferung
            ElseIf fnData.DS(0).SupplyInformation IsNot Nothing Then
                JALVEVIA_TYPE = JalveviaType.Bereitstellungsmeldung
            ElseIf fnData.DS(0).AcceptanceNote IsNot Nothing Then
                JALVEVIA_TYPE = JalveviaType.Annahmeschein
            ElseIf fnData.DS(0).SupplierDeliveryNote IsNot Nothing Then
                JALVEVIA_TYPE = JalveviaType.Lieferantenleiferschien
            End If
            Return JALVEVIA_TYPE
        End Get
    End Property


    ''' <summary>
    ''' Single-DataSet form of CreateFromTable; its Boolean result is passed through from the list
    ''' form.
    ''' </summary>
    Private Function CreateFromTable(ds As DataSet) As Boolean
        Dim result As Boolean = True
        result = CreateFromTable(New List(Of DataSet) From {ds})
        Return result
    End Function
    ''' <summary>
    ''' Converts each DataSet into one FNDS, in list order, then replaces fnData with a new record
    ''' holding them. Because fnData is assigned only after every set has converted, an exception
    ''' from CreateDS_FromTable leaves the previous fnData in place. The result is always True;
    ''' failures reach the caller only as exceptions.
    ''' </summary>
    Private Function CreateFromTable(lDs As List(Of DataSet)) As Boolean
        Dim result As Boolean = True

        Dim ListFNDS As New List(Of FNDS)

        For i = 0 To lDs.Count - 1
            ListFNDS.Add(CreateDS_FromTable(lDs(i)))
        Next

        ' Header values are fixed except VersionID, which comes from the type's
        ' JALVEVIA_FileVersion; GenerateXML_Picture and GenerateXML_Documents build the same
        ' header, so a change here usually belongs there too.
        fnData = New XmlFNLogistik With {
                .VersionID = Me.JalveviaType.JALVEVIA_FileVersion,
                .Authorisation = "DIE VERTRAGSPARTNER VERPFLICHTEN SICH, ALLE IM ZUSAMMENHANG MIT DIESEM RECHTSGESCHÄFT GENERIERTEN DATEN IM RAHMEN DES DSG 2000 I.D.G.F., STRENG VERTRAULICH ZU BEHANDELN UND AUSSCHLIEßLICH FÜR ZULÄSSIGE ZWECKE ZU VERWENDEN. DIES BEDEUTET, DASS DIE VERTRAGSPARTNER DIE BETREFFENDEN DATEN NUR FÜR ZWECKE IHRER EIGENEN KUNDEN-, LIEFERANTEN-, FINANZ- UND MATERIALBUCHHALTUNG UND KOSTENRECHNUNG VERWENDEN DÜRFEN.",
                .Language = "DE",
                .Filename = "",
                .OrgRoot = "5"
            }

        ' An empty input list yields a record with an empty DS list.
        fnData.DS = ListFNDS
        Return result
    End Function


    ''' <summary>
    ''' Turns one DataSet into one FNDS. Tables are looked up by name, and each missing one is
    ''' replaced by an empty placeholder, so later code can count rows without Nothing checks. The
    ''' main table, ADDRESS and STATUS must each hold at least one row, or an exception lists every
    ''' missing source. The Fill_ method for the type then builds the section, and KARTE, STAPEL,
    ''' CERT, SIGNATURE and DOCUMENT add optional parts when they have rows.
    ''' </summary>
    Private Function CreateDS_FromTable(ds As DataSet) As FNDS

        ' The main table is named after the document type's ToString, so renaming a type value
        ' changes the table name callers must provide.
        Dim dtTRANSPORT_ORDER As New DataTable(JalveviaType.ToString)
        Dim dtADDRESS As New DataTable("ADDRESS")
        Dim dtTRANSPORT As New DataTable("TRANSPORT")
        Dim dtSTATUS As New DataTable("STATUS")
        Dim dtPROJECT As New DataTable("PROJECT")
        Dim dtPICTURE As New DataTable("PICTURE")
        Dim dtBilingInformation As New DataTable("BILLINGINFORMATION")
        Dim dtGEO As New DataTable("KARTE")
        Dim dtCert As New DataTable("CERT")
        Dim dtSign As New DataTable("SIGNATURE")
        Dim dtDoc As New DataTable("DOCUMENT")
        Dim dtStapel As New DataTable("STAPEL")


        If ds.Tables.Contains(JalveviaType.ToString) Then
            dtTRANSPORT_ORDER = ds.Tables(JalveviaType.ToString)
        ElseIf Me.JalveviaType = JalveviaType.Lieferantenleiferschien Then
            If ds.Tables.Contains(JalveviaType.Lieferschein.ToString) Then dtTRANSPORT_ORDER = ds.Tables(JalveviaType.Lieferschein.ToString)
        End If
        If ds.Tables.Contains("ADDRESS") Then dtADDRESS = ds.Tables("ADDRESS")
        If ds.Tables.Contains("TRANSPORT") Then dtTRANSPORT = ds.Tables("TRANSPORT")
        If ds.Tables.Contains("STATUS") Then dtSTATUS = ds.Tables("STATUS")
        If ds.Tables.Contains("PROJECT") Then dtPROJECT = ds.Tables("PROJECT")
        If ds.Tables.Contains("PICTURE") Then dtPICTURE = ds.Tables("PICTURE")
        If ds.Tables.Contains("BILLINGINFORMATION") Then dtBilingInformation = ds.Tables("BILLINGINFORMATION")
        If ds.Tables.Contains("KARTE") Then dtGEO = ds.Tables("KARTE")
        If ds.Tables.Contains("CERT") Then dtCert = ds.Tables("CERT")
        If ds.Tables.Contains("SIGNATURE") Then dtSign = ds.Tables("SIGNATURE")
        If ds.Tables.Contains("DOCUMENT") Then dtDoc = ds.Tables("DOCUMENT")
        If ds.Tables.Contains("STAPEL") Then dtStapel = ds.Tables("STAPEL")

        ' Example: a DataSet with the main table but no ADDRESS or STATUS rows throws "Ungültige
        ' Daten" followed by the ADDRESS and STATUS lines, each on its own line; a newline is
        ' inserted only before the second and later parts.
        If (dtTRANSPORT_ORDER.Rows.Count = 0) Or (dtADDRESS.Rows.Count = 0) Or (dtSTATUS.Rows.Count = 0) Then
            Dim ErrMessage As String = ""
            If dtTRANSPORT_ORDER.Rows.Count = 0 Then ErrMessage = "Keine Datenquelle für " & Me.JalveviaType.ToString
            If dtADDRESS.Rows.Count = 0 Then ErrMessage = ErrMessage & If(ErrMessage = "", "", vbNewLine) & "Keine Datenquelle für ADDRESS"
            If dtSTATUS.Rows.Count = 0 Then ErrMessage = ErrMessage & If(ErrMessage = "", "", vbNewLine) & "Keine Datenquelle für STATUS"
            Throw New Exception("Ungültige Daten" & vbNewLine & ErrMessage)
        End If

        Dim _fnData As New FNDS
        ' Selects on the field; a type matching none of the cases leaves _fnData as a blank FNDS,
        ' and only the optional parts below are added to it. Lieferschein and
        ' Lieferantenleiferschien share the delivery note layout.
        Select Case JALVEVIA_TYPE
            Case JalveviaType.Transport
                _fnData = Fill_TRANSPORT_ORDER(dtTRANSPORT_ORDER, dtADDRESS, dtTRANSPORT, dtSTATUS, dtPROJECT, dtPICTURE)
                ' The CERT table feeds both this plain list of certification texts and the
                ' CertificationNG array further down.
                _fnData.TransportOrder.Certification = JALVEVIA_Certification(dtCert)
            Case JalveviaType.Anlieferung
                _fnData = Fill_DELIVERY_CONFIRMATION(dtTRANSPORT_ORDER, dtADDRESS, dtSTATUS)
                _fnData.DeliveryConfirmation.Certification = JALVEVIA_Certification(dtCert)
            Case JalveviaType.Lieferschein, JalveviaType.Lieferantenleiferschien
                _fnData = Fill_DELIVERY_NOTE(dtTRANSPORT_ORDER, dtADDRESS, dtTRANSPORT, dtSTATUS, dtPROJECT, dtPICTURE, dtBilingInformation)
                _fnData.TransportDeliveryNote.Certification = JALVEVIA_Certification(dtCert)
            Case JalveviaType.Annahmeschein
                _fnData = Fill_ACCEPTANCE_NOTE(dtTRANSPORT_ORDER, dtADDRESS, dtTRANSPORT, dtSTATUS, dtPROJECT, dtPICTURE, dtBilingInformation)
                _fnData.AcceptanceNote.Certification = JALVEVIA_Certification(dtCert)
            Case JalveviaType.Bereitstellungsmeldung
                _fnData = Fill_JALVEVIA_SUPPLY_INFORMATION_NOTE(dtTRANSPORT_ORDER, dtADDRESS, dtSTATUS, dtPICTURE)
                _fnData.SupplyInformation.Certification = JALVEVIA_Certification(dtCert)
        End Select

        ' Optional parts are attached only when their table has rows, so DataSets without these
        ' tables still convert.
        If dtGEO IsNot Nothing AndAlso dtGEO.Rows.Count > 0 Then
            _fnData.KarteGeo = JALVEVIA_Karte(dtGEO)
        End If

        If dtStapel IsNot Nothing AndAlso dtStapel.Rows.Count > 0 Then
            _fnData.Stapels = JALVEVIA_Stapel(dtStapel)
        End If
        'V1.1
        If dtCert IsNot Nothing AndAlso dtCert.Rows.Count > 0 Then
            ' The header checks here and inside each JALVEVIA_ helper both return Nothing for an empty
            ' table, so these elements are left out rather than written empty.
            _fnData.CertificationNG = JALVEVIA_CertificationNG(dtCert)
        End If
        'V1.3
        If dtSign IsNot Nothing AndAlso dtSign.Rows.Count > 0 Then
            ' Signature rows need a Signature column even though the other signature columns are
            ' optional, because JALVEVIA_SignaturesNG reads it directly.
            _fnData.SignaturesNG = JALVEVIA_SignaturesNG(dtSign)
        End If

        'V1.4
        If dtDoc IsNot Nothing AndAlso dtDoc.Rows.Count > 0 Then
            ' Only GUID and file name are taken from the DOCUMENT table; file content is added
            ' only by GenerateXML_Documents.
            _fnData.DocumentsNG = JALVEVIA_DocumentsNG(dtDoc)
        End If

        Return _fnData
    End Function

    ''' <summary>
    ''' Builds the supply information section from the first row of the main table plus addresses,
    ''' pictures and statuses; it has no transport, project or billing parts. Further rows of the
    ''' main table are ignored.
    ''' </summary>
    Private Function Fill_JALVEVIA_SUPPLY_INFORMATION_NOTE(dtSin As DataTable,
                                       dtAddres As DataTable,
                                       dtStatus As DataTable,
                                       dtPicture As DataTable
                                       ) As FNDS

        Dim _fnData As New FNDS
        _fnData.SupplyInformation = JALVEVIA_SupplyInformation(dtSin.Rows(0))
        _fnData.Address = JALVEVIA_Address(dtAddres)
        ' ReDim with upper bound -1 gives a zero-length array, so an empty table still produces an
        ' empty Picture array rather than Nothing; each loop pass then grows it by one.
        ReDim _fnData.Picture(-1)
        For i = 0 To dtPicture.Rows.Count - 1
            ReDim Preserve _fnData.Picture(i)
            _fnData.Picture(i) = JALVEVIA_Picture(dtPicture.Rows(i))
        Next

        ReDim _fnData.Status(-1)
        For i = 0 To dtStatus.Rows.Count - 1
            ReDim Preserve _fnData.Status(i)
            _fnData.Status(i) = JALVEVIA_Status(dtStatus.Rows(i))
        Next

        Return _fnData
    End Function
    ''' <summary>
    ''' Builds a transport order from the first row of dtTo, plus transport media, addresses,
    ''' projects, pictures and statuses; each array keeps the row order of its table.
    ''' </summary>
    Private Function Fill_TRANSPORT_ORDER(dtTo As DataTable,
                                       dtAddres As DataTable,
                                       dtTranport As DataTable,
                                       dtStatus As DataTable,
                                       dtProject As DataTable,
                                       dtPicture As DataTable
                                       ) As FNDS

        Dim _fnData As New FNDS
        _fnData.TransportOrder = JALVEVIA_TransportOrder(dtTo.Rows(0))

        ReDim _fnData.Transport(-1)
        For i = 0 To dtTranport.Rows.Count - 1
            ReDim Preserve _fnData.Transport(i)
            _fnData.Transport(i) = JALVEVIA_Transport(dtTranport.Rows(i))
        Next

        _fnData.Address = JALVEVIA_Address(dtAddres)
        ReDim _fnData.Project(-1)
        For i = 0 To dtProject.Rows.Count - 1
            ReDim Preserve _fnData.Project(i)
            _fnData.Project(i) = JALVEVIA_Project(dtProject.Rows(i))
        Next
        ReDim _fnData.Picture(-1)
        For i = 0 To dtPicture.Rows.Count - 1
            ReDim Preserve _fnData.Picture(i)
            _fnData.Picture(i) = JALVEVIA_Picture(dtPicture.Rows(i))
        Next

        ReDim _fnData.Status(-1)
        For i = 0 To dtStatus.Rows.Count - 1
            ReDim Preserve _fnData.Status(i)
            _fnData.Status(i) = JALVEVIA_Status(dtStatus.Rows(i))
        Next

        Return _fnData
    End Function
    ''' <summary>
    ''' Delivery confirmations carry only the main row, the addresses and the statuses; transport,
    ''' project and picture tables are not read for this type.
    ''' </summary>
    Private Function Fill_DELIVERY_CONFIRMATION(dtDC As DataTable,
                                       dtAddres As DataTable,
                                       dtStatus As DataTable
                                       ) As FNDS

        Dim _fnData As New FNDS
        _fnData.DeliveryConfirmation = JALVEVIA_DeliveryConfirmation(dtDC.Rows(0))

        _fnData.Address = JALVEVIA_Address(dtAddres)

        ReDim _fnData.Status(-1)
        For i = 0 To dtStatus.Rows.Count - 1
            ReDim Preserve _fnData.Status(i)
            _fnData.Status(i) = JALVEVIA_Status(dtStatus.Rows(i))
        Next

        Return _fnData
    End Function
    ''' <summary>
    ''' Builds the delivery note section, also used for supplier delivery notes. Unlike the other
    ''' arrays, BillingInformation is assigned only when its table has rows, so an empty table
    ''' leaves that member as the new FNDS holds it.
    ''' </summary>
    Private Function Fill_DELIVERY_NOTE(dtTDN As DataTable,
                                       dtAddres As DataTable,
                                       dtTranport As DataTable,
                                       dtStatus As DataTable,
                                       dtProject As DataTable,
                                       dtPicture As DataTable,
                                       dtBilingInformation As DataTable
                                       ) As FNDS

        Dim _fnData As New FNDS
        _fnData.TransportDeliveryNote = JALVEVIA_TransportDeliveryNote(dtTDN.Rows(0))

        ReDim _fnData.Transport(-1)
        For i = 0 To dtTranport.Rows.Count - 1
            ReDim Preserve _fnData.Transport(i)
            _fnData.Transport(i) = JALVEVIA_Transport(dtTranport.Rows(i))
        Next

        _fnData.Address = JALVEVIA_Address(dtAddres)
        ReDim _fnData.Project(-1)
        For i = 0 To dtProject.Rows.Count - 1
            ReDim Preserve _fnData.Project(i)
            _fnData.Project(i) = JALVEVIA_Project(dtProject.Rows(i))
        Next
        'V1.3
        If dtBilingInformation.Rows.Count > 0 Then
            ReDim _fnData.BillingInformation(-1)
            For i = 0 To dtBilingInformation.Rows.Count - 1
                ReDim Preserve _fnData.BillingInformation(i)
                _fnData.BillingInformation(i) = JALVEVIA_BillingInformation(dtBilingInformation.Rows(i))
            Next
        End If
        'V1.3
        ReDim _fnData.Picture(-1)
        For i = 0 To dtPicture.Rows.Count - 1
            ReDim Preserve _fnData.Picture(i)
            _fnData.Picture(i) = JALVEVIA_Picture(dtPicture.Rows(i))
        Next

        ReDim _fnData.Status(-1)
        For i = 0 To dtStatus.Rows.Count - 1
            ReDim Preserve _fnData.Status(i)
            _fnData.Status(i) = JALVEVIA_Status(dtStatus.Rows(i))
        Next

        Return _fnData
    End Function
    ''' <summary>
    ''' Same structure as Fill_DELIVERY_NOTE, but the main row is mapped by JALVEVIA_AcceptanceNote,
    ''' which requires its own set of columns.
    ''' </summary>
    Private Function Fill_ACCEPTANCE_NOTE(dtAN As DataTable,
                                       dtAddres As DataTable,
                                       dtTranport As DataTable,
                                       dtStatus As DataTable,
                                       dtProject As DataTable,
                                       dtPicture As DataTable,
                                       dtBilingInformation As DataTable
                                       ) As FNDS

        Dim _fnData As New FNDS
        _fnData.AcceptanceNote = JALVEVIA_AcceptanceNote(dtAN.Rows(0))

        ReDim _fnData.Transport(-1)
        For i = 0 To dtTranport.Rows.Count - 1
            ReDim Preserve _fnData.Transport(i)
            _fnData.Transport(i) = JALVEVIA_Transport(dtTranport.Rows(i))
        Next

        _fnData.Address = JALVEVIA_Address(dtAddres)
        ReDim _fnData.Project(-1)
        For i = 0 To dtProject.Rows.Count - 1
            ReDim Preserve _fnData.Project(i)
            _fnData.Project(i) = JALVEVIA_Project(dtProject.Rows(i))
        Next
        'V1.3
        If dtBilingInformation.Rows.Count > 0 Then
            ReDim _fnData.BillingInformation(-1)
            For i = 0 To dtBilingInformation.Rows.Count - 1
                ReDim Preserve _fnData.BillingInformation(i)
                _fnData.BillingInformation(i) = JALVEVIA_BillingInformation(dtBilingInformation.Rows(i))
            Next
        End If
        'V1.3

        ReDim _fnData.Picture(-1)
        For i = 0 To dtPicture.Rows.Count - 1
            ReDim Preserve _fnData.Picture(i)
            _fnData.Picture(i) = JALVEVIA_Picture(dtPicture.Rows(i))
        Next

        ReDim _fnData.Status(-1)
        For i = 0 To dtStatus.Rows.Count - 1
            ReDim Preserve _fnData.Status(i)
            _fnData.Status(i) = JALVEVIA_Status(dtStatus.Rows(i))
        Next

        Return _fnData
    End Function
#Region "generat XML"

    ''' <summary>
    ''' Serializes for non-mail output, where nodes are stripped unless the application runs as a
    ''' service.
    ''' </summary>
    Public Function GenerateXML() As XDocument
        Return GenerateXML(False)
    End Function
    ''' <summary>
    ''' Serializes fnData and removes internal nodes when the output is for mail or the application
    ''' type is not Service; only a non-mail call in a service keeps the full document. Any
    ''' exception is caught and the method then returns Nothing, so callers need to check the
    ''' result.
    ''' </summary>
    Public Function GenerateXML(bolForMail As Boolean) As XDocument
        Dim myReturn As XDocument = Nothing

        Try
            myReturn = JalveviaXMLHelper.Serialize(Of XmlFNLogistik)(fnData)

            If bolForMail Then
                RemoveUnnecesseryNodes(myReturn)
            Else
                ' ApplicationTyp is read through C_LogistikDLL, not the instance, so the same
                ' record can serialize differently depending on the running application.
                If Not C_LogistikDLL.ApplicationTyp = C_LogistikDLL.AppTyp.Service Then
                    RemoveUnnecesseryNodes(myReturn)
                End If
            End If

        Catch ex As Exception
        End Try

        Return myReturn
    End Function
    ''' <summary>
    ''' Clears the picture content of every DS entry while keeping PictureName, so later
    ''' serialization still lists the pictures without their data. fnData must be set, or the loop
    ''' throws.
    ''' </summary>
    Public Sub RemoveImagesFromFile()
        For i = 0 To fnData.DS.Count - 1
            If fnData.DS(i).Picture IsNot Nothing Then
                For j = 0 To fnData.DS(i).Picture.Length - 1
                    fnData.DS(i).Picture(j).Picture = ""
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Replaces fnData with a record whose single DS entry holds only pictures from dtPicture,
    ''' serializes it and strips other sections by element name. The instance's previous data is
    ''' lost, so call this on an instance used for nothing else. The header is the same fixed one
    ''' CreateFromTable writes.
    ''' </summary>
    Public Function GenerateXML_Picture(dtPicture As DataTable) As XDocument
        Dim _fnData = New FNDS
        ReDim _fnData.Picture(-1)
        For i = 0 To dtPicture.Rows.Count - 1
            ReDim Preserve _fnData.Picture(i)
            _fnData.Picture(i) = JALVEVIA_Picture(dtPicture.Rows(i))
        Next
        fnData = New XmlFNLogistik With {
                .VersionID = Me.JalveviaType.JALVEVIA_FileVersion,
                .Authorisation = "DIE VERTRAGSPARTNER VERPFLICHTEN SICH, ALLE IM ZUSAMMENHANG MIT DIESEM RECHTSGESCHÄFT GENERIERTEN DATEN IM RAHMEN DES DSG 2000 I.D.G.F., STRENG VERTRAULICH ZU BEHANDELN UND AUSSCHLIEßLICH FÜR ZULÄSSIGE ZWECKE ZU VERWENDEN. DIES BEDEUTET, DASS DIE VERTRAGSPARTNER DIE BETREFFENDEN DATEN NUR FÜR ZWECKE IHRER EIGENEN KUNDEN-, LIEFERANTEN-, FINANZ- UND MATERIALBUCHHALTUNG UND KOSTENRECHNUNG VERWENDEN DÜRFEN.",
                .Language = "DE",
                .Filename = "",
                .OrgRoot = "5"
            }
        fnData.DS = New List(Of FNDS) From {_fnData}

        Dim Document As XDocument = JalveviaXMLHelper.Serialize(Of XmlFNLogistik)(fnData)

        ' Names are matched case-insensitively anywhere in the document, so an element with one of
        ' these names nested inside a kept part is removed as well. The list differs from the one
        ' in GenerateXML_Documents only by removing Documents instead of Pictures.
        Dim ListOfNodeRemove = New List(Of String) From {
                            "Project",
                            "Status",
                            "Address",
                            "Transport",
                            "Stapelhohen",
                            "CertificationNG",
                            "Documents",
                            "TransportDeliveryNote",
                            "TransportOrder",
                            "DeliveryConfirmation",
                            "TransportDeliveryNote",
                            "SupplierDeliveryNote"
                        }
        For i = 0 To ListOfNodeRemove.Count - 1
            RemoveNodesByName(Document, ListOfNodeRemove(i))
        Next
        Return Document

    End Function
    ''' <summary>
    ''' Reads the file at pFilePath completely, encodes it as Base64 and wraps it in a record whose
    ''' single DS entry holds one document with pFileGUID and the file name without its directory.
    ''' Like GenerateXML_Picture it overwrites fnData and strips other sections by name. A missing
    ''' or unreadable file throws, since nothing here catches exceptions.
    ''' </summary>
    Public Function GenerateXML_Documents(pFileGUID As String, pFilePath As String) As XDocument
        Dim _fnData As New FNDS
        '-------------------------------------------------------------------------------------------------------
        ' Dokumente GUID und Filename zuordnen
        '-------------------------------------------------------------------------------------------------------
        ReDim _fnData.DocumentsNG(-1)
        Dim strFilename As String = System.IO.Path.GetFileName(pFilePath)
        ' The whole file is held in memory twice, as bytes and as Base64 text of about four thirds
        ' the byte count.
        Dim base64 As String = Convert.ToBase64String(System.IO.File.ReadAllBytes(pFilePath))
        Dim newDoc As New FNDSDocumentNG With {
                .GUID = pFileGUID,
                .Name = strFilename,
                .DocFile = base64
            }
        _fnData.DocumentsNG = New List(Of FNDSDocumentNG) From {newDoc}.ToArray

        fnData = New XmlFNLogistik With {
                .VersionID = Me.JalveviaType.JALVEVIA_FileVersion,
                .Authorisation = "DIE VERTRAGSPARTNER VERPFLICHTEN SICH, ALLE IM ZUSAMMENHANG MIT DIESEM RECHTSGESCHÄFT GENERIERTEN DATEN IM RAHMEN DES DSG 2000 I.D.G.F., STRENG VERTRAULICH ZU BEHANDELN UND AUSSCHLIEßLICH FÜR ZULÄSSIGE ZWECKE ZU VERWENDEN. DIES BEDEUTET, DASS DIE VERTRAGSPARTNER DIE BETREFFENDEN DATEN NUR FÜR ZWECKE IHRER EIGENEN KUNDEN-, LIEFERANTEN-, FINANZ- UND MATERIALBUCHHALTUNG UND KOSTENRECHNUNG VERWENDEN DÜRFEN.",
                .Language = "DE",
                .Filename = "",
                .OrgRoot = "5"
            }
        fnData.DS = New List(Of FNDS) From {_fnData}

        Dim Document As XDocument = JalveviaXMLHelper.Serialize(Of XmlFNLogistik)(fnData)

        Dim ListOfNodeRemove = New List(Of String) From {
                            "Project",
                            "Status",
                            "Address",
                            "Transport",
                            "Stapelhohen",
                            "CertificationNG",
                            "Pictures",
                            "TransportDeliveryNote",
                            "TransportOrder",
                            "DeliveryConfirmation",
                            "TransportDeliveryNote",
                            "SupplierDeliveryNote"
                        }
        For i = 0 To ListOfNodeRemove.Count - 1
            RemoveNodesByName(Document, ListOfNodeRemove(i))
        Next
        Return Document

    End Function

#End Region

    ''' <summary>
    ''' Strips the free fields (Freinum, Freidatum, Freitext and Freibit 1 to 5), GUID_LADUNG,
    ''' GUID_GROUPING, stack dimensions and the CertificationNG, Signatures and Documents elements
    ''' wherever they occur. ResidualAmount and RAQuantityUnit are removed only as direct children
    ''' of TransportOrder, so the same elements in a delivery note survive.
    ''' </summary>
    Private Shared Sub RemoveUnnecesseryNodes(xmldata As XDocument)
        Dim ListOfNodeRemove = New List(Of String) From {
                            "Freinum1", "Freinum2", "Freinum3", "Freinum4", "Freinum5",
                            "Freidatum1", "Freidatum2", "Freidatum3", "Freidatum4", "Freidatum5",
                            "Freitext1", "Freitext2", "Freitext3", "Freitext4", "Freitext5",
                            "Freibit1", "Freibit2", "Freibit3", "Freibit4", "Freibit5",
                            "GUID_LADUNG", "GUID_GROUPING"
                        }

        ListOfNodeRemove.AddRange(New String() {"BREITE", "HOHE", "LANGE", "Stapelhohen"})
        ListOfNodeRemove.Add("CertificationNG")
        ListOfNodeRemove.Add("Signatures")
        ListOfNodeRemove.Add("Documents")
        For i = 0 To ListOfNodeRemove.Count - 1
            RemoveNodesByName(xmldata, ListOfNodeRemove(i))
        Next

        RemoveNodesByName(xmldata, "TransportOrder", "ResidualAmount")
        RemoveNodesByName(xmldata, "TransportOrder", "RAQuantityUnit")

    End Sub

    ''' <summary>
    ''' Removes every element whose local name equals nodeName, ignoring case and namespace, at any
    ''' depth. Matches are collected with ToList first, because removing nodes while the lazy
    ''' Descendants query is still running could skip elements. Removing an element also removes its
    ''' subtree.
    ''' </summary>
    Private Shared Sub RemoveNodesByName(xml As XDocument, nodeName As String)
        Dim elementsToRemove = xml.Descendants().
                           Where(Function(x) x.Name.LocalName.Equals(nodeName, StringComparison.CurrentCultureIgnoreCase)).
                           ToList()

        For Each element In elementsToRemove
            element.Remove()
        Next
    End Sub
    ''' <summary>
    ''' Removes only elements named nodeName that are direct children of an element named
    ''' parentNodeName; deeper or differently parented elements with that name stay.
    ''' </summary>
    Private Shared Sub RemoveNodesByName(xml As XDocument, parentNodeName As String, nodeName As String)
        ' Alle Eltern-Elemente mit dem gegebenen Namen finden
        Dim elementsToRemove = xml.Descendants().
                           Where(Function(x) x.Name.LocalName.Equals(parentNodeName, StringComparison.CurrentCultureIgnoreCase))

        For Each parentElement In elementsToRemove
            ' Finde alle Kind-Elemente mit dem gegebenen Namen
            Dim nodesToRemove = parentElement.Elements().
                            Where(Function(x) x.Name.LocalName.Equals(nodeName, StringComparison.CurrentCultureIgnoreCase)).
                            ToList()

            ' Entferne die gefundenen Kind-Elemente
            For Each nodeToRemove In nodesToRemove
                nodeToRemove.Remove()
            Next
        Next
    End Sub


#Region "generat FNDS"

    ''' <summary>
    ''' Maps the main row of a transport order. Columns read with dr(...) must exist, or DataRow
    ''' throws ArgumentException. Columns read through GetRowValue, such as GUID_GROUPING,
    ''' ResidualAmount and the free fields, are optional and become "" when missing. Date and time
    ''' columns pass through c_format.to_string with the yyyyMMdd and HHmmss patterns.
    ''' </summary>
    Private Shared Function JALVEVIA_TransportOrder(dr As DataRow) As FNDSTransportOrder
        Return New FNDSTransportOrder With {
            .TransportOrderNumber = dr("TransportOrderNumber").ToString,
            .ExternalTransportOrderNumber = dr("ExternalTransportOrderNumber").ToString,
            .GUID = dr("GUID").ToString,
            .GUID2 = dr("GUID2").ToString,
            .GUID_GROUPING = GetRowValue(dr, "GUID_GROUPING"),
            .CreationDate = c_format.to_string(dr("CreationDate").ToString, "yyyyMMdd"),
            .CreationTime = c_format.to_string(dr("CreationTime").ToString, "HHmmss"),
            .Quantity = dr("Quantity").ToString,
            .QuantityUnit = dr("QuantityUnit").ToString,
            .StartDate = c_format.to_string(dr("StartDate").ToString, "yyyyMMdd"),
            .StartTime = c_format.to_string(dr("StartTime").ToString, "HHmmss"),
            .FinishDate = c_format.to_string(dr("FinishDate").ToString, "yyyyMMdd"),
            .FinishTime = c_format.to_string(dr("FinishTime").ToString, "HHmmss"),
            .StartDateOriginal = c_format.to_string(dr("StartDateOriginal").ToString, "yyyyMMdd"),
            .StartTimeOriginal = c_format.to_string(dr("StartTimeOriginal").ToString, "HHmmss"),
            .ClearingUnit = dr("ClearingUnit").ToString,
            .FinishDateOriginal = c_format.to_string(dr("FinishDateOriginal").ToString, "yyyyMMdd"),
            .FinishTimeOriginal = c_format.to_string(dr("FinishTimeOriginal").ToString, "HHmmss"),
            .Trafficability = dr("Trafficability").ToString,
            .TrafficRestriction = dr("TrafficRestriction").ToString,
            .AdditionalInformation = dr("AdditionalInformation").ToString,
            .CustomersContractNumber = dr("CustomersContractNumber").ToString,
            .SuppliersContractNumber = dr("SuppliersContractNumber").ToString,
            .SuppliersInformationNumber = dr("SuppliersInformationNumber").ToString,
            .CarrierContractNumber = dr("CarrierContractNumber").ToString,
            .DeliveryConfirmationNumber = dr("DeliveryConfirmationNumber").ToString,
            .TransportPurchaseNumber = dr("TransportPurchaseNumber").ToString,
            .ServiceContractNumber = dr("ServiceContractNumber").ToString,
            .SuppliersProjectNumber = dr("SuppliersProjectNumber").ToString,
            .PreTransportation = dr("PreTransportation").ToString,
            .ResidualAmount = GetRowValue(dr, "ResidualAmount"),
            .RAQuantityUnit = GetRowValue(dr, "RAQuantityUnit"),
            .Freinum1 = GetRowValue(dr, "FREINUM1"),
            .Freinum2 = GetRowValue(dr, "FREINUM2"),
            .Freinum3 = GetRowValue(dr, "FREINUM3"),
            .Freinum4 = GetRowValue(dr, "FREINUM4"),
            .Freinum5 = GetRowValue(dr, "FREINUM5"),
            .Freidatum1 = GetRowValue(dr, "FREIDATUM1"),
            .Freidatum2 = GetRowValue(dr, "FREIDATUM2"),
            .Freidatum3 = GetRowValue(dr, "FREIDATUM3"),
            .Freidatum4 = GetRowValue(dr, "FREIDATUM4"),
            .Freidatum5 = GetRowValue(dr, "FREIDATUM5"),
            .Freitext1 = GetRowValue(dr, "FREITEXT1"),
            .Freitext2 = GetRowValue(dr, "FREITEXT2"),
            .Freitext3 = GetRowValue(dr, "FREITEXT3"),
            .Freitext4 = GetRowValue(dr, "FREITEXT4"),
            .Freitext5 = GetRowValue(dr, "FREITEXT5"),
            .Freibit1 = GetRowValue(dr, "FREIBIT1"),
            .Freibit2 = GetRowValue(dr, "FREIBIT2"),
            .Freibit3 = GetRowValue(dr, "FREIBIT3"),
            .Freibit4 = GetRowValue(dr, "FREIBIT4"),
            .Freibit5 = GetRowValue(dr, "FREIBIT5")
       }
    End Function

    ''' <summary>
    ''' Maps the delivery note row. Here ResidualAmount and RAQuantityUnit are read with dr(...) and
    ''' are therefore required columns, unlike in JALVEVIA_TransportOrder; GUID_GROUPING,
    ''' NUMMER_GROUPING, GUID_LADUNG and the free fields stay optional.
    ''' </summary>
    Private Shared Function JALVEVIA_TransportDeliveryNote(dr As DataRow) As FNDSTransportDeliveryNote
        Dim myReturn As New FNDSTransportDeliveryNote
        Dim Phases As New XElement("TransportDeliveryNote")

        myReturn.TransportationDeliveryNoteNumber = dr("TransportationDeliveryNoteNumber").ToString
        myReturn.ExternalDeliveryNoteNumber = dr("ExternalDeliveryNoteNumber").ToString
        myReturn.GUID = dr("GUID").ToString
        myReturn.GUID2 = dr("GUID2").ToString
        myReturn.GUID_GROUPING = GetRowValue(dr, "GUID_GROUPING")
        myReturn.NUMMER_GROUPING = GetRowValue(dr, "NUMMER_GROUPING")
        myReturn.GUID_LADUNG = GetRowValue(dr, "GUID_LADUNG")
        myReturn.CreationDate = c_format.to_string(dr("CreationDate").ToString, "yyyyMMdd")
        myReturn.CreationTime = c_format.to_string(dr("CreationTime").ToString, "HHmmss")
        myReturn.Quantity = dr("Quantity").ToString
        myReturn.QuantityUnit = dr("QuantityUnit").ToString
        myReturn.ResidualAmount = dr("ResidualAmount").ToString
        myReturn.RAQuantityUnit = dr("RAQuantityUnit").ToString
        myReturn.ForestTerritory = dr("ForestTerritory").ToString
        myReturn.Origin = dr("Origin").ToString
        myReturn.AdditionalInformation = dr("AdditionalInformation").ToString
        myReturn.ClearingUnit = dr("ClearingUnit").ToString
        myReturn.NumberOfLoadingPoints = dr("NumberOfLoadingPoints").ToString
        myReturn.SnowChains = dr("SnowChains").ToString
        myReturn.PreTransportation = dr("PreTransportation").ToString
        myReturn.AcceptanceNoteNumber = dr("AcceptanceNoteNumber").ToString
        myReturn.CustomersContractNumber = dr("CustomersContractNumber").ToString
        myReturn.SuppliersContractNumber = dr("SuppliersContractNumber").ToString
        myReturn.SuppliersInformationNumber = dr("SuppliersInformationNumber").ToString
        myReturn.CarrierContractNumber = dr("CarrierContractNumber").ToString
        myReturn.DeliveryConfirmationNumber = dr("DeliveryConfirmationNumber").ToString
        myReturn.TransportPurchaseRequisitionNumber = dr("TransportPurchaseRequisitionNumber").ToString
        myReturn.TransportOrderNumber = dr("TransportOrderNumber").ToString
        myReturn.TransportOrderGUID = dr("TransportOrderGUID").ToString
        myReturn.TransportOrderGUID2 = dr("TransportOrderGUID2").ToString

        myReturn.Freinum1 = GetRowValue(dr, "FREINUM1")
        myReturn.Freinum2 = GetRowValue(dr, "FREINUM2")
        myReturn.Freinum3 = GetRowValue(dr, "FREINUM3")
        myReturn.Freinum4 = GetRowValue(dr, "FREINUM4")
        myReturn.Freinum5 = GetRowValue(dr, "FREINUM5")
        myReturn.Freidatum1 = GetRowValue(dr, "FREIDATUM1")
        myReturn.Freidatum2 = GetRowValue(dr, "FREIDATUM2")
        myReturn.Freidatum3 = GetRowValue(dr, "FREIDATUM3")
        myReturn.Freidatum4 = GetRowValue(dr, "FREIDATUM4")
        myReturn.Freidatum5 = GetRowValue(dr, "FREIDATUM5")
        myReturn.Freitext1 = GetRowValue(dr, "FREITEXT1")
        myReturn.Freitext2 = GetRowValue(dr, "FREITEXT2")
        myReturn.Freitext3 = GetRowValue(dr, "FREITEXT3")
        myReturn.Freitext4 = GetRowValue(dr, "FREITEXT4")
        myReturn.Freitext5 = GetRowValue(dr, "FREITEXT5")
        myReturn.Freibit1 = GetRowValue(dr, "FREIBIT1")
        myReturn.Freibit2 = GetRowValue(dr, "FREIBIT2")
        myReturn.Freibit3 = GetRowValue(dr, "FREIBIT3")
        myReturn.Freibit4 = GetRowValue(dr, "FREIBIT4")
        myReturn.Freibit5 = GetRowValue(dr, "FREIBIT5")
        Return myReturn
    End Function

    ''' <summary>
    ''' Maps the acceptance note row. Every column, including the fields from UA_ID to EINGABE_TARA,
    ''' is read with dr(...), so each must exist in the table; this type has no free fields.
    ''' </summary>
    Private Shared Function JALVEVIA_AcceptanceNote(dr As DataRow) As FNDSAcceptanceNote
        Dim myReturn As New FNDSAcceptanceNote
        Dim Phases As New XElement("TransportDeliveryNote")

        myReturn.AcceptanceNoteNumber = dr("AcceptanceNoteNumber").ToString
        myReturn.GUID = dr("GUID").ToString
        myReturn.GUID2 = dr("GUID2").ToString
        myReturn.CreationDate = c_format.to_string(dr("CreationDate").ToString, "yyyyMMdd")
        myReturn.CreationTime = c_format.to_string(dr("CreationTime").ToString, "HHmmss")
        myReturn.Quantity = dr("Quantity").ToString
        myReturn.QuantityUnit = dr("QuantityUnit").ToString
        myReturn.ForestTerritory = dr("ForestTerritory").ToString
        myReturn.Origin = dr("Origin").ToString
        myReturn.AdditionalInformation = dr("AdditionalInformation").ToString
        myReturn.ClearingUnit = dr("ClearingUnit").ToString
        myReturn.NumberOfLoadingPoints = dr("NumberOfLoadingPoints").ToString
        myReturn.SnowChains = dr("SnowChains").ToString
        myReturn.PreTransportation = dr("PreTransportation").ToString
        myReturn.DeliveryReaction = dr("DeliveryReaction").ToString
        myReturn.CustomersContractNumber = dr("CustomersContractNumber").ToString
        myReturn.SuppliersContractNumber = dr("SuppliersContractNumber").ToString
        myReturn.SupplierDeliveryNumber = dr("SupplierDeliveryNumber").ToString
        myReturn.TransportPurchaseRequisitionNumber = dr("TransportPurchaseRequisitionNumber").ToString
        myReturn.SuppliersInformationNumber = dr("SuppliersInformationNumber").ToString
        myReturn.DeliveryConfirmationNumber = dr("DeliveryConfirmationNumber").ToString
        myReturn.TransportOrderNumber = dr("TransportOrderNumber").ToString
        myReturn.TransportOrderGUID = dr("TransportOrderGUID").ToString
        myReturn.TransportOrderGUID2 = dr("TransportOrderGUID2").ToString
        myReturn.TransportDeliveryNumber = dr("TransportDeliveryNumber").ToString
        myReturn.TransportDeliveryNoteGUID = dr("TransportDeliveryNoteGUID").ToString
        myReturn.TransportDeliveryNoteGUID2 = dr("TransportDeliveryNoteGUID2").ToString
        myReturn.UA_ID = dr("UA_ID").ToString
        myReturn.FUHR_ID = dr("FUHR_ID").ToString
        myReturn.MESS_DATUM = dr("MESS_DATUM").ToString
        myReturn.MESS_TIME_IN = dr("MESS_TIME_IN").ToString
        myReturn.MESS_TIME_OUT = dr("MESS_TIME_OUT").ToString
        myReturn.KU_UEBRNR_ID = dr("KU_UEBRNR_ID").ToString
        myReturn.FUHR_BRUTTO = dr("FUHR_BRUTTO").ToString
        myReturn.FUHR_TARA = dr("FUHR_TARA").ToString
        myReturn.FUHR_NETTO = dr("FUHR_NETTO").ToString
        myReturn.EH_GES_MENGE = dr("EH_GES_MENGE").ToString
        myReturn.EINGABE_BRUTTO = dr("EINGABE_BRUTTO").ToString
        myReturn.EINGABE_TARA = dr("EINGABE_TARA").ToString
        Return myReturn
    End Function

    ''' <summary>
    ''' Maps the delivery confirmation row; only Quality and the free fields are optional. Its
    ''' position number comes from the column CustomerDeliveryPositionNumber, while
    ''' JALVEVIA_SupplyInformation reads CustomersDeliverypositionNumber, so the two tables need
    ''' differently named columns.
    ''' </summary>
    Private Shared Function JALVEVIA_DeliveryConfirmation(dr As DataRow) As FNDSDeliveryConfirmation
        Return New FNDSDeliveryConfirmation With {
            .ConfirmationOfDeliveryNumber = dr("ConfirmationOfDeliveryNumber").ToString,
            .GUID = dr("GUID").ToString,
            .GUID2 = dr("GUID2").ToString,
            .CreationDate = c_format.to_string(dr("CreationDate").ToString, "yyyyMMdd"),
            .CreationTime = c_format.to_string(dr("CreationTime").ToString, "HHmmss"),
            .Assortment = dr("Assortment").ToString,
            .Species = dr("Species").ToString,
            .Quality = GetRowValue(dr, "Quality"),
            .Quantity = dr("Quantity").ToString,
            .QuantityUnit = dr("QuantityUnit").ToString,
            .StartDate = c_format.to_string(dr("StartDate").ToString, "yyyyMMdd"),
            .StartTime = c_format.to_string(dr("StartTime").ToString, "HHmmss"),
            .FinishDate = c_format.to_string(dr("FinishDate").ToString, "yyyyMMdd"),
            .FinishTime = c_format.to_string(dr("FinishTime").ToString, "HHmmss"),
            .MeansOfTransportation = dr("MeansOfTransportation").ToString,
            .DeliveryAddressPositionNumber = dr("DeliveryAddressPositionNumber").ToString,
            .CustomersContractNumber = dr("CustomersContractNumber").ToString,
            .SuppliersContractNumber = dr("SuppliersContractNumber").ToString,
            .CustomersDeliverypositionnumber = dr("CustomerDeliveryPositionNumber").ToString,
          .SuppliersProjectNumber = dr("SuppliersProjectNumber").ToString,
            .Parity = dr("Parity").ToString,
            .SuppliersInformationNumber = dr("SuppliersInformationNumber").ToString,
            .AdditionalInformation = dr("AdditionalInformation").ToString,
            .Freinum1 = GetRowValue(dr, "FREINUM1"),
            .Freinum2 = GetRowValue(dr, "FREINUM2"),
            .Freinum3 = GetRowValue(dr, "FREINUM3"),
            .Freinum4 = GetRowValue(dr, "FREINUM4"),
            .Freinum5 = GetRowValue(dr, "FREINUM5"),
            .Freidatum1 = GetRowValue(dr, "FREIDATUM1"),
            .Freidatum2 = GetRowValue(dr, "FREIDATUM2"),
            .Freidatum3 = GetRowValue(dr, "FREIDATUM3"),
            .Freidatum4 = GetRowValue(dr, "FREIDATUM4"),
            .Freidatum5 = GetRowValue(dr, "FREIDATUM5"),
            .Freitext1 = GetRowValue(dr, "FREITEXT1"),
            .Freitext2 = GetRowValue(dr, "FREITEXT2"),
            .Freitext3 = GetRowValue(dr, "FREITEXT3"),
            .Freitext4 = GetRowValue(dr, "FREITEXT4"),
            .Freitext5 = GetRowValue(dr, "FREITEXT5"),
            .Freibit1 = GetRowValue(dr, "FREIBIT1"),
            .Freibit2 = GetRowValue(dr, "FREIBIT2"),
            .Freibit3 = GetRowValue(dr, "FREIBIT3"),
            .Freibit4 = GetRowValue(dr, "FREIBIT4"),
            .Freibit5 = GetRowValue(dr, "FREIBIT5")
        }
    End Function

    ''' <summary>
    ''' Maps the supply information row; only Quality and the free fields are optional, and all
    ''' other columns must exist.
    ''' </summary>
    Private Shared Function JALVEVIA_SupplyInformation(dr As DataRow) As FNDSSupplyInformation
        Return New FNDSSupplyInformation With {
            .SupplyInformationNumber = dr("SupplyInformationNumber").ToString,
            .GUID = dr("GUID").ToString,
            .GUID2 = dr("GUID2").ToString,
            .CreationDate = c_format.to_string(dr("CreationDate").ToString, "yyyyMMdd"),
            .CreationTime = c_format.to_string(dr("CreationTime").ToString, "HHmmss"),
            .Assortment = dr("Assortment").ToString,
            .Species = dr("Species").ToString,
            .Quality = GetRowValue(dr, "Quality"),
            .Quantity = dr("Quantity").ToString,
            .QuantityUnit = dr("QuantityUnit").ToString,
            .MeansOfTransportation = dr("MeansOfTransportation").ToString,
            .StartDate = c_format.to_string(dr("StartDate").ToString, "yyyyMMdd"),
            .StartTime = c_format.to_string(dr("StartTime").ToString, "HHmmss"),
            .FinishDate = c_format.to_string(dr("FinishDate").ToString, "yyyyMMdd"),
            .FinishTime = c_format.to_string(dr("FinishTime").ToString, "HHmmss"),
            .DailyVolume = dr("DailyVolume").ToString,
            .SupplyInformationOHU = dr("SupplyInformationOHU").ToString,
            .AdditionalInformation = dr("AdditionalInformation").ToString,
            .CustomersContractNumber = dr("CustomersContractNumber").ToString,
            .SuppliersContractNumber = dr("SuppliersContractNumber").ToString,
            .CustomersDeliverypositionNumber = dr("CustomersDeliverypositionNumber").ToString,
            .SuppliersProjectNumber = dr("SuppliersProjectNumber").ToString,
            .Parity = dr("Parity").ToString,
            .Freinum1 = GetRowValue(dr, "FREINUM1"),
            .Freinum2 = GetRowValue(dr, "FREINUM2"),
            .Freinum3 = GetRowValue(dr, "FREINUM3"),
            .Freinum4 = GetRowValue(dr, "FREINUM4"),
            .Freinum5 = GetRowValue(dr, "FREINUM5"),
            .Freidatum1 = GetRowValue(dr, "FREIDATUM1"),
            .Freidatum2 = GetRowValue(dr, "FREIDATUM2"),
            .Freidatum3 = GetRowValue(dr, "FREIDATUM3"),
            .Freidatum4 = GetRowValue(dr, "FREIDATUM4"),
            .Freidatum5 = GetRowValue(dr, "FREIDATUM5"),
            .Freitext1 = GetRowValue(dr, "FREITEXT1"),
            .Freitext2 = GetRowValue(dr, "FREITEXT2"),
            .Freitext3 = GetRowValue(dr, "FREITEXT3"),
            .Freitext4 = GetRowValue(dr, "FREITEXT4"),
            .Freitext5 = GetRowValue(dr, "FREITEXT5"),
            .Freibit1 = GetRowValue(dr, "FREIBIT1"),
            .Freibit2 = GetRowValue(dr, "FREIBIT2"),
            .Freibit3 = GetRowValue(dr, "FREIBIT3"),
            .Freibit4 = GetRowValue(dr, "FREIBIT4"),
            .Freibit5 = GetRowValue(dr, "FREIBIT5")
        }
    End Function

    ''' <summary>
    ''' Converts the Picture column to Base64 text. A value that is not a byte array makes TryCast
    ''' return Nothing, ToBase64String then throws, and the empty Catch leaves the text as "";
    ''' DBNull also gives "". The PictureName column is required.
    ''' </summary>
    Private Shared Function JALVEVIA_Picture(dr As DataRow) As FNDSPicture
        Dim strPicture As String = ""
        If dr("Picture") IsNot Nothing AndAlso Not IsDBNull(dr("Picture")) Then
            Try
                strPicture = Convert.ToBase64String(TryCast(dr("Picture"), Byte()))
            Catch ex As Exception
            End Try
        End If

        Return New FNDSPicture With {
            .PictureName = dr("PictureName").ToString,
            .Picture = strPicture
        }
    End Function

    ''' <summary>
    ''' Maps one status row. Coordinates come from LATITUDE and LONGITUDE, converted with the row's
    ''' SRID, when a LATITUDE column exists; otherwise they come from XCoordinate and YCoordinate
    ''' with the row's Graticule. Creation date, time and additional information fall back to the
    ''' unprefixed columns through GetRowValue, and StatusID is required.
    ''' </summary>
    Private Function JALVEVIA_Status(dr As DataRow) As FNDSStatus
        Dim geo As New C_GeoData(4326)
        Dim locX As Decimal = 0
        Dim locY As Decimal = 0
        Dim strGraticule As String = "WGS84"
        If dr.Table.Columns.Contains("LATITUDE") Then
            ' Conversion runs when either column has text; the LONGITUDE and SRID columns must
            ' then exist as well, since they are read directly.
            If dr("LATITUDE").ToString <> "" Or dr("LONGITUDE").ToString <> "" Then
                Dim myConvertedGeo = geo.ConvertToWGS84(New GeoPoint(dr("LATITUDE"), dr("LONGITUDE")), dr("SRID").ToString)
                ' An empty conversion result leaves both values at 0, which the output treats as
                ' no coordinate.
                If Not myConvertedGeo.IsEmpty Then
                    locY = myConvertedGeo.Wgs84_Latit
                    locX = myConvertedGeo.Wgs84_Longit
                End If
            End If
        ElseIf dr.Table.Columns.Contains("YCoordinate") Then
            locY = c_format.to_decimal(dr("YCoordinate").ToString)
            locX = c_format.to_decimal(dr("XCoordinate").ToString)
            strGraticule = dr("Graticule").ToString
        End If

        ' Coordinates become text with a period as separator, cut to 10 characters without
        ' rounding: 14.28583716 gives "14.2858371". A value of exactly 0 is written as "", and
        ' Graticule is written only when at least one coordinate is non-zero.
        Return New FNDSStatus With {
            .CreationDate = c_format.to_string(GetRowValue(dr, "Status_CreationDate").ToString, "yyyyMMdd"),
            .CreationTime = c_format.to_string(GetRowValue(dr, "Status_CreationTime").ToString, "HHmmss"),
            .StatusID = dr("StatusID").ToString,
            .AdditionalInformation = GetRowValue(dr, "StatusAdditionalInformation").ToString,
            .XCoordinate = If(locX <> 0, Left(locX.ToString.Replace(",", "."), 10), ""),
            .YCoordinate = If(locY <> 0, Left(locY.ToString.Replace(",", "."), 10), ""),
            .Graticule = If(locX <> 0 Or locY <> 0, strGraticule, "")
        }
    End Function

    ''' <summary>
    ''' Transport rows need both the MeansOfTransportation and the TransportMediumNumber column.
    ''' </summary>
    Private Shared Function JALVEVIA_Transport(dr As DataRow) As FNDSTransport
        Return New FNDSTransport With {
            .MeansOfTransportation = dr("MeansOfTransportation").ToString,
            .TransportMediumNumber = dr("TransportMediumNumber").ToString
        }
    End Function
    ''' <summary>
    ''' Billing positions require PositionNumber, ArticleDescription, Quantity and QuantityUnit;
    ''' Preis, Verrechenbar, Adresse, Abrechnungskreis, ArtikelID and the free fields are optional.
    ''' Only the free fields listed are mapped, so there is no Freinum3 to 5, Freidatum3 to 5 or
    ''' Freibit5 here.
    ''' </summary>
    Private Shared Function JALVEVIA_BillingInformation(dr As DataRow) As FNDSBillingInformation
        Return New FNDSBillingInformation With {
            .PositionNumber = dr("PositionNumber").ToString,
            .ArticleDescription = dr("ArticleDescription").ToString,
            .Quantity = dr("Quantity").ToString,
            .QuantityUnit = dr("QuantityUnit").ToString,
            .Preis = GetRowValue(dr, "Preis"),
            .Verrechenbar = GetRowValue(dr, "Verrechenbar"),
            .Adresse = GetRowValue(dr, "Adresse"),
            .Abrechnungskreis = GetRowValue(dr, "Abrechnungskreis"),
            .ArtikelID = GetRowValue(dr, "ArtikelID"),
            .Freinum1 = GetRowValue(dr, "FREINUM1"),
            .Freinum2 = GetRowValue(dr, "FREINUM2"),
            .Freidatum1 = GetRowValue(dr, "FREIDATUM1"),
            .Freidatum2 = GetRowValue(dr, "FREIDATUM2"),
            .Freitext1 = GetRowValue(dr, "FREITEXT1"),
            .Freitext2 = GetRowValue(dr, "FREITEXT2"),
            .Freitext3 = GetRowValue(dr, "FREITEXT3"),
            .Freitext4 = GetRowValue(dr, "FREITEXT4"),
            .Freitext5 = GetRowValue(dr, "FREITEXT5"),
            .Freibit1 = GetRowValue(dr, "FREIBIT1"),
            .Freibit2 = GetRowValue(dr, "FREIBIT2"),
            .Freibit3 = GetRowValue(dr, "FREIBIT3"),
            .Freibit4 = GetRowValue(dr, "FREIBIT4")
        }
    End Function

    ''' <summary>
    ''' Collects the non-empty Certification values in row order. Returns Nothing for a missing or
    ''' empty table; a table without a Certification column gives an empty list, since GetRowValue
    ''' returns "" for each row.
    ''' </summary>
    Private Shared Function JALVEVIA_Certification(dtCert As DataTable) As List(Of String)
        If dtCert Is Nothing Then
            Return Nothing
        End If
        If dtCert.Rows.Count = 0 Then Return Nothing

        Dim myReturn As New List(Of String)
        For i = 0 To dtCert.Rows.Count - 1
            Dim strCert As String = GetRowValue(dtCert.Rows(i), "Certification")
            If strCert <> "" Then myReturn.Add(strCert)
        Next

        Return myReturn
    End Function
    ''' <summary>
    ''' Builds the structured certification array, one entry per row. Tables with fewer than four
    ''' columns return Nothing, so a CERT table with only a Certification column fills the plain
    ''' list but no CertificationNG. Von and Bis pass through GetRowValue's date handling and come
    ''' out as yyyyMMdd or "".
    ''' </summary>
    Public Shared Function JALVEVIA_CertificationNG(dtCertNG As DataTable) As FNDSCertificationNG()
        If dtCertNG Is Nothing Then
            Return Nothing
        End If
        If dtCertNG.Rows.Count = 0 Then Return Nothing
        If dtCertNG.Columns.Count < 4 Then Return Nothing

        Dim myReturn As New List(Of FNDSCertificationNG)
        For i = 0 To dtCertNG.Rows.Count - 1
            Dim myDr As DataRow = dtCertNG.Rows(i)
            Dim _FNDSCertificationNG As New FNDSCertificationNG
            _FNDSCertificationNG.Typ = GetRowValue(myDr, "Typ")
            _FNDSCertificationNG.Bemerkung = GetRowValue(myDr, "Bemerkung")
            _FNDSCertificationNG.GUID = GetRowValue(myDr, "GUID")
            _FNDSCertificationNG.Nummer = GetRowValue(myDr, "Nummer")
            _FNDSCertificationNG.Prozent = GetRowValue(myDr, "Prozent")
            _FNDSCertificationNG.Herkunft = GetRowValue(myDr, "Herkunft")

            _FNDSCertificationNG.Von = GetRowValue(myDr, "Von")
            _FNDSCertificationNG.Bis = GetRowValue(myDr, "Bis")
            _FNDSCertificationNG.Referenznummer = GetRowValue(myDr, "Referenznummer")
            _FNDSCertificationNG.Verifizierungsnummer = GetRowValue(myDr, "Verifizierungsnummer")
            _FNDSCertificationNG.Int_Referenznummer = GetRowValue(myDr, "Int_Referenznummer")
            _FNDSCertificationNG.Unzulassig = GetRowValue(myDr, "Unzulassig")
            ' The column ID_ADR_ZERT feeds the member AdrZertID; the names differ.
            _FNDSCertificationNG.AdrZertID = GetRowValue(myDr, "ID_ADR_ZERT")
            myReturn.Add(_FNDSCertificationNG)
        Next

        Return myReturn.ToArray
    End Function
    ''' <summary>
    ''' One entry per DOCUMENT row, with GUID and the DOKUMENT column as Name; DocFile stays unset
    ''' here.
    ''' </summary>
    Private Shared Function JALVEVIA_DocumentsNG(dtDocNG As DataTable) As FNDSDocumentNG()
        If dtDocNG Is Nothing Then
            Return Nothing
        End If
        If dtDocNG.Rows.Count = 0 Then Return Nothing

        Dim myReturn As New List(Of FNDSDocumentNG)
        For i = 0 To dtDocNG.Rows.Count - 1
            Dim myDr As DataRow = dtDocNG.Rows(i)
            Dim _FNDSDocumentNG As New FNDSDocumentNG

            _FNDSDocumentNG.GUID = GetRowValue(myDr, "GUID")
            _FNDSDocumentNG.Name = GetRowValue(myDr, "DOKUMENT")
            myReturn.Add(_FNDSDocumentNG)
        Next

        Return myReturn.ToArray
    End Function
    ''' <summary>
    ''' One entry per signature row, with dates formatted like the other sections. The other columns
    ''' are optional, but Signature is read directly outside the Try, so a table without that column
    ''' throws. Byte content becomes Base64; a non-binary or DBNull value leaves Signature unset.
    ''' </summary>
    Public Shared Function JALVEVIA_SignaturesNG(dtSigantureNG As DataTable) As FNDSSignatureNG()
        If dtSigantureNG Is Nothing Then
            Return Nothing
        End If
        If dtSigantureNG.Rows.Count = 0 Then Return Nothing

        Dim myReturn As New List(Of FNDSSignatureNG)
        For i = 0 To dtSigantureNG.Rows.Count - 1
            Dim myDr As DataRow = dtSigantureNG.Rows(i)
            Dim _FNDSSignatureNG As New FNDSSignatureNG

            _FNDSSignatureNG.CreationDate = c_format.to_string(GetRowValue(myDr, "CreationDate").ToString, "yyyyMMdd")
            _FNDSSignatureNG.CreationTime = c_format.to_string(GetRowValue(myDr, "CreationTime").ToString, "HHmmss")
            _FNDSSignatureNG.Adresstype = GetRowValue(myDr, "Adresstype")
            _FNDSSignatureNG.Quelle = GetRowValue(myDr, "Quelle")
            _FNDSSignatureNG.Text = GetRowValue(myDr, "Text")
            _FNDSSignatureNG.GUID = GetRowValue(myDr, "GUID")
            If myDr("Signature") IsNot Nothing AndAlso Not IsDBNull(myDr("Signature")) Then
                Try
                    Dim signaturBytes As Byte() = TryCast(myDr("Signature"), Byte())
                    Dim signaturBase64 As String = Convert.ToBase64String(signaturBytes)
                    _FNDSSignatureNG.Signature = signaturBase64
                Catch ex As Exception
                End Try
            End If
            myReturn.Add(_FNDSSignatureNG)
        Next

        Return myReturn.ToArray
    End Function
    ''' <summary>
    ''' Called only with a non-empty table; every column is optional, so rows without BREITE, HOHE
    ''' or LANGE give "" for those values. These dimension elements are among those
    ''' RemoveUnnecesseryNodes strips.
    ''' </summary>
    Private Shared Function JALVEVIA_Stapel(dtStapel As DataTable) As FNDSStapel()
        Dim myReturn As New List(Of FNDSStapel)
        For i = 0 To dtStapel.Rows.Count - 1
            Dim myDr As DataRow = dtStapel.Rows(i)
            Dim _FNDSStapel As New FNDSStapel
            _FNDSStapel.Nummer = GetRowValue(myDr, "NUMMER")
            _FNDSStapel.GUID = GetRowValue(myDr, "GUID")
            _FNDSStapel.Breite = GetRowValue(myDr, "BREITE")
            _FNDSStapel.Hohe = GetRowValue(myDr, "HOHE")
            _FNDSStapel.Lange = GetRowValue(myDr, "LANGE")
            myReturn.Add(_FNDSStapel)
        Next
        Return myReturn.ToArray
    End Function

    ''' <summary>
    ''' Collects one FNDSKarteElement per row, in row order, into ListGeo of a single FNDSKarte. All
    ''' columns are optional, and DATUM_ANDERUNG is formatted with the yyyyMMdd_HHmmss pattern.
    ''' </summary>
    Private Shared Function JALVEVIA_Karte(dtGeo As DataTable) As FNDSKarte
        If dtGeo Is Nothing Then
            Return Nothing
        ElseIf dtGeo.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim myReturn As New FNDSKarte
        For i = 0 To dtGeo.Rows.Count - 1
            Dim myDr As DataRow = dtGeo.Rows(i)

            Dim _FNDSKarte As New FNDSKarteElement
            _FNDSKarte.GUID = GetRowValue(myDr, "GUID")
            _FNDSKarte.DATUM_ANDERUNG = c_format.to_string(GetRowValue(myDr, "DATUM_ANDERUNG"), "yyyyMMdd_HHmmss")

            _FNDSKarte.TYP = GetRowValue(myDr, "TYP")
            _FNDSKarte.BESCHREIBUNG = GetRowValue(myDr, "BESCHREIBUNG")
            _FNDSKarte.GEO = GetRowValue(myDr, "GEO")
            _FNDSKarte.SRID = GetRowValue(myDr, "SRID")
            _FNDSKarte.TOOLTIP = GetRowValue(myDr, "TOOLTIP")

            _FNDSKarte.BESCHREIBUNG_FARBE_TEXT = GetRowValue(myDr, "BESCHREIBUNG_FARBE_TEXT")
            _FNDSKarte.BESCHREIBUNG_FARBE_HINTERGRUND = GetRowValue(myDr, "BESCHREIBUNG_FARBE_HINTERGRUND")
            _FNDSKarte.PICTURE = GetRowValue(myDr, "PICTURE")
            _FNDSKarte.SYMBOL = GetRowValue(myDr, "SYMBOL")

            myReturn.ListGeo.Add(_FNDSKarte)
        Next

        Return myReturn
    End Function


    ''' <summary>
    ''' Project rows need ProjectNumber, Species, Assortment, CustomersContractNumber, Quantity,
    ''' QuantityUnit, NumberOfLogs, MeansOfTransportation, TransportMediumNumber, Storage and
    ''' StorageNumber; GUID and Quality are optional.
    ''' </summary>
    Private Shared Function JALVEVIA_Project(dr As DataRow) As FNDSProject
        Return New FNDSProject With {
             .GUID = GetRowValue(dr, "GUID"),
             .ProjectNumber = dr("ProjectNumber").ToString,
             .Species = dr("Species").ToString,
             .Assortment = dr("Assortment").ToString,
             .CustomersContractNumber = dr("CustomersContractNumber").ToString,
             .Quantity = dr("Quantity").ToString,
             .QuantityUnit = dr("QuantityUnit").ToString,
             .Quality = GetRowValue(dr, "Quality"),
             .NumberOfLogs = dr("NumberOfLogs").ToString,
             .MeansOfTransportation = dr("MeansOfTransportation").ToString,
             .TransportMediumNumber = dr("TransportMediumNumber").ToString,
             .Storage = dr("Storage").ToString,
             .StorageNumber = dr("StorageNumber").ToString
         }
    End Function

    ''' <summary>
    ''' Assigns each address row to the role named in its Addresstype column, compared
    ''' case-insensitively. Unknown types are skipped, and a later row of the same type replaces an
    ''' earlier one. With fillEmpty, every role still missing gets a placeholder built from a fresh
    ''' row of the same table, numbered 1 to 12 in role order. Example: a table with only Customer
    ''' and Driver rows yields those two plus ten placeholders, among them Supplier with
    ''' PositionNumber "3".
    ''' </summary>
    Public Shared Function JALVEVIA_Address(dtAddres As DataTable, Optional fillEmpty As Boolean = True) As FNDSAddress
        Dim myReturn As New FNDSAddress
        For i = 0 To dtAddres.Rows.Count - 1
            Dim addresstype As String = dtAddres.Rows(i)("Addresstype").ToString.ToLower
            If addresstype = "Customer".ToLower Then
                myReturn.Customer = FillAddress(dtAddres.Rows(i))
            ElseIf addresstype = "PurchasingAgent".ToLower Then
                myReturn.PurchasingAgent = FillAddress(dtAddres.Rows(i))
            ElseIf addresstype = "Supplier".ToLower Then
                myReturn.Supplier = FillAddress(dtAddres.Rows(i))
            ElseIf addresstype = "SubSupplier".ToLower Then
                myReturn.SubSupplier = FillAddress(dtAddres.Rows(i))
            ElseIf addresstype = "Originator".ToLower Then
                myReturn.Originator = FillAddress(dtAddres.Rows(i))
            ElseIf addresstype = "Carrier".ToLower Then
                myReturn.Carrier = FillAddress(dtAddres.Rows(i))
            ElseIf addresstype = "Driver".ToLower Then
                myReturn.Driver = FillAddress(dtAddres.Rows(i))
            ElseIf addresstype = "PickUpAddress".ToLower Then
                myReturn.PickUpAddress = FillAddress(dtAddres.Rows(i))

                'V1.5
            ElseIf addresstype = "LogisticsCoordinator".ToLower Then
                myReturn.LogisticsCoordinator = FillAddress(dtAddres.Rows(i))
            ElseIf addresstype = "LogisticsContactPerson".ToLower Then
                myReturn.LogisticsContactPerson = FillAddress(dtAddres.Rows(i))
            ElseIf addresstype = "PayerOfTransportationCosts".ToLower Then
                myReturn.PayerOfTransportationCosts = FillAddress(dtAddres.Rows(i))
            ElseIf addresstype = "DeliveryAddress".ToLower Then
                myReturn.DeliveryAddress = FillAddress(dtAddres.Rows(i))
                'V1.5
            End If
        Next

        If fillEmpty Then
            ' NewRow gives a row with the table's columns that is not added to the table, so
            ' placeholders leave dtAddres unchanged; columns without a default value read back as
            ' "" in FillAddress.
            If myReturn.Customer Is Nothing Then myReturn.Customer = AddEmptyAddress(dtAddres.NewRow, "Customer", "1")
            If myReturn.PurchasingAgent Is Nothing Then myReturn.PurchasingAgent = AddEmptyAddress(dtAddres.NewRow, "PurchasingAgent", "2")
            If myReturn.Supplier Is Nothing Then myReturn.Supplier = AddEmptyAddress(dtAddres.NewRow, "Supplier", "3")
            If myReturn.SubSupplier Is Nothing Then myReturn.SubSupplier = AddEmptyAddress(dtAddres.NewRow, "SubSupplier", "4")
            If myReturn.Originator Is Nothing Then myReturn.Originator = AddEmptyAddress(dtAddres.NewRow, "Originator", "5")
            If myReturn.Carrier Is Nothing Then myReturn.Carrier = AddEmptyAddress(dtAddres.NewRow, "Carrier", "6")
            If myReturn.Driver Is Nothing Then myReturn.Driver = AddEmptyAddress(dtAddres.NewRow, "Driver", "7")
            If myReturn.PickUpAddress Is Nothing Then myReturn.PickUpAddress = AddEmptyAddress(dtAddres.NewRow, "PickUpAddress", "8")

            'V1.5
            If myReturn.LogisticsCoordinator Is Nothing Then myReturn.LogisticsCoordinator = AddEmptyAddress(dtAddres.NewRow, "LogisticsCoordinator", "9")
            If myReturn.LogisticsContactPerson Is Nothing Then myReturn.LogisticsContactPerson = AddEmptyAddress(dtAddres.NewRow, "LogisticsContactPerson", "10")
            If myReturn.PayerOfTransportationCosts Is Nothing Then myReturn.PayerOfTransportationCosts = AddEmptyAddress(dtAddres.NewRow, "PayerOfTransportationCosts", "11")
            If myReturn.DeliveryAddress Is Nothing Then myReturn.DeliveryAddress = AddEmptyAddress(dtAddres.NewRow, "DeliveryAddress", "12")

        End If

        Return myReturn
    End Function
    ''' <summary>
    ''' Writes the fixed position and role into the detached row before mapping it; the table must
    ''' have PositionNumber and Addresstype columns for these assignments.
    ''' </summary>
    Private Shared Function AddEmptyAddress(dr As DataRow, Addresstype As String, PositionNumber As String) As FNDSAddressJALVEVIA
        dr("PositionNumber") = PositionNumber
        dr("Addresstype") = Addresstype
        Return FillAddress(dr)
    End Function
    ''' <summary>
    ''' Maps one address row; ID_ADR is optional and is kept only when numeric, otherwise AdrID is
    ''' "". Every other column listed below is required.
    ''' </summary>
    Private Shared Function FillAddress(dr As DataRow) As FNDSAddressJALVEVIA
        Dim geo As New C_GeoData(4326)
        Dim locX As Decimal = 0
        Dim locY As Decimal = 0
        Dim strGraticule As String = "WGS84"
        ' Same coordinate rules as JALVEVIA_Status: LATITUDE wins over YCoordinate, zero counts as
        ' absent, and each value is cut to 10 characters with a period as the decimal separator.
        If dr.Table.Columns.Contains("LATITUDE") Then
            If dr("LATITUDE").ToString <> "" Or dr("LONGITUDE").ToString <> "" Then
                Dim myConvertedGeo = geo.ConvertToWGS84(New GeoPoint(dr("LATITUDE"), dr("LONGITUDE")), dr("SRID").ToString)
                If Not myConvertedGeo.IsEmpty Then
                    locY = myConvertedGeo.Wgs84_Latit
                    locX = myConvertedGeo.Wgs84_Longit
                End If
            End If
        ElseIf dr.Table.Columns.Contains("YCoordinate") Then
            locY = c_format.to_decimal(dr("YCoordinate").ToString)
            locX = c_format.to_decimal(dr("XCoordinate").ToString)
            strGraticule = dr("Graticule").ToString
        End If

        Dim myAdr = New FNDSAddressJALVEVIA With {
            .AdrID = If(dr.Table.Columns.Contains("ID_ADR") AndAlso IsNumeric(dr("ID_ADR").ToString), dr("ID_ADR").ToString, ""),
            .PositionNumber = dr("PositionNumber").ToString,
            .Addresstype = dr("Addresstype").ToString,
            .ID = dr("ID").ToString,
            .Addressname = dr("Addressname").ToString,
            .FirstName = dr("FirstName").ToString,
            .Surname = dr("Surname").ToString,
            .CountryCode = dr("CountryCode").ToString,
            .ZipCode = dr("ZipCode").ToString,
            .City = dr("City").ToString,
            .Street = dr("Street").ToString,
            .Email = dr("Email").ToString,
            .TechEmail = dr("TechEmail").ToString,
            .PhoneNumber = dr("PhoneNumber").ToString,
            .MobilePhoneNumber = dr("MobilePhoneNumber").ToString,
            .TelefaxNumber = dr("TelefaxNumber").ToString,
            .URL = dr("URL").ToString,
            .VATNumber = dr("VATNumber").ToString,
            .BankCode = dr("BankCode").ToString,
            .AccountNumber = dr("AccountNumber").ToString,
            .IBAN = dr("IBAN").ToString,
            .BIC = dr("BIC").ToString,
            .XCoordinate = If(locX <> 0, Left(locX.ToString.Replace(",", "."), 10), ""),
            .YCoordinate = If(locY <> 0, Left(locY.ToString.Replace(",", "."), 10), ""),
            .Graticule = If(locX <> 0 Or locY <> 0, strGraticule, "")
        }

        Return myAdr
    End Function
#End Region

    ''' <summary>
    ''' Reads a column as text, returning "" when the column is missing. For FREIDATUM1 to 5, Von
    ''' and Bis, string values must match yyyyMMdd exactly under the invariant culture or they
    ''' become "", while non-string values such as Date are formatted through c_format.to_string.
    ''' For missing columns, CreationDate, CreationTime and AdditionalInformation fall back to their
    ''' Status-prefixed columns, and the other way round.
    ''' </summary>
    Private Shared Function GetRowValue(dr As DataRow, strColumnName As String) As String
        Dim myReturn As String = ""
        If dr.Table.Columns.Contains(strColumnName) Then
            Dim myValie As String = dr(strColumnName).ToString
            Select Case strColumnName
                ' A string in any other layout, such as with dots between the parts, is dropped
                ' rather than passed on; an empty value is returned as "".
                Case "FREIDATUM1", "FREIDATUM2", "FREIDATUM3", "FREIDATUM4", "FREIDATUM5", "Von", "Bis"
                    If myValie <> "" Then
                        If dr(strColumnName).GetType Is GetType(String) Then
                            Dim dateT As Date
                            If Date.TryParseExact(myValie, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, dateT) Then
                                myReturn = c_format.to_string(dateT, "yyyyMMdd")
                            Else
                                myReturn = ""
                            End If
                        Else
                            myReturn = c_format.to_string(dr(strColumnName), "yyyyMMdd")
                        End If
                    Else
                        myReturn = myValie
                    End If
                Case Else
                    myReturn = myValie
            End Select
        Else
            ' Each alias is read only when its own column exists, so the recursive call takes the
            ' first branch and cannot recurse again.
            Select Case strColumnName
                Case "CreationDate"
                    If dr.Table.Columns.Contains("Status_CreationDate") Then myReturn = GetRowValue(dr, "Status_CreationDate")
                Case "CreationTime"
                    If dr.Table.Columns.Contains("Status_CreationTime") Then myReturn = GetRowValue(dr, "Status_CreationTime")
                Case "Status_CreationDate"
                    If dr.Table.Columns.Contains("CreationDate") Then myReturn = GetRowValue(dr, "CreationDate")
                Case "Status_CreationTime"
                    If dr.Table.Columns.Contains("CreationTime") Then myReturn = GetRowValue(dr, "CreationTime")
                Case "StatusAdditionalInformation"
                    If dr.Table.Columns.Contains("AdditionalInformation") Then myReturn = GetRowValue(dr, "AdditionalInformation")
                Case "AdditionalInformation"
                    If dr.Table.Columns.Contains("StatusAdditionalInformation") Then myReturn = GetRowValue(dr, "StatusAdditionalInformation")
            End Select
        End If

        Return myReturn
    End Function

End Class
