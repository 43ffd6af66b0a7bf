Imports System.IO
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Issue 25, the imports, further: a file the test writes into the import folder is read in from its node of the main window
''' with Einlesen, as the main window does; a cadastral query answered by a service on this machine. Behind the licence check.
''' </summary>
Public Class ImportJobs3Tests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("import-jobs3-")
    End Sub

    ''' <summary>In the main window: pStep on the node pNode; what it throws fails the test.</summary>
    Private Sub OnNode(ByVal pNode As String, ByVal pStep As Action(Of Global.ObneZo.F_Main_Ribb))
        Dim failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, pNode)
                                        pStep(f)
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
    End Sub

    <Fact>
    Public Sub IMPORTCIM_ALegUnderAContract_TakesItsPriceFromTheContract()
        ' The customer's hook asks for the legs; two stations of one nation 120 km apart by their zones; the waybill's freight
        ' agreement with tariff T-77 between them; an open contract of that external number for today, its carrier's rail
        ' category, both stations billable, a price for 0-500 km by the note's transport means (the note there before, its
        ' transport means set).
        DorlaVex.C_Data.ExecuteSQL("UPDATE __procs SET body = REPLACE(body, '0 AS UPD_EVU', '1 AS UPD_EVU') WHERE name = 'cust_wfp_CIM_AUS_FB'")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_CIM_STATUS (NUMMER, KURZ, LANG) VALUES (N'20', N'ANG', N'angenommen')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_BAHN_STATION (NUMMER, KURZ, ZONE_NR, ID_T_NATIONEN) VALUES (N'8000001', N'Passau', N'1', 1), (N'8000002', N'Linz', N'3', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_BAHN_VERWALTUNGEN (NUMMER, KURZ, ID_T_NATIONEN) VALUES (N'80', N'DB', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_BAHN_ZONE (ZONE_FROM, ZONE_TO, KM) VALUES (N'1', N'3', 120)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, ID_T_BAHN_KAT) VALUES (N'EVU', N'Bahn', N'EVU', 4)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF (NUMMER, VERTRAG_NR_EXTERN, DATUM_LIEFER_VON, DATUM_LIEFER_BIS, ID_T_KAT_ADRESS) VALUES (N'V-1', N'T-77', @V, @B, 1)",
                                   {DorlaVex.C_Data.ParBindDateTime("V", Today.AddYears(-1)), DorlaVex.C_Data.ParBindDateTime("B", Today.AddYears(1))})
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF_BAHN_STATION (ID_VERTRAG_KOPF, ID_T_BAHN_STATION) VALUES (1, 1), (1, 2)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_PREIS_BAHN (ID_VERTRAG, ID_T_TRANSPORTMITTEL, KM_VON, KM_BIS, PREIS, ORDNUNG) VALUES (1, 1, 0, 500, 950, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CIM_KOPF (NUMMER, ID_ACL, ID_T_TRANSPORTMITTEL) VALUES (N'FB-4711', 1, 1)")
        Dim file As String = Path.Combine(_dir, "PFAD_CIM_IMP", "FB4711_20.xml")
        System.IO.File.WriteAllText(file, "<frachtbriefe><original_filename>FB-4711</original_filename><absender>Bahn</absender><wagen><wagennr>31 80 4721 001-2</wagennr></wagen>" &
            "<andere_befoerderer><strecke_von><str_v_bahnhof><str_v_bhfnr>8000001</str_v_bhfnr><str_v_vw>80</str_v_vw></str_v_bahnhof></strecke_von>" &
            "<strecke_bis><str_b_bahnhof><str_b_bhfnr>8000002</str_b_bhfnr><str_b_vw>80</str_b_vw></str_b_bahnhof></strecke_bis></andere_befoerderer>" &
            "<fba><fba_tarif><tarif_nr>T-77</tarif_nr></fba_tarif><strecke><eintrittsbahnhof><bhfnr>8000001</bhfnr></eintrittsbahnhof>" &
            "<austrittsbahnhof><bhfnr>8000002</bhfnr></austrittsbahnhof></strecke></fba></frachtbriefe>")
        OnNode("IMPORTCIM", Sub(f)
                                ImportJobsTests.ReadIn(f, file)
                                Assert.Equal("", Messages())
                            End Sub)
        Dim evu = DorlaVex.C_Data.Table("SELECT ID_CIM_KOPF, ID_VERTRAG_KOPF, ID_T_BAHN_KAT, KM_SUM, PREIS_SUM FROM CIM_EVU").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"1", "1", "4", "120", "950"}, evu.ItemArray.Select(Function(x) If(IsDBNull(x), "", CDec(x).ToString("0.##"))).ToArray)
        Assert.Equal("1:0:True|2:120:True", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_T_BAHN_STATION, KM, IST_ABRECHNUNGSRELEVANT FROM CIM_EVU_DETAIL ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & CDec(r(1)).ToString("0.##") & ":" & CBool(r(2)).ToString)))
    End Sub

    <Fact>
    Public Sub IMPORTFHP_AListOfThatNameOnAnInvoice_IsAddedToOnYes()
        ' A saw's FHP file (as ImportJobs2Tests' file: one delivery, two stems); its list imported once, its entry then on an invoice.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, FM, HOLZ, IMP_JALVEVIA_SAEGE) VALUES (N'fm', N'Festmeter', 1, 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ERFASSUNGSART (KURZ, LANG, TYP, UNZULASSIG, IMP_JALVEVIA_SAEGE) VALUES (N'W', N'Werk', N'EINZEL', 0, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HABART (KURZ, LANG, IMP_JALVEVIA_WERKS) VALUES (N'W', N'Werksvermessung', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HOLZSORTE_SAEGE (ID_MODELS, HA) VALUES (1, N'FI')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTFHP', 1, 1)")
        Dim file As String = Path.Combine(_dir, "PFAD_JALVEVIA", "F1.xml")
        Dim text As String = "<FHP><DN><VERSION_ID>FHPDATSAEGE 2.0</VERSION_ID></DN><DS><VPRO>" &
            "<KA><KU_UID>ATU1</KU_UID><UA_ID>7</UA_ID><FUHR_ID>F-9</FUHR_ID><MESS_DAT>04.05.2026</MESS_DAT><EH_LAENGE>cm</EH_LAENGE></KA>" &
            "<KKU><KU_NAME>Saege</KU_NAME></KKU><KLI><LI_NAME>Forst</LI_NAME></KLI><KFR><FR_NAME>Fuhr</FR_NAME></KFR>" &
            "<SUPRO><SUM_STAEMME>2</SUM_STAEMME><SUM_VERR_VOL>1.5</SUM_VERR_VOL></SUPRO>" &
            "<ESTPRO><STK_ID>1</STK_ID><HA_ID>FI</HA_ID><LAENGE_GES>400</LAENGE_GES><FM_VOL_OR>0.9</FM_VOL_OR></ESTPRO>" &
            "<ESTPRO><STK_ID>2</STK_ID><HA_ID>FI</HA_ID><LAENGE_GES>400</LAENGE_GES><FM_VOL_OR>0.6</FM_VOL_OR></ESTPRO></VPRO></DS></FHP>"
        Dim shown As String = ""
        Dim import = Sub(pAnswer As String)
                         System.IO.File.WriteAllText(file, text)
                         OnNode("IMPORTFHP", Sub(f)
                                                 ImportJobsTests.ReadIn(f, file)
                                                 Dim fi = Application.OpenForms.OfType(Of Global.ObneZo.F_Import_JALVEVIA)().Single()
                                                 Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", pAnswer)
                                                 Try
                                                     LogistikJobsTests.Click(fi, "bbiImport")
                                                     shown = Messages()
                                                 Finally
                                                     Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
                                                     fi.Dispose()
                                                 End Try
                                             End Sub)
                     End Sub
        import(Nothing)
        Assert.Contains("In-GL-23", shown)
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_HAB) VALUES (1, 1)")
        import("Yes")
        Assert.Contains("Liste F-9 existiert bereits In der Datenbank und befindet sich In einem Beleg.", shown)
        Assert.Contains("In-GL-23", shown)
        Assert.Equal("1:F-9", String.Join("|", DorlaVex.C_Data.Table("SELECT ID, NAME FROM HAB_KOPF").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & r(1).ToString)))
        Assert.Equal("1:1:2|2:1:2", String.Join("|", DorlaVex.C_Data.Table("SELECT ID, ID_HAB_KOPF, STK FROM HAB ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & r(1).ToString & ":" & CInt(r(2)).ToString)))
    End Sub

    <Fact>
    Public Sub BEV_ABFRAGEN_AQueryOfAPoint_StoresAndListsTheParcelTheServiceFindsThere()
        ' The user's certificate (its file and password, as the user form keeps them) and the service's own, made here; the
        ' service (BevService below) knows one parcel, a 100 m square in UTM 32N around 48.2° N 11.5° E.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the form's map
        Dim password As String = "Zert-" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim certFile As String = Path.Combine(_dir, "bev.pfx")
        File.WriteAllBytes(certFile, SelfSigned("Forst Test", password))
        Dim userCert As New X509Certificate2(certFile, password)
        Dim validation = ServicePointManager.ServerCertificateValidationCallback
        Dim dpapi As Boolean = LanviVo.C_SharedData.DPAPIEnabled, master As String = LanviVo.C_SharedData.DPAPIMasterPassword
        Dim parcel As New BevParcel With {.KG = "61027", .EZ = "88", .GST = "412/3", .AreaM2 = 25400, .Owner = "Gruber", .E = 685710.306, .N = 5341501.854}
        Dim detail As DataTable = Nothing, refused As String = ""
        Using service As New BevService(New X509Certificate2(SelfSigned("127.0.0.1", "s"), "s"), parcel)
            ServicePointManager.ServerCertificateValidationCallback = Function(s, c, ch, e) c IsNot Nothing AndAlso c.GetCertHashString() = service.Certificate.GetCertHashString()
            LanviVo.C_Optionen.SetText("BEV_SERVICE", "https://127.0.0.1:" & service.Port & "/sws")
            ' Passwords kept with a master password (C_Password's DPAPI mode, as the start's check sets it): the forms' legacy
            ' key literals are placeholders longer than c_cryption's key and vector.
            LanviVo.C_SharedData.DPAPIEnabled = True
            LanviVo.C_SharedData.DPAPIMasterPassword = "Master-" & password
            Try
                Dim failure = HabJobsTests.InMain(Of Global.ObneZo.F_BEVSchnitstelle)(
                    Sub(main)
                        Dim m As Form = main
                        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(m, "BEV_ABFRAGEN", False)
                    End Sub,
                    Sub(f)
                        LogistikJobsTests.Click(f, "bbiNeu")
                        HabJobsTests.Field(Of ObraBex.ucText)(f, "uctGeoPositionLat").Value = "48.2"
                        HabJobsTests.Field(Of ObraBex.ucText)(f, "uctGeoPositionLong").Value = "11.5"
                        HabJobsTests.Field(Of ObraBex.ucNumber)(f, "ucnRadius").Value = "50"
                        HabJobsTests.Field(Of ObraBex.ucRTF)(f, "ucrBemerkung").Value = "Waldstück am Bach"
                        LogistikJobsTests.Click(f, "bbiSpeichern")
                        ' No certificate given yet: refused (FE-GL-10).
                        LogistikJobsTests.Click(f, "bbiAbfragen")
                        refused = Messages()
                        DorlaVex.C_Data.ExecuteSQL("UPDATE USERS SET BEV_CERTIFIC_PATH = @P, BEV_PASSWORD = @W WHERE ID = 1",
                                                   {DorlaVex.C_Data.ParBindNVarCh("P", 500, certFile), DorlaVex.C_Data.ParBindNVarCh("W", 255, LanreTo.C_Password.PasswordEncryptSet(password))})
                        ' The price and preview shown, the order placed (Bestellen).
                        Dim t As New Timer With {.Interval = 200}
                        AddHandler t.Tick, Sub()
                                               Dim d = Application.OpenForms.OfType(Of Global.ObneZo.F_BEVService)().FirstOrDefault(Function(o) o.Visible AndAlso o.Modal)
                                               If d Is Nothing Then Exit Sub
                                               t.Stop()
                                               LogistikJobsTests.Click(d, "bbiBestellen")
                                               If Not d.IsDisposed AndAlso d.Visible Then d.Close()
                                           End Sub
                        t.Start()
                        Try
                            LogistikJobsTests.Click(f, "bbiAbfragen")
                        Finally
                            t.Dispose()
                        End Try
                        detail = CType(HabJobsTests.Field(Of DevExpress.XtraGrid.GridControl)(f, "gcDetail").DataSource, DataTable)
                    End Sub)
                If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
            Finally
                ServicePointManager.ServerCertificateValidationCallback = validation
                LanviVo.C_SharedData.DPAPIEnabled = dpapi
                LanviVo.C_SharedData.DPAPIMasterPassword = master
                ' The service's client puts the user's certificate into the user's store: taken out again.
                Using store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
                    store.Open(OpenFlags.ReadWrite)
                    store.RemoveRange(store.Certificates.Find(X509FindType.FindByThumbprint, userCert.Thumbprint, False))
                End Using
            End Try
            Assert.Contains("FE-GL-10", refused)
            Assert.Equal("", Messages())
            ' Every call came with the user's certificate.
            Assert.Equal({"CN=Forst Test"}, service.ClientCertificates.Distinct().ToArray())
        End Using
        ' The header: queried, its price the service's for the two products, the answer's files and preview kept; its parcel listed.
        Dim k = DorlaVex.C_Data.Table("SELECT PREIS, GRUNDSTUECKE, DATUM_ABFRAGE, BEV_FILES, BEV_IMAGE FROM BEV_ABFRAGEN_KOPF").Rows.Cast(Of DataRow).Single()
        Assert.Equal(42.5D, CDec(k("PREIS")))
        Assert.Equal(1, CInt(k("GRUNDSTUECKE")))
        Assert.False(IsDBNull(k("DATUM_ABFRAGE")) OrElse IsDBNull(k("BEV_FILES")) OrElse IsDBNull(k("BEV_IMAGE")))
        Dim row = detail.Rows.Cast(Of DataRow).Single()
        Assert.Equal("61027 88 412/3 Gruber 2.54 2.5400 ha W (WF)", String.Join(" ", {"KATASTRALGEMEINDE", "EINLAGEZAHL", "GRUNDST_NR", "NACHNAME", "FLAECHE", "NUTZUNG"}.Select(
                     Function(c) If(c = "FLAECHE", CDec(row(c)).ToString("0.##", Globalization.CultureInfo.InvariantCulture), row(c).ToString))))
        ' Its outline, brought to the standard SRID, lies around the point.
        Dim geo As String = DorlaVex.C_Data.Table("SELECT GP.GEO.STAsText() FROM BEV_ABFRAGEN A JOIN GEO_POSITION GP ON GP.ID = A.ID_GEO_POSITION").Rows(0)(0).ToString
        Assert.StartsWith("POLYGON((11.4993", geo)
    End Sub

    ''' <summary>A self-signed certificate with its key, as a PKCS#12 file's bytes under pPassword.</summary>
    Private Shared Function SelfSigned(ByVal pName As String, ByVal pPassword As String) As Byte()
        Dim key As New System.Security.Cryptography.RSACryptoServiceProvider(2048)
        Dim b As New Mono.Security.X509.X509CertificateBuilder(3) With {.SerialNumber = Guid.NewGuid().ToByteArray(), .IssuerName = "CN=" & pName,
            .SubjectName = "CN=" & pName, .NotBefore = Date.Now.AddDays(-1), .NotAfter = Date.Now.AddDays(1), .SubjectPublicKey = key, .Hash = "SHA256"}
        Dim p12 As New Mono.Security.X509.PKCS12() With {.Password = pPassword}
        p12.AddCertificate(New Mono.Security.X509.X509Certificate(b.Sign(key)))
        p12.AddPkcs8ShroudedKeyBag(key)
        Return p12.GetBytes()
    End Function

    ''' <summary>A parcel the service knows: its register entry and its outline, a 100 m square from (E, N) in UTM 32N.</summary>
    Private NotInheritable Class BevParcel
        Public KG, EZ, GST, Owner As String
        Public AreaM2, E, N As Double
        Public ReadOnly Property HitId As String
            Get
                Return KG & "-" & GST.Replace("/", "_")
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The cadastral service on 127.0.0.1 over TLS, asking for the client's certificate: a query finds the parcel whose outline
    ''' holds the asked point, the price is its tariff per ordered product, the map is an image of the asked size, an order's
    ''' files (the register's CSV files, the outline's shapefile) are made from the parcel of the ordered hit, downloaded
    ''' from a plain address of its own.
    ''' </summary>
    Private NotInheritable Class BevService
        Implements IDisposable
        Private Shared ReadOnly Ns As XNamespace = "urn:BEVWSDL"
        Private ReadOnly _listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Private ReadOnly _parcel As BevParcel
        Private ReadOnly _tariff As New Dictionary(Of String, Decimal) From {{"Katastralmappe", 12.5D}, {"Verzeichnis", 30D}}
        Private ReadOnly _files As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Private ReadOnly _threads As Threading.Thread()
        Public ReadOnly Certificate As X509Certificate2
        Public ReadOnly ClientCertificates As New List(Of String)

        Public Sub New(ByVal pCertificate As X509Certificate2, ByVal pParcel As BevParcel)
            Certificate = pCertificate
            _parcel = pParcel
            _threads = {Listen(_listener, True), Listen(_files, False)}
        End Sub

        ''' <summary>Serves pListener's connections one by one, over TLS or (the order's download links) plain.</summary>
        Private Function Listen(ByVal pListener As Sockets.TcpListener, ByVal pTls As Boolean) As Threading.Thread
            pListener.Start()
            Dim t As New Threading.Thread(Sub()
                                              Try
                                                  While True
                                                      Using client = pListener.AcceptTcpClient()
                                                          Try
                                                              If pTls Then
                                                                  Using ssl As New Security.SslStream(client.GetStream(), False, Function(s, c, ch, e) True)
                                                                      ssl.AuthenticateAsServer(Certificate, True, System.Security.Authentication.SslProtocols.Tls12, False)
                                                                      Serve(ssl, If(ssl.RemoteCertificate Is Nothing, "", ssl.RemoteCertificate.Subject))
                                                                  End Using
                                                              Else
                                                                  Serve(client.GetStream(), Nothing)
                                                              End If
                                                          Catch ex As IOException ' a client that gave up: the next one is served
                                                          End Try
                                                      End Using
                                                  End While
                                              Catch ex As Sockets.SocketException
                                              End Try
                                          End Sub) With {.IsBackground = True}
            t.Start()
            Return t
        End Function

        Public ReadOnly Property Port As Integer
            Get
                Return CType(_listener.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        ''' <summary>One HTTP request on pStream: a SOAP call (its client's certificate pClient kept) or a file's download.</summary>
        Private Sub Serve(ByVal pStream As IO.Stream, ByVal pClient As String)
            Dim head As New StringBuilder
            While Not head.ToString.EndsWith(vbCrLf & vbCrLf)
                head.Append(ChrW(pStream.ReadByte()))
            End While
            Dim lines = head.ToString.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim length = lines.Where(Function(l) l.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase)).Select(Function(l) CInt(l.Substring(15))).FirstOrDefault()
            If lines.Any(Function(l) l.StartsWith("Expect: 100-continue", StringComparison.OrdinalIgnoreCase)) Then Send(pStream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
            Dim body(length - 1) As Byte, read As Integer
            While read < length
                read += pStream.Read(body, read, length - read)
            End While
            Dim reply As Byte(), type As String = "text/xml; charset=utf-8"
            If lines(0).StartsWith("GET ") Then
                reply = Files(lines(0).Split(" "c)(1)) : type = "application/zip"
            Else
                SyncLock ClientCertificates
                    ClientCertificates.Add(pClient)
                End SyncLock
                reply = Encoding.UTF8.GetBytes(Soap(XDocument.Parse(Encoding.UTF8.GetString(body)).Descendants(XName.Get("Body", "http://schemas.xmlsoap.org/soap/envelope/")).Single().Elements().Single()))
            End If
            Send(pStream, "HTTP/1.1 200 OK" & vbCrLf & "Content-Type: " & type & vbCrLf & "Content-Length: " & reply.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            pStream.Write(reply, 0, reply.Length)
            pStream.Flush()
        End Sub

        Private Shared Sub Send(ByVal pStream As IO.Stream, ByVal pText As String)
            Dim b = Encoding.ASCII.GetBytes(pText)
            pStream.Write(b, 0, b.Length)
        End Sub

        ''' <summary>The answer to one SOAP call (its element in the body), built from what the call asks.</summary>
        Private Function Soap(ByVal pCall As XElement) As String
            Dim v = Function(n As String) pCall.Descendants(Ns + n).First().Value
            Dim answer As String = ""
            Select Case pCall.Name.LocalName
                Case "query"
                    Dim sw = New GalleZa.C_GeoData(4326).ConvertToWGS84(_parcel.N, _parcel.E, 25832), ne = New GalleZa.C_GeoData(4326).ConvertToWGS84(_parcel.N + 100, _parcel.E + 100, 25832)
                    Dim x = Val(v("x")), y = Val(v("y"))
                    Dim found = x >= sw.Wgs84_Longit AndAlso x <= ne.Wgs84_Longit AndAlso y >= sw.Wgs84_Latit AndAlso y <= ne.Wgs84_Latit
                    answer = "<queryReturn><product><prodId>" & v("prodId") & "</prodId><prodName>" & v("prodName") & "</prodName><prodType>0</prodType></product>" &
                             "<hitCount>" & If(found, 1, 0) & "</hitCount>" & If(found, "<hits><hit><hitid>" & _parcel.HitId & "</hitid></hit></hits>", "") & "</queryReturn>"
                Case "getMap"
                    Using bmp As New Drawing.Bitmap(CInt(v("width")), CInt(v("height"))), ms As New MemoryStream
                        bmp.Save(ms, Drawing.Imaging.ImageFormat.Png)
                        answer = "<getMapReturn><image>" & Convert.ToBase64String(ms.ToArray()) & "</image></getMapReturn>"
                    End Using
                Case "getOrderToken"
                    answer = "<getOrderTokenReturn><orderToken>T-" & Port & "</orderToken></getOrderTokenReturn>"
                Case "orderProduct"
                    Dim items = pCall.Descendants(Ns + "item").ToList()
                    answer = "<orderProductReturn><orderno>" & v("ordertoken") & "-1</orderno><totalnetprice>" &
                             items.Sum(Function(i) _tariff(i.Element(Ns + "productname").Value) * CDec(Val(i.Element(Ns + "quantity").Value))).ToString(Globalization.CultureInfo.InvariantCulture) & "</totalnetprice>" &
                             String.Concat(items.Select(Function(i) "<orderitem><productname>" & i.Element(Ns + "productname").Value & "</productname><dataURL>http://127.0.0.1:" & CType(_files.LocalEndpoint, IPEndPoint).Port &
                                                                   "/files/" & i.Element(Ns + "hitId").Value & "/" & i.Element(Ns + "productname").Value & ".zip</dataURL></orderitem>")) & "</orderProductReturn>"
                Case "getOrderStatus"
                    answer = "<getOrderStatusReturn>" & String.Concat(Enumerable.Repeat("<orderposition><orderStatus><id>Abgeschlossen</id></orderStatus></orderposition>", 2)) & "</getOrderStatusReturn>"
            End Select
            Return "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body><" & pCall.Name.LocalName & "Response xmlns=""urn:BEVWSDL"">" & answer &
                   "</" & pCall.Name.LocalName & "Response></s:Body></s:Envelope>"
        End Function

        ''' <summary>An ordered product's file, /files/(hit)/(product).zip: the register's two CSV files or the outline's shapefile.</summary>
        Private Function Files(ByVal pPath As String) As Byte()
            Dim part = pPath.Split("/"c)
            If part(2) <> _parcel.HitId Then Throw New InvalidOperationException("no hit " & part(2))
            Dim dir As String = Path.Combine(Path.GetTempPath(), "bevservice_" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(dir)
            Try
                If part(3) = "Verzeichnis.zip" Then
                    File.WriteAllText(Path.Combine(dir, part(2) & "_Eigentuemer.CSV"), "KG_NR;KG_EZ;EZ;LNR;Z;N;TITEL_VOR;NN;VN;TITEL_NACH;GEB;V;JUR;BEZ;RA;RC;ADR" & vbCrLf &
                                  _parcel.KG & ";" & _parcel.KG & "-" & _parcel.EZ & ";" & _parcel.EZ & ";1;1;1;;" & _parcel.Owner & ";;;;;;;;;" & vbCrLf)
                    File.WriteAllText(Path.Combine(dir, part(2) & "_Grundstuecke_V2.csv"), "KG_NR;GST_NR;G;BA;NU;TIND;IND;FLAECHE;EMZ;GFN;GFT;KG_EZ;EZ" & vbCrLf &
                                  _parcel.KG & ";" & _parcel.GST & ";;W;WF;;;" & _parcel.AreaM2 & ";;;;" & _parcel.KG & "-" & _parcel.EZ & ";" & _parcel.EZ & vbCrLf)
                Else
                    Dim e = _parcel.E, n = _parcel.N
                    Dim ring As NetTopologySuite.Geometries.Coordinate() = {New NetTopologySuite.Geometries.Coordinate(e, n), New NetTopologySuite.Geometries.Coordinate(e, n + 100),
                        New NetTopologySuite.Geometries.Coordinate(e + 100, n + 100), New NetTopologySuite.Geometries.Coordinate(e + 100, n), New NetTopologySuite.Geometries.Coordinate(e, n)}
                    Dim attrs As New NetTopologySuite.Features.AttributesTable From {{"KG", _parcel.KG}, {"GNR", _parcel.GST}}
                    NetTopologySuite.IO.Esri.Shapefile.WriteAllFeatures({New NetTopologySuite.Features.Feature(New NetTopologySuite.Geometries.GeometryFactory().CreatePolygon(ring), attrs)},
                        Path.Combine(dir, part(2) & "_dkmGST_V2.shp"), "PROJCS[""ETRS_1989_UTM_Zone_32N"",GEOGCS[""GCS_ETRS_1989""]]")
                End If
                Dim zip As String = dir & ".zip"
                IO.Compression.ZipFile.CreateFromDirectory(dir, zip)
                Dim bytes = File.ReadAllBytes(zip)
                File.Delete(zip)
                Return bytes
            Finally
                Directory.Delete(dir, True)
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _listener.Stop()
            _files.Stop()
            For Each t In _threads
                t.Join(5000)
            Next
        End Sub
    End Class

End Class
