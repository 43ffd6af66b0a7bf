' Tests for the main window's logistics and timber record jobs: copying, serial header changes,
' grouping into loads, copying, moving and deleting timber entries, releasing and closing, new
' records from templates, and notice maps. Each test seeds rows, calls InMainWindow directly, then
' compares LogistikWorksPlanJobsTests.Rows output as pipe-joined strings. Timers started before
' the blocking call answer the windows it opens. Some chain a second timer started just before the
' click that opens the next window. Exceptions caught in ticks are rethrown after InMainWindow
' returns, and leftover forms are disposed in Finally so later tests start with none open.
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Timber and logistics records: the main window's copy of transport orders, delivery notes and delivery
''' confirmations, the notices' serial change of their header data, the copy of timber entries into another list; run as the
''' main window runs them on rows the tests make, behind the licence check.
''' </summary>
Public Class LogistikRecordJobsTests
    Inherits MainWindowTest

    ''' <summary>The forms' map names the entry assembly: ZenroRaTests gives the runner's domain one.</summary>
    Shared Sub New()
        ' RunClassConstructor runs ZenroRaTests' shared constructor only if it has not run yet, so
        ' forcing it from several classes is harmless.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle)
    End Sub

    Public Sub New()
        MyBase.New("logistik-jobs5-")
    End Sub

    <Fact>
    Public Sub Copy_OnTheTransportOrderDeliveryNoteAndConfirmationNodes_MakesANumberedCopyOfTheSelected()
        ' Numbering formats for the three modules with MANUELL 0 and STANDART 1, so copies are
        ' numbered without asking; each source has NUMBER_ 1.
        For Each q In {"INSERT INTO EINST_NR (MODUL, FORMATNR, MANUELL, STANDART) VALUES (N'TRANSPORT', N'TA-XXX', 0, 1), (N'LIEFERSCHEIN', N'LS-XXX', 0, 1), (N'ANLIEFERBESTAETIGUNG', N'DC-XXX', 0, 1)",
                       "INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Säge Nord', N'Säge Nord')",
                       "INSERT INTO TRANSPORTAUFTRAG (NUMMER, NUMBER_, MENGE, IST_VORLAGE, ID_ACL_ORG, ID_ADR_KUNDE) VALUES (N'TA-001', 1, 25, 0, 1, 1)",
                       "INSERT INTO LIEFERSCHEIN (NUMMER, NUMBER_, MENGE, IST_VORLAGE, ID_ACL_ORG, ID_ADR_KUNDE) VALUES (N'LS-001', 1, 18, 0, 1, 1)",
                       "INSERT INTO LIEFERSCHEIN_DETAIL (ID_LIEFERSCHEIN, MENGE, ORDNUNG) VALUES (1, 18, 1)",
                       "INSERT INTO ANLIEFERBESTAETIGUNG (NUMMER, NUMBER_, MENGE, IST_VORLAGE, ID_ACL_ORG, ID_ADR_KUNDE) VALUES (N'DC-001', 1, 40, 0, 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The count asked for: 1.
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim box = Application.OpenForms.OfType(Of DevExpress.XtraEditors.XtraInputBoxForm)().FirstOrDefault(Function(o) o.Visible)
                                If box Is Nothing Then Exit Sub
                                ' The input box's EDITCONTROL must be a single BaseEdit; Single
                                ' fails otherwise.
                                box.Controls.Find("EDITCONTROL", True).OfType(Of DevExpress.XtraEditors.BaseEdit)().Single().EditValue = 1
                                box.DialogResult = DialogResult.OK
                            End Sub
        tm.Start()
        Try
            Dim failures = InMainWindow(
                Function(f)
                    ' The same select-all and copy runs on each of the three nodes in turn.
                    For Each n In {"TRANS_AUF", "LIEFERSCHEIN", "ANLIEFERBESTAETIGUNG"}
                        ImportJobsTests.FocusNode(f, n)
                        CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SelectAll()
                        LogistikJobsTests.Click(f, "bbiCopy")
                    Next
                    Return New List(Of String)
                End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        Finally
            tm.Dispose()
        End Try
        ' Each source is copied once: TA-002 follows TA-001 and keeps MENGE 25.
        Assert.Equal({"TA-001|25", "TA-002|25"}, LogistikWorksPlanJobsTests.Rows("SELECT NUMMER, MENGE FROM TRANSPORTAUFTRAG ORDER BY ID"))
        Assert.Equal({"LS-001|18", "LS-002|18"}, LogistikWorksPlanJobsTests.Rows("SELECT NUMMER, MENGE FROM LIEFERSCHEIN ORDER BY ID"))
        Assert.Equal({"1|18", "2|18"}, LogistikWorksPlanJobsTests.Rows("SELECT ID_LIEFERSCHEIN, MENGE FROM LIEFERSCHEIN_DETAIL ORDER BY ID"))
        Assert.Equal({"DC-001|40", "DC-002|40"}, LogistikWorksPlanJobsTests.Rows("SELECT NUMMER, MENGE FROM ANLIEFERBESTAETIGUNG ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub NoticesSerialChange_HeaderData_SetOnEveryTickedNotice()
        ' Delivery type FH becomes T_LIEFERART ID 1, the ValueID set below; two notices carry
        ' purchase numbers to check they are not touched.
        For Each q In {"INSERT INTO T_LIEFERART (KURZ, LANG) VALUES (N'FH', N'frei Halde')",
                       "INSERT INTO BM_KOPF (NAME, KAUFNUMMER, ID_ACL) VALUES (N'BM-1', N'K-1', 1), (N'BM-2', N'K-2', 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' In the header page the serial change opens: the delivery type set and saved.
        Dim failure As Exception = Nothing
        ' Second timer, started only by the first one just before bbiKopfdaten, because that click
        ' blocks while the header page is open.
        Dim tk As New Timer With {.Interval = 200}
        AddHandler tk.Tick, Sub()
                                ' The header page is found as any visible XtraForm holding a
                                ' ucKopfBM_edit directly in its Controls.
                                Dim h = Application.OpenForms.OfType(Of DevExpress.XtraEditors.XtraForm)().FirstOrDefault(Function(o) o.Visible AndAlso o.Controls.OfType(Of Global.ObneZo.ucKopfBM_edit)().Any())
                                If h Is Nothing Then Exit Sub
                                tk.Stop()
                                Try
                                    Dim uc = h.Controls.OfType(Of Global.ObneZo.ucKopfBM_edit)().Single()
                                    LogistikJobsTests.M(uc, "uchLieferart").ValueID = "1"
                                    LogistikJobsTests.Click(uc, "bbiSpeichern")
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                ' Closed only if saving did not already close it.
                                If h.Visible Then h.Close()
                            End Sub
        ' The serial change's header data item on all its notices.
        Dim ts As New Timer With {.Interval = 200}
        AddHandler ts.Tick, Sub()
                                Dim s = Application.OpenForms.OfType(Of Global.ObneZo.F_BM_SerienAnderung)().FirstOrDefault(Function(o) o.Visible)
                                If s Is Nothing Then Exit Sub
                                ts.Stop()
                                Try
                                    ' bbiAlle runs before bbiKopfdaten so the header change
                                    ' applies to every notice listed.
                                    LogistikJobsTests.Click(s, "bbiAlle")
                                    tk.Start()
                                    LogistikJobsTests.Click(s, "bbiKopfdaten")
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                ' Closing the serial change window lets the blocking
                                ' bbiSeriendruck click return.
                                s.Close()
                            End Sub
        ts.Start()
        Try
            Dim failures = InMainWindow(
                Function(f)
                    ImportJobsTests.FocusNode(f, "BM")
                    CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SelectAll()
                    LogistikJobsTests.Click(f, "bbiSeriendruck")
                    Return New List(Of String)
                End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        Finally
            ts.Dispose()
            tk.Dispose()
        End Try
        ' The first exception from either tick is rethrown after the window work, with the
        ' messages shown.
        If failure IsNot Nothing Then Throw New Exception("in the serial change; messages: " & Messages(), failure)
        ' Both notices get delivery type 1 and keep their own KAUFNUMMER.
        Assert.Equal({"K-1|1", "K-2|1"}, LogistikWorksPlanJobsTests.Rows("SELECT KAUFNUMMER, ID_T_LIEFERART FROM BM_KOPF ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub DeliveryNotes_GroupedIntoOneLoad_FromTheRibbonItem()
        ' Two delivery notes with no load yet; both are selected and grouped.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN (NUMMER, NUMBER_, MENGE, IST_VORLAGE, ID_ACL_ORG) VALUES (N'LS-001', 1, 18, 0, 1), (N'LS-002', 2, 20, 0, 1)")
        Dim failures = InMainWindow(
            Function(f)
                ImportJobsTests.FocusNode(f, "LIEFERSCHEIN")
                CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SelectAll()
                LogistikJobsTests.Click(f, "bbiLfsLadungGroupAdd")
                Return New List(Of String)
            End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        ' COUNT(DISTINCT) 1 and COUNT 2 mean both notes got the same, non-null GUID_LADUNG, as
        ' COUNT skips nulls.
        Assert.Equal({"1|2"}, LogistikWorksPlanJobsTests.Rows("SELECT COUNT(DISTINCT GUID_LADUNG), COUNT(GUID_LADUNG) FROM LIEFERSCHEIN"))
    End Sub

    <Fact>
    Public Sub TimberEntries_CopiedFromTheSelectedList_IntoTheChosenOne_OnTheirPile()
        ' Lists Hieb 1 and Hieb 2, both with definition rows; pile P-1 and two entries of 12.5 and
        ' 8 belong to list 1 only.
        For Each q In {"INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1), (N'Hieb 2', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1), (2)",
                       "INSERT INTO POLTER (NUMMER, ID_HAB_KOPF) VALUES (N'P-1', 1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_POLTER, STK, MENGE, KUBATUR) VALUES (1, N'1', 1, 3, 12.5, 12.5), (1, N'2', 1, 2, 8, 8)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The entries of the selected list taken on as the selection window offers them; the list Hieb 2 chosen as target.
        Dim failure As Exception = Nothing
        ' The timer keeps running, so each form is remembered once handled and never clicked
        ' twice.
        Dim seen As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Try
                                   For Each x In Application.OpenForms.OfType(Of Form)().Where(Function(w) w.Visible AndAlso Not seen.Contains(w)).ToList()
                                       ' F_IZ_Ribb is matched by its Name and moved on with
                                       ' bbiWeiter.
                                       If x.Name = "F_IZ_Ribb" Then
                                           seen.Add(x)
                                           LogistikJobsTests.Click(x, "bbiWeiter")
                                       ElseIf TypeOf x Is ObraBex.GridHelp Then
                                           seen.Add(x)
                                           Dim g = CType(LogistikJobsTests.M(x, "gvHelp"), DevExpress.XtraGrid.Views.Grid.GridView)
                                           g.ClearSelection()
                                           ' In the GridHelp list the row whose first column is 2
                                           ' is selected as target, i.e. Hieb 2; Single fails if
                                           ' it is missing or repeated.
                                           g.SelectRow(Enumerable.Range(0, g.DataRowCount).Single(Function(h) CInt(g.GetDataRow(h)(0)) = 2))
                                           x.DialogResult = DialogResult.OK
                                       End If
                                   Next
                               Catch ex As Exception
                                   failure = ex
                                   ' The timer stops on the first failure so it does not keep
                                   ' acting on a broken state.
                                   t.Stop()
                               End Try
                           End Sub
        t.Start()
        Try
            Dim failures = InMainWindow(
                Function(f)
                    ImportJobsTests.FocusNode(f, "HAB")
                    Dim gv = CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView)
                    gv.ClearSelection()
                    ' Only the HAB_KOPF row with ID 1 is selected as the copy's source.
                    gv.SelectRow(Enumerable.Range(0, gv.DataRowCount).Single(Function(h) CInt(gv.GetRowCellValue(h, "ID")) = 1))
                    LogistikJobsTests.Click(f, "bbiHDSCopy")
                    Return New List(Of String)
                End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        Finally
            t.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the copy; messages: " & Messages(), failure)
        ' The join needs the pile's list to match the entry's list. List 2's rows on P-1 mean the
        ' copies sit on a P-1 of their own list, and list 1 is left as it was. The inserted 12.5
        ' reads back as 13 in both lists.
        Assert.Equal({"1|P-1|13", "1|P-1|8", "2|P-1|13", "2|P-1|8"}, LogistikWorksPlanJobsTests.Rows("SELECT HAB.ID_HAB_KOPF, POLTER.NUMMER, HAB.MENGE FROM HAB INNER JOIN POLTER ON POLTER.ID = HAB.ID_POLTER AND POLTER.ID_HAB_KOPF = HAB.ID_HAB_KOPF ORDER BY HAB.ID_HAB_KOPF, HAB.ID"))
    End Sub

    <Fact>
    Public Sub DeliveryConfirmation_FromTheNodesNew_WithoutItsRequiredFields_IsRefusedWithItsMessage()
        ' Only a numbering format is seeded; the new confirmation is saved with its required
        ' fields left empty.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_NR (MODUL, FORMATNR, MANUELL, STANDART) VALUES (N'ANLIEFERBESTAETIGUNG', N'DC-XXX', 0, 1)")
        Dim failure As Exception = Nothing
        Dim shown As String = ""
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_Anlieferbestatig)().FirstOrDefault(Function(o) o.Visible)
                               If d Is Nothing Then Exit Sub
                               t.Stop()
                               Try
                                   LogistikJobsTests.Click(d, "bbiSpeichern")
                                   ' Messages are read between save and cancel, so they hold the
                                   ' refusal of the save.
                                   shown = Messages()
                                   LogistikJobsTests.Click(d, "bbiAbbrechen")
                               Catch ex As Exception
                                   failure = ex
                               End Try
                               If d.Visible Then d.Close()
                           End Sub
        t.Start()
        Try
            Dim failures = InMainWindow(
                Function(f)
                    ImportJobsTests.FocusNode(f, "ANLIEFERBESTAETIGUNG")
                    ' The new record opens from the node's New with ID 0.
                    Global.ObneZo.C_Main_TreeView.tsb_Neu(f, "ANLIEFERBESTAETIGUNG", 0)
                    Dim until = Now.AddSeconds(20)
                    ' Waits up to 20 seconds while the timer has not yet found the form or the
                    ' form is still visible.
                    While Now < until AndAlso (t.Enabled OrElse Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_Anlieferbestatig)().Any(Function(o) o.Visible))
                        Application.DoEvents()
                        Threading.Thread.Sleep(50)
                    End While
                    Return New List(Of String)
                End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        Finally
            t.Dispose()
            ' Any confirmation form left open after a failure is disposed so it cannot block later
            ' tests.
            For Each o In Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_Anlieferbestatig)().ToList()
                o.Dispose()
            Next
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        ' The empty save must be refused with FE-GL-49 and no row written.
        Assert.Contains("FE-GL-49", shown)
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM ANLIEFERBESTAETIGUNG").Rows.Count)
    End Sub

    <Fact>
    Public Sub TransportOrder_NewFromTemplate_OnTheTemplateNode_NumberedAndOpened()
        For Each q In {"INSERT INTO EINST_NR (MODUL, FORMATNR, MANUELL, STANDART) VALUES (N'TRANSPORT', N'TA-XXX', 0, 1)",
                       "INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Säge Nord', N'Säge Nord')",
                       "INSERT INTO TRANSPORTAUFTRAG (NUMMER, MENGE, IST_VORLAGE, ID_ACL_ORG, ID_ADR_KUNDE) VALUES (N'Vorlage Nord', 25, 1, 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim opened As Boolean
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_TA)().FirstOrDefault(Function(o) o.Visible)
                               If d Is Nothing Then Exit Sub
                               t.Stop()
                               ' Records only that the order form appeared; its fields are checked
                               ' in the database.
                               opened = True
                               d.Close()
                           End Sub
        t.Start()
        Try
            Dim failures = InMainWindow(
                Function(f)
                    ImportJobsTests.FocusNode(f, "TRANS_AUF_VORLAGE")
                    CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SelectAll()
                    LogistikJobsTests.Click(f, "bbiLogistikNeuAusVorlage")
                    Dim until = Now.AddSeconds(20)
                    ' Waits until no F_BRIRIVO_TA is visible, up to 20 seconds.
                    While Now < until AndAlso Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_TA)().Any(Function(o) o.Visible)
                        Application.DoEvents()
                        Threading.Thread.Sleep(50)
                    End While
                    Return New List(Of String)
                End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        Finally
            t.Dispose()
            For Each o In Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_TA)().ToList()
                o.Dispose()
            Next
        End Try
        ' Fails if the template action never opened the form.
        Assert.True(opened)
        ' The new order is numbered TA-001 from the format, takes the template's MENGE and
        ' customer, and is not a template itself.
        Assert.Equal({"Vorlage Nord|25|True|1", "TA-001|25|False|1"}, LogistikWorksPlanJobsTests.Rows("SELECT NUMMER, MENGE, IST_VORLAGE, ID_ADR_KUNDE FROM TRANSPORTAUFTRAG ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub ForestCareContract_FromTheNodesNew_Saved_ANumberTheOwnerHasThatYearRefused()
        For Each q In {"INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Wald Ost', N'Wald Ost')",
                       "INSERT INTO T_FWJ (KURZ) VALUES (N'2026')",
                       "INSERT INTO WPV_KOPF (NUMMER, ID_ADR, ID_T_FWJ) VALUES (N'W-1', 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' A new contract W-2 of the owner saved; then given the number W-1, which the owner's other contract of that year has.
        Dim failure As Exception = Nothing
        Dim shown As String = ""
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.OfType(Of CalneRio.F_Waldpflegevertrag)().FirstOrDefault(Function(o) o.Visible)
                               If d Is Nothing Then Exit Sub
                               t.Stop()
                               Try
                                   LogistikJobsTests.M(d, "uctNummer").Value = "W-2"
                                   ' Each entry splits into a chooser name and its shown text;
                                   ' ValueID 1 picks owner 1 and year 1.
                                   For Each p In {"uchWaldbesitzer:10", "uchFWJ:2026"}
                                       LogistikJobsTests.M(d, p.Split(":"c)(0)).ValueID = "1"
                                       LogistikJobsTests.M(d, p.Split(":"c)(0)).Value = p.Split(":"c)(1)
                                   Next
                                   LogistikJobsTests.Click(d, "bbiSpeichern")
                                   ' The contract is saved as W-2, reopened for editing and saved
                                   ' again as W-1, the number the owner's other contract of that
                                   ' year has.
                                   LogistikJobsTests.Click(d, "bbiBearbeiten")
                                   LogistikJobsTests.M(d, "uctNummer").Value = "W-1"
                                   LogistikJobsTests.Click(d, "bbiSpeichern")
                                   shown = Messages()
                                   ' Cancel throws away the refused edit.
                                   LogistikJobsTests.Click(d, "bbiAbbrechen")
                               Catch ex As Exception
                                   failure = ex
                               End Try
                               If d.Visible Then d.Close()
                           End Sub
        t.Start()
        Try
            Dim failures = InMainWindow(
                Function(f)
                    ImportJobsTests.FocusNode(f, "WALDPFLEGEVERTRAGE")
                    Global.ObneZo.C_Main_TreeView.tsb_Neu(f, "WALDPFLEGEVERTRAGE", 0)
                    Dim until = Now.AddSeconds(20)
                    While Now < until AndAlso (t.Enabled OrElse Application.OpenForms.OfType(Of CalneRio.F_Waldpflegevertrag)().Any(Function(o) o.Visible))
                        Application.DoEvents()
                        Threading.Thread.Sleep(50)
                    End While
                    Return New List(Of String)
                End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        Finally
            t.Dispose()
            For Each o In Application.OpenForms.OfType(Of CalneRio.F_Waldpflegevertrag)().ToList()
                o.Dispose()
            Next
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        ' The second save must show FE-VE-01.
        Assert.Contains("FE-VE-01", shown)
        ' W-2 keeps its number: the refused edit changed nothing.
        Assert.Equal({"W-1|1|1", "W-2|1|1"}, LogistikWorksPlanJobsTests.Rows("SELECT NUMMER, ID_ADR, ID_T_FWJ FROM WPV_KOPF ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub AcceptanceSlip_ListedOnItsNode()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANNAHMESCHEIN (NUMMER, MENGE, IST_VORLAGE, ID_ACL_ORG) VALUES (N'AN-001', 25, 0, 1)")
        Dim listed As String = ""
        Dim failures = InMainWindow(
            Function(f)
                ImportJobsTests.FocusNode(f, "ANNAHMESCHEIN")
                Dim gv = CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView)
                ' IDs of all rows the grid shows, joined by spaces; "1" means the single slip is
                ' listed once.
                listed = String.Join(" ", Enumerable.Range(0, gv.DataRowCount).Select(Function(h) gv.GetDataRow(h)("ID").ToString))
                Return New List(Of String)
            End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        Assert.Equal("1", listed)
    End Sub

    ''' <summary>The entries of list 1 (two on pile P-1) put through the main window's bbiHDSMove / bbiHDSDel on the HAB node, the
    ''' selection window taken on as offered and every question of the program answered Yes.</summary>
    Private Function HdsOnList1(ByVal pButton As String) As String
        ' Same seed as the copy test but with list 1 only: pile P-1 and entries of 12.5 and 8.
        For Each q In {"INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO POLTER (NUMMER, ID_HAB_KOPF) VALUES (N'P-1', 1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_POLTER, STK, MENGE, KUBATUR) VALUES (1, N'1', 1, 3, 12.5, 12.5), (1, N'2', 1, 2, 8, 8)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' Only the first visible F_IZ_Ribb is handled; the timer stops
                               ' after it.
                               Dim x = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(w) w.Visible AndAlso w.Name = "F_IZ_Ribb")
                               If x Is Nothing Then Exit Sub
                               t.Stop()
                               LogistikJobsTests.Click(x, "bbiWeiter")
                           End Sub
        t.Start()
        ' Set before the window work and cleared in Finally, so it cannot carry over to later
        ' tests in the same process.
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", "Yes")
        Try
            Dim failures = InMainWindow(
                Function(f)
                    ImportJobsTests.FocusNode(f, "HAB")
                    CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SelectAll()
                    LogistikJobsTests.Click(f, pButton)
                    Return New List(Of String)
                End Function)
            ' Messages are read once and used both for the failure text and as the result.
            Dim shown = Messages()
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & shown)
            Return shown
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
            t.Dispose()
        End Try
    End Function

    <Fact>
    Public Sub TimberEntries_Moved_IntoACopyOfTheirList_TheEmptiedPileDeleted()
        Dim shown = HdsOnList1("bbiHDSMove")
        ' The move must show both SI-HE-29 and SI-HE-32.
        Assert.Contains("SI-HE-29", shown)
        Assert.Contains("SI-HE-32", shown)
        ' The move makes list 2 as a copy of list 1 with the same name.
        Assert.Equal({"1|Hieb 1", "2|Hieb 1"}, LogistikWorksPlanJobsTests.Rows("SELECT ID, NAME FROM HAB_KOPF ORDER BY ID"))
        ' Both entries now belong to list 2, on a pile P-1 of that list.
        Assert.Equal({"1|2|P-1", "2|2|P-1"}, LogistikWorksPlanJobsTests.Rows("SELECT HAB.ID, HAB.ID_HAB_KOPF, POLTER.NUMMER FROM HAB INNER JOIN POLTER ON POLTER.ID = HAB.ID_POLTER AND POLTER.ID_HAB_KOPF = HAB.ID_HAB_KOPF ORDER BY HAB.ID"))
        ' Only list 2's pile is left, so list 1's emptied P-1 was deleted.
        Assert.Equal({"2"}, LogistikWorksPlanJobsTests.Rows("SELECT ID_HAB_KOPF FROM POLTER"))
    End Sub

    <Fact>
    Public Sub TimberEntries_OfTheSelectedList_Deleted()
        ' The delete shows SI-GL-02 and leaves no HAB row at all.
        Assert.Contains("SI-GL-02", HdsOnList1("bbiHDSDel"))
        Assert.Empty(LogistikWorksPlanJobsTests.Rows("SELECT ID FROM HAB"))
    End Sub

    <Fact>
    Public Sub DeliveryConfirmations_ReleasedOnTheirNode()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANLIEFERBESTAETIGUNG (NUMMER, NUMBER_, MENGE, IST_VORLAGE, ID_ACL_ORG) VALUES (N'DC-001', 1, 40, 0, 1), (N'DC-002', 2, 30, 0, 1)")
        Dim failures = InMainWindow(
            Function(f)
                ImportJobsTests.FocusNode(f, "ANLIEFERBESTAETIGUNG")
                Dim gv = CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView)
                gv.ClearSelection()
                ' Only confirmation ID 2 is selected before releasing.
                gv.SelectRow(Enumerable.Range(0, gv.DataRowCount).Single(Function(h) CInt(gv.GetRowCellValue(h, "ID")) = 2))
                LogistikJobsTests.Click(f, "bbiLogistikFreigaben")
                Return New List(Of String)
            End Function)
        Dim shown = Messages()
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & shown)
        Assert.Contains("IN-G1-04", shown)
        ' IS NULL reads as 1/0. "1|1|" means confirmation 1 stays unreleased with no user; "2|0|1"
        ' means 2 got a date and user 1.
        Assert.Equal({"1|1|", "2|0|1"}, LogistikWorksPlanJobsTests.Rows("SELECT ID, DATUM_FREIGABE IS NULL, ID_USERS_FREIGABE FROM ANLIEFERBESTAETIGUNG ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub TransportOrderAndDeliveryNote_ReleasedAndClosedInTheirForms_OpenedFromTheirNodes()
        For Each q In {"INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Säge Nord', N'Säge Nord')",
                       "INSERT INTO TRANSPORTAUFTRAG (NUMMER, NUMBER_, MENGE, IST_VORLAGE, ID_ACL_ORG, ID_ADR_KUNDE) VALUES (N'TA-001', 1, 25, 0, 1, 1)",
                       "INSERT INTO LIEFERSCHEIN (NUMMER, NUMBER_, MENGE, IST_VORLAGE, ID_ACL_ORG, ID_ADR_KUNDE) VALUES (N'LS-001', 1, 18, 0, 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The generic call waits for the form type its node opens.
        ReleaseAndCloseInForm(Of Global.ObneZo.F_BRIRIVO_TA)("TRANS_AUF")
        ReleaseAndCloseInForm(Of Global.ObneZo.F_BRIRIVO_LSCH)("LIEFERSCHEIN")
        For Each tb In {"TRANSPORTAUFTRAG", "LIEFERSCHEIN"}
            ' Both tables expect one row released and closed, each with a date and user 1.
            Assert.Equal({"0|1|0|1"}, LogistikWorksPlanJobsTests.Rows("SELECT DATUM_FREIGABE IS NULL, ID_USERS_FREIGABE, DATUM_ABGESCHLOSSEN IS NULL, ID_USERS_ABGESCHLOSSEN FROM " & tb))
        Next
    End Sub

    ''' <summary>Record 1 of pNode opened as the main window's Bearbeiten opens it; its release and close items clicked.</summary>
    Private Sub ReleaseAndCloseInForm(Of T As Form)(ByVal pNode As String)
        Dim failure As Exception = Nothing
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim d = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                If d Is Nothing Then Exit Sub
                                tm.Stop()
                                Try
                                    ' Release then close, the order the assertions check.
                                    LogistikJobsTests.Click(d, "bciFreigaben")
                                    LogistikJobsTests.Click(d, "bciAbgeschlossen")
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                ' Closed even after a failure so the opening call returns.
                                d.Close()
                            End Sub
        tm.Start()
        Try
            Dim failures = InMainWindow(
                Function(f)
                    ImportJobsTests.FocusNode(f, pNode)
                    ' Record 1 of the node opens through tsb_Bearbeiten; the loop below waits for
                    ' it to be handled and closed.
                    Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, pNode, 1, False)
                    Dim until = Now.AddSeconds(20)
                    While Now < until AndAlso (tm.Enabled OrElse Application.OpenForms.OfType(Of T)().Any(Function(o) o.Visible))
                        Application.DoEvents()
                        Threading.Thread.Sleep(50)
                    End While
                    Return New List(Of String)
                End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        Finally
            tm.Dispose()
            ' Forms of type T still open are disposed so none stays open.
            For Each o In Application.OpenForms.OfType(Of T)().ToList()
                o.Dispose()
            Next
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
    End Sub

    <Fact>
    Public Sub AcceptanceSlip_NewFromTemplate_ANumberAnotherSlipHasAskedAgain()
        ' A template with MENGE 25 and an existing slip AN-001 of 10, whose number the first
        ' answer repeats.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANNAHMESCHEIN (NUMMER, MENGE, IST_VORLAGE, ID_ACL_ORG) VALUES (N'Vorlage Süd', 25, 1, 1), (N'AN-001', 10, 0, 1)")
        ' The number asked for: first AN-001, which a slip has, then AN-002.
        Dim given As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim b = Application.OpenForms.OfType(Of CalneRio.F_InputBox)().FirstOrDefault(Function(o) o.Visible)
                               If b IsNot Nothing Then
                                   ' The first input box gets AN-001, every later one AN-002; the
                                   ' list records each answer in order.
                                   given.Add(If(given.Count = 0, "AN-001", "AN-002"))
                                   CType(LogistikJobsTests.M(b, "txtEdit"), Control).Text = given.Last
                                   CType(LogistikJobsTests.M(b, "bOK"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                               End If
                               Dim d = Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_Annahmeschein)().FirstOrDefault(Function(o) o.Visible)
                               ' The input boxes are answered while the slip form is not yet
                               ' visible; only its appearance stops the timer.
                               If d Is Nothing Then Exit Sub
                               t.Stop()
                               d.Close()
                           End Sub
        t.Start()
        Try
            Dim failures = InMainWindow(
                Function(f)
                    ImportJobsTests.FocusNode(f, "ANNAHMESCHEIN_VORLAGE")
                    CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SelectAll()
                    LogistikJobsTests.Click(f, "bbiLogistikNeuAusVorlage")
                    Dim until = Now.AddSeconds(20)
                    While Now < until AndAlso (t.Enabled OrElse Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_Annahmeschein)().Any(Function(o) o.Visible))
                        Application.DoEvents()
                        Threading.Thread.Sleep(50)
                    End While
                    Return New List(Of String)
                End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        Finally
            t.Dispose()
            For Each o In Application.OpenForms.OfType(Of Form)().Where(Function(w) TypeOf w Is CalneRio.F_InputBox OrElse TypeOf w Is Global.ObneZo.F_BRIRIVO_Annahmeschein).ToList()
                o.Dispose()
            Next
        End Try
        ' Exactly two prompts: AN-001 was asked again, AN-002 accepted.
        Assert.Equal({"AN-001", "AN-002"}, given)
        ' The new slip AN-002 takes the template's MENGE 25 and is not a template; AN-001 keeps
        ' its 10.
        Assert.Equal({"Vorlage Süd|25|True", "AN-001|10|False", "AN-002|25|False"}, LogistikWorksPlanJobsTests.Rows("SELECT NUMMER, MENGE, IST_VORLAGE FROM ANNAHMESCHEIN ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub NoticeMap_NewImageOnTheOverview_StoredAsTheNoticesMap()
        ' The notice ID used both for opening it and for reading its map back.
        Dim id As Integer = 1
        For Each q In {"INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Säge Nord', N'Säge Nord')",
                       "INSERT INTO BM_KOPF (NAME, ID_ACL, ID_ADR_KU) VALUES (N'BM-7', 1, 1)",
                       "INSERT INTO GEO_POSITION (GEO) VALUES ('SRID=4326;POINT (14.45 48.14)')",
                       "INSERT INTO POLTER (NUMMER, ID_GEO_POSITION) VALUES (N'P-1', 1)",
                       "INSERT INTO HAB_KOPF (NAME) VALUES (N'HAB-1')",
                       "INSERT INTO HAB (ID_HAB_KOPF, ID_POLTER, STK, MENGE, KUBATUR) VALUES (1, 1, 3, 12.5, 12.5)",
                       "INSERT INTO BM_HAB (ID_HAB, ID_BM_KOPF) VALUES (1, " & id & ")"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' In the notice opened from its node: the map of all its piles; there a new map made and the dialog closed.
        Dim failure As Exception = Nothing
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim m = Application.OpenForms.OfType(Of Global.ObneZo.F_BM_Map)().FirstOrDefault(Function(o) o.Visible)
                                If m Is Nothing Then Exit Sub
                                tm.Stop()
                                Try
                                    LogistikJobsTests.Click(m, "bbiNewImage")
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                m.Close()
                            End Sub
        ' Outer timer for the notice form; it starts the map timer just before bbiMapAllErstellen,
        ' which blocks while the map is open.
        Dim tb As New Timer With {.Interval = 200}
        AddHandler tb.Tick, Sub()
                                Dim b = Application.OpenForms.OfType(Of Global.ObneZo.F_BM)().FirstOrDefault(Function(o) o.Visible)
                                If b Is Nothing Then Exit Sub
                                tb.Stop()
                                Try
                                    tm.Start()
                                    LogistikJobsTests.Click(b, "bbiMapAllErstellen")
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                ' The notice is closed after its map window has closed, ending the
                                ' wait below.
                                b.Close()
                            End Sub
        tb.Start()
        Try
            Dim failures = InMainWindow(
                Function(f)
                    ImportJobsTests.FocusNode(f, "BM")
                    Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, "BM", id, False)
                    Dim until = Now.AddSeconds(30)
                    ' Waits up to 30 seconds while the notice is not yet handled or still visible.
                    While Now < until AndAlso (tb.Enabled OrElse Application.OpenForms.OfType(Of Global.ObneZo.F_BM)().Any(Function(o) o.Visible))
                        Application.DoEvents()
                        Threading.Thread.Sleep(50)
                    End While
                    Return New List(Of String)
                End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        Finally
            tb.Dispose()
            tm.Dispose()
            For Each o In Application.OpenForms.OfType(Of Form)().Where(Function(w) TypeOf w Is Global.ObneZo.F_BM_Map OrElse TypeOf w Is Global.ObneZo.F_BM).ToList()
                o.Dispose()
            Next
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the notice; messages: " & Messages(), failure)
        ' KARTE must hold a non-empty byte array after the new image was made.
        Assert.True(CType(DorlaVex.C_Data.Table("SELECT KARTE FROM BM_KOPF WHERE ID = " & id).Rows(0)(0), Byte()).Length > 0)
    End Sub

End Class
