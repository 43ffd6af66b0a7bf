' Sends Fertigmeldung XML and master data from the local database to a remote WCF service, then
' stores the remote POLTER IDs that come back. ValidConnection(True) has to succeed first, because
' only CheckLogin fills the user name, WEBFIRMA ID and password that the send methods pass on. In
' SyncBereitstellung, CheckDataStructure and CheckData filter the BM_KOPF IDs,
' CreateFertigmeldunNode turns each ID into an XML element, and the service receives the combined
' document. InsertNetLogistik_data then writes the remote IDs into NL_BEREITSTELLUNG_POLTER. Those
' stored IDs feed the next send, where POLTER rows that have disappeared go out as DELETE markers.
Imports DevExpress.XtraSplashScreen
Imports System.ServiceModel
Imports System.Xml
Imports System.Xml.Linq
Imports System.IO
Imports System.IO.Compression


Imports DorlaVex.C_Data
Imports DevExpress.XtraEditors
Imports LanviVo
Imports GalleZa
Imports CalneRio.WfpNetServiceWCF
Imports CyvaTra
Imports CalbeTra
Imports WfpLocCore
Imports DevExpress.Office.Utils
Imports System.Data.SqlClient
Imports CalneRio.ObneZoService.ObneZoService
Imports System.ServiceModel.Channels
Imports System.Windows.Forms
Imports ValvaLia
Imports System.Xml.Serialization

''' <summary>
''' One instance keeps one service URL for its whole lifetime. The credential fields belong to the
''' instance, so each new instance needs its own ValidConnection(True) call before it can send
''' anything.
''' </summary>
Public Class C_NetLogistik
    ''' <summary>
    ''' Owner form for the DevExpress wait form and for the wait cursor shown during service calls.
    ''' </summary>
    Private ReadOnly parentFrm As Form
    ''' <summary>
    ''' Holds the result of the last ValidConnection call. It is reset to True at the start of every
    ''' check.
    ''' </summary>
    Private _bolIsValid As Boolean = True
    Private ReadOnly _strServiceUrl As String
    ''' <summary>
    ''' The three credential fields stay Nothing until CheckLogin succeeds. SyncBereitstellung and
    ''' SyncStammdaten pass them to the service through the properties below, exactly as they are.
    ''' </summary>
    Private _strWEBFIRMA_ID As String
    Private _strUserName As String
    Private _strPsw As String
    Private ReadOnly _strXmlPath As String

    Public ReadOnly Property ServiceUrl() As String
        Get
            Return _strServiceUrl
        End Get
    End Property
    Public ReadOnly Property XmlFilePath() As String
        Get
            Return _strXmlPath
        End Get
    End Property
    Public ReadOnly Property UserName() As String
        Get
            Return _strUserName
        End Get
    End Property
    Public ReadOnly Property UserPsw() As String
        Get
            Return _strPsw
        End Get
    End Property
    Public ReadOnly Property WEBFIRMA_ID() As String
        Get
            Return _strWEBFIRMA_ID
        End Get
    End Property
    ''' <summary>
    ''' Takes the URL from an options entry read by C_Optionen.GetText. An empty value is not
    ''' rejected here; ValidConnection reports it later.
    ''' </summary>
    Public Sub New(_parentFrm As Form)
        Me.New(_parentFrm, C_Optionen.GetText("NETLOGISTIK_SERVICE_STRING"))
    End Sub
    ''' <summary>
    ''' The URL is stored without being parsed. GetNLService builds a Uri from it on every call, so
    ''' a malformed value only throws once a client is built.
    ''' </summary>
    Public Sub New(_parentFrm As Form, _netLogistikUrl As String)

        parentFrm = _parentFrm
        _strServiceUrl = _netLogistikUrl
    End Sub
    Public Function ValidConnection() As Boolean
        Return ValidConnection(True)
    End Function
    ''' <summary>
    ''' Checks run in a fixed order: empty URL first, then a probe call through
    ''' CheckServiceConnection, and then, only if both pass and bolCheckLogin is True, the stored
    ''' credentials through CheckLogin. Each failing step shows its own message and stops the later
    ''' steps.
    ''' </summary>
    Public Function ValidConnection(bolCheckLogin As Boolean) As Boolean
        _bolIsValid = True
        If _strServiceUrl = "" Then
            C_MssgBox.Meldung("FE-WS-02{WfpNetServiceWCF}", ucMssgBoxTyp.Fehler)

            _bolIsValid = False
        ElseIf Not CheckServiceConnection() Then
            _bolIsValid = False
        End If
        ' The login check is skipped when the service itself cannot be reached.
        If Not _bolIsValid Then Return _bolIsValid
        If bolCheckLogin Then
            _bolIsValid = CheckLogin()
        End If
        Return _bolIsValid
    End Function

    ''' <summary>
    ''' Asks the service which WEBFIRMA entries the given name and password may use, and returns
    ''' them as ID/LANG rows. Returns Nothing when the call or the XML parsing fails. Returns an
    ''' empty table with both columns when the service answers with an empty string.
    ''' </summary>
    Public Function GetWebFirma(strUserName As String, strUserPsw As String) As DataTable
        Dim dtWebFirma As New DataTable

        dtWebFirma.Columns.Add("ID", GetType(Integer))
        dtWebFirma.Columns.Add("LANG", GetType(String))

        ' Reads a child element's text and gives "" when that child is missing, instead of
        ' throwing.
        Dim getElementValue = Function(elXML As XElement, strElementname As String) If(elXML.Element(strElementname) IsNot Nothing, elXML.Element(strElementname).Value, "")

        ' The wait form must be closed on every exit path. The Catch closes it before returning;
        ' the normal path closes it right after the call.
        SplashScreenManager.ShowForm(parentFrm, GetType(WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormCaption("Bitte warten ... ")
        SplashScreenManager.Default.SetWaitFormDescription(String.Format("Dateninitialisierung..."))
        Dim str_WebFirma As String = ""
        Try

            str_WebFirma = GetNLService.GetWebFirma(New GetWebFirmaRequest(strUserName, strUserPsw)).GetWebFirmaResult
        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            C_MssgBox.ucMssgBox("WfpNetServiceWcf Verbingung-Fehler: " & ex.Message, ucMssgBoxTyp.Fehler)
            Return Nothing
        End Try
        SplashScreenManager.CloseForm(False)

        If str_WebFirma <> "" Then
            ' The reply is written to a uniquely named file in the Windows temp folder (timestamp
            ' to the second plus the user ID) and then loaded back with XDocument.Load. The file
            ' is deleted on both the success path and the error path.
            Dim strWEBFIRMA_Path As String = IO.Path.Combine(C_SharedData.WindowsTempPath, "NL_WebFirma_" & Now.ToString("yyyyMMdd_HHmmss") & "_" & C_SharedData.ID_User & ".xml")
            Try
                IO.File.WriteAllLines(strWEBFIRMA_Path, {str_WebFirma})
                ' Descendants.Elements collects every WEBFIRMA element below the root, at any
                ' depth. A reply without such elements leaves the table empty.
                Dim lRetElements = XDocument.Load(strWEBFIRMA_Path).Descendants.Elements("WEBFIRMA").Select(Function(a) a).ToList
                If lRetElements IsNot Nothing Then
                    For n_c = 0 To lRetElements.Count - 1
                        Dim dRow As DataRow = dtWebFirma.NewRow
                        ' Prefixing "0" lets an empty or missing ID convert to 0 for the Integer
                        ' column: "" becomes "0", which is 0, and "17" becomes "017", which is 17.
                        ' A non-numeric ID throws and is handled by the Catch below.
                        dRow.Item("ID") = "0" & getElementValue(lRetElements(n_c), "ID")
                        dRow.Item("LANG") = getElementValue(lRetElements(n_c), "KURZ")
                        dtWebFirma.Rows.Add(dRow)
                    Next
                End If
            Catch ex As Exception
                ' Any failure while writing, parsing or converting throws away the partly filled
                ' table and returns Nothing.
                C_MssgBox.Meldung("FE-G1-14{" & ex.Message & "}", ucMssgBoxTyp.Fehler)
                If File.Exists(strWEBFIRMA_Path) Then
                    File.Delete(strWEBFIRMA_Path)
                End If
                Return Nothing
            End Try

            If File.Exists(strWEBFIRMA_Path) Then
                File.Delete(strWEBFIRMA_Path)
            End If
        End If

        Return dtWebFirma
    End Function

    ''' <summary>
    ''' Probes the service by building a client and making one GetData call. The reply's content is
    ''' ignored; all that matters is that the call returns without throwing.
    ''' </summary>
    Private Function CheckServiceConnection() As Boolean
        Dim bolReturn As Boolean = True
        Try
            Dim Client As ServiceClient = GetNLService()
            With Client
                ' GetNLService has already shown its own message when it returns Nothing, so no
                ' second message is shown here.
                If Client Is Nothing Then
                    bolReturn = False
                    Return False
                End If
                .GetData(New GetDataRequest(5))
                ' The probe client is closed at once; every later operation builds a fresh client
                ' of its own.
                .Close()
                bolReturn = True
            End With


        Catch ex As Exception
            ' Timeouts, name resolution errors and HTTP errors from the probe all end up here and
            ' are shown with the exception text.
            bolReturn = False
            C_MssgBox.Meldung("FE-WS-01{WfpNetServiceWCF}{" & vbCrLf &
                              ex.Message & "}", ucMssgBoxTyp.Fehler)
        End Try
        Return bolReturn
    End Function

    ''' <summary>
    ''' Loads the current user's stored service credentials from USERS. If WEBFIRMA ID, user name
    ''' and password are all filled, it copies them into the instance fields. A missing WEBFIRMA ID
    ''' is reported first; name and password are only checked when it is present.
    ''' </summary>
    Private Function CheckLogin() As Boolean
        Dim bolReturn As Boolean = True
        ' "0" & ID_User turns, for example, 42 into 042, which SQL reads as 42. A missing user ID
        ' becomes 0.
        Dim dtUser As DataTable = Table("SELECT NL_BENUTZERNAME, NL_PASSWORT,  NL_WEBFIRMA_ID FROM USERS WHERE ID= 0" & C_SharedData.ID_User)
        If dtUser.Rows(0)("NL_WEBFIRMA_ID").ToString = "" Then
            C_MssgBox.Meldung("FE-WS-08{Netlogistik}", ucMssgBoxTyp.Fehler)  ' Es sind noch keine firmenbezogenen Anmeldedaten des Servers hinterlegt.\r\nBitte wenden sie sich vor der ersten Verwendung an ihren Administrator.
            bolReturn = False
        ElseIf dtUser.Rows(0)("NL_BENUTZERNAME").ToString = "" Or dtUser.Rows(0)("NL_PASSWORT").ToString = "" Then
            C_MssgBox.Meldung("FE-WS-09{Netlogistik}", ucMssgBoxTyp.Fehler) 'Es sind noch keine firmenbezogenen Anmeldedaten des Servers hinterlegt.\r\nBitte wenden sie sich vor der ersten Verwendung an ihren Administrator.
            bolReturn = False
        End If

        ' The fields are only overwritten on success. A failed check keeps whatever an earlier
        ' successful check stored.
        If bolReturn Then
            _strUserName = dtUser.Rows(0)("NL_BENUTZERNAME").ToString
            _strWEBFIRMA_ID = dtUser.Rows(0)("NL_WEBFIRMA_ID").ToString
            _strPsw = dtUser.Rows(0)("NL_PASSWORT").ToString
        End If
        dtUser = Nothing
        Return bolReturn
    End Function
    ''' <summary>
    ''' Builds a new client for ServiceUrl on every call. The caller owns that client and must
    ''' release it; the methods here do this through CloseClient. If the client constructor throws,
    ''' a message is shown and Nothing is returned.
    ''' </summary>
    Public Function GetNLService() As ServiceClient
        ' This line is outside the Try, so a malformed URL throws to the caller instead of
        ' producing the message below.
        Dim uriService As New Uri(ServiceUrl)
        Dim epaService As EndpointAddress = New EndpointAddress(uriService, New AddressHeader() {})
        Dim bindingService As New BasicHttpBinding
        bindingService.Name = "NL_BasicHttpBinding_IService"
        ' The binding follows the URL scheme. https uses transport security with no client
        ' credential type; any other scheme sends messages without transport security.
        If uriService.Scheme = System.Uri.UriSchemeHttps Then

            bindingService.Security.Mode = BasicHttpSecurityMode.Transport
            bindingService.Security.Transport.ClientCredentialType = ServiceModel.HttpClientCredentialType.None
        Else
            bindingService.Security.Mode = BasicHttpSecurityMode.None
        End If

        ' Open, close, send and receive all get thirty minutes, so large transfers are not cut off
        ' by the binding's much shorter defaults.
        Dim timeOut As New TimeSpan(0, 30, 0)
        bindingService.OpenTimeout = timeOut
        bindingService.CloseTimeout = timeOut
        bindingService.SendTimeout = timeOut
        bindingService.ReceiveTimeout = timeOut
        ' 2147483647 is Integer.MaxValue, the largest value these properties accept. MaxBufferSize
        ' and MaxReceivedMessageSize are set equal, as buffered transfer mode requires.
        bindingService.MaxBufferPoolSize = 2147483647
        bindingService.MaxBufferSize = 2147483647
        bindingService.MaxReceivedMessageSize = 2147483647
        Dim myReaderQuotas As System.Xml.XmlDictionaryReaderQuotas = bindingService.ReaderQuotas
        ' String and array lengths are unlimited, but the nesting depth stays capped at 32 levels.
        ' A reply nested deeper than that is rejected by the reader.
        myReaderQuotas.MaxDepth = 32
        myReaderQuotas.MaxStringContentLength = Integer.MaxValue
        myReaderQuotas.MaxArrayLength = Integer.MaxValue
        Try
            Return New ServiceClient(bindingService, epaService)
        Catch ex As Exception
            ' When the Debug key in the ini file is "1", the full exception with stack trace is
            ' shown; otherwise only its message.
            If C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1" Then
                C_MssgBox.Meldung("FE-WS-01{" & ServiceUrl & "}{" & vbCrLf &
                 ex.ToString & "}", ucMssgBoxTyp.Fehler)
            Else
                C_MssgBox.Meldung("FE-WS-01{" & ServiceUrl & "}{" & vbCrLf &
                                         ex.Message & "}", ucMssgBoxTyp.Fehler)
            End If

            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Filters the requested BM_KOPF IDs down to those that can be sent; an empty result means
    ''' stop. A BM needs at least one linked POLTER with a stored geo position. Missing BMs, BMs
    ''' without such a POLTER, and POLTER without coordinates are all reported. The last two come
    ''' with a yes/no prompt, and answering no also returns an empty list.
    ''' </summary>
    Private Shared Function CheckData(lIdsBM_Kopf As List(Of Integer)) As List(Of Integer)
        Dim in_BM_Kopf As String = ""
        For n_c = 0 To lIdsBM_Kopf.Count - 1
            ' Builds a comma list such as "12,15". Placed after the "0" in "IN (0", it becomes "IN
            ' (012,15)", which SQL reads as 12 and 15. An empty input list still gives the valid
            ' "IN (0)".
            in_BM_Kopf &= If(in_BM_Kopf = "", "", ",") & lIdsBM_Kopf(n_c)
        Next
        Dim lIdBMValid As New List(Of Integer)
        ' The subquery counts, per BM_KOPF, the POLTER reached through BM_HAB and HAB whose
        ' GEO_POSITION.GEO is not null. The LEFT JOIN with ISNULL gives CNT 0 to BMs that have
        ' none, so every requested BM that exists appears exactly once.
        Dim dtCheck As DataTable = Table(
                                    " SELECT BM_KOPF.ID, BM_KOPF.NAME, ISNULL(POL_GEO.CNT_POLTER,0) CNT   FROM BM_KOPF  LEFT JOIN ( SELECT COUNT( POLTER.ID) CNT_POLTER, BM_HAB.ID_BM_KOPF " &
                                    " FROM BM_HAB INNER JOIN HAB ON HAB.ID = BM_HAB.ID_HAB INNER JOIN POLTER ON POLTER.ID = HAB.ID_POLTER INNER JOIN GEO_POSITION GP ON GP.ID= POLTER.ID_GEO_POSITION " &
                                    " WHERE  GP.GEO IS NOT NULL AND BM_HAB.ID_BM_KOPF IN (0" & in_BM_Kopf & ") " & " GROUP BY BM_HAB.ID_BM_KOPF " &
                                    " ) POL_GEO on POL_GEO.ID_BM_KOPF = BM_KOPF.ID " &
                                    " WHERE BM_KOPF.ID IN (0" & in_BM_Kopf & ") ")
        ' No rows means none of the requested IDs exists in BM_KOPF.
        If dtCheck.Rows.Count = 0 Then
            C_MssgBox.Meldung("FE-BM-04{}", ucMssgBoxTyp.Fehler)
            Return New List(Of Integer)
        Else
            Dim str_IDs_Nodata As String = ""
            For n_c = 0 To dtCheck.Rows.Count - 1

                ' BMs with CNT 0 are listed by NAME for the prompt and left out of the result; all
                ' others keep their ID.
                If dtCheck.Rows(n_c)("CNT") = 0 Then
                    str_IDs_Nodata &= If(str_IDs_Nodata = "", "", ",") & dtCheck.Rows(n_c)("NAME").ToString   ' "BM nicht mit Parzelle verknüpft.\r\nFertigmeldung wird nicht synchronisiert.")
                Else
                    lIdBMValid.Add(dtCheck.Rows(n_c)("ID"))
                End If
            Next
            'Hier muss geprüft werden, Ob die BM's  
            If lIdBMValid.Count = 0 Then
                C_MssgBox.Meldung("FE-BM-04{}", ucMssgBoxTyp.Fehler)  '"BM nicht mit Parzelle verknüpft.\r\nFertigmeldung wird nicht synchronisiert.")
                Return New List(Of Integer)
            End If
            If str_IDs_Nodata <> "" Then
                ' Any answer other than Yes cancels the whole send, not just the listed BMs.
                If C_MssgBox.ucMssgBox(C_Loc.MeldungText("FE-BM-04{" & vbCrLf &
                "[" & str_IDs_Nodata & "]}") & vbCrLf &
                "Es wird nicht synchronisiert." & vbCrLf &
                                    C_Loc.MeldungText("SI-G1-02"),  'Wollen sie fortfahren?
                                    ucMssgBoxTyp.JaNein) <> MsgBoxResult.Yes Then

                    Return New List(Of Integer)
                End If
            End If
            ' The IN list is rebuilt from the valid IDs only, so the coordinate check below
            ' ignores BMs that were already dropped.
            in_BM_Kopf = ""
            For n_c = 0 To lIdBMValid.Count - 1
                in_BM_Kopf &= If(in_BM_Kopf = "", "", ",") & lIdBMValid(n_c)
            Next
            'Hier muss geprüft werden ob alle Parzellen Koordinaten haben
            dtCheck = Table("SELECT  POLTER.ID, POLTER.NUMMER, GEO_POS_POLTER.GEO.STY as COORD_Y, GEO_POS_POLTER.GEO.STX COORD_X " &
            " FROM  POLTER  LEFT JOIN GEO_POSITION GEO_POS_POLTER On GEO_POS_POLTER.ID = POLTER.ID_GEO_POSITION " &
            "   INNER JOIN ( " &
            " SELECT POLTER.ID FROM BM_HAB INNER JOIN HAB ON HAB.ID = BM_HAB.ID_HAB INNER JOIN POLTER ON POLTER.ID = HAB.ID_POLTER WHERE BM_HAB.ID_BM_KOPF IN (0" & in_BM_Kopf & ") " &
            " GROUP BY POLTER.ID " &
            " ) POL_HAB on POL_HAB.ID = POLTER.ID ")
            Dim n_Cnt_Error As Integer = 0
            ' The FE-BM-05 text is used as a format string filled with the POLTER NUMMER. Each
            ' POLTER missing COORD_X or COORD_Y adds one line.
            Dim strError As String = C_Loc.MeldungText("FE-BM-05")
            Dim strParzellen_MissinGeo As String = ""
            For n_c = 0 To dtCheck.Rows.Count - 1
                ' The query lists every POLTER linked to a valid BM. The LEFT JOIN on GEO_POSITION
                ' keeps POLTER without a position; their STX/STY come back null and test as empty
                ' here. A BM passes the first check as soon as one of its POLTER has a position,
                ' so its other POLTER are only caught by this second check.
                If dtCheck.Rows(n_c)("COORD_Y").ToString = "" Or dtCheck.Rows(n_c)("COORD_X").ToString = "" Then
                    strParzellen_MissinGeo &= IIf(strParzellen_MissinGeo = "", "", vbCrLf) & String.Format(strError, dtCheck.Rows(n_c)("NUMMER").ToString) '"Koordinate nicht erfasst."
                    n_Cnt_Error += 1
                End If
            Next
            If strParzellen_MissinGeo <> "" Then
                If C_MssgBox.ucMssgBox(strParzellen_MissinGeo & vbCrLf &
                           C_Loc.MeldungText("SI-G1-02"),  'Wollen sie fortfahren?
                           ucMssgBoxTyp.JaNein) <> MsgBoxResult.Yes Then

                    Return New List(Of Integer)
                End If
            End If

            ' The valid IDs are returned even when POLTER without coordinates were accepted at the
            ' prompt.
            Return lIdBMValid
        End If

    End Function

    ''' <summary>
    ''' Confirms that both stored procedures still return every column the XML export needs. It runs
    ''' them with ID_BM_KOPF 0 and compares column names only. The first missing column is named in
    ''' a message together with the procedure, and the check fails. Extra columns pass, and because
    ''' the XML builders emit every column they find, those columns also end up in the XML.
    ''' </summary>
    Private Shared Function CheckDataStructure() As Boolean

        Dim strSQL As String = "cust_wfp_NL_BEREITSTELLUNG_XML_SEL"

        Dim dtFertigmeldungXML As DataTable = Table(strSQL, ParBindInt32("ID_BM_KOPF", 0))

        Dim str As New List(Of String)({"FMID",
                                        "BM_KOPF_ID",
                                        "KAUFNR",
                                        "ABRECHNUNGSART",
                                        "EIGENTUMSART",
                                        "DATUM_EINSCHLAG",
                                        "LI_NAME",
                                        "LI_COSEPAR",
                                        "LI_REVIER",
                                        "LI_PROVISION_NR",
                                        "LI_PROVISION_PREIS",
                                        "LI_ANSPRECH",
                                        "LI_TEL",
                                        "LI_MAIL",
                                        "LI_SUBLIEFERANT",
                                        "LI_UEBERGABENR",
                                        "LI_ANMELDEDAT",
                                        "KA_NAME",
                                        "KA_STRASSE",
                                        "KA_LAND",
                                        "KA_PLZ",
                                        "KA_ORT",
                                        "KA_COSEPAR",
                                        "KA_VERTRAGSNR",
                                        "KA_UEBERGABEDAT",
                                        "ZE_NAME",
                                        "ZE_BETRIEB",
                                        "ZE_STRASSE",
                                        "ZE_LAND",
                                        "ZE_PLZ",
                                        "ZE_ORT",
                                        "ZE_UID",
                                        "ZE_STEUERNUMMER",
                                        "ZE_STEUERSATZ",
                                        "ZE_BANK",
                                        "ZE_KONTO",
                                        "ZE_BLZ",
                                        "ZE_ZERTIFIZIERUNGSNR",
                                        "ZE_ZERTIFIZIERUNGSART",
                                        "ZE_VERWENDUNGSZWECK",
                                        "ZK_SPEDITEUR",
                                        "ZK_COSEPAR",
                                        "ZK_TEL",
                                        "ZK_FRIST",
                                        "ZK_SORTIERMATRIX",
                                        "HIEBSNUMMER",
                                        "ZK_VORFALL",
                                        "BEMERKUNG",
                                        "ABGESCHLOSSEN",
                                        "UBERGABEAN",
                                        "UBERGABENR",
                                        "VON",
                                        "BIS",
                                        "SAGEWERK",
                                        "AUFTRAG",
                                        "GUID_FERTIG",
                                        "AENDERUNGSDATUM",
                                        "ZE_SAPNUMMER",
                                        "FRACHT_PREIS",
                                        "DATUM",
                                        "DATUM_ANDERUNG",
                                        "ID_BENUTZERWEBFIRMA_ANDERUNG"}
                                 )
        ' Only names are compared; column types and order are not checked.
        For n_c = 0 To str.Count - 1
            If Not dtFertigmeldungXML.Columns.Contains(str(n_c)) Then
                C_MssgBox.ucMssgBox("Ungültige Struktur des Datasets, Spalte [" & str(n_c) & "] fehlt." & vbCrLf &
                                    "Datenquelle: " & strSQL, ucMssgBoxTyp.Fehler)
                Return False
            End If
        Next


        ' The POLTER procedure is checked only after the header procedure has passed.
        strSQL = "cust_wfp_NL_BEREITSTELLUNG_POLTER_XML_SEL"

        Dim dtFertigmeldungXML_Polter As DataTable = Table(strSQL, ParBindInt32("ID_BM_KOPF", 0))

        Dim str_Polter As New List(Of String)({"PID",
"POLTER_ID",
                            "POLTERNR",
                            "BAUMART",
                            "LAENGE",
                            "SORTE",
                            "GUETE",
                            "DSTKL",
                            "ORT",
                            "STK",
                            "KUBATUR",
                            "LOS",
                            "ABTEILUNG",
                            "POSX",
                            "POSY",
                            "ZERTIFIKAT",
                            "CANTEIL",
                            "DANTEIL",
                            "POLTERBEMERKUNG",
                            "TRANS",
                            "REST",
                            "EINHEIT",
                            "GUID_POLTER",
                            "UBERGABEAN",
                            "UBERGABENR",
                            "VON",
                            "BIS",
                            "SAGEWERK",
                            "AUFTRAG",
                            "GESPRITZT"})
        For n_c = 0 To str_Polter.Count - 1
            If Not dtFertigmeldungXML_Polter.Columns.Contains(str_Polter(n_c)) Then
                C_MssgBox.ucMssgBox("Ungültige Struktur des Datasets, Spalte [" & str_Polter(n_c) & "] fehlt." & vbCrLf &
                                    "Datenquelle: " & strSQL, ucMssgBoxTyp.Fehler)
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Funktion zur Synchronisierung der Fertigmeldungen einen BM
    ''' </summary>
    ''' <param name="IdBmKopf">Index des Kopfsatzes</param>
    Public Function SyncBereitstellung(IdBmKopf As Integer) As Boolean
        ' Wraps the single ID in a list, so both overloads share the same checks and the single
        ' service call.
        Return SyncBereitstellung(New List(Of Integer) From {IdBmKopf})
    End Function
    ''' <summary>
    ''' Funktion zur Synchronisierung der Fertigmeldungen mehrerer BM
    ''' </summary>
    ''' <param name="lIdsBM">Liste mit Index der Kopfsätze</param>
    ''' <returns>Boolean</returns>
    Public Function SyncBereitstellung(lIdsBM As List(Of Integer)) As Boolean
        ' Collects the names of BMs for which no XML element could be built. After the loop they
        ' are offered in a continue prompt.
        Dim strErrorBM As String = ""
        'Überprüft ob erforderliche Datenstruktur für NetLogistik gegeben ist
        If Not CheckDataStructure() Then Return False
        lIdsBM = CheckData(lIdsBM)
        If lIdsBM.Count = 0 Then Return False
        Dim lst_BM_Polter As New List(Of MyList) ' Liste um die Polter-GUID's zu sammeln, diese Werden benötigt um nach erfolgreichem Import in NetLogistik 
        ' die Datenbank zu aktualisieren.
        ' Diese Werte werden dann für eine Update der Tabelle NL_BEREITSTELLUNG_Polter benötigt.
        ' Als Ergebnis-Information für die Syncronisation 
        '( bei Erfolg wird keine Infomation ausgegeben in NL wird nur die Anzahl der bereitgestellten Polter ausgegeben (1.04-20 Polter erfolgreich bereitgestellt (mit EN-568-01 / Soll 24)).
        ' Bei fehlenden Daten (z.B. Länge, Stärke nicht gefüllt) kommt es zu einem Fehler, der mit der XML Nachricht zurückgegeben wird.
        Dim xdFertigmeldung As XDocument
        Dim lBM_Nodes As List(Of XElement) = New List(Of XElement)
        ' Tabellen für Adressdaten und Verträge
        Dim dt_ADR As New DataTable
        ' Both tables are first filled with the rows the procedures return for ID_BM_KOPF -1. Rows
        ' returned for each BM are merged into them inside the loop.
        Dim sql As String = "cust_wfp_NL_STAMMDATEN_ADR_SEL"
        dt_ADR = Table(sql, ParBindInt32("ID_BM_KOPF", -1))
        ' TableName becomes the element name of every row when the DataSet is written as XML, so
        ' the service receives these rows as ADR and VERTRAG elements.
        dt_ADR.TableName = "ADR"
        Dim dt_VERTRAG As New DataTable
        sql = "cust_wfp_NL_STAMMDATEN_VERTRAG_SEL"
        dt_VERTRAG = Table(sql, ParBindInt32("ID_BM_KOPF", -1))
        dt_VERTRAG.TableName = "VERTRAG"
        ' Localised caption and description texts for the wait form, fetched by their keys.
        Dim locKeys As Collection = C_Loc.LoadColString(False, "205,311", "")
        SplashScreenManager.ShowForm(parentFrm, GetType(WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormCaption(locKeys("205"))
        SplashScreenManager.Default.SetWaitFormDescription(locKeys("311"))
        For i As Integer = 0 To lIdsBM.Count - 1
            ' Progress shows the position in the filtered list; for the second of five BMs, "2/5"
            ' follows the description text.
            SplashScreenManager.Default.SetWaitFormDescription(locKeys("311") & "  " & (i + 1) & "/" & lIdsBM.Count)
            Dim Id_BM As Integer = lIdsBM(i)
            ' Both values are filled by CreateFertigmeldunNode through ByRef parameters: the BM's
            ' GUID_FERTIG, and the GUIDs of its POLTER.
            Dim strBM_GUID_Fertigmeldung As String = ""
            Dim lPolter_GUID As New List(Of String)
            ' Wenn die Fertigmeldung nicht hinzugefügt werden konnte, um eine Fehler-Meldung auszugeben, wird der BM in die variable strErrorBM eingetragen'

            Dim xEl_Fertigmeldung As XElement = CreateFertigmeldunNode(Id_BM, strBM_GUID_Fertigmeldung, lPolter_GUID)
            ' Nothing means the POLTER procedure returned no rows for this BM. Its NAME is
            ' collected for the prompt, and none of its address or contract rows are merged.
            If xEl_Fertigmeldung Is Nothing Then
                Dim dtError As DataTable = Table("SELECT NAME FROM BM_KOPF WHERE ID=0" & Id_BM)
                If dtError.Rows.Count > 0 Then
                    strErrorBM &= IIf(strErrorBM = "", "", ",") & dtError.Rows(0)("NAME").ToString
                End If

                dtError = Nothing
            Else
                For n_c = 0 To lPolter_GUID.Count - 1
                    ' Adds one entry per POLTER GUID, carrying the BM ID and GUID_FERTIG. After
                    ' the send, InsertNetLogistik_data groups these entries to fill
                    ' NL_BEREITSTELLUNG_POLTER.
                    lst_BM_Polter.Add(New MyList(lPolter_GUID(n_c), Id_BM, strBM_GUID_Fertigmeldung))
                Next


                ' Eintrag zur Fertigmeldung als Element hinzufügen
                lBM_Nodes.Add(xEl_Fertigmeldung)

                ' Anzuliefende Datensätze für den BM einfügen
                '_________________________________________________ Adressen
                ' Adressen aus der Bereitstellung einfügen in Datatable 'dt_Adr'
                ' Führt 2 Tabllen zusammen (Adressen und Adressen von einer Bereitstellung 
                ' (Auf diese Weiße wird gewährleistet, das nur eine Lieferant, eine Spediteur oder eine Vorlieferant exportiert wird.
                sql = "cust_wfp_NL_STAMMDATEN_ADR_SEL"
                ' Merges this BM's address rows into dt_ADR, skipping rows whose NUMMER is already
                ' present. The n declared outside the loop keeps its value after the For ends.
                ' With 3 rows in dt_ADR and no match, n ends at 3, equal to Rows.Count, so the row
                ' is imported; a match exits early with n below 3.
                Dim dt_Adr_BM As DataTable = Table(sql, ParBindInt32("ID_BM_KOPF", Id_BM))
                For n_R = 0 To dt_Adr_BM.Rows.Count - 1
                    Dim n As Integer
                    For n = 0 To dt_ADR.Rows.Count - 1
                        If dt_Adr_BM.Rows(n_R)("NUMMER").ToString = dt_ADR.Rows(n)("NUMMER").ToString Then Exit For
                    Next
                    ' dt_ADR.Rows.Count grows with every import, so duplicates within the same
                    ' BM's own rows are caught as well.
                    If n = dt_ADR.Rows.Count Then dt_ADR.ImportRow(dt_Adr_BM.Rows(n_R))
                Next
                dt_Adr_BM = Nothing

                sql = "cust_wfp_NL_STAMMDATEN_VERTRAG_SEL"
                ' Contracts are merged the same way, but a row only counts as a duplicate when
                ' both STUFE and NAME match.
                Dim dtVertrag As DataTable = Table(sql, ParBindInt32("ID_BM_KOPF", Id_BM))
                For n_R = 0 To dtVertrag.Rows.Count - 1
                    Dim n As Integer
                    For n = 0 To dt_VERTRAG.Rows.Count - 1
                        If dtVertrag.Rows(n_R)("STUFE").ToString = dt_VERTRAG.Rows(n)("STUFE").ToString AndAlso
                           dtVertrag.Rows(n_R)("NAME").ToString = dt_VERTRAG.Rows(n)("NAME").ToString Then Exit For
                    Next
                    If n = dt_VERTRAG.Rows.Count Then dt_VERTRAG.ImportRow(dtVertrag.Rows(n_R))
                Next
                dtVertrag = Nothing
                '___________________________________________________________________________________
            End If

            ' Nachdem der Knoten der Fertigmeldung erstellt wurde, werden die GUID's der Polter zwischengelagert in lst_BM_Polter,
            ' hier werden die Polter-Ids aus NL abgefragt, und nach Import in die Lokale Datenbank geschrieben
        Next
        SplashScreenManager.CloseForm(False)
        ' Stops when not a single BM produced an XML element.
        If lBM_Nodes.Count = 0 Then
            C_MssgBox.Meldung("FE-BM-04{}", ucMssgBoxTyp.Fehler) '"Keine validen Fertigmeldungen.\r\nBeachten Sie auch die Möglichkeit des FM-Reset.")
            Return False
        End If
        If strErrorBM <> "" Then
            ' Answering Yes sends the remaining BMs. Any other answer ends the send with nothing
            ' transmitted.
            If C_MssgBox.ucMssgBox(C_Loc.MeldungText("FE-BM-04{" & vbCrLf &
                                                                    "[" & strErrorBM & "]}") & vbCrLf & vbCrLf &
                                    C_Loc.MeldungText("SI-G1-02"), ucMssgBoxTyp.JaNein) <> MsgBoxResult.Yes Then
                Return False
            End If
        End If

        ' Die Fertigmeldung als XDocument zusammensetzen
        Dim xdFertigmeldungen As New XDocument(New XDeclaration("1.0", "utf-8", Nothing), Nothing)
        'Root
        xdFertigmeldungen.Add(New XElement("FERTIGMELDUNGEN", New XElement("VERSION", "NETLOGFERTIGMELDUNG1.00"), lBM_Nodes))
        xdFertigmeldung = xdFertigmeldungen
        ' Erzeugen einer Referenz auf den Web-Service

        Dim Client As ServiceClient = GetNLService()

        Dim errorMsg As String = ""
        WaitCursor.Show(parentFrm)
        Try
            ' The whole document is sent as one string, together with the credentials filled by
            ' CheckLogin. An empty return string means success; otherwise it carries the service
            ' messages that ReadServiceReturValue formats. A Nothing client throws here and takes
            ' the Catch path.
            errorMsg = Client.GetFertigmeldung(New WfpNetServiceWCF.GetFertigmeldungRequest(UserName, WEBFIRMA_ID, UserPsw, 1, "", xdFertigmeldung.ToString)).GetFertigmeldungResult
            ValvaLia.WaitCursor.Close()

        Catch ex As Exception
            ' A failed call returns False before the remote IDs are stored, so
            ' NL_BEREITSTELLUNG_POLTER keeps its earlier rows.
            ValvaLia.WaitCursor.Close()
            C_MssgBox.Meldung("FE-WS-07{" & ex.ToString & "}", ucMssgBoxTyp.Fehler) '"Fertigmeldungsfehler: " & ex.ToString)
            CloseClient(Client)
            Return False
        End Try
        'Hier werden alle zugelassenen Parzellen der Fertigmeldungen in die Datenbank eingetragen
        ' Die Polter wurden in dieser Form gespeichert lst_BM_Polter.Add(New MyList(strGUID_Polter, Id_BM, strBM_GUID))
        InsertNetLogistik_data(lst_BM_Polter)


        'Zusammenfassung der Fertigmeldungen und 'Adresstabellen
        'Tabellen: ADR, VERTRAG
        If errorMsg = "" AndAlso (dt_ADR.Rows.Count > 0 Or dt_VERTRAG.Rows.Count > 0) Then
            Dim ds_Adr As New DataSet
            ' Empty tables are left out of the DataSet, so the service only gets ADR or VERTRAG
            ' elements that carry rows.
            If dt_ADR.Rows.Count > 0 Then
                ds_Adr.Tables.Add(dt_ADR)
            End If
            If dt_VERTRAG.Rows.Count > 0 Then
                ds_Adr.Tables.Add(dt_VERTRAG)
            End If
            Try
                ' Uses the same client as the Fertigmeldung call. The reply is turned back into a
                ' DataSet; an ERRORS table with rows means failure, and only the LONG text of its
                ' first row is kept. Exceptions also become errorMsg, so they are shown below
                ' instead of aborting the send.
                Dim ds_err As DataSet = ConvertArrayOfXElementToDataSet(Client.Tabellen(New WfpNetServiceWCF.TabellenRequest(UserName, UserPsw, "", "ID_WEBFIRMA", WEBFIRMA_ID, "", ConvertDataSetToArrayOfXElement(ds_Adr))).TabellenResult)
                If ds_err.Tables.Contains("ERRORS") AndAlso ds_err.Tables("ERRORS").Rows.Count > 0 Then
                    errorMsg = ds_err.Tables("ERRORS").Rows(0)("LONG").ToString
                End If
            Catch ex As Exception
                errorMsg = ex.Message
            End Try
        End If
        ' On the normal path the client is closed here. The earlier Catch closes it itself before
        ' returning.
        CloseClient(Client)

        If errorMsg = "" Then
            C_MssgBox.Meldung("IN-GL-49{" & vbCrLf &
                              C_Loc.MeldungText("IN-GL-50") & "}",
                              ucMssgBoxTyp.OK)
        Else
            ' Aufbereitung der Nachricht für den Export
            Try
                ' ReadServiceReturValue throws on text that is not MESSAGELIST XML, such as an
                ' ERRORS LONG text or an exception message. In that case the raw text is shown
                ' instead.
                C_MssgBox.Meldung("IN-GL-49{" & vbCrLf &
                                  ReadServiceReturValue(errorMsg) & "}", ucMssgBoxTyp.Fehler)
            Catch ex As Exception
                C_MssgBox.Meldung("IN-GL-49{" & vbCrLf &
                                  errorMsg & "}", ucMssgBoxTyp.Fehler)
            End Try

        End If
        ' True means the Fertigmeldung call returned, even if the service reported errors that
        ' were shown above.
        Return True
    End Function
    ''' <summary>
    ''' Pushes address, contract and/or lookup tables to the service in one Tabellen call, chosen by
    ''' the three flags. Returns False only when building the client, the call itself, or reading
    ''' its reply throws.
    ''' </summary>
    Public Function SyncStammdaten(bolAdressen As Boolean, bolVertrage As Boolean, bolStammdaten As Boolean)
        Dim ds_update As New DataSet

        Dim dt_update As DataTable
        If bolAdressen Then
            Dim sql As String = "cust_wfp_NL_STAMMDATEN_ADR_SEL"
            dt_update = Table(sql, ParBindInt32("ID_BM_KOPF", Nothing))
            dt_update.TableName = "ADR"
            ' Address and contract tables are only added when they have rows. The six lookup
            ' tables below are always added, even when empty.
            If dt_update.Rows.Count <> 0 Then
                ds_update.Tables.Add(dt_update)
            End If
        End If
        If bolVertrage Then
            Dim sql As String = "cust_wfp_NL_STAMMDATEN_VERTRAG_SEL"
            dt_update = Table(sql, ParBindInt32("ID_BM_KOPF", Nothing))
            dt_update.TableName = "VERTRAG"
            If dt_update.Rows.Count <> 0 Then
                ds_update.Tables.Add(dt_update)
            End If
        End If
        If bolStammdaten Then
            ' Only entries with UNZULASSIG=0 are sent, ordered by LDNR. T_GKL and T_NA get new
            ' table names (T_GUETEKLASSE, T_NUTZUNGSART), so the service receives them under those
            ' element names.
            dt_update = Table("SELECT KURZ,LANG FROM T_HOLZART WHERE UNZULASSIG=0 ORDER BY LDNR")
            dt_update.TableName = "T_HOLZART"
            ds_update.Tables.Add(dt_update)

            dt_update = Table("SELECT KURZ,LANG FROM T_HOLZSORTE WHERE UNZULASSIG=0 ORDER BY LDNR")
            dt_update.TableName = "T_HOLZSORTE"
            ds_update.Tables.Add(dt_update)

            dt_update = Table("SELECT KURZ,LANG FROM T_GKL WHERE UNZULASSIG=0 ORDER BY LDNR")
            dt_update.TableName = "T_GUETEKLASSE"
            ds_update.Tables.Add(dt_update)

            dt_update = Table("SELECT KURZ,LANG FROM T_STKL WHERE UNZULASSIG=0 ORDER BY LDNR")
            dt_update.TableName = "T_STKL"
            ds_update.Tables.Add(dt_update)

            dt_update = Table("SELECT KURZ,LANG FROM T_NA WHERE UNZULASSIG=0 ORDER BY LDNR")
            dt_update.TableName = "T_NUTZUNGSART"
            ds_update.Tables.Add(dt_update)

            dt_update = Table("SELECT KURZ,LANG FROM T_KALAMITAET WHERE UNZULASSIG=0 ORDER BY LDNR")
            dt_update.TableName = "T_KALAMITAET"
            ds_update.Tables.Add(dt_update)
        End If
        WaitCursor.Show(parentFrm)
        Dim Client As ServiceClient = Nothing
        Try
            Dim ds_err As DataSet
            Client = GetNLService()
            ds_err = ConvertArrayOfXElementToDataSet(Client.Tabellen(
                                            New WfpNetServiceWCF.TabellenRequest(UserName, UserPsw, "", "ID_WEBFIRMA", WEBFIRMA_ID, "",
                                                ConvertDataSetToArrayOfXElement(ds_update))).TabellenResult)

            ValvaLia.WaitCursor.Close()
            ' ERRORS is read without a Contains check, unlike in SyncBereitstellung. If the reply
            ' lacks it, the resulting exception is reported by the Catch below and False is
            ' returned.
            If ds_err.Tables("ERRORS").Rows.Count = 0 Then
                C_MssgBox.Meldung("IN-GL-49{" & vbCrLf &
                                  C_Loc.MeldungText("IN-GL-50") & "}",
                                  ucMssgBoxTyp.OK)
            Else
                C_MssgBox.Meldung("IN-GL-49{" & vbCrLf &
                              ds_err.Tables("ERRORS").Rows(0)("LONG") & "}", ucMssgBoxTyp.Fehler)
            End If
        Catch ex As Exception
            ValvaLia.WaitCursor.Close()
            C_MssgBox.Meldung("FE-WS-07{" & ex.ToString & "}", ucMssgBoxTyp.Fehler) '"Fertigmeldungsfehler: " & ex.ToString)
            Return False
        Finally
            ' Finally also runs after the Return False in the Catch. CloseClient ignores a client
            ' that was never created.
            CloseClient(Client)
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Funktion zum Import der Polter-Ids aus NetLogistik nach der Fertigmeldung unter Verwendung der Polter Guid's
    ''' </summary>
    Private Sub InsertNetLogistik_data(exportData As List(Of MyList))
        If exportData.Count = 0 Then Exit Sub

        Dim lBM_GUID = (From entry In exportData
                        Group entry By vGUID = entry.Tag Into dataList = Group, Count()
                        Select BM_GUID = vGUID, PolterList = dataList.Select(Function(s) s.Name).ToList).ToList
        For n_C = 0 To lBM_GUID.Count - 1
            Dim str_GUID_BM As String = lBM_GUID(n_C).BM_GUID
            Dim lPolter_GUID As List(Of String) = lBM_GUID(n_C).PolterList
            InsertNetLogistik_data(str_GUID_BM, lPolter_GUID)
        Next

    End Sub
    ''' <summary>
    ''' Replaces the NL_BEREITSTELLUNG_POLTER rows of one BM, found through BM_KOPF.GUID, with one
    ''' row per POLTER GUID. Where the service knows them, it also adds the remote Fertigmeldung ID
    ''' and the remote POLTER ID.
    ''' </summary>
    Private Sub InsertNetLogistik_data(strBM_GUID As String, lPolterGUID As List(Of String))

        ' All earlier rows of this BM are removed first, so afterwards the table describes only
        ' the POLTER of this send. CreateFertigmeldunNode reads it on the next send to decide
        ' which remote POLTER to mark for deletion. Single quotes are doubled so the GUID fits
        ' inside the SQL string literal.
        ExecuteSQL("DELETE FROM NL_BEREITSTELLUNG_POLTER WHERE BM_KOPF_ID IN ( SELECT ID FROM BM_KOPF  WHERE BM_KOPF.GUID ='" & Replace(strBM_GUID, "'", "''") & "' ) ")
        ' Two remote lookups run through GetNetLogistik_DataTable, each with its own client and
        ' wait form. A failed lookup gives "" or an empty dictionary, and the rows are then
        ' inserted without remote IDs.
        Dim idFertigmeldung_NL As String = GetFertigmeldungId_NL(strBM_GUID)
        Dim lPolter_ID As Dictionary(Of String, Integer) = GetPolterId_NL(lPolterGUID)

        For n_c = 0 To lPolterGUID.Count - 1
            ' INSERT and SELECT run as one batch, so SCOPE_IDENTITY returns the new row's ID. The
            ' LEFT JOIN leaves POLTER_ID null when the GUID has no local POLTER. When the BM GUID
            ' matches nothing, no row is inserted and the ID reads 0.
            Dim idNL_Bereitstellung_Polter As Integer =
            Table(" INSERT INTO NL_BEREITSTELLUNG_POLTER (BM_KOPF_ID, POLTER_ID ) " &
             " SELECT  BM_KOPF.ID,  POLTER.ID  " &
              " FROM BM_KOPF  LEFT JOIN POLTER On POLTER.GUID = '" & Replace(lPolterGUID(n_c), "'", "''") & "'" &
              " WHERE BM_KOPF.GUID ='" & Replace(strBM_GUID, "'", "''") & "' " &
               " SELECT ISNULL(SCOPE_IDENTITY(), 0) ").Rows(0).Item(0)
            ' The update only runs when both remote IDs are known; otherwise the row keeps null
            ' remote IDs and no DATUM_SYNC. With an ID of 0, the clause "ID =00" matches no row.
            If idFertigmeldung_NL <> "" AndAlso lPolter_ID.ContainsKey(lPolterGUID(n_c)) Then
                ExecuteSQL(" UPDATE NL_BEREITSTELLUNG_POLTER SET " &
                " NL_FERTIGMELDUNG_ID = " & idFertigmeldung_NL & ", " &
                " NL_POLTER_ID = " & lPolter_ID(lPolterGUID(n_c)) & " , " &
                " DATUM_SYNC = GETDATE() " &
                " WHERE ID =0" & idNL_Bereitstellung_Polter)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds the FERTIGMELDUNG element for one BM: one child per column of the first header row,
    ''' one POLTER child per POLTER row, then DELETE markers for previously stored remote POLTER IDs
    ''' that are no longer present. strBM_GUID is set, and lPolterGUID is appended to rather than
    ''' cleared. When the POLTER procedure has no rows, it returns Nothing and leaves both
    ''' untouched.
    ''' </summary>
    Public Function CreateFertigmeldunNode(Id_BM As Integer, ByRef strBM_GUID As String, ByRef lPolterGUID As List(Of String)) As XElement

        Dim xelFConst As XElement   '[FKONST]
        xelFConst = New XElement("FERTIGMELDUNG")
        ' Abfrage der Daten, welche als Fertigmeldung  geliefert werden können
        Dim strSQL As String = "cust_wfp_NL_BEREITSTELLUNG_XML_SEL"

        ' Only Rows(0) of the header result is used.
        Dim dtFertigmeldungXML As DataTable = Table(strSQL, ParBindInt32("ID_BM_KOPF", Id_BM))
        strSQL = "cust_wfp_NL_BEREITSTELLUNG_POLTER_XML_SEL"

        Dim dtFertigmeldungXML_Polter As DataTable = Table(strSQL, ParBindInt32("ID_BM_KOPF", Id_BM))

        If dtFertigmeldungXML_Polter.Rows.Count = 0 Then
            Return Nothing
        End If

        ' InsertNetLogistik_data later uses GUID_FERTIG as the key to find the BM and the remote
        ' Fertigmeldung.
        strBM_GUID = dtFertigmeldungXML.Rows(0)("GUID_FERTIG").ToString

        Dim nTab_XML As Integer
        ' Hier wird die Schleife vorbereitet, damit darin dann die Spalten hinzugefügt werden in [dtFertigmeldungXML]
        For nTab_XML = 0 To dtFertigmeldungXML.Rows(0).Table.Columns.Count - 1

            Dim strColName As String = dtFertigmeldungXML.Rows(0).Table.Columns(nTab_XML).ColumnName


            ' Hier wird geprüft ob der Wert eine Zahl is, abhängig davon wird '.' oder ',' in "."
            ' umgesetzt, da XML den Dezimaltrennungspunkt nur als "." interpretiert

            If dtFertigmeldungXML.Rows(0)(strColName).ToString = "" Then
                ' Wenn kein Wert, wird ein leeres Element ausgegeben
                xelFConst.Add(New XElement(strColName, dtFertigmeldungXML.Rows(0)(strColName).ToString))
            Else
                ' hier wird "geraten" ob der Wert String ist, Zahl oder etwas anderes
                ' In diesem Fall wird davon ausgegangen, das wenn diese Werte in der Datenbank als Zahlen 
                ' gespeichert werden, dies wohl sowieso richtig speichert wurden (z.B kein Float in Decimal 
                Select Case dtFertigmeldungXML.Rows(0).Table.Columns(nTab_XML).DataType.Name
                    Case "DateTime", "Date"
                        ' Dates are written with the pattern dd.MM.yyyy HH:mm:ss: two-digit day
                        ' and month, four-digit year, and 24-hour time with seconds.
                        xelFConst.Add(New XElement(strColName, CDate(dtFertigmeldungXML.Rows(0).Item(strColName)).ToString("dd.MM.yyyy HH:mm:ss")))

                    Case "Numeric", "Decimal", "Double", "Float"
                        ' Replace turns the value into text using the current culture and swaps a
                        ' decimal comma for a dot, so 12,5 becomes 12.5. A value already written
                        ' with a dot stays unchanged.
                        xelFConst.Add(New XElement(strColName, Replace(dtFertigmeldungXML.Rows(0).Item(strColName), ",", ".")))
                    Case "Boolean"
                        ' Boolean And 1 gives 1 or 0: True converts to -1, and -1 And 1 = 1, while
                        ' False gives 0 And 1 = 0. The IsDBNull guard maps null to False, although
                        ' null values have already taken the empty branch above.
                        xelFConst.Add(New XElement(strColName, IIf(Not IsDBNull(dtFertigmeldungXML.Rows(0).Item(strColName)), dtFertigmeldungXML.Rows(0).Item(strColName), False) And 1))

                    Case Else
                        xelFConst.Add(New XElement(strColName, dtFertigmeldungXML.Rows(0).Item(strColName).ToString))
                End Select
            End If
        Next

        ' Hier werden alle Polterdaten zusammengesammelt
        For nCnt_Polt As Integer = 0 To dtFertigmeldungXML_Polter.Rows.Count - 1 ' Für jeden Satz der(alle Polter eines Poltertyps)
            ' The GUID is collected before the element is built, one GUID per POLTER row, in row
            ' order.
            lPolterGUID.Add(dtFertigmeldungXML_Polter.Rows(nCnt_Polt)("GUID_POLTER").ToString)
            Dim xEL_POLTER As New XElement("POLTER")
            For n_col As Integer = 0 To dtFertigmeldungXML_Polter.Columns.Count - 1 ' Für alle Spalten
                ' Applies the same formatting rules as the header to every column of each POLTER
                ' row; empty values become empty elements.
                If dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(dtFertigmeldungXML_Polter.Columns(n_col)).ToString = "" Then
                    xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName, dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(n_col).ToString))
                Else 'Hier wird " geraten" ob der Wert String ist, Zahl oder etwas anderes

                    ' Das ist der Spezaialfall bei der Polterabwicklung, hier muss die GoogleMaps graphics coordinateniertgef
                    ' Gefährlicher Hack!!!
                    If dtFertigmeldungXML_Polter.Columns(n_col).ColumnName = "POSX" Then
                        ' A non-empty POSX is replaced by the WGS84 longitude from
                        ' ConvertPolterCoordinatesToWgs84, looked up through POLTER_ID. A comma
                        ' becomes a dot and the text is cut to 10 characters, so 13,40495391234
                        ' becomes 13.4049539.
                        Dim geoPt As GeoPoint = ConvertPolterCoordinatesToWgs84(CInt(dtFertigmeldungXML_Polter.Rows(nCnt_Polt).Item("POLTER_ID").ToString))
                        xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName,
                                                    Left(Replace(geoPt.Wgs84_Longit.ToString, ",", "."), 10)))
                    ElseIf dtFertigmeldungXML_Polter.Columns(n_col).ColumnName = "POSY" Then
                        ' POSY is handled the same way using the WGS84 latitude. Each of the two
                        ' columns triggers its own coordinate lookup.
                        Dim geoPt As GeoPoint = ConvertPolterCoordinatesToWgs84(CInt(dtFertigmeldungXML_Polter.Rows(nCnt_Polt).Item("POLTER_ID").ToString))
                        xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName,
                                                    Left(Replace(geoPt.Wgs84_Latit.ToString, ",", "."), 10)))
                    Else
                        ' Hier wird geprüft ob der Wert eine Zahl is, abhängig davon wird '.' oder ',' in "."
                        ' umgesetzt, da XML den Dezimaltrennungspunkt nur als "." interpretiert
                        Select Case dtFertigmeldungXML_Polter.Columns(n_col).DataType.Name
                            Case "DateTime", "Date"
                                xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName, CDate(dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(n_col)).ToString("dd.MM.yyyy HH:mm:ss")))
                            Case "Numeric", "Decimal", "Double", "Float"
                                xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName, Replace(dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(n_col).ToString, ",", ".")))

                            Case "Boolean"
                                xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName, IIf(Not IsDBNull(dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(n_col)), dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(n_col), False) And 1))


                            Case Else
                                xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName, dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(n_col).ToString))
                        End Select
                    End If
                End If
            Next
            xelFConst.Add(xEL_POLTER)

        Next

        ' Reads the remote POLTER IDs that the last InsertNetLogistik_data stored for this BM. The
        ' LEFT JOIN to POLTER filters nothing out.
        Dim dtLoeschPolter As DataTable = Table("SELECT NL.NL_POLTER_ID FROM NL_BEREITSTELLUNG_POLTER NL" &
                        " LEFT JOIN POLTER ON POLTER.ID = NL.POLTER_ID   WHERE NL.BM_KOPF_ID = " & Id_BM &
                        " AND NL.NL_POLTER_ID IS NOT NULL ")
        Dim bolExitLoop As Boolean

        For nCnt_Polt As Integer = 0 To dtLoeschPolter.Rows.Count - 1 ' Für jeden Satz der(alle Polter eines Poltertyps)
            bolExitLoop = False
            For nCnt_ As Integer = 0 To dtFertigmeldungXML_Polter.Rows.Count - 1
                ' A stored ID counts as still present when it equals the PID value of any current
                ' POLTER row.
                If dtLoeschPolter.Rows(nCnt_Polt)("NL_POLTER_ID").ToString = dtFertigmeldungXML_Polter.Rows(nCnt_)("PID") Then
                    bolExitLoop = True
                    Exit For
                End If
            Next
            ' Each stored ID missing from the current rows produces a POLTER element with only PID
            ' and DELETE=1. With stored IDs 101, 102 and 103 and current PIDs 101 and 103, one
            ' element for 102 is added.
            If Not bolExitLoop Then
                Dim xEL_POLTER As New XElement("POLTER")
                xEL_POLTER.Add(New XElement("PID", dtLoeschPolter.Rows(nCnt_Polt)("NL_POLTER_ID")))
                xEL_POLTER.Add(New XElement("DELETE", 1))
                xelFConst.Add(xEL_POLTER)
            End If
        Next
        dtLoeschPolter = Nothing

        Return xelFConst

    End Function
    'Gibt die gesamte Fertigmeldung als XML-String zurück
    Public Function CreateFertigmeldungXML(Id_BM As Integer, ByRef strBM_GUID As String, ByRef lPolterGUID As List(Of String)) As String

        Dim xdFertigmeldung As New XDocument(New XDeclaration("1.0", "utf-8", Nothing), Nothing)
        'Root
        Dim el As New XElement("FERTIGMELDUNGEN", New XElement("VERSION", "NETLOGFERTIGMELDUNG1.00"))
        ' The empty FERTIGMELDUNG element is created up front and then filled in place through the
        ' query below.
        el.Add(New XElement("FERTIGMELDUNG", ""))
        xdFertigmeldung.Add(el)
        ' xdFertigmeldungen refers to the same document object, not a copy, so adding to the
        ' queried element changes the document that is returned.
        Dim xdFertigmeldungen As XDocument = xdFertigmeldung
        'Überprüft ob erforderliche Datenstruktur für NetLogistik gegeben ist
        If Not CheckDataStructure() Then Return ""

        'Abfrage der Daten, welche als Fertigmeldung  geliefert werden können
        Dim strSQL As String = "cust_wfp_NL_BEREITSTELLUNG_XML_SEL"

        ' Rows(0) is taken directly from the header result.
        Dim dtFertigmeldungXML As DataRow = Table(strSQL, ParBindInt32("ID_BM_KOPF", Id_BM)).Rows(0)
        strSQL = "cust_wfp_NL_BEREITSTELLUNG_POLTER_XML_SEL"

        Dim dtFertigmeldungXML_Polter As DataTable = Table(strSQL, ParBindInt32("ID_BM_KOPF", Id_BM))
        strBM_GUID = dtFertigmeldungXML("GUID_FERTIG").ToString
        ' Die erste Shubladung des FERTIGMELDUNG- Files, enthält alles was mit Leistungsimport zu tun hat, zweizeilig 
        Dim lEl_FERTIGMELDUNG = From xel As XElement In
                 xdFertigmeldungen.Elements(XName.Get("FERTIGMELDUNGEN", "")).Elements(XName.Get("FERTIGMELDUNG", ""))
                                Select xel
        ' lEl_FERTIGMELDUNG is a deferred query. Each (0) access below runs it again and finds the
        ' single FERTIGMELDUNG element, which the added children never replace.
        Dim nTab_XML As Integer
        ' Hier wird die Schleife vorbereitet, damit darin dann die Spalten hinzugefügt werden in [dtFertigmeldungXML]
        For nTab_XML = 0 To dtFertigmeldungXML.Table.Columns.Count - 1
            Dim strColName As String = dtFertigmeldungXML.Table.Columns(nTab_XML).ColumnName
            ' Hier wird geprüft ob der Wert eine Zahl is, abhängig davon wird '.' oder ',' in "."
            ' umgesetzt, da XML den Dezimaltrennungspunkt nur als "." interpretiert

            If dtFertigmeldungXML(strColName).ToString = "" Then
                ' Wenn kein Wert, wird ein leeres Element ausgegeben
                lEl_FERTIGMELDUNG(0).Add(New XElement(strColName, dtFertigmeldungXML(strColName).ToString))
            Else
                ' hier wird "geraten" ob der Wert String ist, Zahl oder etwas anderes
                ' In diesem Fall wird davon ausgegangen, das wenn diese Werte in der Datenbank als Zahlen 
                ' gespeichert werden, dies wohl sowieso richtig speichert wurden (z.B kein Float in Decimal 
                Select Case dtFertigmeldungXML.Table.Columns(nTab_XML).DataType.Name
                    Case "DateTime", "Date"
                        ' These formatting rules match CreateFertigmeldunNode line for line.
                        ' Changing only one copy makes the two outputs differ.
                        lEl_FERTIGMELDUNG(0).Add(New XElement(strColName, CDate(dtFertigmeldungXML(strColName)).ToString("dd.MM.yyyy HH:mm:ss")))

                    Case "Numeric", "Decimal", "Double", "Float"
                        lEl_FERTIGMELDUNG(0).Add(New XElement(strColName, Replace(dtFertigmeldungXML(strColName), ",", ".")))
                    Case "Boolean"
                        lEl_FERTIGMELDUNG(0).Add(New XElement(strColName, IIf(Not IsDBNull(dtFertigmeldungXML(strColName)), dtFertigmeldungXML(strColName), False) And 1))

                    Case Else
                        lEl_FERTIGMELDUNG(0).Add(New XElement(strColName, dtFertigmeldungXML(strColName).ToString))
                End Select
            End If
        Next
        For nCnt_Polt As Integer = 0 To dtFertigmeldungXML_Polter.Rows.Count - 1 ' Für jeden Satz der(alle Polter eines Poltertyps)
            lPolterGUID.Add(dtFertigmeldungXML_Polter.Rows(nCnt_Polt)("GUID_POLTER").ToString)
            Dim xEL_POLTER As New XElement("POLTER")
            For n_col As Integer = 0 To dtFertigmeldungXML_Polter.Columns.Count - 1 ' Für alle Spalten
                If dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(dtFertigmeldungXML_Polter.Columns(n_col)).ToString = "" Then
                    xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName, dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(n_col).ToString))
                Else 'Hier wird " geraten" ob der Wert String ist, Zahl oder etwas anderes

                    ' Das ist der Spezaialfall bei der Polterabwicklung, hier muss die GoogleMaps graphics coordinateniertgef
                    If dtFertigmeldungXML_Polter.Columns(n_col).ColumnName = "POSX" Then
                        ' Same POSX/POSY replacement with WGS84 values as in
                        ' CreateFertigmeldunNode.
                        Dim geoPt As GeoPoint = ConvertPolterCoordinatesToWgs84(CInt(dtFertigmeldungXML_Polter.Rows(nCnt_Polt).Item("POLTER_ID").ToString))
                        xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName,
                                                    Left(Replace(geoPt.Wgs84_Longit.ToString, ",", "."), 10)))
                    ElseIf dtFertigmeldungXML_Polter.Columns(n_col).ColumnName = "POSY" Then
                        Dim geoPt As GeoPoint = ConvertPolterCoordinatesToWgs84(CInt(dtFertigmeldungXML_Polter.Rows(nCnt_Polt).Item("POLTER_ID").ToString))
                        xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName,
                                                    Left(Replace(geoPt.Wgs84_Latit.ToString, ",", "."), 10)))
                    Else
                        ' Hier wird geprüft ob der Wert eine Zahl is, abhängig davon wird '.' oder ',' in "."
                        ' umgesetzt, da XML den Dezimaltrennungspunkt nur als "." interpretiert
                        Select Case dtFertigmeldungXML_Polter.Columns(n_col).DataType.Name
                            Case "DateTime", "Date"
                                xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName, CDate(dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(n_col)).ToString("dd.MM.yyyy HH:mm:ss")))
                            Case "Numeric", "Decimal", "Double", "Float"
                                xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName, Replace(dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(n_col).ToString, ",", ".")))

                            Case "Boolean"
                                xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName, IIf(Not IsDBNull(dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(n_col)), dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(n_col), False) And 1))


                            Case Else
                                xEL_POLTER.Add(New XElement(dtFertigmeldungXML_Polter.Columns(n_col).ColumnName, dtFertigmeldungXML_Polter.Rows(nCnt_Polt)(n_col).ToString))
                        End Select
                    End If
                End If
            Next
            lEl_FERTIGMELDUNG(0).Add(xEL_POLTER)

        Next

        ' DELETE markers are built as in CreateFertigmeldunNode, from the remote IDs stored for
        ' this BM.
        Dim dtLoeschPolter As DataTable = Table("SELECT NL.NL_POLTER_ID FROM NL_BEREITSTELLUNG_POLTER NL" &
                        " LEFT JOIN POLTER ON POLTER.ID = NL.POLTER_ID   WHERE NL.BM_KOPF_ID = " & Id_BM &
                        " AND NL.NL_POLTER_ID IS NOT NULL ")
        Dim bolExitLoop As Boolean
        For nCnt_Polt As Integer = 0 To dtLoeschPolter.Rows.Count - 1 ' Für jeden Satz der(alle Polter eines Poltertyps)
            bolExitLoop = False
            For nCnt_ As Integer = 0 To dtFertigmeldungXML_Polter.Rows.Count - 1
                If dtLoeschPolter.Rows(nCnt_Polt)("NL_POLTER_ID").ToString = dtFertigmeldungXML_Polter.Rows(nCnt_)("PID") Then
                    bolExitLoop = True
                    Exit For
                End If
            Next
            If Not bolExitLoop Then
                Dim xEL_POLTER As New XElement("POLTER")
                xEL_POLTER.Add(New XElement("PID", dtLoeschPolter.Rows(nCnt_Polt)("NL_POLTER_ID")))
                xEL_POLTER.Add(New XElement("DELETE", 1))
                lEl_FERTIGMELDUNG(0).Add(xEL_POLTER)
            End If
        Next
        dtLoeschPolter = Nothing

        ' The count includes DELETE markers, so a BM whose POLTER were all removed still yields a
        ' document.
        If lEl_FERTIGMELDUNG(0).Elements(XName.Get("POLTER", "")).ToList.Count = 0 Then
            C_MssgBox.Meldung("FE-BM-04{}", ucMssgBoxTyp.Fehler)
            Return ""
        End If

        Return xdFertigmeldung.ToString
    End Function
    ''' <summary>
    ''' Looks up the remote Fertigmeldung ID by GUID through the service-side SQL select. Returns ""
    ''' when the call fails or no row matches, which makes InsertNetLogistik_data skip its update.
    ''' </summary>
    Private Function GetFertigmeldungId_NL(strGUID As String) As String
        Dim strRet As String = ""
        Dim dt As DataTable = GetNetLogistik_DataTable("SELECT ID " &
                           " FROM FERTIGMELDUNG WHERE GUID ='" & Replace(strGUID, "'", "''") & "'")
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            strRet = dt.Rows(0)("ID")
        End If

        Return strRet
    End Function
    ''' <summary>
    ''' Single-GUID form of the lookup below; returns the ID as text, or "" when none is found.
    ''' </summary>
    Private Function GetPolterId_NL(strGUID As String) As String
        Dim strRet As String = ""
        Dim lGuid = New List(Of String) From {strGUID}
        Dim dictID As Dictionary(Of String, Integer) = GetPolterId_NL(lGuid)
        If dictID.Count > 0 Then
            strRet = dictID.Values.First().ToString
        End If
        Return strRet

    End Function
    ''' <summary>
    ''' Looks up the remote POLTER IDs for all GUIDs in one query and maps each GUID to its ID. The
    ''' IN list comes out as 'g1','g2', with embedded quotes doubled. A failed call or no match
    ''' gives an empty dictionary; a GUID returned twice makes Dictionary.Add throw.
    ''' </summary>
    Private Function GetPolterId_NL(lGUID As List(Of String)) As Dictionary(Of String, Integer)
        Dim dictIDs As New Dictionary(Of String, Integer)
        Dim in_GUID As String = ""
        Dim dt As DataTable
        For n_c = 0 To lGUID.Count - 1
            in_GUID &= IIf(in_GUID = "", "", ",") & "'" & Replace(lGUID(n_c), "'", "''") & "'"
        Next
        dt = GetNetLogistik_DataTable("SELECT ID,GUID FROM POLTER WHERE  POLTER.GUID IN ( " & in_GUID & " ) ")
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            For n_c = 0 To dt.Rows.Count - 1
                dictIDs.Add(dt.Rows(n_c)("GUID").ToString,
                            CInt(dt.Rows(n_c)("ID").ToString))
            Next
        End If
        Return dictIDs

    End Function
    ''' <summary>
    ''' Runs a SELECT on the service side through SelectSQL and returns the first table of the
    ''' reply. Returns Nothing when the call throws or the reply contains no table. It shows its own
    ''' wait form and builds and closes its own client; Finally still closes the client after the
    ''' Return in the Catch.
    ''' </summary>
    Private Function GetNetLogistik_DataTable(strSQL As String) As DataTable
        Dim dtRet As DataTable = Nothing
        Dim dt As DataTable = Nothing
        SplashScreenManager.ShowForm(parentFrm, GetType(WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormCaption("Bitte warten ... ")
        SplashScreenManager.Default.SetWaitFormDescription(String.Format("Dateninitialisierung..."))
        Dim ds_Ret As DataSet
        Dim Client As ServiceClient = Nothing
        Try
            Client = GetNLService()
            ds_Ret = ConvertArrayOfXElementToDataSet(Client.SelectSQL(New WfpNetServiceWCF.SelectSQLRequest(strSQL, "sens")).SelectSQLResult)
        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            C_MssgBox.ucMssgBox("WfpNetServiceWcf Verbingung-Fehler: " & ex.Message, ucMssgBoxTyp.Fehler)
            Return Nothing
        Finally
            CloseClient(Client)
        End Try
        SplashScreenManager.CloseForm(False)
        If ds_Ret IsNot Nothing AndAlso ds_Ret.Tables.Count > 0 Then
            dt = ds_Ret.Tables(0)

        End If
        dtRet = dt

        Return dtRet
    End Function

    ''' <summary>
    ''' Reads the POLTER's stored geometry (STX as longitude, STY as latitude, plus its SRID) and
    ''' converts it to WGS84 with C_GeoData. Returns Nothing when the POLTER has no geo position or
    ''' the conversion yields an empty point.
    ''' </summary>
    Private Function ConvertPolterCoordinatesToWgs84(idPolter As Integer) As GeoPoint
        Dim geoPtRet As GeoPoint = Nothing
        Dim dt As DataTable = Table("SELECT GEO_POSITION.GEO.STX LONGITUDE , GEO_POSITION.GEO.STY LATITUDE ,GEO_POSITION.GEO.STSrid  AS SRID" &
                                    " FROM POLTER  LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = POLTER.ID_GEO_POSITION " &
                                    "	WHERE GEO_POSITION.GEO IS NOT NULL AND POLTER.ID =0" & idPolter)
        If dt.Rows.Count > 0 Then
            Dim geoConv As New C_GeoData(4326)
            ' This GeoPoint constructor takes latitude first and longitude second, both as text.
            Dim geoPtConv As GeoPoint = geoConv.ConvertToWGS84(New GeoPoint(CStr(dt.Rows(0)("LATITUDE")),
                                                                           CStr(dt.Rows(0)("LONGITUDE"))),
                                                                           CInt(dt.Rows(0)("SRID").ToString))
            If Not geoPtConv.IsEmpty Then
                geoPtRet = geoPtConv
            End If
        End If
        dt = Nothing
        Return geoPtRet
    End Function
    ''' <summary>
    ''' Close throws on a faulted channel, and Abort is the fallback that releases it without a
    ''' graceful close. A Nothing client is ignored, so callers can pass a client that was never
    ''' built.
    ''' </summary>
    Private Shared Sub CloseClient(client As ServiceClient)
        If client Is Nothing Then Return
        Try
            client.Close()
        Catch ex As Exception
            client.Abort()
        End Try
    End Sub
    ''' <summary>
    ''' Turns the service's MESSAGELIST XML into text lines. Each MESSAGE child gives "Info: " plus
    ''' its TEXT if it has a WARNING element, otherwise "Fehler: " plus its TEXT if it has an ERROR
    ''' element, otherwise nothing. For example,
    ''' &lt;MESSAGE&gt;&lt;TEXT&gt;x&lt;/TEXT&gt;&lt;ERROR/&gt;&lt;/MESSAGE&gt; yields "Fehler: x".
    ''' Non-XML input or a missing MESSAGELIST root throws, and SyncBereitstellung catches that.
    ''' </summary>
    Private Shared Function ReadServiceReturValue(strRetValue As String) As String
        Dim strRet As String = ""

        Dim xMessages As XDocument = XDocument.Parse(strRetValue)

        ' Only direct children of MESSAGELIST are read, and children with any other element name
        ' are skipped.
        For Each xelMsg As XElement In xMessages.Element(XName.Get("MESSAGELIST")).Elements
            If xelMsg.Name = XName.Get("MESSAGE") Then
                Dim bolWarn As Boolean = False
                Dim bolError As Boolean = False
                Dim strMessage As String = ""
                Dim strFMID As String = ""
                For Each xelInfo As XElement In xelMsg.Elements
                    If xelInfo.Name = XName.Get("TEXT") Then
                        strMessage = xelInfo.Value
                    End If
                    If xelInfo.Name = XName.Get("WARNING") Then
                        bolWarn = True
                    End If
                    If xelInfo.Name = XName.Get("ERROR") Then
                        bolError = True
                    End If
                    If xelInfo.Name = XName.Get("FMID") Then
                        strFMID = xelInfo.Value
                    End If
                Next
                ' WARNING takes precedence when a message carries both flags.
                If bolWarn Then
                    strRet &= "Info: " & strMessage & vbCrLf
                ElseIf bolError Then
                    strRet &= "Fehler: " & strMessage & vbCrLf
                End If


            End If
        Next
        Return strRet
    End Function
    ''' <summary>
    ''' Serialises the DataSet with its inline schema and returns the children of the document root.
    ''' The schema element comes first, then one element per row, named after its table.
    ''' </summary>
    Private Shared Function ConvertDataSetToArrayOfXElement(dsSource As DataSet) As ArrayOfXElement
        ' Erstellen eines Memory Streams
        Using ms As New MemoryStream()
            ' Dataset in den Memory Stream schreiben
            dsSource.WriteXml(ms, XmlWriteMode.WriteSchema)
            ' The stream must be rewound after writing; otherwise XDocument.Load starts at the end
            ' and finds no content.
            ms.Position = 0 ' Zurückspulen

            ' XDocument laden und Root-Elemente extrahieren
            Dim roots As List(Of XElement) = XDocument.Load(ms).Root.Elements().ToList()

            ' Erzeugen eines ArrayOfXElement und die Root-Elemente einfügen
            Dim arrayOfXElements As New WfpNetServiceWCF.ArrayOfXElement()
            arrayOfXElements.Nodes.AddRange(roots)

            Return arrayOfXElements
        End Using
    End Function
    ''' <summary>
    ''' Wraps the returned nodes under a Root element so ReadXml gets a single document element.
    ''' Tables are created from the element names, which is how the ERRORS table that the callers
    ''' check comes about.
    ''' </summary>
    Private Shared Function ConvertArrayOfXElementToDataSet(xElements As WfpNetServiceWCF.ArrayOfXElement) As DataSet
        ' Erstellen eines XDocument mit den XElements aus dem ArrayOfXElement
        Dim xDoc As New XDocument(New XElement("Root", xElements.Nodes))

        ' Erstellen des DataSets und Laden der XDocument-Daten
        Dim dsResult As New DataSet()

        ' XDocument in einen XmlReader konvertieren
        Using reader As XmlReader = xDoc.CreateReader()
            dsResult.ReadXml(reader)
        End Using

        Return dsResult
    End Function

End Class
