' Drives the timber list form, the notices' serial change form and the pile dialogs against a
' freshly created database, then checks the messages raised and the rows left stored. Each test
' seeds rows with SQL, opens a form through InMain with the tree node's Bearbeiten or through
' OnSerialChange, and clicks bar buttons reached through Field by their names. Any dialog the
' program opens in between is answered by a WinForms Timer that polls Application.OpenForms every
' 200 ms. Errors raised inside a form come back as an exception and are rethrown wrapped once the
' form has closed. The constructor points the shared connection, language, user and ini file at
' the test directory, and Dispose restores the ini path.
Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports ObneZo.Tests.HabJobsTests

''' <summary>
''' Timber: stack members deleted from the timber list's entry form, the serial change of notices.
''' </summary>
Public Class HabPileNoticeJobsTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' VB runs field initializers after MyBase.New and before the rest of the constructor body, so
    ''' this holds the ini path as it was before the constructor replaces it; Dispose puts it back.
    ''' </summary>
    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    Public Sub New()
        ' The prefix is handed to the base class, which supplies _connStr and _dir for this test's
        ' database and files.
        MyBase.New("obnezo-habjobs2-")
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr ' as AppMgr does
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.ID_User = 1 ' as the login sets them
        LanviVo.C_SharedData.ID_ACL = 1
        LanviVo.C_SharedData.IniFilePath = Path.Combine(_dir, "ObneZo_ini.xml")
        ' A minimal configuration with an empty appSettings section is written to the test
        ' directory, so the opened ini starts with no stored settings.
        File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        ' The file must exist before it is opened here, which is why it is written first.
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
    End Sub

    Public Overrides Sub Dispose()
        ' The ini path is restored before the base Dispose runs, so the shared setting no longer
        ' points into the test directory once that cleanup has run.
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Joins column 0 of every row with single spaces; a DBNull turns into an empty string, so rows
    ''' 2, NULL, 2 give "2  2", and an empty result gives "".
    ''' </summary>
    Private Shared Function Ids(ByVal pSql As String) As String
        Return String.Join(" ", DorlaVex.C_Data.Table(pSql).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Function

    ''' <summary>List 1 opened with the node's Bearbeiten; on its entries' page entry 1 (the stack head) focused and edited,
    ''' pEdit run on its entry fields (ucHDS), then saved.</summary>
    Private Shared Sub EditStackHead(ByVal pEdit As Action(Of Object))
        ' InMain runs the first lambda against the main window to open list 1 of node HAB, then
        ' runs the second against the opened F_Holz; whatever it hands back is the error raised in
        ' there, or Nothing.
        Dim failure = InMain(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", 1, False),
            Sub(f)
                Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpHabdaten")
                Dim hab = xtc.SelectedTabPage.Controls(0)
                Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(hab, "gvHabdaten")
                ' Row handles run from 0 to DataRowCount - 1; Single throws unless exactly one
                ' grid row has ID 1, so a missing or duplicated entry fails the test here.
                gv.FocusedRowHandle = Enumerable.Range(0, gv.DataRowCount).Single(Function(h) CInt(gv.GetRowCellValue(h, "ID")) = 1)
                ' Edit mode must be on before the entry fields take a value, so the edit is run
                ' only after this click and the save only after the edit.
                Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiBearbeiten").PerformClick()
                pEdit(Field(Of Object)(hab, "ucHDS"))
                Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiSpeichern").PerformClick()
            End Sub)
        ' The inner error is kept as InnerException, so the test report shows where the form
        ' failed.
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
    End Sub

    <Fact>
    Public Sub StackHead_GivenAPlainClass_ItsMembersDeletedWithTheirRows()
        ' Rows 1 and 2 of the class table carry the head-piece and follow-piece flags; row 3 has
        ' neither, which makes it the plain class.
        MasterRows()
        For Each q In {"INSERT INTO T_KLST (ID, KURZ, LANG, IST_KSTUCK, IST_FSTUCK, LDNR) VALUES (1, N'K', N'Kopfstück', 1, 0, 1), (2, N'F', N'Folgestück', 0, 1, 2), (3, N'N', N'Normal', 0, 0, 3)",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART, ID_T_ERFASSUNGSART, ID_T_HOLZSORTE, ID_T_HOLZART, ID_T_GKL, ID_T_KLST, ID_HAB_KLST, LAENGE, DM, MENGE, KUBATUR, ID_T_ME) VALUES (1, N'1', 1, 1, 1, 1, 1, 1, 1, 10, 40, 1.26, 1.26, 1), (1, N'2', 1, 1, 1, 1, 1, 2, 1, 10, 30, 0.71, 0.71, 1), (1, N'3', 1, 1, 1, 1, 1, 2, 1, 10, 25, 0.49, 0.49, 1), (1, N'4', 1, 1, 1, 1, 1, NULL, NULL, 10, 35, 0.96, 0.96, 1)",
                       "INSERT INTO HAB_ZUSATZ (ID_HAB) VALUES (1), (2), (3), (4)",
                       "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS) VALUES (2, 1), (4, 1)"}
            ' Entry 1 is the stack head (class 1, ID_HAB_KLST 1); entries 2 and 3 are follow
            ' pieces of that stack; entry 4 belongs to no stack. Entries 2 and 4 have sales rows.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The stack head 1 changed to the plain class and saved; the user confirms.
        EditStackHead(Sub(hds) Field(Of Object)(hds, "uchKlst").ValueFillByID("3"))
        ' Expected result: entries 2 and 3 are gone with their HAB_ZUSATZ and HAB_RECH_DATA rows,
        ' giving "1 4" and "1 4"; only entry 4's sales row is left, and entry 1 now carries class
        ' 3.
        Assert.Contains("SI-HE-11", Messages())
        Assert.Equal("1 4|1 4|4|3", String.Join("|", Ids("SELECT ID FROM HAB ORDER BY ID"), Ids("SELECT ID_HAB FROM HAB_ZUSATZ ORDER BY ID_HAB"),
                                                  Ids("SELECT ID_HAB FROM HAB_RECH_DATA"), Ids("SELECT ID_T_KLST FROM HAB WHERE ID = 1")))
    End Sub

    <Fact>
    Public Sub StackHead_ItsDiameterEmptied_IsCheckedAsAnEntryWithoutOne()
        ' Only the head-piece and follow-piece classes are seeded; the head, entry 1, has follow
        ' piece 2.
        MasterRows()
        For Each q In {"INSERT INTO T_KLST (ID, KURZ, LANG, IST_KSTUCK, IST_FSTUCK, LDNR) VALUES (1, N'K', N'Kopfstück', 1, 0, 1), (2, N'F', N'Folgestück', 0, 1, 2)",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART, ID_T_ERFASSUNGSART, ID_T_HOLZSORTE, ID_T_HOLZART, ID_T_GKL, ID_T_KLST, ID_HAB_KLST, LAENGE, DM, MENGE, KUBATUR, ID_T_ME) VALUES (1, N'1', 1, 1, 1, 1, 1, 1, 1, 10, 40, 1.26, 1.26, 1), (1, N'2', 1, 1, 1, 1, 1, 2, 1, 10, 30, 0.71, 0.71, 1)",
                       "INSERT INTO HAB_ZUSATZ (ID_HAB) VALUES (1), (2)"}
            ' Both entries are given extra rows, so the save does not fail for want of one before
            ' it reaches the diameter check.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The stack head's diameter emptied and saved: the save goes on to its checks.
        EditStackHead(Sub(hds) Type(Field(Of Object)(hds, "ucnDm"), ""))
        ' Refused as an entry without its volume, as any entry without a diameter is.
        Assert.Contains("FE-GL-10", Messages())
    End Sub

    ''' <summary>Notices 1-3 with an entry each (sold to the outgoing invoices' category), entry 2 invoiced; pStep runs on their serial change, all ticked, as the main window's item opens it.</summary>
    Friend Shared Function OnSerialChange(ByVal pStep As Action(Of Global.ObneZo.F_BM_SerienAnderung)) As Exception
        ' One outgoing-invoice category, two addresses in it and three notices are seeded. Each
        ' notice is linked through BM_HAB to one entry with a sales row, and entry 2 is put on
        ' invoice R-1, which makes notice 2 the invoiced one.
        For Each q In {"INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_AUSGANGSRECHNUNG, IST_RECHNUNG) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 1)",
                       "INSERT INTO ADR (KURZ, NAME, KURZBEZEICHNUNG, ORT, UNZULASSIG) VALUES (N'HN', N'Holz Nord', N'HN', N'Kiel', 0), (N'SS', N'Säge Süd', N'SS', N'Ulm', 0)",
                       "INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1), (2, 1)",
                       "INSERT INTO BM_KOPF (NAME, ID_ACL) VALUES (N'BM-1', 1), (N'BM-2', 1), (N'BM-3', 1)",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, STK, MENGE, KUBATUR) VALUES (1, N'1', 1, 2, 2), (1, N'2', 1, 3, 3), (1, N'3', 1, 4, 4)",
                       "INSERT INTO BM_HAB (ID_HAB, ID_BM_KOPF) VALUES (1, 1), (2, 2), (3, 3)",
                       "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS) VALUES (1, 1), (2, 1), (3, 1)",
                       "INSERT INTO RECH_KOPF (NUMMER, ID_T_KAT_ADRESS) VALUES (N'R-1', 1)",
                       "INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_HAB) VALUES (1, 2)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The step runs inside the form's message loop, so its error is stored here and handed
        ' back instead of being thrown out of Run.
        Dim failure As Exception = Nothing
        Using f As New Global.ObneZo.F_BM_SerienAnderung()
            ' BeginInvoke queues the step until after Shown has finished, so the form is fully
            ' displayed before bbiAlle ticks every notice and pStep runs.
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiAlle").PerformClick()
                        pStep(f)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    ' Close lies outside the Try, so the form is closed whether or not the step
                    ' threw, and the Using block then disposes it.
                    f.Close()
                End Sub))
            ' Notices 1, 2 and 3 are passed as a comma-separated ID list, together with whether
            ' the BM node is read-only for the current rights.
            f.Run(LanviVo.C_Rights.IsNodeReadOnly("BM"), "1,2,3")
        End Using
        Return failure
    End Function

    ''' <summary>A timer that finds pFind in the address search the program opens and chooses the address found.</summary>
    Friend Shared Function AddressChosen(ByVal pFind As String) As Timer
        ' A WinForms Timer ticks on the UI thread and keeps ticking while a modal dialog pumps
        ' messages, which lets it reach the address search while the caller's click is still
        ' waiting.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim s = Application.OpenForms.OfType(Of CalneRio.F_Adresse_Suchen)().FirstOrDefault(Function(x) x.Visible)
                               ' Ticks before the search form is visible do nothing, so the timer
                               ' simply waits for it.
                               If s Is Nothing Then Exit Sub
                               ' Stopping first makes the choice happen once, even if the click
                               ' below leaves another dialog open.
                               t.Stop()
                               Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(s, "gvAdresse").FindFilterText = pFind
                               Field(Of DevExpress.XtraBars.BarButtonItem)(s, "bbiAuswahl").PerformClick()
                               ' If the choice did not close the search, it is closed here so the
                               ' waiting caller can go on; the caller still has to Dispose the
                               ' timer.
                               If s.Visible Then s.Close()
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub SerialChange_Customer_SetOnTheTickedNoticesButNotOnAnInvoicedOne()
        ' The program asks to go on without the invoiced notice; the customer is found in the address search and chosen.
        Dim t = AddressChosen("süd")
        ' "süd" matches only the second seeded address, which is why ID 2 is expected below.
        Dim failure = OnSerialChange(Sub(f) Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiKunde").PerformClick())
        ' Disposing stops the timer, so it cannot act on a later test's search form.
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("SI-BM-05", Messages())
        ' Notices 1 and 3 get address 2 and notice 2, the invoiced one, keeps NULL: "2  2". The
        ' entries' sales rows follow the same pattern for entries 1, 2 and 3.
        Assert.Equal("2  2|2  2", String.Join("|", Ids("SELECT ID_ADR_KU FROM BM_KOPF ORDER BY ID"), Ids("SELECT ID_ADR FROM HAB_RECH_DATA ORDER BY ID_HAB")))
    End Sub

    <Fact>
    Public Sub PileMap_AddLine_RefusedWithOnePoint_ThenStoredWithThePile()
        ' In the drawing dialog the user clicks one point and saves, then a second point and saves.
        Dim refused As String = "", busy As Boolean
        ' This timer is never stopped; the busy flag makes its handler do the drawing only once
        ' while it keeps ticking.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.OfType(Of CalneRio.F_GMapAddGeo)().FirstOrDefault()
                               If busy OrElse d Is Nothing OrElse Not d.Visible Then Exit Sub
                               busy = True
                               ' The map is taken as a plain Control so its protected OnMouseDown
                               ' can be reached by reflection below.
                               Dim map As Control = Field(Of ZenroRa.ucGMap)(d, "ucMap").Map
                               ' Clicks fall at one third and then two thirds of the map width, at
                               ' half its height; with a 300 px wide map that is x = 100 and then
                               ' x = 200.
                               For Each x In {map.Width \ 3, map.Width * 2 \ 3}
                                   ' Calling OnMouseDown directly raises the map's MouseDown
                                   ' handlers as a left click would, without moving the real
                                   ' mouse.
                                   GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(map, {New MouseEventArgs(MouseButtons.Left, 1, x, map.Height \ 2, 0)})
                                   ' The save follows each point, so the first one is tried with a
                                   ' single point and the second with two.
                                   Field(Of DevExpress.XtraBars.BarButtonItem)(d, "bbiSpeichern").PerformClick()
                                   ' Only the messages after the first save are kept, because a
                                   ' later save would add messages of its own.
                                   If refused = "" Then refused = Messages()
                               Next
                           End Sub
        t.Start()
        Dim failure = OnPileMap(Sub(f) Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiAddLine").PerformClick())
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-GM-09", refused)
        ' One POLTER_GEO row of type LINESTRING for pile 1 is expected, and the LEFT JOIN counts
        ' the one GEO_POSITION row it points to.
        Assert.Equal("1 LINESTRING 1", String.Join(" ", DorlaVex.C_Data.Table("SELECT POLTER_GEO.ID_POLTER, POLTER_GEO.TYP, COUNT(GEO_POSITION.ID) FROM POLTER_GEO LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = POLTER_GEO.ID_GEO_POSITION GROUP BY POLTER_GEO.ID_POLTER, POLTER_GEO.TYP").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub PileMap_Clipboard_HoldsTheMapAsShown()
        Dim held As Boolean
        Dim failure = OnPileMap(Sub(f)
                                    Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiZwischenablage").PerformClick()
                                    ' The clipboard is read inside the form, straight after the
                                    ' click, while the image is still there.
                                    held = Clipboard.ContainsImage()
                                End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("IN-GM-09", Messages())
        Assert.True(held)
    End Sub

    <Fact>
    Public Sub SerialChange_Contract_ChosenPerNotice_ItsDeliveryTypeFollows()
        ' This delivery type gets ID 1 in the fresh database, and the contract below refers to it.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_LIEFERART (KURZ, LANG) VALUES (N'FH', N'frei Halde')")
        ' The contract has a release date and the category that OnSerialChange creates with ID 1,
        ' so it can be offered for the outgoing notices.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF (NUMMER, ID_T_KAT_ADRESS, ID_ACL, DATUM_FREIGABE, ID_T_LIEFERART) VALUES (N'V-1', 1, 1, '2026-01-05', 1)")
        ' A released open contract of the outgoing category; the user picks it for each notice in the contract choice.
        Dim t As New Timer With {.Interval = 200}
        ' This timer is never stopped: each time the contract choice appears it picks the first
        ' row, once for each notice that asks.
        AddHandler t.Tick, Sub()
                               Dim v = Application.OpenForms.OfType(Of Global.ObneZo.F_Vertrag_Auswahl)().FirstOrDefault(Function(x) x.Visible)
                               If v Is Nothing Then Exit Sub
                               Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(v, "gvMain").FocusedRowHandle = 0
                               Field(Of DevExpress.XtraBars.BarButtonItem)(v, "bbiAuswahl").PerformClick()
                           End Sub
        t.Start()
        Dim failure = OnSerialChange(Sub(f) Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiVertrag").PerformClick())
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' Each row gives "contract delivery type": notices 1 and 3 get "1 1", while the invoiced
        ' notice 2 keeps both NULL, which joins to a lone space.
        Assert.Equal("1 1| |1 1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_VERTRAG_KOPF, ID_T_LIEFERART FROM BM_KOPF ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & " " & r(1).ToString)))
    End Sub

    <Fact>
    Public Sub Entry_DeletedFromTheList_WithItsRows_AnInvoicedOneRefused()
        ' Neither entry has a stack class, so Löschen deletes just the focused entry.
        MasterRows()
        For Each q In {"INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART, ID_T_ERFASSUNGSART, ID_T_HOLZSORTE, ID_T_HOLZART, ID_T_GKL, LAENGE, DM, MENGE, KUBATUR, ID_T_ME) VALUES (1, N'1', 1, 1, 1, 1, 1, 10, 40, 1.26, 1.26, 1), (1, N'2', 1, 1, 1, 1, 1, 10, 30, 0.71, 0.71, 1)",
                       "INSERT INTO HAB_ZUSATZ (ID_HAB) VALUES (1), (2)",
                       "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS) VALUES (1, 1), (2, 1)",
                       "INSERT INTO RECH_KOPF (NUMMER, ID_T_KAT_ADRESS) VALUES (N'R-1', 1)",
                       "INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_HAB) VALUES (1, 2)"}
            ' Entry 2 is put on invoice R-1, so its deletion is expected to be refused.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The list opened with the node's Bearbeiten; Löschen on the invoiced entry 2, then on entry 1; the user confirms.
        Dim refused As String = ""
        Dim failure = InMain(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", 1, False),
            Sub(f)
                Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpHabdaten")
                Dim hab = xtc.SelectedTabPage.Controls(0)
                Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(hab, "gvHabdaten")
                ' The invoiced entry is tried first, so its refusal is captured before entry 1's
                ' deletion adds messages.
                For Each id In {2, 1}
                    gv.FocusedRowHandle = Enumerable.Range(0, gv.DataRowCount).Single(Function(h) CInt(gv.GetRowCellValue(h, "ID")) = id)
                    Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiLoschen").PerformClick()
                    If refused = "" Then refused = Messages()
                Next
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-HE-08", refused)
        Assert.Contains("SI-GL-02", Messages())
        ' Only entry 2 is left, along with its HAB_ZUSATZ and HAB_RECH_DATA rows; entry 1 went
        ' with both of its.
        Assert.Equal("2|2|2", String.Join("|", Ids("SELECT ID FROM HAB"), Ids("SELECT ID_HAB FROM HAB_ZUSATZ"), Ids("SELECT ID_HAB FROM HAB_RECH_DATA")))
    End Sub

    <Fact>
    Public Sub SerialChange_BuyersPrint_WrittenForTheNoticesWithTimber_OneWithoutRefused()
        ' The trailing separator lets the program join the temp path and a file name by simple
        ' concatenation, so the exported PDF lands in _dir.
        LanviVo.C_SharedData.WindowsTempPath = _dir & Path.DirectorySeparatorChar
        Dim shown As Boolean
        Dim t As New Timer With {.Interval = 200}
        ' The viewer is closed each time it appears, so the print does not wait on it; shown
        ' records that at least one PDF was displayed.
        AddHandler t.Tick, Sub()
                               Dim v = Application.OpenForms.OfType(Of CalneRio.F_ViewerPdf)().FirstOrDefault(Function(x) x.Visible)
                               If v Is Nothing Then Exit Sub
                               shown = True ' the printed PDF shown, closed
                               v.Close()
                           End Sub
        t.Start()
        ' Notice 3's entry taken off it; the buyer's print of the ticked notices, with the built-in report.
        Dim failure = OnSerialChange(Sub(f)
                                         ' Taking notice 3's entry off inside the step, after the
                                         ' form has loaded, leaves it ticked but without timber.
                                         DorlaVex.C_Data.ExecuteSQL("DELETE FROM BM_HAB WHERE ID_BM_KOPF = 3")
                                         Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiDruckKunde").PerformClick()
                                     End Sub)
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Assert.True(shown)
        ' Notice 3 is refused for having no timber, while notices 1 and 2 each get a stored buyer
        ' document; invoiced notice 2 is printed too.
        Assert.Contains("FE-BM-09", Messages())
        Assert.Equal("1 2", Ids("SELECT ID_BM_KOPF FROM BM_KOPF_DOKUMENTE WHERE KUNDE_DOKUMENT IS NOT NULL ORDER BY ID_BM_KOPF"))
        ' Single also proves that exactly one export file was written for the two printed notices.
        Assert.Single(Directory.GetFiles(_dir, "Export_*.pdf"))
    End Sub

    <Fact>
    Public Sub SerialChange_Forwarder_SetOnAllTickedNotices()
        ' The forwarder is found in the address search and chosen; an invoiced notice takes it too.
        Dim t = AddressChosen("süd")
        Dim failure = OnSerialChange(Sub(f) Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiFrachter").PerformClick())
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' All three ticked notices take address 2 as forwarder, invoiced notice 2 included.
        Assert.Equal("2 2 2", Ids("SELECT ID_ADR_TRANS FROM BM_KOPF ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub Pile_DeletedFromThePileGrid_WithItsEntries_OneWithAnInvoicedEntryRefused()
        MasterRows()
        For Each q In {"INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO POLTER (NUMMER, ID_HAB_KOPF) VALUES (N'P1', 1), (N'P2', 1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, ID_POLTER, NUMMER, STK, MENGE, KUBATUR) VALUES (1, 1, N'1', 1, 2, 2), (1, 1, N'2', 1, 3, 3), (1, 2, N'3', 1, 4, 4)",
                       "INSERT INTO HAB_ZUSATZ (ID_HAB) VALUES (1), (2), (3)",
                       "INSERT INTO RECH_KOPF (NUMMER, ID_T_KAT_ADRESS) VALUES (N'R-1', 1)",
                       "INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_HAB) VALUES (1, 3)"}
            ' Pile P1 holds entries 1 and 2, and P2 holds entry 3, which is on invoice R-1.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' RunClassConstructor has no effect once the shared constructor has run, so each test may
        ' call it.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the pile tab's map
        ' The list opened with the node's Bearbeiten; Löschen on pile P2 (its entry invoiced), then on P1; the user confirms.
        Dim refused As String = ""
        Dim failure = InMain(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", 1, False),
            Sub(f)
                Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpPolterdaten")
                Dim tab = xtc.SelectedTabPage.Controls(0)
                ' The pile grid is a member of the tab's objGrid, not of the tab itself.
                Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(Field(Of Object)(tab, "objGrid"), "gvPolterdaten")
                For Each id In {2, 1}
                    gv.FocusedRowHandle = Enumerable.Range(0, gv.DataRowCount).Single(Function(h) CInt(gv.GetRowCellValue(h, "ID")) = id)
                    Field(Of DevExpress.XtraBars.BarButtonItem)(tab, "bbiLoschen").PerformClick()
                    If refused = "" Then refused = Messages()
                Next
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-HE-07", refused)
        Assert.Contains("SI-HE-01", Messages())
        ' P2 and its entry 3 stay; P1 went with entries 1 and 2 and their HAB_ZUSATZ rows, leaving
        ' "2", "3" and "3".
        Assert.Equal("2|3|3", String.Join("|", Ids("SELECT ID FROM POLTER"), Ids("SELECT ID FROM HAB"), Ids("SELECT ID_HAB FROM HAB_ZUSATZ")))
    End Sub

    <Fact>
    Public Sub PileDocument_AddedThroughThePicturesMenu_StoredAndOpened()
        LanviVo.C_SharedData.WindowsTempPath = _dir & Path.DirectorySeparatorChar
        ' The folder and space in the name test that the file's name is carried over as it stands.
        Dim photo As String = Path.Combine(_dir, "Fotos", "Polter 7.png")
        Directory.CreateDirectory(Path.GetDirectoryName(photo))
        ' A 4x4 bitmap saved as PNG gives a real image file, so the stored bytes can be compared
        ' with it and shown in the picture edit.
        Using b As New Drawing.Bitmap(4, 4)
            b.Save(photo, Drawing.Imaging.ImageFormat.Png)
        End Using
        For Each q In {"INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO POLTER (NUMMER, ID_HAB_KOPF, GUID) VALUES (N'P7', 1, NEWID())"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the pile tab's map
        ' The list opened with the node's Bearbeiten; on its pile's documents a right click on the picture, the menu's add
        ' item (New, on top) with the photo picked; then a right click again and its open item (below it).
        Dim failure = InMain(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", 1, False),
            Sub(f)
                Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpPolterdaten")
                Dim pile = Field(Of Object)(xtc.SelectedTabPage.Controls(0), "objPolter")
                Field(Of DevExpress.XtraTab.XtraTabControl)(pile, "xtcPolterdaten").SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(pile, "xtpPolterDoc")
                Dim pe = Field(Of DevExpress.XtraEditors.PictureEdit)(Field(Of Object)(pile, "ucDocPolter"), "peDoc")
                Dim menu As DevExpress.Utils.Menu.DXPopupMenu = Nothing
                ' The menu is only created when the editor is about to show it, so it is caught
                ' from this event to be clicked below.
                AddHandler pe.PopupMenuShowing, Sub(s, e) menu = e.PopupMenu
                For Each item In {0, 1}
                    Dim at As New Drawing.Point(pe.Width \ 2, pe.Height \ 2)
                    ' A right-button OnMouseUp at the editor's centre is what brings up its popup
                    ' menu; the method is protected, hence the reflection.
                    GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pe, {New MouseEventArgs(MouseButtons.Right, 1, at.X, at.Y, 0)})
                    ' PickFile stays in scope only around the menu click, and is disposed once it
                    ' returns.
                    Using pick = PickFile(photo)
                        menu.Items(item).GenerateClickEvent()
                    End Using
                    ' Only after the add does the picture hold an image; the open item leaves the
                    ' check out.
                    If item = 0 Then Assert.IsAssignableFrom(Of Drawing.Image)(pe.EditValue) ' the first document shown in the picture
                Next
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Dim row = DorlaVex.C_Data.Table("SELECT ID_POLTER, DOKUMENT, DOKUMENT_FILE FROM POLTER_DOKUMENTE").Rows.Cast(Of DataRow).Single()
        Assert.Equal(1, CInt(row("ID_POLTER")))
        ' The stored name ends with the picked file's name after an underscore, so the text before
        ' it is not fixed.
        Assert.EndsWith("_Polter 7.png", row("DOKUMENT").ToString)
        Assert.Equal(File.ReadAllBytes(photo), CType(row("DOKUMENT_FILE"), Byte()))
        ' The open item writes the stored bytes under the stored name into the temp path, which
        ' was set to _dir above.
        Assert.Equal(File.ReadAllBytes(photo), File.ReadAllBytes(Path.Combine(_dir, row("DOKUMENT").ToString))) ' the opened copy in the temp folder
    End Sub

    <Fact>
    Public Sub Lot_DeletedFromTheLotTab_WithItsEntries_OneWithAnInvoicedEntryRefused()
        MasterRows()
        For Each q In {"INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO HAB_LOS_KOPF (ID_HAB_KOPF, LOSNR) VALUES (1, N'L1'), (1, N'L2')",
                       "INSERT INTO HAB_LOS_KOPF_DOKUMENTE (ID_HAB_LOS_KOPF, DOKUMENT) VALUES (1, N'a.pdf')",
                       "INSERT INTO HAB (ID_HAB_KOPF, ID_LOS_KOPF, NUMMER, STK, MENGE, KUBATUR) VALUES (1, 1, N'1', 1, 2, 2), (1, 1, N'2', 1, 3, 3), (1, 2, N'3', 1, 4, 4)",
                       "INSERT INTO RECH_KOPF (NUMMER, ID_T_KAT_ADRESS) VALUES (N'R-1', 1)",
                       "INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_HAB) VALUES (1, 3)"}
            ' Lot L1 holds entries 1 and 2 and one document; L2 holds entry 3, which is on invoice
            ' R-1.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The list opened with the node's Bearbeiten; Löschen on lot L2 (its entry invoiced), then on L1; the user confirms.
        Dim refused As String = ""
        Dim failure = InMain(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", 1, False),
            Sub(f)
                Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpLosdaten")
                Dim tab = xtc.SelectedTabPage.Controls(0)
                Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(tab, "gvLosdaten")
                For Each id In {2, 1}
                    gv.FocusedRowHandle = Enumerable.Range(0, gv.DataRowCount).Single(Function(h) CInt(gv.GetRowCellValue(h, "ID")) = id)
                    Field(Of DevExpress.XtraBars.BarButtonItem)(tab, "bbiLoschen").PerformClick()
                    If refused = "" Then refused = Messages()
                Next
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-HE-06", refused)
        Assert.Contains("SI-HE-01", Messages())
        ' L2 and entry 3 remain; L1 went with entries 1 and 2 and its document row, so the last
        ' query gives "".
        Assert.Equal("2|3|", String.Join("|", Ids("SELECT ID FROM HAB_LOS_KOPF"), Ids("SELECT ID FROM HAB"), Ids("SELECT ID FROM HAB_LOS_KOPF_DOKUMENTE")))
    End Sub

    <Fact>
    Public Sub PileQuantities_OpenedFromThePileTab_ShownAsStoredAndInSolidCubicMetres()
        For Each q In {"INSERT INTO T_ME (KURZ, LANG, FM) VALUES (N'rm', N'Raummeter', 0), (N'fm', N'Festmeter', 1)",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO POLTER (NUMMER, ID_HAB_KOPF) VALUES (N'P1', 1)",
                       "INSERT INTO POLTER_LOGISTIK (ID_POLTER, ID_T_ME, UFAKT_KUBATUR, URSPRUNG_MENGE, DPR_VERKAUF) VALUES (1, 1, 0.8, 12.5, 40)"}
            ' Pile P1 holds 12.5 of unit 1 (rm) with factor 0.8 and a sale price of 40.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the pile tab's map
        ' The list opened with the node's Bearbeiten; Mengen on its pile: each figure as stored and converted by the factor.
        Dim shown As String = ""
        ' OnDialog collects errors raised inside the quantities dialog here, since they happen
        ' while the dialog runs its own message loop.
        Dim inDialog As New List(Of Exception)
        Dim failure = InMain(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", 1, False),
            Sub(f)
                Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpPolterdaten")
                ' Each value is read as the dialog shows it: the stored unit and its converted
                ' counterpart, followed by two figures, each stored and then converted.
                Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_BELLEREL_Polter_Mengen)(
                    Sub(d) shown = String.Join(" ", {"uchMe", "uchMe2", "ucnURSPRUNG_MENGE", "ucnURSPRUNG_MENGE2", "ucnDPR_VERKAUF", "ucnDPR_VERKAUF2"}.Select(Function(n) Field(Of Object)(d, n).Value.ToString)), inDialog)
                Try
                    Field(Of DevExpress.XtraBars.BarButtonItem)(xtc.SelectedTabPage.Controls(0), "bbiMengen").PerformClick()
                Finally
                    ' Finally disposes the dialog watcher even when the click throws, so it cannot
                    ' act during a later test.
                    tm.Dispose()
                End Try
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Empty(inDialog)
        ' The figures are converted with factor 0.8: 12.5 rm times 0.8 is 10 fm, and a price of 40
        ' per rm divided by 0.8 is 50 per fm. They are shown with comma decimals and fixed places.
        Assert.Equal("rm fm 12,500 10,000 40,0000 50,0000", shown)
    End Sub
End Class
