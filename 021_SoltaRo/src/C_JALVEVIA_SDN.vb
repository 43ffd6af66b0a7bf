' Imports parsed supplier delivery note XML into the JALVEVIA_FILE and
' JALVEVIA_SUPPLIER_DELIVERY_NOTE tables through stored procedures, writing one file row and one
' note row for each status not stored yet. After each insert the rows are linked to the
' LIEFERSCHEIN header found by the note GUID. FillTableFromJALVEVIA then builds or updates that
' header from the stored rows and maps each project row to lookup ids on LIEFERSCHEIN_DETAIL. It
' then hands the header id and the last inserted status to the transport note instance. That last
' step depends on InsertIntoJALVEVIA having set StatusID first.
Imports SoltaRo.EntityJALVEVIA
Imports SoltaRo.DALLogistik
Imports SoltaRo.DALLogistik.C_Data

''' <summary>
''' Handles supplier delivery notes. Mail data, reports, the JALVEVIA data source and the after-import
''' update are all passed to a C_JALVEVIA_TDN instance, so both note types share that output.
''' </summary>
Public Class C_JALVEVIA_SDN
    Inherits SoltaRo.C_JALVEVIABase
    ''' <summary>
    ''' Created once in the constructor and never replaced. Every call this class delegates reaches
    ''' this one instance.
    ''' </summary>
    Private ReadOnly clJALVEVIA_TDN As C_JALVEVIA_TDN
    ''' <summary>
    ''' JalveviaTyp set here is read later as the pTABLE parameter of the file insert and by
    ''' CreateFromDataSet, so both use the supplier delivery note type.
    ''' </summary>
    Public Sub New()
        Me.JalveviaTyp = JalveviaType.Lieferantenleiferschien
        clJALVEVIA_TDN = New C_JALVEVIA_TDN
    End Sub

    ''' <summary>
    ''' Returns the string that the transport note instance returns, unchanged.
    ''' </summary>
    Public Overrides ReadOnly Property GetSP_Data As String
        Get
            Return clJALVEVIA_TDN.GetSP_Data
        End Get
    End Property

    Public Overrides ReadOnly Property GetSP_Data_ForMail As String
        Get
            Return clJALVEVIA_TDN.GetSP_Data_ForMail
        End Get
    End Property


    ''' <summary>
    ''' Reads only the first DS entry; its note GUID selects the header, the same way
    ''' InsertIntoJALVEVIA links rows.
    ''' </summary>
    Public Overrides Function GetKopfID(fileJALVEVIA As XmlFNLogistik) As Integer
        Return GetKopfIDByGUID(fileJALVEVIA.DS(0).SupplierDeliveryNote.GUID)
    End Function
    ''' <summary>
    ''' The lookup by file id is done by the transport note instance.
    ''' </summary>
    Public Overrides Function GetKopfID(_ID_JALVEVIA_FILE As Integer) As Integer
        Return clJALVEVIA_TDN.GetKopfID(_ID_JALVEVIA_FILE)
    End Function

    ''' <summary>
    ''' Returns True when no stored row matches the note GUID and the status date, time and id. An
    ''' empty value is matched against NULL rather than an empty string. Only rows whose file is
    ''' already linked to a LIEFERSCHEIN and whose POST_PRUF_TYPE is not 'FEHLER' count, so a status
    ''' whose earlier import never linked, or was marked FEHLER, is imported again.
    ''' </summary>
    Protected Overrides Function CheckUnq_JALVEVIA_DATA(jalveviaData As FNDS, jalveviaStatus As FNDSStatus) As Boolean
        Dim DR As DataTable = Table($" SELECT COUNT(JALVEVIA_DATA.ID) CNT   FROM JALVEVIA_FILE  LEFT JOIN JALVEVIA_SUPPLIER_DELIVERY_NOTE JALVEVIA_DATA ON JALVEVIA_DATA.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID  WHERE JALVEVIA_DATA.GUID {If(jalveviaData.SupplierDeliveryNote.GUID = "", " IS NULL", " = '" + Replace(jalveviaData.SupplierDeliveryNote.GUID, "'", "''") + "'")} AND JALVEVIA_DATA.Status_CreationDate {If(jalveviaStatus.CreationDate = "", " IS NULL", " = '" & Replace(jalveviaStatus.CreationDate, "'", "''") & "'")} AND  JALVEVIA_DATA.Status_CreationTime {If(jalveviaStatus.CreationTime = "", " IS NULL", " = '" & Replace(jalveviaStatus.CreationTime, "'", "''") & "'")} AND  JALVEVIA_DATA.StatusID  {If(jalveviaStatus.StatusID = "", " IS NULL", " = '" & Replace(jalveviaStatus.StatusID, "'", "''") & "'")} AND  JALVEVIA_FILE.ID_LIEFERSCHEIN IS NOT NULL  AND ISNULL(JALVEVIA_FILE.POST_PRUF_TYPE, '') <> 'FEHLER'")
        ' The leading "0" turns an empty count into 0. For example "0" + "" gives 0, so the result
        ' is True, while "0" + "2" gives "02", which is 2, so the result is False.
        Dim ret As Boolean = 0 = CInt("0" + DR.Rows(0).Item("CNT").ToString)
        DR = Nothing

        Return ret
    End Function
    ''' <summary>
    ''' Only the first DS entry is imported; its Status array drives the loop.
    ''' </summary>
    Public Overrides Function InsertIntoJALVEVIA(fileJALVEVIA As XmlFNLogistik) As Boolean
        Dim _JALVEVIA_FILE_ID As Integer = 0
        Dim _JALVEVIA_Table_ID As Integer = 0

        ' Any further entries in DS are ignored.
        Dim frdnDs As FNDS = fileJALVEVIA.DS(0)
        Try
            ' Each new status gets its own JALVEVIA_FILE row and its own note row. Statuses that are
            ' already stored are skipped without error.
            For iStatus As Integer = 0 To frdnDs.Status.Length - 1
                'Check if Data (GUID AND [Status_CreationDate] AND [Status_CreationTime]) not exist
                If CheckUnq_JALVEVIA_DATA(frdnDs, frdnDs.Status(iStatus)) Then

                    ' When the file name is empty, the note number plus ".xml" is sent instead, so
                    ' note 4711 is stored as "4711.xml".
                    Dim sSql As String = "midetor_BRIRIVO_JALVEVIA_FILE_INS"
                    Dim CParams() As Microsoft.Data.SqlClient.SqlParameter = {
                        ParBindNVarCh("Filename", 100, If(fileJALVEVIA.Filename = "", frdnDs.SupplierDeliveryNote.SupplierDeliveryNoteNumber & ".xml", fileJALVEVIA.Filename)),
                        ParBindNVarCh("VersionID", 30, fileJALVEVIA.VersionID),
                        ParBindNVarCh("Language", 3, fileJALVEVIA.Language),
                        ParBindDateTime("DATUM", Date.Now()),
                        ParBindNVarCh("OrgRoot", 3, fileJALVEVIA.OrgRoot),
                        ParBindNVarCh("DEVICE_ID", 50, fileJALVEVIA.App_DEVICE_ID, True),
                        ParBindNVarCh("DEVICE_MODEL", 50, fileJALVEVIA.App_DEVICE_MODEL, True),
                        ParBindNVarCh("DEVICE_NAME", 50, fileJALVEVIA.App_DEVICE_NAME, True),
                        ParBindNVarCh("DEVICE_MANUFACTURER", 50, fileJALVEVIA.App_DEVICE_MANUFACTURER, True),
                        ParBindNVarCh("APP_VERSION", 50, fileJALVEVIA.App_Version, True),
                        ParBindNVarCh("pTABLE", 50, JalveviaTyp.Table, True),
                        ParBindNVarCh("pJALVEVIA_GUID", 50, frdnDs.SupplierDeliveryNote.GUID, True),
                        ParBindNVarCh("pSOURCE_TYPE", 50, C_LogistikDLL.ApplicationTypName, True),
                        ParBindInt32("ID_USERS", C_LogistikDLL.ID_USER)
                     }
                    ' The procedure returns the new JALVEVIA_FILE id in the first column of the
                    ' first row; the note row below refers to it.
                    Dim newFileId As Object = Table(sSql, CParams).Rows(0)(0)
                    _JALVEVIA_FILE_ID = CInt(newFileId)
                    ' Every created file id is collected here, while _JALVEVIA_FILE_ID keeps only the
                    ' last one.
                    List_ID_JALVEVIA_File.Add(CInt(newFileId))
                    'Insert Static Data
                    Dim sSql2 As String = "midetor_BRIRIVO_JALVEVIA_SUPPLIER_DELIVERY_NOTE_INS"
                    ' The array is rebuilt for the note insert. StatusID is sent twice, also as
                    ' ID_T_JALVEVIA_STATUS. Coordinates have commas turned into dots and are cut
                    ' to 10 characters, so "12,3456789012" becomes "12.3456789".
                    CParams = {
                        ParBindInt32("ID_JALVEVIA_FILE", newFileId),
                        ParBindNVarCh("SupplierDeliveryNoteNumber", 50, frdnDs.SupplierDeliveryNote.SupplierDeliveryNoteNumber, True),
                        ParBindNVarCh("GUID", 50, frdnDs.SupplierDeliveryNote.GUID, True),
                        ParBindNVarCh("GUID2", 50, frdnDs.SupplierDeliveryNote.GUID2, True),
                        ParBindNVarCh("CreationDate", 10, frdnDs.SupplierDeliveryNote.CreationDate, True),
                        ParBindNVarCh("CreationTime", 10, frdnDs.SupplierDeliveryNote.CreationTime, True),
                        ParBindNVarCh("Quantity", 20, frdnDs.SupplierDeliveryNote.Quantity, True),
                        ParBindNVarCh("QuantityUnit", 10, frdnDs.SupplierDeliveryNote.QuantityUnit, True),
                        ParBindNVarCh("ForestTerritory", 50, frdnDs.SupplierDeliveryNote.ForestTerritory, True),
                        ParBindNVarCh("AdditionalInformation", 2000, frdnDs.SupplierDeliveryNote.AdditionalInformation, True),
                        ParBindNVarCh("Origin", 20, frdnDs.SupplierDeliveryNote.Origin, True),
                        ParBindNVarCh("ClearingUnit", 20, frdnDs.SupplierDeliveryNote.ClearingUnit, True),
                        ParBindNVarCh("CustomersContractNumber", 50, frdnDs.SupplierDeliveryNote.CustomersContractNumber, True),
                        ParBindNVarCh("SuppliersContractNumber", 50, frdnDs.SupplierDeliveryNote.SuppliersContractNumber, True),
                        ParBindNVarCh("SuppliersInformationNumber", 50, frdnDs.SupplierDeliveryNote.SuppliersInformationNumber, True),
                        ParBindNVarCh("DeliveryConfirmationNumber", 50, frdnDs.SupplierDeliveryNote.DeliveryConfirmationNumber, True),
                        ParBindNVarCh("TransportPurchaseRequisitionNumber", 50, frdnDs.SupplierDeliveryNote.TransportPurchaseRequisitionNumber, True),
                        ParBindNVarCh("TransportOrderNumber", 50, frdnDs.SupplierDeliveryNote.TransportOrderNumber, True),
                        ParBindNVarCh("Status_CreationDate", 10, frdnDs.Status(iStatus).CreationDate, True),
                        ParBindNVarCh("Status_CreationTime", 10, frdnDs.Status(iStatus).CreationTime, True),
                        ParBindNVarCh("StatusID", 10, frdnDs.Status(iStatus).StatusID, True),
                        ParBindNVarCh("ID_T_JALVEVIA_STATUS", 10, frdnDs.Status(iStatus).StatusID, True),
                        ParBindNVarCh("StatusAdditionalInformation", 2000, frdnDs.Status(iStatus).AdditionalInformation, True),
                        ParBindNVarCh("XCoordinate", 10, Left(frdnDs.Status(iStatus).XCoordinate.Replace(",", "."), 10), True),
                        ParBindNVarCh("YCoordinate", 10, Left(frdnDs.Status(iStatus).YCoordinate.Replace(",", "."), 10), True),
                        ParBindNVarCh("Graticule", 10, frdnDs.Status(iStatus).Graticule, True)
                      }
                    ' The note procedure likewise returns the new note row id in its first cell.
                    ' That id is passed on to InsertJALVEVIA_DATA and becomes ID_JALVEVIA_TABLE.
                    _JALVEVIA_Table_ID = CInt(Table(sSql2, CParams).Rows(0)(0))
                    ' The status is kept in StatusID because FillTableFromJALVEVIA passes it on to the
                    ' transport note sync.
                    StatusID = frdnDs.Status(iStatus).StatusID
                    ' Receives the whole parsed file together with the note row just created for
                    ' this status.
                    InsertJALVEVIA_DATA(fileJALVEVIA, _JALVEVIA_Table_ID)
                    ' The header is looked up again after each status, because the inserts above
                    ' may be what makes it findable by GUID.
                    ID_KOPF = GetKopfIDByGUID(frdnDs.SupplierDeliveryNote.GUID)
                    ' When no header is found (0), the file row stays unlinked, and
                    ' CheckUnq_JALVEVIA_DATA will not treat this status as stored on a later
                    ' import.
                    If ID_KOPF > 0 Then
                        ' Prefixing "0" keeps the WHERE clause valid as a number: file id 57
                        ' becomes "057", which SQL reads as 57.
                        ExecuteSQL("UPDATE JALVEVIA_FILE SET  ID_LIEFERSCHEIN =" & ID_KOPF & " WHERE ID=0" & _JALVEVIA_FILE_ID)
                    End If
                End If
            Next iStatus
        Catch ex As Exception
            ' The message stays in StrErrMessage for the caller to show.
            StrErrMessage = "Fehler in SDN [InsertIntoJALVEVIA]" & vbNewLine & ex.Message
            _JALVEVIA_FILE_ID = 0
        End Try

        ' The ids are only replaced when at least one status was inserted and no insert failed. The
        ' result is False when every status was already stored, or when an insert failed.
        If _JALVEVIA_FILE_ID <> 0 Then
            ' These ids are the values a later FillTableFromJALVEVIA call is expected to receive.
            ID_JALVEVIA_File = _JALVEVIA_FILE_ID
            ID_JALVEVIA_TABLE = _JALVEVIA_Table_ID

        End If
        Return _JALVEVIA_FILE_ID <> 0
    End Function


    ''' <summary>
    ''' The procedure creates or updates the LIEFERSCHEIN header from the given file and note rows
    ''' and returns its id in the first cell. With no rows returned, the id stays 0 and no detail
    ''' rows are touched.
    ''' </summary>
    Public Overrides Function FillTableFromJALVEVIA(JalveviaFileID As Integer, JalveviaTableID As Integer) As Integer
        Dim idMainKopf As Integer = 0
        Dim sSql As String = "midetor_BRIRIVO_LIEFERSCHEIN_AUS_JALVEVIA_SDN"
        Dim CParams() As Microsoft.Data.SqlClient.SqlParameter = {
            ParBindInt32("pID_JALVEVIA_FILE", JalveviaFileID),
            ParBindInt32("pID_JALVEVIA_TABLE", JalveviaTableID),
            ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
            ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL)
        }
        Dim DR As DataTable = Table(sSql, CParams)
        If DR.Rows.Count > 0 Then
            idMainKopf = CInt(DR.Rows(0)(0))
            Dim IS_NEW As Boolean
            ' IS_NEW is read only when the procedure returns that column; otherwise it stays
            ' False.
            If DR.Columns.Contains("IS_NEW") Then
                IS_NEW = CBool(DR.Rows(0).Item("IS_NEW"))
            End If
            ' Loads the project rows stored for this note row. The "0" prefix keeps the SQL valid
            ' in the same way as in InsertIntoJALVEVIA.
            Dim DrPos As DataTable = Table($"SELECT JALVEVIA_PROJECT.ID, JALVEVIA_PROJECT.MeansOfTransportation, JALVEVIA_PROJECT.Species, JALVEVIA_PROJECT.Assortment, JALVEVIA_PROJECT.QuantityUnit , JALVEVIA_PROJECT.Quality  FROM  JALVEVIA_PROJECT    WHERE ID_JALVEVIA_SUPPLIER_DELIVERY_NOTE =0{JalveviaTableID}")

            For i As Integer = 0 To DrPos.Rows.Count - 1
                Dim DR_Pos As DataRow = DrPos.Rows(i)
                ' Each project row updates the detail rows with the same header and
                ' JALVEVIA_PROJECT_ID. Transport comes from MeansOfTransportation; wood type,
                ' grade, unit and class all come from species, assortment, unit and quality.
                ' ISNULL keeps the current column value wherever a lookup expression yields NULL.
                ExecuteSQL("UPDATE LIEFERSCHEIN_DETAIL SET  ID_T_TRANSPORTMITTEL = ISNULL(" & FindTransportmittelID(DR_Pos("MeansOfTransportation").ToString) & " , ID_T_TRANSPORTMITTEL) " &
                           " ,ID_T_HOLZART = ISNULL(" & FindHolzartID(DR_Pos("Species").ToString, DR_Pos("Assortment").ToString, DR_Pos("QuantityUnit").ToString, DR_Pos("Quality").ToString) & " , ID_T_HOLZART) " &
                           " ,ID_T_HOLZSORTE = ISNULL(" & FindHolzsorteID(DR_Pos("Species").ToString, DR_Pos("Assortment").ToString, DR_Pos("QuantityUnit").ToString, DR_Pos("Quality").ToString) & " , ID_T_HOLZSORTE) " &
                           " ,ID_T_ME = ISNULL(" & FindEinheitID(DR_Pos("Species").ToString, DR_Pos("Assortment").ToString, DR_Pos("QuantityUnit").ToString, DR_Pos("Quality").ToString) & " , ID_T_ME) " &
                           " ,ID_T_GKL = ISNULL(" & FindGKLID(DR_Pos("Species").ToString, DR_Pos("Assortment").ToString, DR_Pos("QuantityUnit").ToString, DR_Pos("Quality").ToString) & " , ID_T_GKL) " &
                           " WHERE ID_LIEFERSCHEIN=0" & idMainKopf & " AND JALVEVIA_PROJECT_ID =0" & DR_Pos("ID").ToString)
            Next

        End If
        DR = Nothing

        ' Passes the header on to the transport note side together with StatusID, which holds the
        ' last status inserted by InsertIntoJALVEVIA. Its return value is not used.
        clJALVEVIA_TDN.InsertIntoJALVEVIA(idMainKopf, StatusID)
        ' Vermarktung is updated only for a real header id, never for 0.
        If idMainKopf > 0 Then
            C_LogistikComm.UpdateLieferscheinVermarktung(idMainKopf, 0)
        End If
        ' ID_KOPF is overwritten even when the result is 0.
        ID_KOPF = idMainKopf
        Return idMainKopf
    End Function
    ''' <summary>
    ''' Builds the transport note data for a header and status and imports it through the XML
    ''' overload above. A status string that is not numeric makes CInt throw.
    ''' </summary>
    Public Overrides Function InsertIntoJALVEVIA(_IdKopf As Integer, _IdStatus As String) As Boolean
        ' Cleared first, so a message left by GetDatasourceForJALVEVIA raises an exception instead of
        ' importing partial data.
        StrErrMessage = ""
        Dim ret As Boolean = False
        ' This call reaches the transport note instance, because GetDatasourceForJALVEVIA is
        ' delegated below.
        Dim DS As DataSet = GetDatasourceForJALVEVIA(_IdKopf, CInt(_IdStatus))
        If DS IsNot Nothing Then
            If StrErrMessage <> "" Then
                Throw New Exception("Fehler in SDN [InsertIntoJALVEVIA]" + vbNewLine + StrErrMessage)
            End If

            Dim FileJALVEVIA As C_LogistikDataJALVEVIA
            Try
                ' The conversion uses this class's JalveviaTyp, so the data set is parsed as a
                ' supplier delivery note. Any conversion error is rethrown with its full text.
                FileJALVEVIA = C_LogistikDataJALVEVIA.CreateFromDataSet(JalveviaTyp, DS)
            Catch ex As Exception
                Throw New Exception("Fehler in SDN [InsertIntoJALVEVIA]" + vbNewLine + ex.Message + vbNewLine + vbNewLine + ex.ToString)
            End Try
            ' The result is True only when at least one new status was inserted.
            ret = InsertIntoJALVEVIA(FileJALVEVIA.JalveviaData)
        End If
        Return ret
    End Function
    ''' <summary>
    ''' No extra sync is done for this note type; the result is always True.
    ''' </summary>
    Public Overrides Function CustomSyncJALVEVIA(fileJALVEVIA As XmlFNLogistik, _IdKopf As Integer) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' After-import updates are handled entirely by the transport note instance.
    ''' </summary>
    Public Overrides Function CustUpadteAfterImport(_IdKopf As Integer, _ActionName As String) As Boolean
        Return clJALVEVIA_TDN.CustUpadteAfterImport(_IdKopf, _ActionName)
    End Function
    Public Overrides Function GetDatasourceForEmailData(_IdKopf As Integer, _IdAdr As Integer) As DataSet
        Return clJALVEVIA_TDN.GetDatasourceForEmailData(_IdKopf, _IdAdr)
    End Function

    Public Overrides Function GetDatasourceForJALVEVIA(_IdKopf As Integer, _IdStatus As Integer) As DataSet
        Return clJALVEVIA_TDN.GetDatasourceForJALVEVIA(_IdKopf, _IdStatus)
    End Function

    ''' <summary>
    ''' Uses address 0, the same default as GenerateReportPDF below.
    ''' </summary>
    Public Overrides Function GenerateReport(ID_Kopf As Integer, ByRef strTemplate As String) As DevExpress.XtraReports.UI.XtraReport
        Return GenerateReport(ID_Kopf, 0, strTemplate)
    End Function
    ''' <summary>
    ''' Shared, so reports can be made without an instance; the call goes to the transport note
    ''' class's shared method.
    ''' </summary>
    Public Overloads Shared Function GenerateReport(ID_Kopf As Integer, ID_Adr As Integer, ByRef strTemplate As String) As DevExpress.XtraReports.UI.XtraReport
        Return C_JALVEVIA_TDN.GenerateReport(ID_Kopf, ID_Adr, strTemplate)
    End Function
    Public Overloads Function GenerateReportPDF(ID_Kopf As Integer, ID_Adr As Integer, ByRef strTemplate As String, exportDirectory As String) As String
        Return clJALVEVIA_TDN.GenerateReportPDF(ID_Kopf, ID_Adr, strTemplate, exportDirectory)
    End Function
    ''' <summary>
    ''' The PDF is written by the transport note instance; address 0 is passed as the default.
    ''' </summary>
    Public Overrides Function GenerateReportPDF(ID_Kopf As Integer, ByRef strTemplate As String, exportDirectory As String) As String
        Return GenerateReportPDF(ID_Kopf, 0, strTemplate, exportDirectory)
    End Function
    ''' <summary>
    ''' Resolves the mandant address of a LIEFERSCHEIN by walking its ACL entry and taking the first
    ''' non-null ID_ADR of ACL levels 0 to 4, in that order. The result is 0 when the header is
    ''' missing or no level has an address.
    ''' </summary>
    Private Shared Function GetMandantId(_IDKopf As Integer) As Integer
        Dim MandantID As Integer = 0
        Dim DR As DataTable = Table($"SELECT   ADR_MANDANT.ID AS ID_ADR_MANDANT    FROM LIEFERSCHEIN   LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR    FROM LIEFERSCHEIN L_TEMP  LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID  LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  WHERE L_TEMP.ID = LIEFERSCHEIN.ID)  WHERE LIEFERSCHEIN.ID = 0{_IDKopf}")
        If DR.Rows.Count > 0 Then
            MandantID = If(IsDBNull(DR.Rows(0).Item("ID_ADR_MANDANT")), 0, DR.Rows(0).Item("ID_ADR_MANDANT"))
        End If
        Return MandantID
    End Function

End Class
