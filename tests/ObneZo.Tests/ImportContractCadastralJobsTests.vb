' Tests three main-window flows against a fresh database: reading a waybill into the rail-leg
' tables with a contract supplying the price, importing a saw's FHP list a second time after its
' entry sits on an invoice, and querying a parcel from the cadastral service with the user's
' client certificate. Each test first seeds lookup rows by SQL and writes its input. It then
' drives the window through OnNode or HabJobsTests.InMain, and checks the outcome by querying the
' tables directly. OnNode uses ImportJobsTests.FocusNode and ReadIn, so the node tags and grid
' names those helpers rely on must hold for these tests too.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The imports: a file the test writes into the import folder is read in from its node of the main window
''' with Einlesen, as the main window does; a cadastral query answered by the stand-in cadastral service (stubs/BEVService).
''' Behind the licence check.
''' </summary>
Public Class ImportContractCadastralJobsTests
    Inherits MainWindowTest

    Public Sub New()
        ' The prefix passed to the base differs from the "import-jobs-" prefix ImportJobsTests
        ' passes.
        MyBase.New("import-jobs3-")
    End Sub

    ''' <summary>In the main window: pStep on the node pNode; what it throws fails the test.</summary>
    Private Sub OnNode(ByVal pNode As String, ByVal pStep As Action(Of Global.ObneZo.F_Main_Ribb))
        ' The step itself always returns an empty list, so any entries in failures come from
        ' InMainWindow's handling and never from the step's return value.
        Dim failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, pNode)
                                        pStep(f)
                                        Return New List(Of String)
                                    End Function)
        ' The pending messages are appended so that a failed run shows what the application
        ' reported at that point.
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
    End Sub

    <Fact>
    Public Sub IMPORTCIM_ALegUnderAContract_TakesItsPriceFromTheContract()
        ' The customer's hook asks for the legs; two stations of one nation 120 km apart by their zones; the waybill's freight
        ' agreement with tariff T-77 between them; an open contract of that external number for today, its carrier's rail
        ' category, both stations billable, a price for 0-500 km by the note's transport means (the note there before, its
        ' transport means set).
        DorlaVex.C_Data.ExecuteSQL("UPDATE __procs SET body = REPLACE(body, '0 AS UPD_EVU', '1 AS UPD_EVU') WHERE name = 'cust_wfp_CIM_AUS_FB'")
        ' The status number 20 is the same as the suffix of the file name written below.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_CIM_STATUS (NUMMER, KURZ, LANG) VALUES (N'20', N'ANG', N'angenommen')")
        ' Zones 1 and 3 are the keys of the distance row inserted next. Administration 80 below
        ' matches the str_v_vw and str_b_vw elements of the file.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_BAHN_STATION (NUMMER, KURZ, ZONE_NR, ID_T_NATIONEN) VALUES (N'8000001', N'Passau', N'1', 1), (N'8000002', N'Linz', N'3', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_BAHN_VERWALTUNGEN (NUMMER, KURZ, ID_T_NATIONEN) VALUES (N'80', N'DB', 1)")
        ' This row is the only source of distance. Station 8000001 is in zone 1 and 8000002 in
        ' zone 3, so the leg measures 120 km, which is the KM_SUM and the second detail row's KM
        ' asserted below.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_BAHN_ZONE (ZONE_FROM, ZONE_TO, KM) VALUES (N'1', N'3', 120)")
        ' Rail category 4 set here is the ID_T_BAHN_KAT the leg row is expected to carry.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, ID_T_BAHN_KAT) VALUES (N'EVU', N'Bahn', N'EVU', 4)")
        ' The external number T-77 equals the file's tarif_nr. The delivery window runs from a
        ' year before to a year after today, so the contract is open whenever the test runs.
        ' ID_T_KAT_ADRESS 1 relies on the category above being the first row in the fresh table.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF (NUMMER, VERTRAG_NR_EXTERN, DATUM_LIEFER_VON, DATUM_LIEFER_BIS, ID_T_KAT_ADRESS) VALUES (N'V-1', N'T-77', @V, @B, 1)",
                                   {DorlaVex.C_Data.ParBindDateTime("V", Today.AddYears(-1)), DorlaVex.C_Data.ParBindDateTime("B", Today.AddYears(1))})
        ' Both stations are linked to contract 1, and both detail rows are expected to be marked
        ' billable.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF_BAHN_STATION (ID_VERTRAG_KOPF, ID_T_BAHN_STATION) VALUES (1, 1), (1, 2)")
        ' Band 0–500 km for transport means 1 at price 950. The 120 km leg falls inside it, so
        ' PREIS_SUM is expected to be 950.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_PREIS_BAHN (ID_VERTRAG, ID_T_TRANSPORTMITTEL, KM_VON, KM_BIS, PREIS, ORDNUNG) VALUES (1, 1, 0, 500, 950, 1)")
        ' The header number FB-4711 equals the file's original_filename, and its transport means 1
        ' is the one the price row uses.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CIM_KOPF (NUMMER, ID_ACL, ID_T_TRANSPORTMITTEL) VALUES (N'FB-4711', 1, 1)")
        Dim file As String = Path.Combine(_dir, "PFAD_CIM_IMP", "FB4711_20.xml")
        System.IO.File.WriteAllText(file, "<frachtbriefe><original_filename>FB-4711</original_filename><absender>Bahn</absender><wagen><wagennr>31 80 4721 001-2</wagennr></wagen>" &
            "<andere_befoerderer><strecke_von><str_v_bahnhof><str_v_bhfnr>8000001</str_v_bhfnr><str_v_vw>80</str_v_vw></str_v_bahnhof></strecke_von>" &
            "<strecke_bis><str_b_bahnhof><str_b_bhfnr>8000002</str_b_bhfnr><str_b_vw>80</str_b_vw></str_b_bahnhof></strecke_bis></andere_befoerderer>" &
            "<fba><fba_tarif><tarif_nr>T-77</tarif_nr></fba_tarif><strecke><eintrittsbahnhof><bhfnr>8000001</bhfnr></eintrittsbahnhof>" &
            "<austrittsbahnhof><bhfnr>8000002</bhfnr></austrittsbahnhof></strecke></fba></frachtbriefe>")
        ' The empty-messages check sits inside the step, so it runs right after Einlesen while the
        ' main window is still open.
        OnNode("IMPORTCIM", Sub(f)
                                ImportJobsTests.ReadIn(f, file)
                                Assert.Equal("", Messages())
                            End Sub)
        ' Single() also asserts that exactly one leg row was written.
        Dim evu = DorlaVex.C_Data.Table("SELECT ID_CIM_KOPF, ID_VERTRAG_KOPF, ID_T_BAHN_KAT, KM_SUM, PREIS_SUM FROM CIM_EVU").Rows.Cast(Of DataRow).Single()
        ' Every value is formatted as a decimal with "0.##", so the IDs and sums compare as plain
        ' strings. A DBNull becomes "", so a missing contract link would show as "" in place of
        ' "1".
        Assert.Equal({"1", "1", "4", "120", "950"}, evu.ItemArray.Select(Function(x) If(IsDBNull(x), "", CDec(x).ToString("0.##"))).ToArray)
        ' Each detail row is rendered as station:km:billable in ID order: the entry station at 0
        ' km, then the exit station at the 120 km from the zone table.
        Assert.Equal("1:0:True|2:120:True", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_T_BAHN_STATION, KM, IST_ABRECHNUNGSRELEVANT FROM CIM_EVU_DETAIL ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & CDec(r(1)).ToString("0.##") & ":" & CBool(r(2)).ToString)))
    End Sub

    <Fact>
    Public Sub IMPORTFHP_AListOfThatNameOnAnInvoice_IsAddedToOnYes()
        ' A saw's FHP file (as ImportCimFhpJobsTests' file: one delivery, two stems); its list imported once, its entry then on an invoice.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')")
        ' Each lookup row has its import flag column set to 1, so the saw import can pick it.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, FM, HOLZ, IMP_JALVEVIA_SAEGE) VALUES (N'fm', N'Festmeter', 1, 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ERFASSUNGSART (KURZ, LANG, TYP, UNZULASSIG, IMP_JALVEVIA_SAEGE) VALUES (N'W', N'Werk', N'EINZEL', 0, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HABART (KURZ, LANG, IMP_JALVEVIA_WERKS) VALUES (N'W', N'Werksvermessung', 1)")
        ' The species mapping refers to model 1 before that model exists; the insert on the next
        ' line gives the model ID 1 in the fresh table.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HOLZSORTE_SAEGE (ID_MODELS, HA) VALUES (1, N'FI')")
        ' The default model (STANDART 1) for user 1 under the FHP import's relation. The
        ' mobile-list import in ImportJobsTests refuses to run without such a model.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTFHP', 1, 1)")
        Dim file As String = Path.Combine(_dir, "PFAD_JALVEVIA", "F1.xml")
        ' The two stems hold 0.9 and 0.6, which add up to SUM_VERR_VOL 1.5, and SUM_STAEMME is 2.
        ' FUHR_ID F-9 is the list name expected on the header.
        Dim text As String = "<FHP><DN><VERSION_ID>FHPDATSAEGE 2.0</VERSION_ID></DN><DS><VPRO>" &
            "<KA><KU_UID>ATU1</KU_UID><UA_ID>7</UA_ID><FUHR_ID>F-9</FUHR_ID><MESS_DAT>04.05.2026</MESS_DAT><EH_LAENGE>cm</EH_LAENGE></KA>" &
            "<KKU><KU_NAME>Saege</KU_NAME></KKU><KLI><LI_NAME>Forst</LI_NAME></KLI><KFR><FR_NAME>Fuhr</FR_NAME></KFR>" &
            "<SUPRO><SUM_STAEMME>2</SUM_STAEMME><SUM_VERR_VOL>1.5</SUM_VERR_VOL></SUPRO>" &
            "<ESTPRO><STK_ID>1</STK_ID><HA_ID>FI</HA_ID><LAENGE_GES>400</LAENGE_GES><FM_VOL_OR>0.9</FM_VOL_OR></ESTPRO>" &
            "<ESTPRO><STK_ID>2</STK_ID><HA_ID>FI</HA_ID><LAENGE_GES>400</LAENGE_GES><FM_VOL_OR>0.6</FM_VOL_OR></ESTPRO></VPRO></DS></FHP>"
        ' The lambdas capture shown, so each run's messages survive after its window has closed.
        Dim shown As String = ""
        Dim import = Sub(pAnswer As String)
                         ' The file is written afresh on each call, so the second run finds it in
                         ' the folder whatever the first run did to it.
                         System.IO.File.WriteAllText(file, text)
                         OnNode("IMPORTFHP", Sub(f)
                                                 ImportJobsTests.ReadIn(f, file)
                                                 ' Single() needs exactly one import form open. Each
                                                 ' run disposes its form in the Finally block, so the
                                                 ' second run does not see the first run's form.
                                                 Dim fi = Application.OpenForms.OfType(Of Global.ObneZo.F_Import_JALVEVIA)().Single()
                                                 ' The variable presets the message box answer for
                                                 ' this run. The first call passes Nothing, which
                                                 ' leaves it unset.
                                                 Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", pAnswer)
                                                 Try
                                                     LogistikJobsTests.Click(fi, "bbiImport")
                                                     shown = Messages()
                                                 Finally
                                                     ' Cleared even when the click throws, so a "Yes"
                                                     ' does not leak into later runs or tests.
                                                     Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
                                                     fi.Dispose()
                                                 End Try
                                             End Sub)
                     End Sub
        ' First run: no list F-9 exists yet, so it is imported and the success message In-GL-23 is
        ' expected.
        import(Nothing)
        Assert.Contains("In-GL-23", shown)
        ' Puts HAB entry 1 on invoice 1, so the second run finds list F-9 already on a receipt.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_HAB) VALUES (1, 1)")
        ' Second run: the prompt about the existing list is answered with Yes.
        import("Yes")
        Assert.Contains("Liste F-9 existiert bereits In der Datenbank und befindet sich In einem Beleg.", shown)
        Assert.Contains("In-GL-23", shown)
        ' There is still a single header, ID 1, named F-9, so answering Yes added to the existing
        ' list and did not create a second header.
        Assert.Equal("1:F-9", String.Join("|", DorlaVex.C_Data.Table("SELECT ID, NAME FROM HAB_KOPF").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & r(1).ToString)))
        ' Each run added one HAB row with STK 2 under header 1: row 1 from the first run and row 2
        ' from the second.
        Assert.Equal("1:1:2|2:1:2", String.Join("|", DorlaVex.C_Data.Table("SELECT ID, ID_HAB_KOPF, STK FROM HAB ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & r(1).ToString & ":" & CInt(r(2)).ToString)))
    End Sub

    <Fact>
    Public Sub BEV_ABFRAGEN_AQueryOfAPoint_StoresAndListsTheParcelTheServiceFindsThere()
        ' The user's certificate (its file and password, as the user form keeps them) and the service's own, made here; the
        ' service's parcels.csv holds parcel 412/3, a 100 m square in UTM 32N around 48.2° N 11.5° E.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the form's map
        ' A random suffix gives each run its own certificate password and, from it, its own master
        ' password.
        Dim password As String = "Zert-" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim certFile As String = Path.Combine(_dir, "bev.pfx")
        File.WriteAllBytes(certFile, SelfSigned("Forst Test", password))
        ' Loaded here only to learn the thumbprint used to remove the certificate from the user's
        ' store afterwards.
        Dim userCert As New X509Certificate2(certFile, password)
        ' The validation callback and the DPAPI settings are process-wide statics. They are saved
        ' here and restored in the Finally block so that other tests see their old values.
        Dim validation = ServicePointManager.ServerCertificateValidationCallback
        Dim dpapi As Boolean = LanviVo.C_SharedData.DPAPIEnabled, master As String = LanviVo.C_SharedData.DPAPIMasterPassword
        Dim detail As DataTable = Nothing, refused As String = ""
        ' The server certificate is self-signed for 127.0.0.1. Its Url is read from the service
        ' after creation.
        Using service As New BEVService.Service(0, New X509Certificate2(SelfSigned("127.0.0.1", "s"), "s"))
            ' Accepts a server certificate only if its hash equals the service's own. Without
            ' this, the self-signed certificate would fail the default chain check.
            ServicePointManager.ServerCertificateValidationCallback = Function(s, c, ch, e) c IsNot Nothing AndAlso c.GetCertHashString() = service.Certificate.GetCertHashString()
            LanviVo.C_Optionen.SetText("BEV_SERVICE", service.Url)
            ' Passwords kept with a master password (C_Password's DPAPI mode, as the start's check sets it): the forms' legacy
            ' key literals are placeholders longer than c_cryption's key and vector.
            LanviVo.C_SharedData.DPAPIEnabled = True
            ' Appending the random password makes the master password differ from run to run.
            LanviVo.C_SharedData.DPAPIMasterPassword = "Master-" & password
            Try
                ' The first lambda opens the interface form from the main window. The second works
                ' in that form. Whatever the form throws comes back as failure and is not thrown
                ' here.
                Dim failure = HabJobsTests.InMain(Of Global.ObneZo.F_BEVSchnitstelle)(
                    Sub(main)
                        Dim m As Form = main
                        ' Handles the node as a double-click on the tree would. False is passed
                        ' through unchanged.
                        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(m, "BEV_ABFRAGEN", False)
                    End Sub,
                    Sub(f)
                        ' A new query record gets the point, a radius of 50 and a remark, and is
                        ' saved before any query is made.
                        LogistikJobsTests.Click(f, "bbiNeu")
                        HabJobsTests.Field(Of ObraBex.ucText)(f, "uctGeoPositionLat").Value = "48.2"
                        HabJobsTests.Field(Of ObraBex.ucText)(f, "uctGeoPositionLong").Value = "11.5"
                        HabJobsTests.Field(Of ObraBex.ucNumber)(f, "ucnRadius").Value = "50"
                        HabJobsTests.Field(Of ObraBex.ucRTF)(f, "ucrBemerkung").Value = "Waldstück am Bach"
                        LogistikJobsTests.Click(f, "bbiSpeichern")
                        ' No certificate given yet: refused (FE-GL-10).
                        LogistikJobsTests.Click(f, "bbiAbfragen")
                        ' Reading Messages() takes the refusal, so the check after the successful
                        ' query sees only what came later.
                        refused = Messages()
                        ' The password is encrypted while DPAPI mode and the master password set
                        ' above are in effect. The file path and that encrypted text are what the
                        ' form later uses for the certificate.
                        DorlaVex.C_Data.ExecuteSQL("UPDATE USERS SET BEV_CERTIFIC_PATH = @P, BEV_PASSWORD = @W WHERE ID = 1",
                                                   {DorlaVex.C_Data.ParBindNVarCh("P", 500, certFile), DorlaVex.C_Data.ParBindNVarCh("W", 255, LanreTo.C_Password.PasswordEncryptSet(password))})
                        ' The price and preview shown, the order placed (Bestellen).
                        Dim t As New Timer With {.Interval = 200}
                        AddHandler t.Tick, Sub()
                                               Dim d = Application.OpenForms.OfType(Of Global.ObneZo.F_BEVService)().FirstOrDefault(Function(o) o.Visible AndAlso o.Modal)
                                               If d Is Nothing Then Exit Sub
                                               ' Stopped before the click, so a tick arriving while
                                               ' Bestellen runs cannot click it a second time.
                                               t.Stop()
                                               LogistikJobsTests.Click(d, "bbiBestellen")
                                               ' If Bestellen leaves the dialog open, closing it
                                               ' ends the modal loop so the Abfragen click can
                                               ' return.
                                               If Not d.IsDisposed AndAlso d.Visible Then d.Close()
                                           End Sub
                        t.Start()
                        Try
                            LogistikJobsTests.Click(f, "bbiAbfragen")
                        Finally
                            ' Disposed even if the query throws, so the timer cannot fire into
                            ' later steps.
                            t.Dispose()
                        End Try
                        ' The grid's data is read while the form is still alive; it is checked
                        ' after the form has closed.
                        detail = CType(HabJobsTests.Field(Of DevExpress.XtraGrid.GridControl)(f, "gcDetail").DataSource, DataTable)
                    End Sub)
                ' Wraps the form's exception with the pending messages so the cause stays
                ' attached.
                If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
            Finally
                ServicePointManager.ServerCertificateValidationCallback = validation
                LanviVo.C_SharedData.DPAPIEnabled = dpapi
                LanviVo.C_SharedData.DPAPIMasterPassword = master
                ' The service's client puts the user's certificate into the user's store: taken out again.
                Using store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
                    store.Open(OpenFlags.ReadWrite)
                    ' Matches by thumbprint with validOnly False, so the self-signed certificate
                    ' is found and removed even though it would fail validation.
                    store.RemoveRange(store.Certificates.Find(X509FindType.FindByThumbprint, userCert.Thumbprint, False))
                End Using
            End Try
            ' The refusal recorded before a certificate was stored must carry FE-GL-10.
            Assert.Contains("FE-GL-10", refused)
            ' After the certificate was stored, nothing more may have been reported.
            Assert.Equal("", Messages())
            ' Every call came with the user's certificate.
            Assert.Equal({"CN=Forst Test"}, service.ClientCertificates.Distinct().ToArray())
        End Using
        ' The header: queried, its price the service's for the two products, the answer's files and preview kept; its parcel listed.
        Dim k = DorlaVex.C_Data.Table("SELECT PREIS, GRUNDSTUECKE, DATUM_ABFRAGE, BEV_FILES, BEV_IMAGE FROM BEV_ABFRAGEN_KOPF").Rows.Cast(Of DataRow).Single()
        ' 42.5 is the price the service charges for the two products.
        Assert.Equal(42.5D, CDec(k("PREIS")))
        Assert.Equal(1, CInt(k("GRUNDSTUECKE")))
        ' The query date, the files and the preview must all be set.
        Assert.False(IsDBNull(k("DATUM_ABFRAGE")) OrElse IsDBNull(k("BEV_FILES")) OrElse IsDBNull(k("BEV_IMAGE")))
        Dim row = detail.Rows.Cast(Of DataRow).Single()
        ' The columns are joined in this order. FLAECHE is formatted with "0.##" in the invariant
        ' culture, so the separator is always "." and trailing zeros drop: a 100 m square is 100 ×
        ' 100 = 10,000 m² = 1 ha, which shows as "1".
        Assert.Equal("61027 88 412/3 Gruber 1 1.0000 ha W (WF)", String.Join(" ", {"KATASTRALGEMEINDE", "EINLAGEZAHL", "GRUNDST_NR", "NACHNAME", "FLAECHE", "NUTZUNG"}.Select(
                     Function(c) If(c = "FLAECHE", CDec(row(c)).ToString("0.##", Globalization.CultureInfo.InvariantCulture), row(c).ToString))))
        ' Its outline, brought to the standard SRID, lies around the point.
        Dim geo As String = DorlaVex.C_Data.Table("SELECT GP.GEO.STAsText() FROM BEV_ABFRAGEN A JOIN GEO_POSITION GP ON GP.ID = A.ID_GEO_POSITION").Rows(0)(0).ToString
        ' Half of the 100 m side at 48.2° N is about 50 / (111,320 × cos 48.2°) ≈ 50 / 74,195 ≈
        ' 0.00067°, so the western edge lies near 11.5 − 0.00067 ≈ 11.4993.
        Assert.StartsWith("POLYGON((11.4993", geo)
    End Sub

    ''' <summary>A self-signed certificate with its key, as a PKCS#12 file's bytes under pPassword.</summary>
    Private Shared Function SelfSigned(ByVal pName As String, ByVal pPassword As String) As Byte()
        ' The 2048-bit key both signs the certificate and is stored with it.
        Dim key As New System.Security.Cryptography.RSACryptoServiceProvider(2048)
        ' Issuer and subject are the same name, so the certificate is self-signed. It is valid
        ' from one day before now to one day after, and is signed with SHA-256. The serial number
        ' comes from a new GUID's bytes.
        Dim b As New Mono.Security.X509.X509CertificateBuilder(3) With {.SerialNumber = Guid.NewGuid().ToByteArray(), .IssuerName = "CN=" & pName,
            .SubjectName = "CN=" & pName, .NotBefore = Date.Now.AddDays(-1), .NotAfter = Date.Now.AddDays(1), .SubjectPublicKey = key, .Hash = "SHA256"}
        Dim p12 As New Mono.Security.X509.PKCS12() With {.Password = pPassword}
        ' Signed with its own key, since no other issuer exists.
        p12.AddCertificate(New Mono.Security.X509.X509Certificate(b.Sign(key)))
        ' Adding the private key as a shrouded bag lets X509Certificate2 load the certificate
        ' together with its key from these bytes.
        p12.AddPkcs8ShroudedKeyBag(key)
        ' The PKCS#12 bytes are protected by pPassword, so loading them needs the same password.
        Return p12.GetBytes()
    End Function

End Class
