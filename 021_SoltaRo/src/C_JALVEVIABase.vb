' Shared machinery for exchanging one kind of document per subclass, with every type-dependent
' step switched on JalveviaTyp. Two factories create the handler: one from a JalveviaType value,
' and one from a JALVEVIA_FILE row by checking which header-ID column is filled, which also sets
' ID_JALVEVIA_File and ID_KOPF. On import, AllowJalveviaStatus_Import trims the incoming status
' list for the sender address, InsertJALVEVIA_DATA writes the child rows through stored procedures
' under a header ID, and CheckDataBeforeSaveData records a post-check verdict on the file row.
' Mails and their raw MIME bytes go to JALVEVIA_MAIL, while the export side builds names, file
' names, sent stamps and template paths from the header tables. The mail, e-mail-data and EML
' methods report errors through StrErrMessage instead of throwing, and the two mapping tables are
' read once per instance and then reused by the Find* lookups.
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports MimeKit
Imports Microsoft.Data.SqlClient
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports SoltaRo.EntityJALVEVIA
Imports ObtaTro.Domain.Enums
Imports System.IO
Imports DevExpress.XtraReports.UI
''' <summary>
''' Shared base for the per-document-type handlers. It holds the mapping caches, the status filter,
''' the storage of document details and mails, and the name and template lookups that depend on
''' JalveviaTyp.
''' </summary>
Public MustInherit Class C_JALVEVIABase
    Private _StrErrMessage As String
    ''' <summary>
    ''' Starts as an empty list and is not filled anywhere in this class. JALVEVIAFileIds hands out
    ''' this same list object, so a change made through either name is seen through both.
    ''' </summary>
    Protected Property List_ID_JALVEVIA_File As New List(Of Integer)
    ''' <summary>
    ''' Cache behind MappingData_Transportmittel. It stays Nothing until the first read and is then
    ''' kept for the life of the instance, so mapping rows changed in the database afterwards are
    ''' not seen by this object.
    ''' </summary>
    Private _dtMappingTransportmittel As System.Data.DataTable = Nothing
    ''' <summary>
    ''' Cache behind MappingData_JALVEVIA, with the same load-once behaviour. FindTableID walks
    ''' every row of it on each call.
    ''' </summary>
    Private _dtMappingJALVEVIA As System.Data.DataTable = Nothing
    ''' <summary>
    ''' Read only by the picture step of InsertJALVEVIA_DATA, through AllowImportPicture.
    ''' </summary>
    Private ImpSettings As JalveviaSettingImport = New JalveviaSettingImport
    ''' <summary>
    ''' These members are supplied per document type by the subclasses. Within this class only
    ''' GetDatasourceForEmailData is called, by CreateEmailData, which checks StrErrMessage after
    ''' the call to detect a failure.
    ''' </summary>
    Public MustOverride ReadOnly Property GetSP_Data As String
    Public MustOverride ReadOnly Property GetSP_Data_ForMail As String
    Public MustOverride Function GetKopfID(ByVal fileJALVEVIA As XmlFNLogistik) As Integer
    Public MustOverride Function GetKopfID(ByVal _ID_JALVEVIA_FILE As Integer) As Integer
    Public MustOverride Function InsertIntoJALVEVIA(ByVal fileJALVEVIA As XmlFNLogistik) As Boolean
    Public MustOverride Function InsertIntoJALVEVIA(ByVal _IdKopf As Integer, ByVal _IdStatus As String) As Boolean
    Public MustOverride Function CustomSyncJALVEVIA(ByVal fileJALVEVIA As XmlFNLogistik, ByVal _IdKopf As Integer) As Boolean
    Public MustOverride Function CustUpadteAfterImport(ByVal _IdKopf As Integer, ByVal _ActionName As String) As Boolean
    Public MustOverride Function FillTableFromJALVEVIA(ByVal JalveviaFileID As Integer, JalveviaTableID As Integer) As Integer
    Public MustOverride Function GetDatasourceForEmailData(ByVal _IdKopf As Integer, ByVal _IdAdr As Integer) As DataSet
    Public MustOverride Function GetDatasourceForJALVEVIA(ByVal _IdKopf As Integer, ByVal _IdStatus As Integer) As DataSet
    Public MustOverride Function GenerateReport(ByVal ID_Kopf As Integer, ByRef strTemplate As String) As XtraReport
    Public MustOverride Function GenerateReportPDF(ByVal ID_Kopf As Integer, ByRef strTemplate As String, ByVal exportDirectory As String) As String
    Protected MustOverride Function CheckUnq_JALVEVIA_DATA(ByVal jalveviaData As FNDS, ByVal jalveviaStatus As EntityJALVEVIA.FNDSStatus) As Boolean
    ''' <summary>
    ''' On failure, the methods here write a message into this property that starts with the failing
    ''' method's name in brackets. Only CreateEmailData clears it on entry, so a message from an
    ''' earlier call stays until the caller or CreateEmailData resets it.
    ''' </summary>
    Public Property StrErrMessage As String
        Get
            Return _StrErrMessage
        End Get
        Set(ByVal value As String)
            _StrErrMessage = value
        End Set
    End Property
    ''' <summary>
    ''' True while no error is recorded. Both Nothing and "" count as no error, because the Visual
    ''' Basic = operator treats a Nothing string as equal to "", so a new instance starts valid.
    ''' </summary>
    Public ReadOnly Property IsValid As Boolean
        Get
            Return StrErrMessage = ""
        End Get
    End Property
    ''' <summary>
    ''' Loads the transport mapping on first read. ISNULL turns a null TRANSPORTMITTEL into '', so
    ''' FindTransportmittelID can call Equals on every row without meeting a null. ORDER BY ID makes
    ''' the lowest-ID row the first match when several names compare equal ignoring case.
    ''' </summary>
    Protected ReadOnly Property MappingData_Transportmittel As DataTable
        Get
            If _dtMappingTransportmittel Is Nothing Then
                _dtMappingTransportmittel = DALLogistik.C_Data.Table("SELECT ISNULL(TRANSPORTMITTEL,'') TRANSPORTMITTEL, ID_T_TRANSPORTMITTEL FROM TSP_IMP_JALVEVIA_TRANSPORTMITTEL ORDER BY ID ")
            End If
            Return _dtMappingTransportmittel
        End Get
    End Property
    ''' <summary>
    ''' Loads the four-key mapping on first read. ISNULL turns a null key into '', which FindTableID
    ''' treats as a wildcard for that key. The four target ID columns are not wrapped and may still
    ''' be null; FindTableID checks them.
    ''' </summary>
    Protected ReadOnly Property MappingData_JALVEVIA As DataTable
        Get
            If _dtMappingJALVEVIA Is Nothing Then
                _dtMappingJALVEVIA = DALLogistik.C_Data.Table("SELECT ISNULL(HA,'') HA, ISNULL(HS,'') HS, ISNULL(ME,'') ME, ISNULL(GKL,'') GKL " &
                                                             " , ID_T_HOLZART,ID_T_HOLZSORTE,ID_T_ME, ID_T_GKL   " &
                                                             " FROM TSP_IMP_JALVEVIA_HA_HS_ME ORDER BY ORDNUNG, ID  ")
            End If
            Return _dtMappingJALVEVIA
        End Get
    End Property


    ''' <summary>
    ''' Drives every Select Case in this class. A value that none of them lists falls to each
    ''' method's default: "" from GetReportTemplate, False from GetSended and SetSended, 0 from
    ''' GetKopfIDByGUID, the code-and-ID fallback from GetName, and no rows from
    ''' InsertJALVEVIA_DATA.
    ''' </summary>
    Public Property JalveviaTyp As JalveviaType
    Public Property StatusID As String
    ''' <summary>
    ''' Header-row ID. The file-ID factory fills it from whichever header column it found.
    ''' </summary>
    Public Property ID_KOPF As Integer
    ''' <summary>
    ''' JALVEVIA_FILE row ID. CheckDataBeforeSaveData and UpdateJalveviaFileAdrUser both use it as
    ''' the row to update, so it must be set before either of them is called.
    ''' </summary>
    Public Property ID_JALVEVIA_File As Integer
    Public Property ID_JALVEVIA_TABLE As Integer
    ''' <summary>
    ''' Never returns Nothing. If a subclass sets the list to Nothing, this returns a fresh empty
    ''' list that is not stored, so adding to that list has no effect on the object.
    ''' </summary>
    Public ReadOnly Property JALVEVIAFileIds As List(Of Integer)
        Get
            Return If(List_ID_JALVEVIA_File Is Nothing, New List(Of Integer), List_ID_JALVEVIA_File)
        End Get

    End Property
    ''' <summary>
    ''' Write-only. Until it is set, a default JalveviaSettingImport instance is used.
    ''' </summary>
    Public WriteOnly Property ImportSettings As JalveviaSettingImport
        Set(value As JalveviaSettingImport)
            ImpSettings = value
        End Set
    End Property


    ''' <summary>
    ''' Creates a handler for one document type. Each listed enum value gets its own subclass, and
    ''' any other value gives Nothing, which callers must check. This method sets no property on the
    ''' new object, so ID_KOPF and ID_JALVEVIA_File are left for the caller to set.
    ''' </summary>
    Public Shared Function GetJalveviaObjectType(ByVal jalveviaTyp As JalveviaType) As C_JALVEVIABase
        Select Case jalveviaTyp
            Case JalveviaType.Anlieferung
                Return New C_JALVEVIA_DC
            Case JalveviaType.Transport
                Return New C_JALVEVIA_TO
            Case JalveviaType.Annahmeschein
                Return New C_JALVEVIA_AN
            Case JalveviaType.Lieferschein
                Return New C_JALVEVIA_TDN
            Case JalveviaType.Bereitstellungsmeldung
                Return New C_JALVEVIA_SIN
            Case JalveviaType.Lieferantenleiferschien
                Return New C_JALVEVIA_SDN
            Case Else
                Return Nothing
        End Select

    End Function
    ''' <summary>
    ''' Picks the handler from a stored file row. The header-ID columns are tested in a fixed order,
    ''' and the first one that is neither null nor empty wins, so a row with both ID_ANNAHMESCHEIN
    ''' and ID_LIEFERSCHEIN set yields a C_JALVEVIA_AN. No row, or a row with all five columns null,
    ''' returns Nothing. No branch here returns C_JALVEVIA_SDN.
    ''' </summary>
    Public Shared Function GetJalveviaObjectType(ByVal _ID_JALVEVIA_FILE As Integer) As C_JALVEVIABase
        Dim strSql As String = "SELECT ID_ANNAHMESCHEIN, ID_LIEFERSCHEIN, " _
            & " ID_TRANSPORTAUFTRAG, " _
            & " ID_BEREITSMELDUNG, " _
            & " ID_ANLIEFERBESTAETIGUNG FROM JALVEVIA_FILE " _
            & " WHERE ID=@ID "
        Dim parList() As SqlParameter = {DALLogistik.C_Data.ParBindInt32("ID", _ID_JALVEVIA_FILE)}
        Dim dtTable = DALLogistik.C_Data.Table(strSql, parList)
        With dtTable

            If .Rows.Count > 0 Then
                With .Rows(0)
                    ' DBNull.ToString gives "", so a null column fails this test and the next
                    ' column is tried.
                    If .Item("ID_ANNAHMESCHEIN").ToString <> "" Then
                        ' ID_KOPF is filled from the column value by implicit conversion to
                        ' Integer, and ID_JALVEVIA_File from the argument. The handler can
                        ' therefore go straight to the file-based methods.
                        Return New C_JALVEVIA_AN() With {.ID_JALVEVIA_File = _ID_JALVEVIA_FILE, .ID_KOPF = dtTable.Rows(0).Item("ID_ANNAHMESCHEIN")}
                    ElseIf .Item("ID_LIEFERSCHEIN").ToString <> "" Then
                        Return New C_JALVEVIA_TDN() With {.ID_JALVEVIA_File = _ID_JALVEVIA_FILE, .ID_KOPF = dtTable.Rows(0).Item("ID_LIEFERSCHEIN")}
                    ElseIf .Item("ID_TRANSPORTAUFTRAG").ToString <> "" Then
                        Return New C_JALVEVIA_TO() With {.ID_JALVEVIA_File = _ID_JALVEVIA_FILE, .ID_KOPF = dtTable.Rows(0).Item("ID_TRANSPORTAUFTRAG")}
                    ElseIf .Item("ID_BEREITSMELDUNG").ToString <> "" Then
                        Return New C_JALVEVIA_SIN() With {.ID_JALVEVIA_File = _ID_JALVEVIA_FILE, .ID_KOPF = dtTable.Rows(0).Item("ID_BEREITSMELDUNG")}
                    ElseIf .Item("ID_ANLIEFERBESTAETIGUNG").ToString <> "" Then
                        Return New C_JALVEVIA_DC() With {.ID_JALVEVIA_File = _ID_JALVEVIA_FILE, .ID_KOPF = dtTable.Rows(0).Item("ID_ANLIEFERBESTAETIGUNG")}
                    End If
                End With

            End If
        End With
        Return Nothing
    End Function


    ''' <summary>
    ''' Decides whether an incoming document from the given sender address is imported, and trims
    ''' its statuses. The address is matched against ADR.TECH_EMAIL, and then against the receive
    ''' setting for that address and the type's JALVEVIA_Kode. No address, no matching ADR row, or
    ''' no setting imports everything unchanged (True). The setting "*" imports nothing (False). Any
    ''' other setting is a comma list of status IDs to drop.
    ''' </summary>
    Public Function AllowJalveviaStatus_Import(ByVal mailAdress As String, ByVal jalveviaTyp As JalveviaType, ByRef fileJALVEVIA As XmlFNLogistik) As Boolean
        Dim ID_ADR As Integer
        ID_ADR = 0
        ' Nothing skips all lookups. An empty string still goes to the ADR query.
        If mailAdress Is Nothing Then
            Return True
        End If
        'ID_ADR holen
        Dim strAdr As String = "SELECT TOP 1 ID FROM ADR WHERE TECH_EMAIL = @TECH_EMAIL"

        Dim pars() As SqlParameter = {DALLogistik.C_Data.ParBindNVarCh("TECH_EMAIL", 300, mailAdress)}
        With DALLogistik.C_Data.Table(strAdr, pars)
            If .Rows.Count > 0 Then
                ' The ID is read as text and converted to Integer on assignment. TOP 1 means only
                ' one address is used, even if several rows share the same TECH_EMAIL.
                ID_ADR = .Rows(0).Item("ID").ToString
            End If
        End With

        ' An address that is not found leaves ID_ADR at 0, and the document passes unfiltered.
        If ID_ADR = 0 Then
            Return True
        End If

        Dim strStatus_ID As String = ""
        ' Only the first matching setting row is read. Its STATUS_ID_EMPFANG is trimmed before the
        ' checks below, so a value of only spaces counts as no setting.
        With DALLogistik.C_Data.Table("SELECT ASM.STATUS_ID_EMPFANG " _
                                      & " FROM ADR_FHPDATLOG_STATUS_MEDIA ASM " _
                                      & " INNER JOIN T_JALVEVIA_DATLOG_TYP ON T_JALVEVIA_DATLOG_TYP.ID =ASM.ID_T_JALVEVIA_DATLOG_TYP " _
                                      & $" WHERE ASM.ID_ADR = {ID_ADR} AND T_JALVEVIA_DATLOG_TYP.TYP ='{jalveviaTyp.JALVEVIA_Kode}'")

            If .Rows.Count > 0 Then
                strStatus_ID = Trim(.Rows(0).Item("STATUS_ID_EMPFANG").ToString)
            End If
        End With

        If strStatus_ID = "" Then
            Return True
        End If
        ' A trimmed "*" blocks the document without looking at its statuses, and fileJALVEVIA is
        ' left as it was.
        If strStatus_ID = "*" Then
            Return False
        End If
        Dim AllowedStatus() As String
        ' Split keeps empty entries and surrounding spaces. Each entry is trimmed at comparison
        ' time, and the comparison with StatusID is an exact, case-sensitive string match.
        AllowedStatus = Split(strStatus_ID, ",")
        ' Only the first DS element is examined and filtered. Its Status array is replaced in
        ' place, so the caller's fileJALVEVIA carries the reduced list after this call.
        Dim jalveviaStatus As FNDS = fileJALVEVIA.DS(0)

        Dim csJalveviaStatus_Neu As New List(Of FNDSStatus)
        ' Worked example: with the setting "10, 20" and statuses 10, 30, 20, entries 10 and 20
        ' match and are dropped, 30 is kept, and the method returns True. With only statuses 10
        ' and 20, the list becomes empty and the method returns False.
        For ii As Integer = 0 To jalveviaStatus.Status.Length - 1
            Dim bIns As Boolean = False
            For jj As Integer = 0 To AllowedStatus.Length - 1
                If Trim(AllowedStatus(jj)) = jalveviaStatus.Status(ii).StatusID Then
                    bIns = True
                    Exit For
                End If
            Next
            If bIns = False Then
                csJalveviaStatus_Neu.Add(jalveviaStatus.Status(ii))
            End If
        Next
        jalveviaStatus.Status = csJalveviaStatus_Neu.ToArray
        ' True when at least one status survives. In both cases the first DS now carries only the
        ' survivors.
        Return csJalveviaStatus_Neu.Count > 0
    End Function
    ''' <summary>
    ''' Writes the child rows of one imported document under the header row TableID, using the
    ''' foreign-key parameter that matches JalveviaTyp. The inserts run one after another with no
    ''' enclosing transaction in this method, so an exception part-way leaves the rows already
    ''' written.
    ''' </summary>
    Public Sub InsertJALVEVIA_DATA(ByVal fileJALVEVIA As XmlFNLogistik, ByVal TableID As Integer)
        ' Only the first DS element is written. An empty DS array throws here before anything is
        ' inserted.
        Dim jalveviaData As FNDS = fileJALVEVIA.DS(0)
        ' Name of the foreign-key parameter passed to every insert procedure below. The same
        ' procedures are called for every type, so each one receives its parent ID under the
        ' parameter name that belongs to JalveviaTyp.
        Dim strFieldFK As String

        ' Holds the plain certification strings of the type's own section. They are written only
        ' when CertificationNG is absent. That section object must be present for the listed
        ' types, because its Certification property is read without a null check.
        Dim strOptional As List(Of String) = New List(Of String)
        Select Case JalveviaTyp
            Case JalveviaType.Transport
                strFieldFK = "ID_JALVEVIA_TRANSPORT_ORDER"
                strOptional = jalveviaData.TransportOrder.Certification
            Case JalveviaType.Lieferschein
                strFieldFK = "ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE"
                strOptional = jalveviaData.TransportDeliveryNote.Certification
            Case JalveviaType.Anlieferung
                strFieldFK = "ID_JALVEVIA_DELIVERY_CONFIRMATION"
                strOptional = jalveviaData.DeliveryConfirmation.Certification
            Case JalveviaType.Bereitstellungsmeldung
                strFieldFK = "ID_JALVEVIA_SUPPLY_INFORMATION_NOTE"
                strOptional = jalveviaData.SupplyInformation.Certification
            Case JalveviaType.Annahmeschein
                strFieldFK = "ID_JALVEVIA_ACCEPTANCE_NOTE"
                strOptional = jalveviaData.AcceptanceNote.Certification
            Case JalveviaType.Lieferantenleiferschien
                strFieldFK = "ID_JALVEVIA_SUPPLIER_DELIVERY_NOTE"
                strOptional = jalveviaData.SupplierDeliveryNote.Certification
            ' An unlisted type writes nothing at all, not even addresses.
            Case Else
                Exit Sub

        End Select

        'Project
        If jalveviaData.Project IsNot Nothing Then
            For ii As Integer = 0 To jalveviaData.Project.Length - 1
                Dim ds As FNDSProject = jalveviaData.Project(ii)
                With ds
                    ' Each string is bound with its maximum length. The result returned by the
                    ' insert procedure is not read, here or in the sections below.
                    Dim strSqlProj = "midetor_BRIRIVO_JALVEVIA_PROJECT_INS"
                    Dim parLIstProj() As SqlParameter = {DALLogistik.C_Data.ParBindInt32(strFieldFK, TableID),
                                                         DALLogistik.C_Data.ParBindNVarCh("ProjectNumber", 50, .ProjectNumber, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("GUID", 50, .GUID, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Species", 20, .Species, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Assortment", 20, .Assortment, True),
                                              DALLogistik.C_Data.ParBindNVarCh("CustomersContractNumber", 50, .CustomersContractNumber, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Quantity", 20, .Quantity, True),
                                              DALLogistik.C_Data.ParBindNVarCh("QuantityUnit", 10, .QuantityUnit, True),
                                              DALLogistik.C_Data.ParBindNVarCh("NumberOfLogs", 10, .NumberOfLogs, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Quality", 20, .Quality, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Storage", 1, .Storage, True),
                                              DALLogistik.C_Data.ParBindNVarCh("StorageNumber", 20, .StorageNumber, True),
                                              DALLogistik.C_Data.ParBindNVarCh("MeansOfTransportation", 30, .MeansOfTransportation, True),
                                              DALLogistik.C_Data.ParBindNVarCh("TransportMediumNumber", 50, .TransportMediumNumber, True)
                                             }
                    DALLogistik.C_Data.Table(strSqlProj, parLIstProj)

                End With
            Next
        End If
        'WoodYardInformation
        If jalveviaData.WoodYardInformation IsNot Nothing AndAlso Me.JalveviaTyp = JalveviaType.Annahmeschein Then
            For ii As Integer = 0 To jalveviaData.WoodYardInformation.Length - 1
                Dim ds As FNDSWoodYardInformation = jalveviaData.WoodYardInformation(ii)
                With ds
                    Dim strSqlMapCert = "midetor_BRIRIVO_JALVEVIA_WOODYARDINFORMATION_INS"
                    Dim parLIstMapCert() As SqlParameter = {DALLogistik.C_Data.ParBindInt32(strFieldFK, TableID),
                                                        DALLogistik.C_Data.ParBindNVarCh("Assortment", 20, .Assortment, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("Species", 20, .Species, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("Quantity", 20, .Quantity, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("QuantityUnit", 10, .QuantityUnit, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("StorageNumber", 50, .StorageNumber, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("StorageName ", 50, .StorageName, True)
                                                         }
                    DALLogistik.C_Data.Table(strSqlMapCert, parLIstMapCert)
                End With
            Next
        End If

        'BillingInformation
        If jalveviaData.BillingInformation IsNot Nothing Then
            ' Flag for the types whose billing rows are stored. Any other type skips the loop even
            ' when billing data is present.
            Dim s As Boolean = False
            Select Case JalveviaTyp
                Case JalveviaType.Annahmeschein, JalveviaType.Lieferschein
                    s = True
            End Select
            If s = True Then
                For ii As Integer = 0 To jalveviaData.BillingInformation.Length - 1
                    Dim ds As FNDSBillingInformation = jalveviaData.BillingInformation(ii)
                    ' A billing item with no description, no quantity and no price is treated as
                    ' an empty position and skipped, even if its free-text or other fields are
                    ' filled.
                    If String.IsNullOrEmpty(ds.ArticleDescription) AndAlso String.IsNullOrEmpty(ds.Quantity) AndAlso String.IsNullOrEmpty(ds.Preis) Then Continue For

                    With ds
                        Dim strSql = "midetor_BRIRIVO_JALVEVIA_BILLINGINFORMATION_INS"
                        Dim parLIst() As SqlParameter = {DALLogistik.C_Data.ParBindInt32(strFieldFK, TableID),
                                                         DALLogistik.C_Data.ParBindNVarCh("PositionNumber", 10, .PositionNumber, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("ArticleDescription", 100, .ArticleDescription, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Quantity", 20, .Quantity, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("QuantityUnit", 10, .QuantityUnit, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Preis", 20, .Preis, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Verrechenbar", 2, .Verrechenbar, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Adresse", 100, .Adresse, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Abrechnungskreis", 100, .Abrechnungskreis, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("ArtikelID", 10, .ArtikelID, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freitext1", 300, .Freitext1, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freitext2", 300, .Freitext2, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freitext3", 300, .Freitext3, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freitext4", 300, .Freitext4, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freitext5", 300, .Freitext5, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freidatum1", 20, .Freidatum1, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freidatum2", 20, .Freidatum2, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freinum1", 10, .Freinum1, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freinum2", 10, .Freinum2, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freibit1", 2, .Freibit1, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freibit2", 2, .Freibit2, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freibit3", 2, .Freibit3, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("Freibit4", 2, .Freibit4, True)
                                                        }
                        DALLogistik.C_Data.Table(strSql, parLIst)
                    End With
                Next
            End If
        End If

        ' Transport rows carry only the means of transport and the medium number under the parent
        ' ID.
        If jalveviaData.Transport IsNot Nothing Then
            For ii As Integer = 0 To jalveviaData.Transport.Length - 1
                Dim ds As FNDSTransport = jalveviaData.Transport(ii)
                With ds
                    Dim strSqlMapCert = "midetor_BRIRIVO_JALVEVIA_TRANSPORT_INS"
                    Dim parLIstMapCert() As SqlParameter = {DALLogistik.C_Data.ParBindInt32(strFieldFK, TableID),
                                                        DALLogistik.C_Data.ParBindNVarCh("MeansOfTransportation", 30, .MeansOfTransportation, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("TransportMediumNumber", 50, .TransportMediumNumber, True)}
                    DALLogistik.C_Data.Table(strSqlMapCert, parLIstMapCert)

                End With
            Next
        End If

        'Certification
        If jalveviaData.CertificationNG IsNot Nothing Then

            For ii As Integer = 0 To jalveviaData.CertificationNG.Length - 1
                Dim ds As FNDSCertificationNG = jalveviaData.CertificationNG(ii)
                With ds
                    Dim strSqlMapCert = "midetor_BRIRIVO_JALVEVIA_CERTIFICATION_INS"
                    Dim parLIstMapCert() As SqlParameter = {DALLogistik.C_Data.ParBindInt32(strFieldFK, TableID),
                                                        DALLogistik.C_Data.ParBindNVarCh("Typ", 50, .Typ, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("Bemerkung", 50, .Bemerkung, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("GUID", 50, .GUID, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("Nummer", 50, .Nummer, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("Prozent", 50, .Prozent, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("Herkunft", 50, .Herkunft, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("Von", 10, .Von, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("Bis", 10, .Bis, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("Referenznummer", 50, .Referenznummer, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("Verifizierungsnummer", 50, .Verifizierungsnummer, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("Int_Referenznummer", 50, .Int_Referenznummer, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("Unzulassig", 1, .Unzulassig, True),
                                                        DALLogistik.C_Data.ParBindNVarCh("ID_ADR_ZERT", 50, .AdrZertID, True)}
                    DALLogistik.C_Data.Table(strSqlMapCert, parLIstMapCert)
                End With
            Next
        ElseIf strOptional IsNot Nothing AndAlso strOptional.Count > 0 Then
            For ii As Integer = 0 To strOptional.Count - 1
                Dim strCert As String = strOptional(ii)
                Dim strSqlMapCert = "midetor_BRIRIVO_JALVEVIA_CERTIFICATION_INS"
                Dim parLIstMapCert() As SqlParameter = {DALLogistik.C_Data.ParBindInt32(strFieldFK, TableID),
                                                        DALLogistik.C_Data.ParBindNVarCh("Certification", 100, strCert, True)
                                                     }
                DALLogistik.C_Data.Table(strSqlMapCert, parLIstMapCert)
            Next
        End If

        'Signatur
        If jalveviaData.SignaturesNG IsNot Nothing Then
            For ii As Integer = 0 To jalveviaData.SignaturesNG.Length - 1
                Dim ds As FNDSSignatureNG = jalveviaData.SignaturesNG(ii)
                Dim strSignature As String = ds.Signature
                ' Empty signatures are skipped. The text is Base64-decoded before anything is
                ' written. A string that does not decode is skipped silently, without touching
                ' StrErrMessage, so a bad signature loses only that one entry.
                If strSignature <> "" Then
                    Dim b() As Byte
                    Try
                        b = Convert.FromBase64String(strSignature)
                    Catch ex As Exception

                        Continue For
                    End Try

                    With ds
                        Dim strSqlSign = "midetor_BRIRIVO_JALVEVIA_SIGNATURE_INS"
                        Dim parLIstSign() As SqlParameter = {DALLogistik.C_Data.ParBindInt32(strFieldFK, TableID),
                                                         DALLogistik.C_Data.ParBindNVarCh("CreationDate", 10, .CreationDate, True),
                                                         DALLogistik.C_Data.ParBindNVarCh("CreationTime", 10, .CreationTime, True),
                                              DALLogistik.C_Data.ParBindInt32("ID_T_JALVEVIA_ADRESS_TYP", 0),
                                              DALLogistik.C_Data.ParBindNVarCh("GUID", 50, .GUID, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Text", 500, .Text, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Adresstype", 50, .Adresstype, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Quelle", 10, .Quelle, True),
                                              DALLogistik.C_Data.ParBindVarBinary("Signature", b)
                                             }
                        Dim dtSign = DALLogistik.C_Data.Table(strSqlSign, parLIstSign)

                    End With
                End If

            Next

        End If

        ' Pictures are stored only when the import settings allow it. Without a call to
        ' ImportSettings, the defaults of a new JalveviaSettingImport decide.
        If jalveviaData.Picture IsNot Nothing AndAlso ImpSettings.AllowImportPicture Then
            ' Pictures follow the signature pattern. Empty strings and strings that fail Base64
            ' decoding are skipped one at a time, and the rest are stored as binary with their
            ' name.
            For ii As Integer = 0 To jalveviaData.Picture.Length - 1
                Dim strPicture As String = jalveviaData.Picture(ii).Picture
                If strPicture <> "" Then
                    Dim b() As Byte
                    Try
                        b = Convert.FromBase64String(strPicture)
                    Catch ex As Exception

                        Continue For
                    End Try

                    With jalveviaData.Picture(ii)
                        Dim strSqlSign = "midetor_BRIRIVO_JALVEVIA_PICTURE_INS"
                        Dim parLIstSign() As SqlParameter = {DALLogistik.C_Data.ParBindInt32(strFieldFK, TableID),
                                                                                                       DALLogistik.C_Data.ParBindNVarCh("PictureName ", 50, jalveviaData.Picture(ii).PictureName, True),
                                              DALLogistik.C_Data.ParBindVarBinary("Picture", b)
                                             }
                        Dim dtSign = DALLogistik.C_Data.Table(strSqlSign, parLIstSign)

                    End With
                End If

            Next
        End If
        'Address():

        Dim dsAdr = jalveviaData.Address

        ' Pairs each of the twelve address roles with its role name. The list order is the order
        ' in which address rows are inserted. Address itself must not be Nothing, because its
        ' members are read without a check.
        Dim addrList As New ArrayList
        addrList.Add(New Object() {dsAdr.Customer, "Customer"})
        addrList.Add(New Object() {dsAdr.PurchasingAgent, "PurchasingAgent"})
        addrList.Add(New Object() {dsAdr.Supplier, "Supplier"})
        addrList.Add(New Object() {dsAdr.SubSupplier, "SubSupplier"})
        addrList.Add(New Object() {dsAdr.Originator, "Originator"})
        addrList.Add(New Object() {dsAdr.Carrier, "Carrier"})
        addrList.Add(New Object() {dsAdr.Driver, "Driver"})
        addrList.Add(New Object() {dsAdr.PickUpAddress, "PickUpAddress"})
        addrList.Add(New Object() {dsAdr.LogisticsCoordinator, "LogisticsCoordinator"})
        addrList.Add(New Object() {dsAdr.LogisticsContactPerson, "LogisticsContactPerson"})
        addrList.Add(New Object() {dsAdr.PayerOfTransportationCosts, "PayerOfTransportationCosts"})
        addrList.Add(New Object() {dsAdr.DeliveryAddress, "DeliveryAddress"})

        For ii As Integer = 0 To addrList.Count - 1
            ' A role left empty in the file is Nothing and produces no row.
            Dim ds As FNDSAddressJALVEVIA = addrList(ii)(0)
            If ds IsNot Nothing Then
                ' An address without its own type gets its role name. This changes the
                ' deserialized address object, which callers holding fileJALVEVIA will also see.
                If ds.Addresstype = "" Then
                    ds.Addresstype = addrList(ii)(1)
                End If

                Dim ADR_ID As Integer = 0
                ' Prefixing "0" lets an empty or Nothing AdrID convert to 0 instead of failing: ""
                ' becomes "0", and "42" becomes "042", which converts to 42. Text that is not a
                ' number still throws. Only a positive result is kept; otherwise ID_ADR is bound
                ' as 0.
                If CInt("0" & ds.AdrID) > 0 Then ADR_ID = CInt("0" & ds.AdrID)
                With ds
                    Dim strSqlAdr = "midetor_BRIRIVO_JALVEVIA_ADDRESS_INS"
                    Dim parLIstSign() As SqlParameter = {DALLogistik.C_Data.ParBindInt32("ID_ADR", ADR_ID),
                                              DALLogistik.C_Data.ParBindInt32(strFieldFK, TableID),
                                              DALLogistik.C_Data.ParBindNVarCh("PositionNumber", 10, .PositionNumber, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Addresstype", 50, .Addresstype, True),
                                              DALLogistik.C_Data.ParBindInt32("ID_T_JALVEVIA_ADRESS_TYP", 0),
                                              DALLogistik.C_Data.ParBindNVarCh("ADDRESS_ID", 20, .ID, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Addressname", 120, .Addressname, True),
                                              DALLogistik.C_Data.ParBindNVarCh("FirstName", 50, .FirstName, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Surname", 50, .Surname, True),
                                              DALLogistik.C_Data.ParBindNVarCh("CountryCode", 3, .CountryCode, True),
                                              DALLogistik.C_Data.ParBindNVarCh("ZipCode", 7, .ZipCode, True),
                                              DALLogistik.C_Data.ParBindNVarCh("City", 30, .City, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Street", 30, .Street, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Email", 100, .Email, True),
                                              DALLogistik.C_Data.ParBindNVarCh("TechEmail", 100, .TechEmail, True),
                                              DALLogistik.C_Data.ParBindNVarCh("PhoneNumber", 30, .PhoneNumber, True),
                                              DALLogistik.C_Data.ParBindNVarCh("MobilePhoneNumber", 100, .MobilePhoneNumber, True),
                                              DALLogistik.C_Data.ParBindNVarCh("TelefaxNumber", 30, .TelefaxNumber, True),
                                              DALLogistik.C_Data.ParBindNVarCh("URL", 100, .URL, True),
                                              DALLogistik.C_Data.ParBindNVarCh("VATNumber", 20, .VATNumber, True),
                                              DALLogistik.C_Data.ParBindNVarCh("BankCode", 30, .BankCode, True),
                                              DALLogistik.C_Data.ParBindNVarCh("AccountNumber", 30, .AccountNumber, True),
                                              DALLogistik.C_Data.ParBindNVarCh("IBAN", 30, .IBAN, True),
                                              DALLogistik.C_Data.ParBindNVarCh("BIC", 30, .BIC, True),
                                              DALLogistik.C_Data.ParBindNVarCh("XCoordinate", 10, .XCoordinate, True),
                                              DALLogistik.C_Data.ParBindNVarCh("YCoordinate", 10, .YCoordinate, True),
                                              DALLogistik.C_Data.ParBindNVarCh("Graticule", 10, .Graticule, True)
                                             }
                    DALLogistik.C_Data.Table(strSqlAdr, parLIstSign)
                End With

            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs the customer post-check procedure for the current file and maps its verdict to a
    ''' number: "INFO" gives 1, "FEHLER" gives -1, "SICHER" gives 2, and anything else gives 0. The
    ''' match is exact and case-sensitive, so "info" gives 0. ID_JALVEVIA_File and JalveviaTyp must
    ''' be set first, because both are passed to the procedure.
    ''' </summary>
    Public Function CheckDataBeforeSaveData(ByVal IdAdr As Integer, ByRef retMessage As String) As Integer
        retMessage = ""
        Dim spName = "cust_midetor_BRIRIVO_JALVEVIA_POST_PRUF"

        ' User and ACL come from C_LogistikDLL. The type is passed by its Table value, not by its
        ' code.
        Dim parList() As SqlParameter = {DALLogistik.C_Data.ParBindInt32("pID_JALVEVIA_FILE", ID_JALVEVIA_File),
                                                     DALLogistik.C_Data.ParBindInt32("pID_ADR", IdAdr),
                                   DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                                   DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
                                   DALLogistik.C_Data.ParBindNVarCh("pJALVEVIA_TYP", 50, JalveviaTyp.Table)}
        With DALLogistik.C_Data.Table(spName, parList)
            ' An empty result, or one with fewer than two columns, counts as "no finding" and
            ' leaves JALVEVIA_FILE unchanged.
            If .Rows.Count = 0 Then
                Return 0
            End If
            If .Columns.Count < 2 Then
                Return 0
            End If
            ' The first column of the first row is the verdict; the second is the message that is
            ' returned through retMessage.
            Dim ergType As String = .Rows(0).Item(0).ToString
            ' An empty message is replaced by a fixed text naming the procedure, so POST_PRUF_TEXT
            ' and retMessage are not blank once a verdict row exists.
            Dim strRet As String = If(Trim(.Rows(0).Item(1).ToString) = "", "leer sp ( cust_midetor_BRIRIVO_JALVEVIA_POST_PRUF  )", .Rows(0).Item(1).ToString)
            retMessage = strRet
            ' The check result is written into JALVEVIA_FILE before the code is interpreted, so unknown
            ' result codes are stored too.
            DALLogistik.C_Data.ExecuteSQL("UPDATE JALVEVIA_FILE SET POST_PRUF_TYPE =" & ergType.ToSQL & " ,POST_PRUF_TEXT = @POST_PRUF_TEXT WHERE ID =@ID",
                                          New SqlParameter() {DALLogistik.C_Data.ParBindNVarCh("POST_PRUF_TEXT", 500, strRet),
                                                              DALLogistik.C_Data.ParBindInt32("ID", ID_JALVEVIA_File)})
            ' Example: the result row ("FEHLER", "missing value") stores both values on the file
            ' row, sets retMessage to "missing value", and returns -1.
            Select Case ergType
                Case "INFO" : Return 1
                Case "FEHLER" : Return -1
                Case "SICHER" : Return 2
                Case Else
                    Return 0
            End Select
        End With

    End Function
    ''' <summary>
    ''' Builds the mail payload for one header and one recipient address. The error message is
    ''' cleared first, so a message left over from an earlier call cannot stop this one. The result
    ''' is Nothing on any failure, and also when the data source is Nothing; in that last case no
    ''' message is set.
    ''' </summary>
    Public Function CreateEmailData(ByVal _IdKopf As Integer, ByVal _IdAdr As Integer) As C_LogistikDataJALVEVIA
        CreateEmailData = Nothing
        StrErrMessage = ""
        Dim dataTable As DataSet = GetDatasourceForEmailData(_IdKopf, _IdAdr)
        ' After GetDatasourceForEmailData, a non-empty StrErrMessage means failure, and the
        ' message gets this method's name in front of it.
        If StrErrMessage <> "" Then
            StrErrMessage = "Fehler In [CreateEmailData]" & vbNewLine & StrErrMessage
            Exit Function
        End If
        If dataTable IsNot Nothing Then
            Try
                ' A conversion error is caught, and the method returns Nothing with the full
                ' exception text in StrErrMessage.
                CreateEmailData = C_LogistikDataJALVEVIA.CreateFromDataSet(JalveviaTyp, dataTable)
            Catch ex As Exception
                StrErrMessage = "Fehler In [CreateEmailData]" & vbNewLine & ex.Message & vbNewLine & vbNewLine & ex.ToString
                Exit Function
            End Try
            ' Building the file name costs one more header lookup through GetName. The name
            ' contains a timestamp and a GUID fragment, so calling this twice gives two different
            ' names.
            CreateEmailData.JalveviaData.Filename = GetFileName(_IdKopf, "xml")
        End If

    End Function

    ''' <summary>
    ''' Duplicates every row of strTable that belongs to Id_Old under ID_New. A zero-row SELECT
    ''' supplies only the column list, and the foreign key is written as the literal ID_New.
    ''' Example: columns ID, ID_X, A, B and Status_Date with strColumn_FK ID_X give INSERT INTO T
    ''' (ID_X,A,B) SELECT &lt;new&gt;, A, B FROM T WHERE ID_X=&lt;old&gt;. With no rows for Id_Old,
    ''' nothing is inserted.
    ''' </summary>
    Public Sub CopyJALVEVIA_Tables(ByVal strTable As String, ByVal strColumn_FK As String, ByVal Id_Old As Integer, ByVal ID_New As Integer)
        Dim strHead As String = ""
        With DALLogistik.C_Data.Table(" Select TOP 0 * FROM " & strTable)
            For ii As Integer = 0 To .Columns.Count - 1
                Dim colName As String = .Columns(ii).ColumnName
                ' ID and Status_Date are left out of the copy. The foreign-key column is excluded
                ' because the insert writes ID_New into it explicitly.
                If colName <> "ID" AndAlso colName <> strColumn_FK AndAlso colName <> "Status_Date" Then
                    strHead &= If(strHead = "", "", ",") & .Columns(ii).ColumnName
                End If
            Next
        End With
        DALLogistik.C_Data.ExecuteSQL(" INSERT INTO " & strTable & " (" & strColumn_FK & "," & strHead & ") " _
                                      & " Select  " & ID_New & " , " & strHead & " FROM " & strTable & " WHERE " & strColumn_FK & "=" & Id_Old)
    End Sub

    ''' <summary>
    ''' Stores a saved .eml file as bytes in the EML_FILE column of an existing JALVEVIA_MAIL row. A
    ''' missing file returns without any message. Read or update errors are caught and reported
    ''' through StrErrMessage.
    ''' </summary>
    Public Sub SaveJalveviaMAILFile(ByVal JalveviaMailD As Integer, ByVal emlFilePath As String)
        If Not System.IO.File.Exists(emlFilePath) Then
            Return
        End If
        Try
            Dim msgByte As Byte()
            Using oFile = New FileStream(emlFilePath, FileMode.Open, FileAccess.Read)
                ' The buffer is sized to the file length. ReadExactly either fills it completely
                ' or throws, and a throw lands in the catch.
                ReDim msgByte(CInt(oFile.Length) - 1)
                oFile.ReadExactly(msgByte, 0, CInt(oFile.Length))
            End Using
            DALLogistik.C_Data.ExecuteSQL(" UPDATE JALVEVIA_MAIL SET  EML_FILE = @pMSG " _
                                          & " WHERE ID = @ID",
                                          New SqlParameter() {DALLogistik.C_Data.ParBindVarBinary("@pMSG", msgByte.ToArray),
                                                              DALLogistik.C_Data.ParBindInt32("ID", JalveviaMailD)})


        Catch ex As Exception
            StrErrMessage = "Fehler In [SaveJalveviaMAILFile]" & vbNewLine & ex.Message & vbNewLine & vbNewLine & ex.ToString
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Records a MimeKit message. The header fields are flattened to strings, the row is inserted
    ''' through the string overload, and on success the whole message is serialized in MIME form
    ''' into EML_FILE of that row. Returns the new row ID, or 0 when no row was created.
    ''' </summary>
    Public Function InsertIntoJalveviaMAIL(ByVal TableID As Integer, ByVal AdrID As Integer, ByVal mailMessage As MimeMessage, Optional ByVal isReceived As Boolean = False) As Integer
        ' From and To are rendered with the address list's ToString only when they hold at least
        ' one address. An empty list gives "".
        Dim strFrom As String = If(mailMessage.From.Count = 0, "", mailMessage.From.ToString)
        Dim mailTo As String = If(mailMessage.To.Count = 0, "", mailMessage.To.ToString)
        ' Only the HTML body is kept. A message with just a plain-text part is stored with an
        ' empty MAIL_BODY, although its full content still reaches EML_FILE.
        Dim strBody As String = If(IsNothing(mailMessage.HtmlBody), "", mailMessage.HtmlBody)
        Dim strSubject As String = If(IsNothing(mailMessage.Subject), "", mailMessage.Subject)
        ' The message date is converted to this machine's local time and passed as dd.MM.yyyy
        ' HH:mm:ss text. The other overload uses the same pattern when no date is given.
        Dim strDate As String = mailMessage.Date.LocalDateTime.ToString("dd.MM.yyyy HH:mm:ss")

        Dim ID_MAIL = InsertIntoJalveviaMAIL(TableID, AdrID, strFrom, mailTo, strSubject, strBody, strDate, isReceived)
        ' Serialization runs only after a row exists. If it or the update fails, the row stays
        ' without EML data, the ID is still returned, and StrErrMessage holds the error.
        If ID_MAIL > 0 Then
            Try
                Dim memStr As MemoryStream = New MemoryStream()
                'Write our mail to a stream
                mailMessage.WriteTo(memStr)
                'Update the EML_FILE column with our data
                DALLogistik.C_Data.ExecuteSQL(" UPDATE JALVEVIA_MAIL SET  EML_FILE = @pMSG " _
                                              & " WHERE ID = @ID",
                                              New SqlParameter() {DALLogistik.C_Data.ParBindVarBinary("@pMSG", memStr.ToArray),
                                                                  DALLogistik.C_Data.ParBindInt32("ID", ID_MAIL)})


            Catch ex As Exception
                StrErrMessage = "Fehler in [InsertIntoJalveviaMAIL]" & vbNewLine & ex.Message & vbNewLine & vbNewLine & ex.ToString
                Return ID_MAIL
            End Try
        End If
        Return ID_MAIL

    End Function
    ''' <summary>
    ''' Inserts one JALVEVIA_MAIL row and returns its new ID. TableID must be above 0; otherwise
    ''' nothing is written and 0 is returned without a message. An AdrID of 0 is stored as NULL,
    ''' isReceived becomes 1 or 0, and an empty date string is replaced by the current local time.
    ''' </summary>
    Public Function InsertIntoJalveviaMAIL(ByVal TableID As Integer, AdrID As Integer, ByVal strFrom As String, ByVal strMailTo As String, ByVal strSubject As String, ByVal strBody As String, ByVal strDatum As String, Optional ByVal isReceived As Boolean = False) As Integer
        Dim retID As Integer = 0
        If TableID > 0 Then
            Try
                ' The numeric values are written into the SQL text, and the mail texts go through
                ' parameters. SELECT SCOPE_IDENTITY() in the same batch returns the identity value
                ' created by this insert.
                Dim strInsert = "" _
                    & " INSERT INTO JALVEVIA_MAIL (ID_JALVEVIA_FILE, ID_ADR, MAIL_FROM,MAIL_TO,MAIL_SUBJECT,MAIL_BODY,MAIL_DATE,IST_RECEIVED)" _
                    & " VALUES (" & TableID & "," _
                    & If(AdrID = 0, "NULL", AdrID) & "," _
                    & "@MAIL_FROM," _
                    & "@MAIL_TO," _
                    & "@MAIL_SUBJECT," _
                    & "@BODY," _
                    & "@MAIL_DATE," _
                    & If(isReceived, "1", "0") & ")" _
                    & " SELECT SCOPE_IDENTITY() "
                Dim pars() As SqlParameter = {DALLogistik.C_Data.ParBindNVarCh("BODY", -1, strBody, True),
                                              DALLogistik.C_Data.ParBindNVarCh("MAIL_FROM", -1, strFrom, True),
                                              DALLogistik.C_Data.ParBindNVarCh("MAIL_TO", -1, strMailTo, True),
                                              DALLogistik.C_Data.ParBindNVarCh("MAIL_SUBJECT", -1, strSubject, True),
                                              DALLogistik.C_Data.ParBindNVarCh("MAIL_DATE", -1, If(strDatum = "", Date.Now.ToString("dd.MM.yyyy HH:mm:ss"), strDatum), True)
                                             }
                ' SCOPE_IDENTITY returns a numeric value, which is converted to Integer on
                ' assignment. Any error leaves retID at 0 and sets StrErrMessage.
                retID = DALLogistik.C_Data.Table(strInsert, pars, False).Rows(0).Item(0)

            Catch ex As Exception
                StrErrMessage = "Fehler In [InsertIntoJalveviaMAIL]" & vbNewLine & ex.Message & vbNewLine & vbNewLine & ex.ToString
            End Try
        End If
        Return retID
    End Function
    ''' <summary>
    ''' Links the current file row to a user address. A value of 0 is ignored. ID_JALVEVIA_File must
    ''' already be set.
    ''' </summary>
    Public Sub UpdateJalveviaFileAdrUser(ByVal ID_ADR As Integer)
        If ID_ADR = 0 Then Return
        DALLogistik.C_Data.ExecuteSQL("UPDATE JALVEVIA_FILE SET ID_ADR_USER = @ID_ADR_USER WHERE ID= @ID",
                                      New SqlParameter() {DALLogistik.C_Data.ParBindInt32("ID_ADR_USER", ID_ADR),
                                                          DALLogistik.C_Data.ParBindInt32("ID", ID_JALVEVIA_File)})

    End Sub
    Public Function GetName(ByVal pId_Kopf As Integer) As String

        ' Falls back to "<JALVEVIA_Kode>_<id>" when the type has no header table or the row does not
        ' exist. A row with an empty NUMMER gives an empty name.
        Dim strName As String = JalveviaTyp.JALVEVIA_Kode & "_" & pId_Kopf
        ' Lieferschein and Lieferantenleiferschien share the LIEFERSCHEIN table, so both types
        ' read the same NUMMER. Example: if the header table has no row with ID 15, the result is
        ' the type's code followed by "_15".
        Select Case JalveviaTyp
            Case JalveviaType.Transport
                With DALLogistik.C_Data.Table("SELECT  NUMMER FROM TRANSPORTAUFTRAG WHERE ID=@ID ",
                                              New SqlParameter() {DALLogistik.C_Data.ParBindInt32("ID", pId_Kopf)}, False)
                    If .Rows.Count > 0 Then
                        strName = .Rows(0).Item("NUMMER").ToString
                    End If
                End With
            Case JalveviaType.Anlieferung
                With DALLogistik.C_Data.Table("SELECT  NUMMER FROM ANLIEFERBESTAETIGUNG WHERE ID=@ID ",
                                              New SqlParameter() {DALLogistik.C_Data.ParBindInt32("ID", pId_Kopf)}, False)
                    If .Rows.Count > 0 Then
                        strName = .Rows(0).Item("NUMMER").ToString
                    End If
                End With
            Case JalveviaType.Lieferschein, JalveviaType.Lieferantenleiferschien
                With DALLogistik.C_Data.Table("SELECT  NUMMER FROM LIEFERSCHEIN WHERE ID=@ID ",
                                              New SqlParameter() {DALLogistik.C_Data.ParBindInt32("ID", pId_Kopf)}, False)
                    If .Rows.Count > 0 Then
                        strName = .Rows(0).Item("NUMMER").ToString
                    End If
                End With
            Case JalveviaType.Bereitstellungsmeldung
                With DALLogistik.C_Data.Table("SELECT  NUMMER FROM BEREITSMELDUNG WHERE ID=@ID ",
                                              New SqlParameter() {DALLogistik.C_Data.ParBindInt32("ID", pId_Kopf)}, False)
                    If .Rows.Count > 0 Then
                        strName = .Rows(0).Item("NUMMER").ToString
                    End If
                End With
            Case JalveviaType.Annahmeschein
                With DALLogistik.C_Data.Table("SELECT  NUMMER FROM ANNAHMESCHEIN WHERE ID=@ID ",
                                              New SqlParameter() {DALLogistik.C_Data.ParBindInt32("ID", pId_Kopf)}, False)
                    If .Rows.Count > 0 Then
                        strName = .Rows(0).Item("NUMMER").ToString
                    End If
                End With
        End Select
        Return strName
    End Function
    ''' <summary>
    ''' Finds a header ID by its GUID in the type's header table, using the first row returned.
    ''' Returns 0 when nothing matches or the type is not listed. The ID is read as text and
    ''' converted to Integer on return, and both Lieferschein types search LIEFERSCHEIN.
    ''' </summary>
    Public Function GetKopfIDByGUID(ByVal pGUID As String) As Integer

        Select Case JalveviaTyp
            Case JalveviaType.Transport
                With DALLogistik.C_Data.Table("SELECT  ID FROM TRANSPORTAUFTRAG WHERE GUID = @pGUID",
                                              New SqlParameter() {DALLogistik.C_Data.ParBindNVarCh("pGUID", 50, pGUID)}, False)
                    If .Rows.Count > 0 Then
                        Return .Rows(0).Item("ID").ToString
                    End If
                End With
            Case JalveviaType.Anlieferung
                With DALLogistik.C_Data.Table("SELECT  ID FROM ANLIEFERBESTAETIGUNG WHERE GUID = @pGUID",
                                              New SqlParameter() {DALLogistik.C_Data.ParBindNVarCh("pGUID", 50, pGUID)}, False)
                    If .Rows.Count > 0 Then
                        Return .Rows(0).Item("ID").ToString
                    End If
                End With
            Case JalveviaType.Lieferschein, JalveviaType.Lieferantenleiferschien
                With DALLogistik.C_Data.Table("SELECT  ID FROM LIEFERSCHEIN WHERE GUID = @pGUID",
                                              New SqlParameter() {DALLogistik.C_Data.ParBindNVarCh("pGUID", 50, pGUID)}, False)
                    If .Rows.Count > 0 Then
                        Return .Rows(0).Item("ID").ToString
                    End If
                End With
            Case JalveviaType.Bereitstellungsmeldung
                With DALLogistik.C_Data.Table("SELECT  ID FROM BEREITSMELDUNG WHERE GUID = @pGUID",
                                              New SqlParameter() {DALLogistik.C_Data.ParBindNVarCh("pGUID", 50, pGUID)}, False)
                    If .Rows.Count > 0 Then
                        Return .Rows(0).Item("ID").ToString
                    End If
                End With
            Case JalveviaType.Annahmeschein
                With DALLogistik.C_Data.Table("SELECT  ID FROM ANNAHMESCHEIN WHERE GUID = @pGUID",
                                              New SqlParameter() {DALLogistik.C_Data.ParBindNVarCh("pGUID", 50, pGUID)}, False)
                    If .Rows.Count > 0 Then
                        Return .Rows(0).Item("ID").ToString
                    End If
                End With
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Builds the file name from the code, the name, a millisecond timestamp and the first ten
    ''' characters of a new GUID, joined by "_", followed by the extension. Those ten characters are
    ''' eight hex digits, a hyphen and one more hex digit. The whole string goes through
    ''' c_format.replaceIlegallCharFilename with "_" as the second argument, and an empty pName is
    ''' replaced by GetName.
    ''' </summary>
    Public Function GetFileName(ByVal pId_Kopf As Integer, ByVal pName As String, ByVal strExtension As String) As String
        If pName = "" Then
            pName = GetName(pId_Kopf)
        End If

        Dim dirName As String = pName
        Return c_format.replaceIlegallCharFilename(JalveviaTyp.JALVEVIA_Kode & "_" & dirName & "_" & Date.Now.ToString("yyyyMMdd_HHmmssfff") _
                                                   & "_" & Left(Guid.NewGuid.ToString, 10) & "." & strExtension, "_")

    End Function
    Public Function GetFileName(ByVal pId_Kopf As Integer, ByVal strExtension As String) As String

        ' Always passes GetName's result. If that result is "" because NUMMER is empty, the other
        ' overload calls GetName a second time and gets "" again, so the file name has two
        ' underscores in a row after the code.
        Return GetFileName(pId_Kopf, GetName(pId_Kopf), strExtension)
    End Function

    ''' <summary>
    ''' True when the header row has a non-null DATUM_SENDEN. DBNull.ToString gives "", so a null
    ''' date counts as not sent. A missing row and an unlisted type both give False.
    ''' </summary>
    Public Function GetSended(ByVal pID_Kopf As Integer) As Boolean
        Dim retBool As Boolean = False
        Dim strSql As String = ""
        Select Case JalveviaTyp
            Case JalveviaType.Lieferschein, JalveviaType.Lieferantenleiferschien
                strSql = "SELECT  LIEFERSCHEIN.DATUM_SENDEN  FROM LIEFERSCHEIN  WHERE LIEFERSCHEIN.ID = @ID "
            Case JalveviaType.Anlieferung
                strSql = "SELECT  ANLIEFERBESTAETIGUNG.DATUM_SENDEN  FROM ANLIEFERBESTAETIGUNG  WHERE ANLIEFERBESTAETIGUNG.ID = @ID"
            Case JalveviaType.Transport
                strSql = "SELECT  TRANSPORTAUFTRAG.DATUM_SENDEN  FROM TRANSPORTAUFTRAG  WHERE TRANSPORTAUFTRAG.ID = @ID"
            Case JalveviaType.Bereitstellungsmeldung
                strSql = "SELECT  BEREITSMELDUNG.DATUM_SENDEN  FROM BEREITSMELDUNG  WHERE BEREITSMELDUNG.ID = @ID"
            Case JalveviaType.Annahmeschein
                strSql = "SELECT  ANNAHMESCHEIN.DATUM_SENDEN  FROM ANNAHMESCHEIN  WHERE ANNAHMESCHEIN.ID = @ID"
            Case Else
                Return False
        End Select
        If strSql <> "" Then
            With DALLogistik.C_Data.Table(strSql,
                                          New SqlParameter() {DALLogistik.C_Data.ParBindInt32("ID", pID_Kopf)})
                If .Rows.Count > 0 Then
                    Return .Rows(0).Item("DATUM_SENDEN").ToString <> ""
                End If
            End With
        End If
        Return retBool
    End Function
    ''' <summary>
    ''' Stamps DATUM_SENDEN with the database server's current time, replacing any earlier value.
    ''' Returns True as soon as the update has run, whether or not a row matched. Returns False only
    ''' for an unlisted type.
    ''' </summary>
    Public Function SetSended(ByVal pID_Kopf As Integer) As Boolean
        Dim retBool As Boolean = False
        Dim strSql As String = ""
        Select Case JalveviaTyp
            Case JalveviaType.Lieferschein, JalveviaType.Lieferantenleiferschien
                strSql = "UPDATE LIEFERSCHEIN SET DATUM_SENDEN =GETDATE()   WHERE LIEFERSCHEIN.ID =@ID"
            Case JalveviaType.Anlieferung
                strSql = "UPDATE ANLIEFERBESTAETIGUNG SET DATUM_SENDEN =GETDATE()   WHERE ANLIEFERBESTAETIGUNG.ID = @ID"
            Case JalveviaType.Transport
                strSql = "UPDATE TRANSPORTAUFTRAG SET DATUM_SENDEN =GETDATE()   WHERE TRANSPORTAUFTRAG.ID = @ID"
            Case JalveviaType.Bereitstellungsmeldung
                strSql = "UPDATE BEREITSMELDUNG SET  DATUM_SENDEN =GETDATE()   WHERE BEREITSMELDUNG.ID = @ID"
            Case JalveviaType.Annahmeschein
                strSql = "UPDATE ANNAHMESCHEIN SET  DATUM_SENDEN =GETDATE()   WHERE ANNAHMESCHEIN.ID = @ID"
            Case Else
                Return False
        End Select
        If strSql <> "" Then
            DALLogistik.C_Data.ExecuteSQL(strSql,
                                          New SqlParameter() {DALLogistik.C_Data.ParBindInt32("ID", pID_Kopf)})
            Return True
        End If
        Return retBool
    End Function


    ''' <summary>
    ''' Finds a report template file inside TemplateDir. The template last used for this header is
    ''' tried first, then the path held in the option PFAD_&lt;optionText&gt;_VORLAGEN. Only the
    ''' file name of either path is kept and looked up in TemplateDir, so a stored path that points
    ''' elsewhere still works if a file of that name exists in TemplateDir. The result is "" when
    ''' neither name exists there or the type is not listed.
    ''' </summary>
    Public Function GetReportTemplate(ByVal pID_Kopf As Integer, ByVal TemplateDir As String) As String
        Dim retTemplate As String = ""
        Dim strTemplate As String = ""
        Dim optionText As String = ""
        Dim strGetTemplate As String = ""
        Select Case JalveviaTyp
            Case JalveviaType.Lieferschein, JalveviaType.Lieferantenleiferschien
                strGetTemplate = "SELECT  LIEFERSCHEIN_DOKUMENTE.LAST_TEMPLATE_PATH AS TEMPLATE_PATH  FROM LIEFERSCHEIN_DOKUMENTE  " _
                    & " WHERE LIEFERSCHEIN_DOKUMENTE.ID_LIEFERSCHEIN = 0" & pID_Kopf
                optionText = "BRIRIVO_LI"
            Case JalveviaType.Anlieferung
                strGetTemplate = "SELECT  ANLIEFERBESTAETIGUNG_DOKUMENTE.LAST_TEMPLATE_PATH AS TEMPLATE_PATH  FROM ANLIEFERBESTAETIGUNG_DOKUMENTE  " _
                    & " WHERE ANLIEFERBESTAETIGUNG_DOKUMENTE.ID_ANLIEFERBESTAETIGUNG = 0" & pID_Kopf
                optionText = "BRIRIVO_AN"
            Case JalveviaType.Transport
                strGetTemplate = "SELECT TRANSPORTAUFTRAG_DOKUMENTE.LAST_TEMPLATE_PATH AS TEMPLATE_PATH  FROM TRANSPORTAUFTRAG_DOKUMENTE  " _
                                    & " WHERE TRANSPORTAUFTRAG_DOKUMENTE.ID_TRANSPORTAUFTRAG = 0" & pID_Kopf
                optionText = "BRIRIVO_TA"

            Case JalveviaType.Bereitstellungsmeldung
                strGetTemplate = "SELECT BEREITSMELDUNG_DOKUMENTE.LAST_TEMPLATE_PATH AS TEMPLATE_PATH  FROM BEREITSMELDUNG_DOKUMENTE  " _
                                    & " WHERE BEREITSMELDUNG_DOKUMENTE.ID_BEREITSMELDUNG = 0" & pID_Kopf
                optionText = "BRIRIVO_BM"
            Case JalveviaType.Annahmeschein
                strGetTemplate = "SELECT ANNAHMESCHEIN_DOKUMENTE.LAST_TEMPLATE_PATH AS TEMPLATE_PATH  FROM ANNAHMESCHEIN_DOKUMENTE  " _
                                    & " WHERE ANNAHMESCHEIN_DOKUMENTE.ID_ANNAHMESCHEIN = 0" & pID_Kopf
                optionText = "BRIRIVO_ANH"
            Case Else
                Return ""
        End Select
        If strGetTemplate <> "" Then
            With DALLogistik.C_Data.Table(strGetTemplate)
                ' Only the first documents row is used. A missing row or an empty path goes
                ' straight to the option lookup.
                If .Rows.Count > 0 Then
                    If .Rows(0).Item("TEMPLATE_PATH").ToString <> "" Then
                        Dim fiTemp As New FileInfo(.Rows(0).Item("TEMPLATE_PATH").ToString)
                        If System.IO.File.Exists(System.IO.Path.Combine(TemplateDir, fiTemp.Name)) Then
                            strTemplate = System.IO.Path.Combine(TemplateDir, fiTemp.Name)
                        Else
                            strTemplate = ""
                        End If
                    End If
                End If
            End With

            If strTemplate = "" Then
                ' The option name is built from optionText, so both Lieferschein types read
                ' PFAD_BRIRIVO_LI_VORLAGEN and share that template.
                strTemplate = C_LogistikDLL.OptionenGetText("PFAD_" & optionText & "_VORLAGEN")
                If strTemplate <> "" Then
                    Dim fiTemp As New FileInfo(strTemplate)
                    If System.IO.File.Exists(System.IO.Path.Combine(TemplateDir, fiTemp.Name)) Then
                        strTemplate = System.IO.Path.Combine(TemplateDir, fiTemp.Name)
                    Else
                        strTemplate = ""
                    End If
                End If
            End If
            retTemplate = strTemplate
        End If
        Return retTemplate
    End Function

#Region "Mapping"
    'ID_T_TRANSPORTMITTEL
    'ID_T_HOLZART
    'ID_T_HOLZSORTE
    'ID_T_ME
    'ID_T_GKL

    Protected Function FindTransportmittelID(ByVal strTransportmittel As String) As String
        ' Returns the mapped ID as text. Returns the literal text "NULL" when the name is empty,
        ' the mapping table is empty, nothing matches, or the matching row has no ID. Matching
        ' ignores case under the current culture, and the first match in ID order wins.
        Dim strTM As String = strTransportmittel
        Dim retID As String = "NULL"
        If Not String.IsNullOrEmpty(strTM) AndAlso Not MappingData_Transportmittel.Rows.Count = 0 Then
            Dim transportList As List(Of DataRow) = MappingData_Transportmittel.AsEnumerable().Select(Function(d) d).Where(Function(r) r.Field(Of String)("TRANSPORTMITTEL").Equals(strTM, StringComparison.CurrentCultureIgnoreCase)).ToList()
            If transportList.Count > 0 Then

                retID = If(transportList(0).Item("ID_T_TRANSPORTMITTEL").ToString = "", "NULL", transportList(0).Item("ID_T_TRANSPORTMITTEL").ToString)
            End If
        End If
        Return retID
    End Function

    ''' <summary>
    ''' All four wrappers run the same four-key search in FindTableID and differ only in which
    ''' target ID column they return. Because rows without a value in the target column are passed
    ''' over, the same inputs can return IDs from different mapping rows for different targets.
    ''' </summary>
    Protected Function FindHolzartID(ByVal strHA As String, ByVal strHS As String, ByVal strME As String, ByVal strGKL As String) As String
        Return FindTableID(strHA, strHS, strME, strGKL, "ID_T_HOLZART")
    End Function

    Protected Function FindHolzsorteID(ByVal strHA As String, ByVal strHS As String, ByVal strME As String, ByVal strGKL As String) As String
        Return FindTableID(strHA, strHS, strME, strGKL, "ID_T_HOLZSORTE")
    End Function

    Protected Function FindGKLID(ByVal strHA As String, ByVal strHS As String, ByVal strME As String, ByVal strGKL As String) As String
        Return FindTableID(strHA, strHS, strME, strGKL, "ID_T_GKL")
    End Function

    Protected Function FindEinheitID(ByVal strHA As String, ByVal strHS As String, ByVal strME As String, ByVal strGKL As String) As String
        Return FindTableID(strHA, strHS, strME, strGKL, "ID_T_ME")
    End Function

    ''' <summary>
    ''' Looks up one target ID from the four-key mapping. A row matches when each of its keys is
    ''' either empty, which acts as a wildcard, or equal to the input ignoring case. Its score is
    ''' the number of its non-empty keys, so more specific rows rank higher. Rows with a value in
    ''' the target column are preferred, and among them the highest score wins. The result is the ID
    ''' as text or "NULL".
    ''' </summary>
    Private Function FindTableID(ByVal strHA As String, ByVal strHS As String, ByVal strME As String, ByVal strGKL As String, ByVal targetIdColumn As String) As String
        Dim retID As String = "NULL"
        ' A Nothing input counts as "" in this test, so four Nothing inputs also return "NULL"
        ' early. Later, a single Nothing input matches only rows whose key is empty, because
        ' Equals with Nothing gives False.
        If strHA = "" And strHS = "" And strME = "" And strGKL = "" Then Return retID
        If MappingData_JALVEVIA.Rows.Count = 0 Then Return retID

        Dim matchingRows As New List(Of (Row As DataRow, Score As Integer))()
        For Each row As DataRow In MappingData_JALVEVIA.Rows
            Dim ha = row.Field(Of String)("HA")
            Dim hs = row.Field(Of String)("HS")
            Dim [me] = row.Field(Of String)("ME")
            Dim gkl = row.Field(Of String)("GKL")

            ' Example with inputs HA "X" and HS "Y" and the others empty. Row r1 (HA "X", rest
            ' empty, target 5) matches with score 1. Row r2 (HA "X", HS "Y", target null) matches
            ' with score 2. Row r3 (all keys empty, target 9) matches with score 0. r2 is dropped
            ' for having no target, and r1 beats r3, so the result is "5".
            If ha = "" OrElse ha.Equals(strHA, StringComparison.CurrentCultureIgnoreCase) Then
                If hs = "" OrElse hs.Equals(strHS, StringComparison.CurrentCultureIgnoreCase) Then
                    If [me] = "" OrElse [me].Equals(strME, StringComparison.CurrentCultureIgnoreCase) Then
                        If gkl = "" OrElse gkl.Equals(strGKL, StringComparison.CurrentCultureIgnoreCase) Then
                            Dim score As Integer = (If(ha <> "", 1, 0)) + (If(hs <> "", 1, 0)) + (If([me] <> "", 1, 0)) + (If(gkl <> "", 1, 0))
                            matchingRows.Add((row, score))
                        End If
                    End If
                End If
            End If
        Next

        If matchingRows.Count = 0 Then Return retID

        ' If no matching row carries the target ID, the search falls back to all matches. Their
        ' target is empty, so the result becomes "NULL".
        Dim candidates = matchingRows.Where(Function(x) x.Row(targetIdColumn) IsNot DBNull.Value AndAlso x.Row(targetIdColumn).ToString() <> "").ToList()
        Dim rowsToSearch = If(candidates.Count > 0, candidates, matchingRows)

        ' OrderByDescending is a stable sort, so ties on score go to the earlier row. Row order
        ' comes from ORDER BY ORDNUNG, ID in MappingData_JALVEVIA, so ORDNUNG decides between equally
        ' specific rows.
        Dim bestMatch = rowsToSearch.OrderByDescending(Function(x) x.Score).First().Row
        If bestMatch Is Nothing Then Return retID

        Return If(bestMatch(targetIdColumn).ToString = "", "NULL", bestMatch(targetIdColumn).ToString)
    End Function

#End Region

End Class
