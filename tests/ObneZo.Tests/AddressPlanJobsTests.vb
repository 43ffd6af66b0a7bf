' Drives the planning and address nodes of the main window end to end. Each test seeds rows with
' DorlaVex.C_Data.ExecuteSQL, then inside InMainWindow focuses a tree node or opens a form and
' reaches private controls by reflection. It collects what grids list, what print previews hold
' and what messages were shown, then asserts on those and on the rows left in the database. Forms
' shown modally block the code that opened them, so Windows Forms timers (from Previews here, or
' from AdrEditOfficeCalendarJobsTests.WithSteps) poll Application.OpenForms and act from inside
' the modal loop. Tests that print set ObtaTro.C_RepSharedData.SetConnectionString first.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Addresses and planning: the employees' overview, the planning
''' nodes' lists, the recorder's protocol read in under another number, the crew schedule's
''' and the WFP import's refusals and a stock booking changed, as the main window opens them, behind the licence
''' check, on rows and files the tests make.
''' </summary>
Public Class AddressPlanJobsTests
    Inherits MainWindowTest

    ''' <summary>
    ''' RunClassConstructor runs ZenroRaTests' shared constructor now if it has not run yet in this
    ''' process, so what it sets up exists even when no ZenroRaTests test ran before these.
    ''' </summary>
    Public Sub New()
        MyBase.New("adr-plan-jobs-")
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the maps' entry assembly
    End Sub

    ''' <summary>A timer, started, that takes the text of each print preview shown and closes it.</summary>
    Friend Shared Function Previews(pPrinted As List(Of String)) As Timer
        ' The timer ticks on the UI thread's message loop, which a modal preview keeps running, so
        ' every 200 ms it can see a preview that is blocking the code that showed it. It keeps
        ' running after a capture, so several previews in a row are each recorded in the order
        ' shown; the caller owns it and must dispose it to stop it.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' Only a visible preview is taken; with none open, the tick does
                               ' nothing.
                               Dim p = Application.OpenForms.OfType(Of CylaRa.F_R_PrintRibb)().FirstOrDefault(Function(x) x.Visible)
                               If p Is Nothing Then Exit Sub
                               ' The lines are joined with a line feed, so a test checks one
                               ' string per preview with Contains.
                               pPrinted.Add(String.Join(vbLf, p.Report.DocumentLines))
                               p.Close()
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub EmployeeOverview_TheNodeListsTheMonthsHours_AndItsReportPrintsThem()
        Dim today = Date.Today
        For Each s In {"INSERT INTO ADR (KURZ, NUMMER, NAME, UNZULASSIG) VALUES (N'HUBER', N'501', N'Huber', 0)",
                       "INSERT INTO ADR (KURZ, NUMMER, NAME, UNZULASSIG) VALUES (N'MAIER', N'502', N'Maier', 0)",
                       "INSERT INTO AUFTRAG_KOPF (NUMMER, NAME) VALUES (N'A-1', N'Pflege')"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        ' Huber's hours of this month; Maier's of the month before are not in the overview.
        Dim first = New Date(today.Year, today.Month, 1)
        ' Each tuple is (address ID, booking date, hours). Address 1 books 7.5 today and 2 on the
        ' first of the month, 9.5 within this month even when today is the first. Address 2's 8
        ' hours fall on the last day of the previous month and must not appear.
        For Each z In {Tuple.Create(1, today, "7.5"), Tuple.Create(1, first, "2"), Tuple.Create(2, first.AddDays(-1), "8")}
            ' The hours go into the SQL as literals with a dot as decimal separator, while the
            ' date is bound as a parameter so its format does not depend on the culture.
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO ZEIT_ERFASSUNG (ID_ADR_ARB, DATUM_BUCHUNG, MENGE, ID_AUFTRAG_KOPF, ID_ACL) VALUES (" & z.Item1 & ", @D, " & z.Item3 & ", 1, 1)",
                                       {DorlaVex.C_Data.ParBindDate("D", z.Item2)})
        Next
        ' The report reads through ObtaTro.C_RepSharedData, so it is given this test's connection
        ' string before anything prints.
        ObtaTro.C_RepSharedData.SetConnectionString = _connStr
        Dim listed As New List(Of String), printed As New List(Of String)
        ' Declared outside the lambda so the Finally can dispose it; it stays Nothing if the
        ' lambda failed before starting it, hence the null-conditional call.
        Dim preview As Timer = Nothing
        Try
            Dim failures = InMainWindow(Function(f)
                                            ImportJobsTests.FocusNode(f, "MITARBEIT_UBERSICHT")
                                            Dim gv = CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView)
                                            For i = 0 To gv.DataRowCount - 1
                                                ' The hours are formatted with the invariant
                                                ' culture, so the expected "9.5" holds whatever the
                                                ' current culture's decimal separator is.
                                                listed.Add(gv.GetRowCellValue(i, "NAME").ToString & " " & CDec(gv.GetRowCellValue(i, "STUNDEN")).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
                                            Next
                                            Dim items = CType(LogistikJobsTests.M(f, "pmDxReport"), DevExpress.XtraBars.PopupMenu).ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Select(Function(l) l.Item)
                                            ' The capturing timer is started before the click: the
                                            ' report item shows its preview modally, and
                                            ' PerformClick would not return until something closes
                                            ' it.
                                            preview = Previews(printed)
                                            ' First throws when the menu has no item named
                                            ' ARBEIT01, which fails the test.
                                            items.First(Function(i) i.Name = "ARBEIT01").PerformClick()
                                            Return New List(Of String)
                                        End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Finally
            preview?.Dispose()
        End Try
        Assert.Equal({"Huber 9.5"}, listed)
        Dim text = String.Join(vbLf, printed)
        ' Here the current culture's format of 9.5 is searched, because the printed text is
        ' checked as the report formatted it, unlike the grid value above.
        Assert.True(text.Contains("Huber") AndAlso text.Contains(9.5D.ToString()) AndAlso Not text.Contains("Maier"), text)
    End Sub

    <Fact>
    Public Sub PlanningNodes_EachListsTheRecordsOfItsForm()
        ' One row for each node's table, each the first in its table, so every node checked below
        ' is expected to list exactly ID 1; the store rows come with the area and group rows they
        ' refer to.
        For Each s In {"INSERT INTO ADR (KURZ, NUMMER, KURZBEZEICHNUNG, UNZULASSIG, ID_ACL) VALUES (N'HUBER', N'501', N'Huber', 0, 1)",
                       "INSERT INTO AUFTRAG_KOPF (NUMMER, NAME, ZEITERFASSUNG, ID_ACL) VALUES (N'A-1', N'Pflege', 1, 1)",
                       "INSERT INTO ZEIT_ERFASSUNG (ID_ADR_ARB, ID_AUFTRAG_KOPF, MENGE, ID_ACL) VALUES (1, 1, 7.5, 1)",
                       "INSERT INTO FOERDER_KOPF (NUMMER, ID_ADR_WB, ID_ACL_ORG, ID_ACL) VALUES (N'F-1', 1, 1, 1)",
                       "INSERT INTO STEH_PROTOKOLL_KOPF (NUMMER, ID_ACL) VALUES (N'S-1', 1)",
                       "INSERT INTO T_HOLZLAGERBEREICH (KURZ, UNZULASSIG) VALUES (N'Nord', 0)",
                       "INSERT INTO T_HOLZLAGERGRUPPE (KURZ, ID_T_HOLZLAGERBEREICH, UNZULASSIG) VALUES (N'Polterplatz', 1, 0)",
                       "INSERT INTO HOLZLAGER (ID_T_HOLZLAGERGRUPPE, NUMMER) VALUES (1, N'HL-1')",
                       "INSERT INTO T_LAGERBEREICH (KURZ, UNZULASSIG) VALUES (N'Werk', 0)",
                       "INSERT INTO T_LAGERGRUPPE (KURZ, ID_T_LAGERBEREICH, UNZULASSIG) VALUES (N'Halle', 1, 0)",
                       "INSERT INTO T_LAGER (KURZ, ID_T_LAGERGRUPPE, UNZULASSIG) VALUES (N'Hof', 1, 0)",
                       "INSERT INTO LAGERBUCHUNG (ID_T_LAGER, MENGE_ZUGANG) VALUES (1, 10)",
                       "INSERT INTO EUDR_KOPF (NAME, ID_T_OPERATOR_TYPE, ID_ACL, ID_ACL_ORG) VALUES (N'EUDR-2026-1', 1, 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        ' The booking's date is set afterwards to today through a bound date parameter, since the
        ' insert above left it unset.
        DorlaVex.C_Data.ExecuteSQL("UPDATE ZEIT_ERFASSUNG SET DATUM_BUCHUNG = @D", {DorlaVex.C_Data.ParBindDate("D", Date.Today)})
        Dim listed As New List(Of String)
        Dim failures = InMainWindow(Function(f)
                                        ' The same gvMain view is read after each node is focused,
                                        ' so it is fetched once.
                                        Dim gv = CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView)
                                        For Each n In {"AUFTRAGE", "ZEITERFASSUNG", "LEIST_FOERDER", "STEH", "HOLZLAGER_GRUPPE1", "LAGER_GRUPPE1", "EUDR"}
                                            ImportJobsTests.FocusNode(f, n)
                                            ' Each entry is the node key and the comma-joined IDs
                                            ' of its rows; "AUFTRAGE 1" means exactly one row,
                                            ' with ID 1.
                                            listed.Add(n & " " & String.Join(",", Enumerable.Range(0, gv.DataRowCount).Select(Function(i) gv.GetRowCellValue(i, "ID").ToString)))
                                        Next
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Dim shown = Messages()
        Assert.False(shown.Contains("FE-"), shown) ' (the main window's closing asks SI-GL-04)
        Assert.Equal({"AUFTRAGE 1", "ZEITERFASSUNG 1", "LEIST_FOERDER 1", "STEH 1", "HOLZLAGER_GRUPPE1 1", "LAGER_GRUPPE1 1", "EUDR 1"}, listed)
    End Sub

    <Fact>
    Public Sub STEH_TheProtocolAndItsDiameterStages_PrintTheLinesParcelsCalamityAndUseKind()
        ' The region, wood type, diameter stage, calamity and use kind rows come first, because
        ' the protocol header and its single line refer to each of them by ID 1.
        For Each s In {"INSERT INTO T_STEH_WUCHSREGION (KURZ, LANG) VALUES (N'M', N'Mittelland')", "INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')",
                       "INSERT INTO T_STEH_BHD_STUFEN (STUFE, BHD) VALUES (N'2', 24)", "INSERT INTO T_KALAMITAET (KURZ, LANG) VALUES (N'K', N'Käfer')",
                       "INSERT INTO T_NA (KURZ, LANG) VALUES (N'ZN', N'Zwangsnutzung')", "INSERT INTO STEH_PROTOKOLL_KOPF (NUMMER, ID_ACL, ID_T_STEH_WUCHSREGION, KORR_FAKTOR) VALUES (N'S-1', 1, 1, 1)",
                       "INSERT INTO STEH_PROTOKOLL (ID_STEH_PROTOKOLL_KOPF, ID_T_HOLZART, ID_T_STEH_BHD_STUFEN, STUCK, KUBATUR, ID_T_NA, ID_T_KALAMITAET, PARZELLE) VALUES (1, 1, 1, 10, 4.5, 1, 1, N'112')"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        ObtaTro.C_RepSharedData.SetConnectionString = _connStr
        Dim printed As New List(Of String)
        Using preview = Previews(printed)
            Dim failures = InMainWindow(Function(f)
                                            ' The protocol with ID 1 is opened for editing from
                                            ' the STEH node; Single then fails unless exactly one
                                            ' protocol form is open.
                                            Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, "STEH", 1, False)
                                            Dim w = Application.OpenForms.OfType(Of Global.ObneZo.F_StehProtokol)().Single()
                                            Try
                                                ' The first two report items are clicked in turn;
                                                ' the running Previews timer records each preview,
                                                ' so printed(0) holds the first report and
                                                ' printed(1) the second.
                                                For Each i In CType(LogistikJobsTests.M(w, "pmReport"), DevExpress.XtraBars.PopupMenu).ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Take(2)
                                                    i.Item.PerformClick()
                                                Next
                                            Finally
                                                w.Close()
                                                w.Dispose()
                                            End Try
                                            Return New List(Of String)
                                        End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        End Using
        Assert.Equal(2, printed.Count)
        ' The first report must carry the use kind, calamity, parcel and region texts of the
        ' seeded rows.
        Assert.True({"Zwangsnutzung", "Käfer", "112", "Mittelland"}.All(Function(t) printed(0).Contains(t)), printed(0))
        ' The second must carry the wood type and the volume of 4.5, printed with a comma as
        ' decimal separator.
        Assert.True(printed(1).Contains("FI") AndAlso printed(1).Contains("4,5"), printed(1))
    End Sub

    <Fact>
    Public Sub STEHIMPAPR_ANumberInUse_IsReadInUnderAnother_ATakenOneRefused()
        ' Protocol numbers P1 and P2 are both taken, so a file naming P1 collides, and P3 is the
        ' first free number after them.
        For Each s In {"INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')", "INSERT INTO T_STEH_BHD_STUFEN (BHD, STUFE) VALUES (N'30', N'3')",
                       "INSERT INTO STEH_PROTOKOLL_KOPF (NUMMER, ID_ACL) VALUES (N'P1', 1), (N'P2', 1)"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        ' The file is named after P1 in the test directory's PFAD_STEH folder and holds three
        ' CRLF-separated records. Its 1A record names protocol P1 and is padded with sixteen empty
        ' quoted fields.
        IO.File.WriteAllText(Path.Combine(_dir, "PFAD_STEH", "P1.WFP"), String.Join(vbCrLf, {"""0A"",""WR1"",""FI"",""7""",
                             """1A"",""P1"",1,""2026-05-04"",""WR1""" & String.Concat(Enumerable.Repeat(",""""", 16)), """1B"",""FI"",30,0,5,2.5,"""","""",""A1"""}))
        Dim shown As New List(Of String)
        ' This timer answers the F_Steh_Imp number dialog that the import shows modally. It stops
        ' on the first visible dialog so it acts only once, even though the dialog keeps the
        ' message loop, and with it the timer, running.
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    Dim d = Application.OpenForms.OfType(Of Global.ObneZo.F_Steh_Imp)().FirstOrDefault(Function(w) w.Visible)
                                    If d Is Nothing Then Exit Sub
                                    answer.Stop()
                                    ' P2 is tried first and must be refused as taken, leaving the
                                    ' dialog open; P3 is free and must pass with no message. The
                                    ' messages after each click are kept in order.
                                    For Each n In {"P2", "P3"}
                                        LogistikJobsTests.M(d, "uctNummer").Value = n
                                        CType(LogistikJobsTests.M(d, "sbOK"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                                        shown.Add(Messages())
                                    Next
                                    If d.Visible Then d.Close() ' both refused: closed, not left waiting
                                End Sub
        Try
            answer.Start()
            Dim failures = InMainWindow(Function(f)
                                            ImportJobsTests.FocusNode(f, "STEHIMPAPR")
                                            Return New List(Of String)
                                        End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Finally
            answer.Dispose()
        End Try
        ' Exactly two readings: the first holds the number-exists message, the second is empty.
        Assert.True(shown.Count = 2 AndAlso shown(0).Contains("Die Protokollnummer existiert bereits!") AndAlso shown(1) = "", String.Join("|", shown))
        ' Headers 1 and 2 are P1 and P2, so the line read in must belong to a new header 3.
        Assert.Equal(3L, CLng(DorlaVex.C_Data.Table("SELECT ID_STEH_PROTOKOLL_KOPF FROM STEH_PROTOKOLL").Rows(0)(0)))
        Assert.Equal("P3", DorlaVex.C_Data.Table("SELECT NUMMER FROM STEH_PROTOKOLL_KOPF WHERE ID = 3").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub TERMINPLAN_AClosedOrderDroppedOnAWorkersDay_IsRefused()
        ' The order carries a closing date, and the employee a wage group starting earlier, so the
        ' drop concerns a closed order on a day the employee has a wage group.
        For Each s In {"INSERT INTO ADR (KURZ, NUMMER, KURZBEZEICHNUNG, UNZULASSIG) VALUES (N'HUBER', N'501', N'Huber', 0)",
                       "INSERT INTO ADR_ARB_LOHN_LOHNGRUPPE (ID_ADR, DATUM_VON) VALUES (1, '2020-01-01')",
                       "INSERT INTO AUFTRAG_KOPF (NUMMER, NAME, DATUM_ABSCHLIESEN) VALUES (N'A-1', N'Pflege', '2026-01-05')"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        ' Starts True so that the assertion below also fails when the step never ran.
        Dim taken As Boolean = True
        Dim failures = InMainWindow(Function(f)
                                        AdrEditOfficeCalendarJobsTests.WithSteps(Sub() Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(f, "TERMINPLAN", False),
                                            AdrEditOfficeCalendarJobsTests.StepOn(Of Global.ObneZo.F_Terminplan)(Sub(w)
                                                                                                   ' Edit mode is entered before the drop, as a user
                                                                                                   ' would before planning.
                                                                                                   LogistikJobsTests.Click(w, "bbiBearbeiten")
                                                                                                   ' HandleTerminPlanAdd is private and reached by
                                                                                                   ' reflection with a PlanItem(1, 1) and today's date;
                                                                                                   ' its Boolean result says whether the planning was
                                                                                                   ' taken.
                                                                                                   taken = CBool(w.GetType().GetMethod("HandleTerminPlanAdd", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(w, {New Global.ObneZo.PlanItem(1, 1), Date.Today}))
                                                                                                   ' Saving afterwards shows that nothing refused was
                                                                                                   ' kept: TERMIN_PLAN must stay empty.
                                                                                                   LogistikJobsTests.Click(w, "bbiSpeichern")
                                                                                                   w.Close()
                                                                                               End Sub))
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.False(taken)
        Assert.Equal(0L, CLng(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM TERMIN_PLAN").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub IMPORTWFP_ATargetListNameOverFiftyCharacters_IsRefused()
        ' A wood type, a unit and a MODELS row for IMPORT_IMPORTWFP owned by user 1 are seeded for
        ' the import form.
        For Each s In {"INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')", "INSERT INTO T_ME (KURZ, LANG, FM, RM, MWH, TRANSP) VALUES (N'fm', N'Festmeter', 1, 0, 0, 0)",
                       "INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTWFP', 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        Dim file As String = Path.Combine(_dir, "PFAD_WFP", "W1.WFP")
        ' One 1A header record for W1 and one 0A line record with wood type FI, written into the
        ' PFAD_WFP folder.
        IO.File.WriteAllText(file, String.Join(vbCrLf, {"""1A"",""W1"",""04.05.2026""", """0A"","""",""1"",""FI"","""","""","""","""","""","""","""","""",""3"",""2.5"""}))
        Dim shown As String = ""
        Dim failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "IMPORTWFP")
                                        ImportJobsTests.ReadIn(f, file)
                                        Dim fi = Application.OpenForms.OfType(Of Global.ObneZo.F_Import_WFP)().Single()
                                        Try
                                            ' The target list name in row 0 of the import grid is
                                            ' set to 51 characters, one more than fifty.
                                            LogistikJobsTests.TypeInCell(CType(LogistikJobsTests.M(fi, "gvImpFile"), DevExpress.XtraGrid.Views.Grid.GridView), 0, "ZIEL", New String("W"c, 51))
                                            LogistikJobsTests.Click(fi, "bbiImport")
                                            ' DoEvents lets messages queued by the import run
                                            ' before they are read.
                                            Application.DoEvents()
                                            shown = Messages()
                                        Finally
                                            ' Disposed in Finally so the import form is not left
                                            ' open when a step throws.
                                            fi.Dispose()
                                        End Try
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.True(shown.Contains("FE-GL-35"), shown)
        ' A refusal means no HAB_KOPF header was written and the file is still in place.
        Assert.Equal(0L, CLng(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM HAB_KOPF").Rows(0)(0)))
        Assert.True(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub LAGER_GRUPPE_AStockBookingOpenedFromItsStore_Changed()
        ' Stores 1 and 2 are seeded. Booking 1 receives 10 into store 1. Under header 1 of store
        ' 2, booking 2 receives 4 into store 2 and booking 3 issues 4 from store 1.
        ' LAGERBUCHUNG_VON_ZU links 3 to 2 as one transfer.
        For Each s In {"INSERT INTO T_LAGERBEREICH (KURZ, UNZULASSIG) VALUES (N'Werk', 0)",
                       "INSERT INTO T_LAGERGRUPPE (KURZ, ID_T_LAGERBEREICH, UNZULASSIG) VALUES (N'Halle', 1, 0)",
                       "INSERT INTO T_ME (KURZ) VALUES (N'fm')",
                       "INSERT INTO T_LAGER (KURZ, ID_T_ME, ID_T_LAGERGRUPPE, UNZULASSIG) VALUES (N'Quelle', 1, 1, 0), (N'Ziel', 1, 1, 0)",
                       "INSERT INTO WARENKATALOG (KURZ) VALUES (N'Fichte')",
                       "INSERT INTO TSP_LAGER_ARTIKEL (ID_T_LAGER, ID_WARENKATALOG) VALUES (2, 1)",
                       "INSERT INTO LAGERBUCHUNG_KOPF (ID_T_LAGER, ID_ACL) VALUES (2, 1)",
                       "INSERT INTO LAGERBUCHUNG (ID_T_LAGER, ID_T_WARENKATALOG_ZUGANG, MENGE_ZUGANG, PREIS_EINH_ZUGANG, DATUM_BUCHUNG) VALUES (1, 1, 10, 5, '2026-01-02')",
                       "INSERT INTO LAGERBUCHUNG (ID_LAGERBUCHUNG_KOPF, ID_T_LAGER, ID_T_WARENKATALOG_ZUGANG, MENGE_ZUGANG, PREIS_EINH_ZUGANG, DATUM_BUCHUNG) VALUES (1, 2, 1, 4, 5, '2026-01-05')",
                       "INSERT INTO LAGERBUCHUNG (ID_LAGERBUCHUNG_KOPF, ID_T_LAGER, ID_T_WARENKATALOG_ABGANG, MENGE_ABGANG, PREIS_EINH_ABGANG, DATUM_BUCHUNG) VALUES (1, 1, 1, 4, 5, '2026-01-05')",
                       "INSERT INTO LAGERBUCHUNG_VON_ZU (ID_LAGERBUCHUNG_VON, ID_LAGERBUCHUNG_ZU) VALUES (3, 2)"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        ' Focuses the first row of the named grid, runs the form's private OpenRowClick as a row
        ' click would, and closes the form once that call returns.
        Dim open = Sub(w As Form, pGrid As String)
                       CType(LogistikJobsTests.M(w, pGrid), DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = 0
                       w.GetType().GetMethod("OpenRowClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(w, Nothing)
                       w.Close()
                   End Sub
        Dim failures = InMainWindow(Function(f)
                                        ' Three steps, each on its own timer. The store form of
                                        ' store 2 opens the booking header from its receipts grid.
                                        ' The header opens the booking from its grid, and there
                                        ' the quantity is changed and saved.
                                        AdrEditOfficeCalendarJobsTests.WithSteps(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, "LAGER_GRUPPE1", 2, False),
                                            AdrEditOfficeCalendarJobsTests.StepOn(Of Global.ObneZo.F_Lager)(Sub(w)
                                                                                         LogistikJobsTests.M(w, "beiBuchungen").EditValue = New Date(2026, 1, 1) ' the bookings since
                                                                                         open(w, "gvZugang")
                                                                                     End Sub),
                                            AdrEditOfficeCalendarJobsTests.StepOn(Of Global.ObneZo.F_Lager_Kopf)(Sub(w) open(w, "gvLager")),
                                            AdrEditOfficeCalendarJobsTests.StepOn(Of Global.ObneZo.F_Lager_Buchung)(Sub(w)
                                                                                                      CType(LogistikJobsTests.M(w, "gvLager"), DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = 0
                                                                                                      ' bbiBearbeiten puts the booking into edit mode
                                                                                                      ' before the change.
                                                                                                      LogistikJobsTests.Click(w, "bbiBearbeiten")
                                                                                                      Dim menge = LogistikJobsTests.M(w, "ucnMenge1") ' typed in and left, as a user does
                                                                                                      LogistikJobsTests.M(menge, "txtValue").Text = "6"
                                                                                                      menge.GetType().GetMethod("Valid", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(menge, {True})
                                                                                                      LogistikJobsTests.Click(w, "bbiSpeichern")
                                                                                                      w.Close()
                                                                                                  End Sub))
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Dim shown = Messages()
        Assert.False(shown.Contains("FE-"), shown)
        Dim t = DorlaVex.C_Data.Table("SELECT MENGE_ZUGANG, MENGE_ABGANG FROM LAGERBUCHUNG WHERE ID IN (2, 3) ORDER BY ID")
        ' Both halves of the transfer must carry the new 6: the receipt of booking 2 and the issue
        ' of booking 3.
        Assert.Equal({6D, 6D}, {CDec(t.Rows(0)(0)), CDec(t.Rows(1)(1))})
    End Sub

End Class
