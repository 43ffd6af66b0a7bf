' Tests of the waybill (CIM) and delivery (FHP) imports, driven through the main window. Each test
' writes an XML file into an import folder under _dir, focuses the import node, reads the file in,
' and then checks the rows written, the messages log and where the file ended up. InMain runs a
' step inside the main window and, if a user callback is given, uses a WinForms timer to hand
' every visible modal dialog to it. Later posts a bar item click so the modal form it opens does
' not hold up the timer tick. CimFile and FhpFile seed lookup rows before writing their files, and
' ImportFhp drives the import form. Tests that import twice save the file's text first, because a
' successful import takes the file out of its folder.
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The imports: a file the test writes into the import folder is listed on its node of the main window,
''' selected and read in with Einlesen; the records made from it are listed on their node. Behind the licence check.
''' </summary>
Public Class ImportCimFhpJobsTests
    Inherits MainWindowTest

    ''' <summary>
    ''' The prefix goes to MainWindowTest; the shown code relies only on the _dir it yields, which
    ''' holds the import folders PFAD_CIM_IMP and PFAD_JALVEVIA.
    ''' </summary>
    Public Sub New()
        MyBase.New("import-jobs2-")
    End Sub

    ''' <summary>
    ''' In the main window: pStep; what it throws fails the test. pUser, if given, gets each dialog shown meanwhile (a timer,
    ''' as the user answers it); what it throws fails the test too.
    ''' </summary>
    Private Sub InMain(ByVal pStep As Action(Of Global.ObneZo.F_Main_Ribb), Optional ByVal pUser As Action(Of Form) = Nothing)
        ' Only the first exception thrown by pUser is kept; later ones from further ticks are
        ' dropped, so the report names the earliest dialog failure.
        Dim failed As Exception = Nothing
        ' A Windows.Forms.Timer ticks on the UI thread, and its messages are pumped by the loop of
        ' whatever modal dialog is open. That lets the callback reach dialogs that block pStep.
        Dim user As New Timer With {.Interval = 300}
        ' Guards against reentry: if pUser pumps messages itself, for example by closing a form, a
        ' nested tick must not run pUser again over the same dialogs.
        Dim busy As Boolean = False
        AddHandler user.Tick, Sub()
                                  If busy Then Exit Sub
                                  busy = True
                                  Try
                                      ' ToList takes a snapshot of OpenForms first, since pUser
                                      ' may close forms during the loop. A dialog that stays open
                                      ' is passed again on each tick, so callbacks track their own
                                      ' stage to act on it only once.
                                      For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                                          pUser(d)
                                      Next
                                  Catch ex As Exception
                                      ' Swallowed here so the timer keeps running; the exception
                                      ' is reported after the window has closed.
                                      If failed Is Nothing Then failed = ex
                                  End Try
                                  busy = False
                              End Sub
        ' The step returns an empty list, so the failures come only from InMainWindow, plus the
        ' dialog failure added afterwards. The timer runs only while pStep runs, and only when a
        ' callback was given.
        Dim failures = InMainWindow(Function(f)
                                        If pUser IsNot Nothing Then user.Start()
                                        pStep(f)
                                        user.Stop()
                                        Return New List(Of String)
                                    End Function)
        user.Dispose()
        ' Added after the window is gone. The assertion message joins every failure with the
        ' messages log, so a failing test shows what the program logged.
        If failed IsNot Nothing Then failures.Add(failed.ToString)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
    End Sub

    ''' <summary>Clicks pItem of the dialog d once the timer's tick is over (what it opens is modal).</summary>
    Private Shared Sub Later(ByVal d As Form, ByVal pItem As String)
        ' The item is looked up on the dialog now. The click is posted with BeginInvoke so it runs
        ' after this tick returns and busy is cleared. If it were clicked directly, the modal form
        ' it opens would keep the tick handler pending, and no later tick could answer that form.
        Dim item = CType(LogistikJobsTests.M(d, pItem), DevExpress.XtraBars.BarItem)
        d.BeginInvoke(New Action(Sub() item.PerformClick()))
    End Sub

    ' A waybill: its original file and sender, its dispatch and receiving stations and its waggon (pWaggonTag: the waggon's
    ' number tag) and pRoute, its route's elements; the file's name ends in the waybill's message (status 20).
    Private Function CimFile(ByVal pWaggonTag As String, Optional ByVal pRoute As String = "") As String
        ' The one status row gets ID 1. The first waybill test expects that ID in
        ' CIM_KOPF.ID_T_CIM_STATUS, with "20" kept as the waybill's status.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_CIM_STATUS (NUMMER, KURZ, LANG) VALUES (N'20', N'ANG', N'angenommen')")
        ' Written straight into PFAD_CIM_IMP. After the read-in, the accepted test finds it in the
        ' "importiert" subfolder and the refused test in "abgewiesen".
        Dim file As String = Path.Combine(_dir, "PFAD_CIM_IMP", "FB4711_20.xml")
        ' The waggon element's name is the parameter, so a test can use the tag the import expects
        ' ("wagennr") or another one ("wagennummer"). pRoute is appended just before the root
        ' element closes.
        System.IO.File.WriteAllText(file, "<frachtbriefe><original_filename>FB-4711</original_filename><absender>Bahn</absender>" &
            "<versandbhf><bhfname>Passau</bhfname></versandbhf><empfangsbhf><bhfname>Linz</bhfname></empfangsbhf>" &
            "<wagen><" & pWaggonTag & ">31 80 4721 001-2</" & pWaggonTag & "></wagen>" & pRoute & "</frachtbriefe>")
        Return file
    End Function

    <Fact>
    Public Sub IMPORTCIM_Einlesen_ImportsTheWaybill_AndItsNoteIsListed()
        ' Default tag and no route elements: the plain accepted case.
        Dim file As String = CimFile("wagennr")
        InMain(Sub(f)
                   ImportJobsTests.FocusNode(f, "IMPORTCIM")
                   ImportJobsTests.ReadIn(f, file)
                   ' An empty log means the read-in logged no message at all.
                   Assert.Equal("", Messages())
                   Assert.True(IO.File.Exists(Path.Combine(_dir, "PFAD_CIM_IMP", "importiert", "FB4711_20.xml")))
                   ImportJobsTests.FocusNode(f, "CIM")
                   ' The CIM node's list holds the one head made from the file, with ID 1.
                   Assert.Equal({"1"}, ImportJobsTests.Listed(f, "ID"))
               End Sub)
        ' Single fails unless exactly one head was written.
        Dim k = DorlaVex.C_Data.Table("SELECT NUMMER, TRANSPORTMITTEL_NR, ID_T_CIM_STATUS FROM CIM_KOPF").Rows.Cast(Of DataRow).Single()
        ' The file's original_filename becomes NUMMER, and the waggon number becomes
        ' TRANSPORTMITTEL_NR.
        Assert.Equal({"FB-4711", "31 80 4721 001-2", "1"}, {k(0).ToString, k(1).ToString, k(2).ToString})
        ' The inner joins return a row only if both the dispatch and the receiving station rows
        ' were stored for the waybill.
        Dim fb = DorlaVex.C_Data.Table("SELECT FB.absender, FB.FILE_NAME_XML, FB.CIM_STATUS, V.bhfname, E.bhfname FROM FB_frachtbriefe FB " &
                                       "INNER JOIN FB_versandbhf V ON V.ID_FB_frachtbriefe = FB.ID INNER JOIN FB_empfangsbhf E ON E.ID_FB_frachtbriefe = FB.ID").Rows(0)
        ' The stored file name is the name in the folder ("FB4711_20.xml"), not original_filename,
        ' and CIM_STATUS holds "20".
        Assert.Equal({"Bahn", "FB4711_20.xml", "20", "Passau", "Linz"}, fb.ItemArray.Select(Function(x) x.ToString).ToArray)
        ' Links waybill 1 to head 1.
        Assert.Equal("1", DorlaVex.C_Data.Table("SELECT ID_CIM_KOPF FROM CIM_STATUS WHERE ID_FB_FRACHTBRIEFE = 1").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub IMPORTCIM_TheCustomerAsksForTheLegs_TheWaybillsRouteGivesThem()
        ' The customer's hook asks for the legs (its procedure changed in the database); two stations of one nation and
        ' administration, 120 km apart by their zones; no contract for the route's tariff.
        DorlaVex.C_Data.ExecuteSQL("UPDATE __procs SET body = REPLACE(body, '0 AS UPD_EVU', '1 AS UPD_EVU') WHERE name = 'cust_wfp_CIM_AUS_FB'")
        ' The two stations have the numbers the route uses and lie in zones 1 and 3 of nation 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_BAHN_STATION (NUMMER, KURZ, ZONE_NR, ID_T_NATIONEN) VALUES (N'8000001', N'Passau', N'1', 1), (N'8000002', N'Linz', N'3', 1)")
        ' Administration number 80 matches str_v_vw and str_b_vw in the route, and its nation
        ' matches the stations' nation.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_BAHN_VERWALTUNGEN (NUMMER, KURZ, ID_T_NATIONEN) VALUES (N'80', N'DB', 1)")
        ' The zone table gives 120 km from zone 1 to zone 3. That is the whole distance expected
        ' for the legs.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_BAHN_ZONE (ZONE_FROM, ZONE_TO, KM) VALUES (N'1', N'3', 120)")
        ' The route runs from station 8000001 to station 8000002, both under administration 80.
        Dim file As String = CimFile("wagennr", "<andere_befoerderer><strecke_von><str_v_bahnhof><str_v_bhfnr>8000001</str_v_bhfnr><str_v_vw>80</str_v_vw></str_v_bahnhof></strecke_von>" &
                                                "<strecke_bis><str_b_bahnhof><str_b_bhfnr>8000002</str_b_bhfnr><str_b_vw>80</str_b_vw></str_b_bahnhof></strecke_bis></andere_befoerderer>")
        InMain(Sub(f)
                   ImportJobsTests.FocusNode(f, "IMPORTCIM")
                   ImportJobsTests.ReadIn(f, file)
                   ' The read-in must log nothing, even with the legs worked out.
                   Assert.Equal("", Messages())
               End Sub)
        ' Single: exactly one leg summary for the head.
        Dim evu = DorlaVex.C_Data.Table("SELECT ID_CIM_KOPF, ID_VERTRAG_KOPF, KM_SUM, PREIS_SUM FROM CIM_EVU").Rows.Cast(Of DataRow).Single()
        ' With no contract, ID_VERTRAG_KOPF and PREIS_SUM stay NULL and show as "". KM_SUM is 120,
        ' the zone distance from zone 1 to zone 3.
        Assert.Equal({"1", "", "120", ""}, evu.ItemArray.Select(Function(x) If(IsDBNull(x), "", CDec(x).ToString("0.##"))).ToArray)
        ' The details, ordered by ID: the start station (ID 1) at 0 km, then the end station (ID
        ' 2) at 120 km. Joined, that gives "1:0|2:120".
        Assert.Equal("1:0|2:120", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_T_BAHN_STATION, KM FROM CIM_EVU_DETAIL ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & CDec(r(1)).ToString("0.##"))))
    End Sub

    <Fact>
    Public Sub IMPORTCIM_AWaggonWithoutItsNumberTag_IsRefused()
        ' The same waybill with the waggon number under a tag other than "wagennr".
        Dim file As String = CimFile("wagennummer")
        InMain(Sub(f)
                   ImportJobsTests.FocusNode(f, "IMPORTCIM")
                   ImportJobsTests.ReadIn(f, file)
                   ' The refusal is logged with its code while the main window is still open.
                   Assert.Contains("FE-LG-27", Messages())
               End Sub)
        ' The refused file is moved to "abgewiesen", and neither table gets a row: nothing from
        ' the waybill is kept.
        Assert.True(IO.File.Exists(Path.Combine(_dir, "PFAD_CIM_IMP", "abgewiesen", "FB4711_20.xml")))
        Assert.Equal(0, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM FB_frachtbriefe").Rows(0)(0)))
        Assert.Equal(0, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM CIM_KOPF").Rows(0)(0)))
    End Sub

    ' A saw's FHP file: its version (saw data), one delivery (head: customer id, unit, run, date, lengths in cm; customer,
    ' supplier, carrier, sums) with two stems (species, length, volume); the saw stems' unit and capture type, the lists'
    ' harvest type and the import model's assortment row for the species.
    Private Function FhpFile(Optional ByVal pSpecies As String = "FI") As String
        ' Every seeded lookup gets ID 1, which the assertions expect (species 1, harvest type 1,
        ' capture type 1).
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')")
        ' The unit is flagged for the saw import.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, FM, HOLZ, IMP_JALVEVIA_SAEGE) VALUES (N'fm', N'Festmeter', 1, 1, 1)")
        ' The capture type is flagged for the saw import; one test clears the flag to make the
        ' import ask for it.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ERFASSUNGSART (KURZ, LANG, TYP, UNZULASSIG, IMP_JALVEVIA_SAEGE) VALUES (N'W', N'Werk', N'EINZEL', 0, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HABART (KURZ, LANG, IMP_JALVEVIA_WERKS) VALUES (N'W', N'Werksvermessung', 1)")
        ' Assortment row for FI only, under model 1. The MODELS row itself is inserted by each
        ' test, and the test without a model leaves it out.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HOLZSORTE_SAEGE (ID_MODELS, HA) VALUES (1, N'FI')")
        Dim file As String = Path.Combine(_dir, "PFAD_JALVEVIA", "F1.xml")
        ' Each stem is 400 long. The head gives the length unit as cm, and the first test expects
        ' MIN(LAENGE) = 4 from it. The volumes 0.9 + 0.6 = 1.5 equal SUM_VERR_VOL.
        Dim stem = Function(n As String, v As String) "<ESTPRO><STK_ID>" & n & "</STK_ID><HA_ID>" & pSpecies & "</HA_ID><LAENGE_GES>400</LAENGE_GES><FM_VOL_OR>" & v & "</FM_VOL_OR></ESTPRO>"
        ' FUHR_ID "F-9" becomes the list's name and the grid's ZIEL column. SUM_STAEMME "2" is the
        ' stem count shown.
        System.IO.File.WriteAllText(file, "<FHP><DN><VERSION_ID>FHPDATSAEGE 2.0</VERSION_ID></DN><DS><VPRO>" &
            "<KA><KU_UID>ATU1</KU_UID><UA_ID>7</UA_ID><FUHR_ID>F-9</FUHR_ID><MESS_DAT>04.05.2026</MESS_DAT><EH_LAENGE>cm</EH_LAENGE></KA>" &
            "<KKU><KU_NAME>Saege</KU_NAME></KKU><KLI><LI_NAME>Forst</LI_NAME></KLI><KFR><FR_NAME>Fuhr</FR_NAME></KFR>" &
            "<SUPRO><SUM_STAEMME>2</SUM_STAEMME><SUM_VERR_VOL>1.5</SUM_VERR_VOL></SUPRO>" & stem("1", "0.9") & stem("2", "0.6") &
            "</VPRO></DS></FHP>")
        Return file
    End Function

    ''' <summary>On IMPORTFHP the file is read in with Einlesen; its import form lists the file's delivery, Import imports it.</summary>
    Private Sub ImportFhp(pFile As String, pAfter As Action(Of Global.ObneZo.F_Main_Ribb), Optional pUser As Action(Of Form) = Nothing, Optional pAnswer As String = Nothing)
        ' pUser is passed through, so dialogs opened by Import can be answered.
        InMain(Sub(f)
                   ImportJobsTests.FocusNode(f, "IMPORTFHP")
                   ImportJobsTests.ReadIn(f, pFile)
                   ' Single fails unless the read-in opened exactly one import form.
                   Dim fi = Application.OpenForms.OfType(Of Global.ObneZo.F_Import_JALVEVIA)().Single()
                   Dim gv = LogistikJobsTests.M(fi, "gvImpFile")
                   ' Row 0 of the import grid is the file's one delivery.
                   Assert.Equal({"F-9", "2"}, {gv.GetRowCellValue(0, "ZIEL").ToString, gv.GetRowCellValue(0, "SUM_STAEMME").ToString})
                   ' Set only around the Import click; setting Nothing removes the variable again,
                   ' so later steps get no preset answer.
                   Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", pAnswer) ' the user's answer to Import's questions
                   Try
                       LogistikJobsTests.Click(fi, "bbiImport")
                   Finally
                       Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
                   End Try
                   ' Runs while the import form is still open, so a check can click Import again.
                   ' The form is disposed afterwards.
                   pAfter(f)
                   fi.Dispose()
               End Sub, pUser)
    End Sub

    <Fact>
    Public Sub IMPORTFHP_Einlesen_ImportsTheDelivery_AndItsListIsListed()
        Dim file As String = FhpFile()
        ' The first MODELS row gets ID 1, the model the seeded assortment row names, with the
        ' IMPORT_IMPORTFHP relation and STANDART set.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTFHP', 1, 1)")
        ImportFhp(file, Sub(f)
                            ' A successful import logs In-GL-23 and takes the file out of the
                            ' folder.
                            Assert.Contains("In-GL-23", Messages())
                            Assert.False(IO.File.Exists(file))
                            ImportJobsTests.FocusNode(f, "HAB")
                            ' The HAB node's list holds the new list, ID 1.
                            Assert.Equal({"1"}, ImportJobsTests.Listed(f, "ID"))
                        End Sub)
        Assert.Equal("F-9", DorlaVex.C_Data.Table("SELECT NAME FROM HAB_KOPF").Rows(0)(0))
        ' Expected: 2 stems, volume 1.5, species 1, length 4 (400 cm) and harvest type 1.
        Dim h = DorlaVex.C_Data.Table("SELECT SUM(STK), SUM(KUBATUR), MIN(ID_T_HOLZART), MIN(LAENGE), MIN(ID_T_HABART) FROM HAB WHERE ID_HAB_KOPF = 1").Rows(0)
        Assert.Equal({2D, 1.5D, 1D, 4D, 1D}, h.ItemArray.Select(Function(x) CDec(x)).ToArray)
        Assert.Equal("Saege", DorlaVex.C_Data.Table("SELECT KU_NAME FROM JALVEVIA_KKU").Rows(0)(0))
        ' Both stem positions are tied to a list entry.
        Assert.Equal(2, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM JALVEVIA_ESTPRO_POS WHERE ID_HAB IS NOT NULL").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub IMPORTFHP_WithoutAModel_IsRefused()
        Dim file As String = FhpFile()
        ' Without a MODELS row the import is refused with that message.
        ImportFhp(file, Sub(f) Assert.Contains("Zuordnung modelle existiert nicht.", Messages()))
        ' Nothing is imported, and the file stays where it was.
        Assert.Equal(0, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM HAB_KOPF").Rows(0)(0)))
        Assert.True(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub IMPORTFHP_AnUnknownSpecies_IsAssignedInTheModelsForm_ThenTheImportGoesOn()
        ' "KI" has no species row and no mapping, so the import opens the assignment form.
        Dim file As String = FhpFile("KI")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTFHP', 1, 1)")
        ' Stages run "" → refused → model → save → saved; each one moves when the assignment or
        ' models form turns up in that state.
        Dim stage As String = "", shown As String = "", refused As String = "", listed As String = ""
        ImportFhp(file, Sub(f)
                            ' The missing species was reported before the assignment form opened.
                            Assert.Contains("FE-IE-02", shown)
                            Assert.Equal("saved", stage)
                            ' The first click on bbiModelle, made with no species chosen, was
                            ' refused with FE-GL-10.
                            Assert.Contains("FE-GL-10", refused)
                            Dim fi = Application.OpenForms.OfType(Of Global.ObneZo.F_Import_JALVEVIA)().Single()
                            LogistikJobsTests.Click(fi, "bbiImport") ' again, with the species assigned
                            Assert.Contains("In-GL-23", Messages())
                        End Sub,
                  Sub(d)
                      ' First sight of the assignment form: keep the code it lists and the log so
                      ' far, then click with the species still empty.
                      If TypeOf d Is Global.ObneZo.F_Imp_Zuord_JALVEVIA AndAlso stage = "" Then
                          listed = LogistikJobsTests.M(d, "gvHA").GetRowCellValue(0, "HA").ToString
                          shown = Messages()
                          stage = "refused" : Later(d, "bbiModelle") ' the code without its species
                      ElseIf TypeOf d Is Global.ObneZo.F_Imp_Zuord_JALVEVIA AndAlso stage = "refused" Then
                          refused = Messages()
                          ' The species picked in the code's row by its short name typed into the list.
                          LogistikJobsTests.TypeInCell(LogistikJobsTests.M(d, "gvHA"), 0, "ID_T_HOLZART", DorlaVex.C_Data.Table("SELECT KURZ FROM T_HOLZART WHERE ID = 1").Rows(0)(0).ToString)
                          ' The same button, now with the species set, opens the models form.
                          stage = "model" : Later(d, "bbiModelle")
                      ElseIf TypeOf d Is CalneRio.F_ModelsDX AndAlso stage = "model" Then
                          ' On the tick after it appears, the models form is saved.
                          stage = "save" : Later(d, "bbiSpeichern")
                      ElseIf TypeOf d Is CalneRio.F_ModelsDX AndAlso stage = "save" Then
                          ' The form is still open after saving; closing it marks the stage done.
                          stage = "saved" : d.Close()
                      ElseIf TypeOf d Is Global.ObneZo.F_Imp_Zuord_JALVEVIA AndAlso stage = "saved" Then
                          ' The assignment form is then closed, and control returns to the import
                          ' form.
                          d.Close()
                      End If
                  End Sub)
        ' The assignment form listed the file's code "KI".
        Assert.Equal("KI", listed)
        ' The saved mapping ties "KI" to species 1.
        Assert.Equal("1", DorlaVex.C_Data.Table("SELECT ID_T_HOLZART FROM MODELS_IMP_T_HOZART WHERE HA = N'KI'").Rows(0)(0).ToString)
        ' After the second Import both stems are in list 1, with species 1.
        Assert.Equal({2L, 1L}, DorlaVex.C_Data.Table("SELECT SUM(STK), MIN(ID_T_HOLZART) FROM HAB WHERE ID_HAB_KOPF = 1").Rows(0).ItemArray.Select(Function(x) CLng(x)).ToArray)
    End Sub

    <Fact>
    Public Sub IMPORTFHP_ACaptureTypeNotSet_IsSetInTheSettingsForm_ThenTheImportGoesOn()
        Dim file As String = FhpFile()
        ' Clears the only capture type's saw-import flag, so the import finds none and opens its
        ' settings form.
        DorlaVex.C_Data.ExecuteSQL("UPDATE T_ERFASSUNGSART SET IMP_JALVEVIA_SAEGE = 0")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTFHP', 1, 1)")
        Dim stage As String = "", shown As String = "", refused As String = ""
        ImportFhp(file, Sub(f)
                            Assert.Contains("Bitte setzen Einstellungen.", shown)
                            Assert.Equal("saved", stage)
                            Dim fi = Application.OpenForms.OfType(Of Global.ObneZo.F_Import_JALVEVIA)().Single()
                            LogistikJobsTests.Click(fi, "bbiImport")
                            Assert.Contains("In-GL-23", Messages())
                        End Sub,
                  Sub(d)
                      ' Only the settings form is handled; any other modal form is left to its own
                      ' code.
                      If TypeOf d IsNot Global.ObneZo.F_Import_Tbl_JALVEVIA Then Exit Sub
                      Dim capture = CType(LogistikJobsTests.M(d, "uchErfassungsart"), ObraBex.ucHelp)
                      If stage = "" Then
                          shown = Messages()
                          ' Saving with the capture type still empty.
                          stage = "refused" : Later(d, "bbiSpeichern") ' opened in its edit mode, the capture type empty
                      ElseIf stage = "refused" Then
                          refused = Messages()
                          ' Sets the picker to the seeded capture type, ID 1, with its short and
                          ' long text.
                          capture.ValueID = "1" : capture.Value = "W" : capture.ValueLong = "Werk"
                          stage = "save" : Later(d, "bbiSpeichern")
                      ElseIf stage = "save" Then
                          ' The save left the form open; closing it hands control back to the
                          ' import form.
                          stage = "saved" : d.Close()
                      End If
                  End Sub)
        ' The first save, with the capture type empty, was refused.
        Assert.Contains("FE-GL-49", refused) ' a mandatory field left empty
        ' The second save set the flag again on capture type 1.
        Assert.True(CBool(DorlaVex.C_Data.Table("SELECT IMP_JALVEVIA_SAEGE FROM T_ERFASSUNGSART WHERE ID = 1").Rows(0)(0)))
        ' Both stems arrived after the repeated Import.
        Assert.Equal(2, CInt(DorlaVex.C_Data.Table("SELECT SUM(STK) FROM HAB WHERE ID_HAB_KOPF = 1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub IMPORTFHP_AListOfThatNameExists_IsReplacedOnYes()
        Dim file As String = FhpFile()
        ' Saved now because the first import removes the file.
        Dim text As String = System.IO.File.ReadAllText(file)
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTFHP', 1, 1)")
        ImportFhp(file, Sub(f) Assert.Contains("In-GL-23", Messages()))
        ' Rewritten so the same list name, F-9, is read in again.
        System.IO.File.WriteAllText(file, text) ' the same delivery once more
        ImportFhp(file, Sub(f)
                            Dim shown = Messages()
                            Assert.Contains("Liste F-9 existiert bereits", shown)
                            Assert.Contains("In-GL-23", shown)
                        End Sub,
                  Sub(d)
                      ' Answering the delete dialog with yes deletes the existing list.
                      If TypeOf d Is Global.ObneZo.F_DeleteExtended Then CType(LogistikJobsTests.M(d, "sbYes"), Button).PerformClick() ' the old list deleted
                  End Sub)
        ' List 1 is gone; the new import made list 2.
        Assert.Equal("2:F-9", String.Join("|", DorlaVex.C_Data.Table("SELECT ID, NAME FROM HAB_KOPF").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & r(1).ToString)))
        Assert.Equal("2:2", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_HAB_KOPF, STK FROM HAB").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & CInt(r(1)).ToString))) ' the old list's stems deleted with it
    End Sub

    <Fact>
    Public Sub IMPORTFHP_AListOfThatNameExists_IsAddedToOnNo_AndSkippedOnCancel()
        Dim file As String = FhpFile()
        Dim text As String = System.IO.File.ReadAllText(file)
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTFHP', 1, 1)")
        ImportFhp(file, Sub(f) Assert.Contains("In-GL-23", Messages()))
        System.IO.File.WriteAllText(file, text)
        ' Cancel: nothing imported and no In-GL-23 logged, and the file stays for the next run.
        ImportFhp(file, Sub(f) Assert.DoesNotContain("In-GL-23", Messages()), pAnswer:="Cancel")
        Assert.True(IO.File.Exists(file))
        ' No: the delivery is added to list 1. Two entries of 2 stems each, both under list 1,
        ' give "1:2|1:2".
        ImportFhp(file, Sub(f) Assert.Contains("In-GL-23", Messages()), pAnswer:="No") ' added to the list that is there
        Assert.Equal("1:F-9", String.Join("|", DorlaVex.C_Data.Table("SELECT ID, NAME FROM HAB_KOPF").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & r(1).ToString)))
        Assert.Equal("1:2|1:2", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_HAB_KOPF, STK FROM HAB").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & CInt(r(1)).ToString)))
    End Sub

    <Fact>
    Public Sub IMPORTFHP_AddedToAListWithTheLotsNineAndTen_GoesIntoTheNewLotEleven()
        Dim file As String = FhpFile()
        Dim text As String = System.IO.File.ReadAllText(file)
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTFHP', 1, 1)")
        ImportFhp(file, Sub(f) Assert.Contains("In-GL-23", Messages()))
        ' Lots 9 and 10 are added to list 1 after its first import.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_LOS_KOPF (ID_HAB_KOPF, LOSNR) VALUES (1, N'9')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_LOS_KOPF (ID_HAB_KOPF, LOSNR) VALUES (1, N'10')")
        System.IO.File.WriteAllText(file, text)
        ' The same delivery is added to list 1 again.
        ImportFhp(file, Sub(f) Assert.Contains("In-GL-23", Messages()), pAnswer:="No") ' added to the list that is there
        ' The first entry keeps lot "1" from the first import, and the added one gets "11", one
        ' above 10. Taken as text, "9" would be the highest.
        Assert.Equal("1|11", String.Join("|", DorlaVex.C_Data.Table("SELECT HAB_LOS_KOPF.LOSNR FROM HAB INNER JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF ORDER BY HAB.ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub IMPORTFHP_ALockedListOfThatName_IsRefused()
        Dim file As String = FhpFile()
        Dim text As String = System.IO.File.ReadAllText(file)
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTFHP', 1, 1)")
        ImportFhp(file, Sub(f) Assert.Contains("In-GL-23", Messages()))
        ' Locks list 1 through its definition row's DATUM_GESPERRT.
        DorlaVex.C_Data.ExecuteSQL("UPDATE HAB_KOPF_DEF SET DATUM_GESPERRT = GETDATE() WHERE ID_HAB_KOPF = 1")
        System.IO.File.WriteAllText(file, text)
        ' The last line of the log, with its trailing "$" trimmed, must be exactly the refusal
        ' text.
        ImportFhp(file, Sub(f) Assert.Equal("Liste F-9 existiert bereits In der Datenbank.", Messages().Split({vbLf}, StringSplitOptions.None).Last().TrimEnd("$"c)))
        ' A refused import leaves the file in place and list 1's single entry of 2 stems
        ' unchanged.
        Assert.True(IO.File.Exists(file))
        Assert.Equal("1:2", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_HAB_KOPF, STK FROM HAB").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & CInt(r(1)).ToString)))
    End Sub

    <Fact>
    Public Sub IMPORTFHP_AnIndustrialFile_ImportsItsPositionWithItsAssortment()
        ' An industrial file: one delivery (head, customer, carrier, totals with its assortment SH) with one position (species,
        ' quantity in fm); the unit's capture type and factor, the model's assortment rows for the species (2) and for SH (1).
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')")
        ' A capture type of type SUMMEN. The unit below points to it (ID 1) for the industrial
        ' import.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ERFASSUNGSART (KURZ, LANG, TYP, UNZULASSIG) VALUES (N'W', N'Werk', N'SUMMEN', 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, FM, MWH, TRANSP, HOLZ, IMP_JALVEVIA_IND_ID_T_ERFASSUNGSART) VALUES (N'fm', N'Festmeter', 1, 0, 0, 1, 1)")
        ' Conversion factor 1 for the fm unit.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_UFAKT (ID_T_ME, UFAKT, ORDNUNG) VALUES (1, 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HABART (KURZ, LANG, IMP_JALVEVIA_WERKS) VALUES (N'W', N'Werksvermessung', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTFHP', 1, 1)")
        ' Two assortment rows for FI: one with no assortment code (sort 2) and one for SH (sort
        ' 1). The delivery's SH total is expected to choose sort 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HOLZSORTE_IND (ID_MODELS, HA, HS, ID_T_HOLZSORTE) VALUES (1, N'FI', N'', 2)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HOLZSORTE_IND (ID_MODELS, HA, HS, ID_T_HOLZSORTE) VALUES (1, N'FI', N'SH', 1)")
        Dim file As String = Path.Combine(_dir, "PFAD_JALVEVIA", "I1.xml")
        ' The version marks an industrial file. The position gives 12.5 in fm, and the totals name
        ' the assortment SH.
        System.IO.File.WriteAllText(file, "<FHP><DN><VERSION_ID>FHPDATIND 1.0</VERSION_ID></DN><DS><VPRO>" &
            "<KA><KU_UID>ATU2</KU_UID><UA_ID>3</UA_ID><FUHR_ID>I-4</FUHR_ID><MESS_DAT>05.05.2026</MESS_DAT></KA>" &
            "<KKU><KU_NAME>Werk</KU_NAME></KKU><KFR><FR_NAME>Fuhr</FR_NAME></KFR><VGES><HOLZ_SORTIMENT>SH</HOLZ_SORTIMENT></VGES>" &
            "<VDETAIL><POS_ID>1</POS_ID><HA_ID>FI</HA_ID><POS_VERR_MENGE>12.5</POS_VERR_MENGE><EH_POS_VERR_MENGE>fm</EH_POS_VERR_MENGE></VDETAIL>" &
            "</VPRO></DS></FHP>")
        InMain(Sub(f)
                   ImportJobsTests.FocusNode(f, "IMPORTFHP")
                   ImportJobsTests.ReadIn(f, file)
                   Dim fi = Application.OpenForms.OfType(Of Global.ObneZo.F_Import_JALVEVIA)().Single()
                   LogistikJobsTests.Click(fi, "bbiImport")
                   Assert.Contains("In-GL-23", Messages())
                   fi.Dispose()
               End Sub)
        Dim h = DorlaVex.C_Data.Table("SELECT NUMMER, MENGE, ID_T_ME, ID_T_ERFASSUNGSART, ID_T_HOLZSORTE FROM HAB WHERE ID_HAB_KOPF = 1").Rows.Cast(Of DataRow).Single()
        ' POS_ID becomes NUMMER. Invariant culture makes 12.5 print with a dot whatever the test
        ' machine's culture. The unit, capture type and sort are all 1.
        Assert.Equal({"1", "12.5", "1", "1", "1"}, {h(0).ToString, CDec(h(1)).ToString(Globalization.CultureInfo.InvariantCulture), h(2).ToString, h(3).ToString, h(4).ToString})
        ' The customer is stored in the industrial table, JALVEVIA_KKU_IND.
        Assert.Equal("Werk", DorlaVex.C_Data.Table("SELECT KU_NAME FROM JALVEVIA_KKU_IND").Rows(0)(0))
    End Sub

End Class
