' Drives the transport assistant and the transport planning that the main window's ribbon opens on
' node TRANS_AUF, then checks the rows they write. Every test first seeds the same contract data
' with ACustomersContract. OnRibbonDialog focuses the node, hands the step to
' LogistikAssistantDeleteJobsTests.OnDialog, clicks the ribbon item, and rethrows what went wrong
' in the window or in the step. Dialogs opened inside a step are handled the same way: OnDialog is
' called before the click that opens the dialog, and its result is disposed after the click.
' Results are read back with SQL once the window has closed.
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Logistics: the transport assistant from a customer's contract and the transport planning, opened
''' as the main window opens them on rows the tests make, behind the licence check.
''' </summary>
Public Class LogistikContractPlanJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("logistik-jobs3-")
    End Sub

    ''' <summary>In the main window on node TRANS_AUF: ribbon item pItem clicked, pStep run on the dialog of type T it shows; what either throws fails the test.</summary>
    Private Sub OnRibbonDialog(Of T As Form)(ByVal pItem As String, ByVal pStep As Action(Of T))
        ' Collects what the step throws inside the dialog. It stays apart from the list
        ' InMainWindow returns, so that each kind of failure is reported with its own message.
        Dim failure As New List(Of Exception)
        Dim failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "TRANS_AUF")
                                        ' The dialog handler is set up before the click because
                                        ' the click is what opens the dialog of type T. It is
                                        ' disposed once the click has returned.
                                        Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of T)(pStep, failure)
                                        LogistikJobsTests.Click(f, pItem)
                                        tm.Dispose()
                                        ' The lambda reports no failures of its own. Anything the
                                        ' step throws comes back through failure.
                                        Return New List(Of String)
                                    End Function)
        ' Main-window failures are checked first, then the step's first exception, wrapped
        ' together with the messages shown so far.
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        If failure.Count > 0 Then Throw New Exception("in the dialog; messages: " & Messages(), failure(0))
    End Sub

    ''' <summary>A wood unit, a lorry of 25 fm a load, a wood owner (1) and a customer (2) in their categories, and a released customer's contract K-1 (1) with a line of 40 fm spruce bought through the wood owner's contract V-7 (2).</summary>
    Private Shared Sub ACustomersContract()
        ' Orders are numbered from TA-XXX, so the first two saved orders are TA-001 and TA-002, as
        ' the tests expect.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_NR (MODUL, FORMATNR, MANUELL, STANDART) VALUES (N'TRANSPORT', N'TA-XXX', 0, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        ' The literal IDs in the inserts below assume identities 1 and 2 in insertion order:
        ' address 1 is the wood owner and address 2 is the customer.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Wald Ost', N'Wald Ost'), (N'20', N'Säge Nord', N'Säge Nord')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG) VALUES (N'WB', N'Waldbesitzer', N'WALDB', 1, 0), (N'KU', N'Kunde', N'KUNDE', 0, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1), (2, 2)")
        ' The wood owners' category coordinates the logistics (exchange address type 9).
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_T_KAT_ADRESS_JALVEVIA_ADRESS (ID_T_KAT_ADRESS, ID_T_JALVEVIA_ADRESS_TYP) VALUES (1, 9)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_TRANSPORTMITTEL (KURZ, LANG, STANDART) VALUES (N'LKW', N'Lastwagen', 1)")
        ' Lorry 1 carries 25 of unit 1 per load. Both the split of 40 fm into 25 + 15 and the
        ' planned loads of 25 fm come from this figure.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_TRANSPORTMITTEL_HOLZART_MENGE (ID_T_TRANSPORTMITTEL, ID_T_ME, MENGE) VALUES (1, 1, 25)")
        ' K-1 has DATUM_FREIGABE set and customer address 2, and its delivery window lies inside
        ' the first month the plan test uses. V-7 has no release and belongs to address 1, which
        ' is the supplier the assistant test expects.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF (NUMMER, ID_T_KAT_ADRESS, ID_ADR_KU, ID_ACL, ID_ACL_ORG, DATUM_FREIGABE, DATUM_LIEFER_VON, DATUM_LIEFER_BIS) VALUES (N'K-1', 2, 2, 1, 1, GETDATE(), '2026-03-02', '2026-03-06'), (N'V-7', 1, 1, 1, 1, NULL, NULL, NULL)")
        ' Links customer contract 1 (K-1) to contract 2 (V-7), the wood owner's contract the line
        ' is bought through.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF_KV (ID_VERTRAG_KOPF_KV, ID_VERTRAG_KOPF) VALUES (1, 2)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_MENGEN (ID_VERTRAG, ORDNUNG, BEZEICHNUNG, MENGE, ID_T_ME, SELEKTION_NG) VALUES (1, 1, N'Fichte', 40, 1, N'57|8|FI')")
    End Sub

    ''' <summary>
    ''' Expected result: the line's 40 fm becomes two orders, 25 and 15, cut at the lorry's 25 fm
    ''' load.
    ''' </summary>
    <Fact>
    Public Sub TransportAssistant_FromACustomersContract_MakesOrdersOfItsQuantityLine()
        ACustomersContract()
        OnRibbonDialog(Of Global.ObneZo.F_BRIRIVO_TA_Assistant)("bbiTAAssistantAusRech",
            Sub(a)
                ' The second-level node under the first root is focused, because bbiAddAll works
                ' on the focused node.
                Dim tl = CType(LogistikJobsTests.M(a, "tlIZ"), DevExpress.XtraTreeList.TreeList)
                tl.FocusedNode = tl.Nodes(0).Nodes(0)
                ' The quantity asked for: the line's open 40 fm.
                Dim failure As New List(Of Exception)
                ' Only OK is set, so the prompt keeps the quantity it was opened with.
                Dim q = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_ImputMengeAnzahl)(Sub(d) d.DialogResult = DialogResult.OK, failure)
                LogistikJobsTests.Click(a, "bbiAddAll")
                q.Dispose()
                ' The customer is the user's to fill in, as for a wood owner's contract.
                Dim gv = CType(LogistikJobsTests.M(LogistikJobsTests.M(a, "ucTa"), "GridView"), DevExpress.XtraGrid.Views.Grid.GridView)
                ' Every row the assistant made gets customer address 2. DataRowCount covers only
                ' data rows, not the new-item row.
                For i = 0 To gv.DataRowCount - 1
                    gv.SetRowCellValue(i, "ID_ADR_KUNDE", 2)
                Next
                LogistikJobsTests.Click(a, "bbiSpeichern")
                ' An empty message log together with the hidden assistant shows that the save went
                ' through with no refusal.
                Assert.Equal("", Messages())
                Assert.False(a.Visible)
            End Sub)
        ' Ordering by ID lists the orders in the order they were created, so the 25 fm order comes
        ' before the 15 fm order.
        Dim t = DorlaVex.C_Data.Table("SELECT NUMMER, MENGE, ID_VERTRAG_KOPF_KUNDE, ID_VERTRAG_MENGE, ID_ADR_KUNDE, ID_ADR_LIEFERANT FROM TRANSPORTAUFTRAG ORDER BY ID").Rows.Cast(Of DataRow)
        Assert.Equal({"TA-001|25|1|1|2|1", "TA-002|15|1|1|2|1"}, t.Select(Function(r) String.Join("|", r.ItemArray.Select(Function(o) If(TypeOf o Is Decimal, CDec(o).ToString("0"), o.ToString)))).ToArray())
    End Sub

    <Fact>
    Public Sub TransportPlan_FromACustomersContract_SavesAMonthsPlannedQuantity_OneAfterItsDeliveryRefused()
        ACustomersContract()
        ' A second line, 20 fm pine, left unplanned.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_MENGEN (ID_VERTRAG, ORDNUNG, BEZEICHNUNG, MENGE, ID_T_ME, SELEKTION_NG) VALUES (1, 2, N'Kiefer', 20, 1, N'57|8|KI')")
        ' Values read inside the step are kept here and asserted after the window has closed.
        Dim afterSave As Object = Nothing
        Dim otherLine As Object = Nothing
        OnRibbonDialog(Of Global.ObneZo.F_BRIRIVO_TA_Plan)("bbiTAPlanAusRech",
            Sub(p)
                ' March and April 2026, planned by month (a month's column SOLL_COL_5<year><month>).
                CType(LogistikJobsTests.M(p, "beiVertragDatumVon"), DevExpress.XtraBars.BarEditItem).EditValue = #3/1/2026#
                ' The range runs through the end of April so that the grid has two month columns,
                ' 520263 and 520264.
                CType(LogistikJobsTests.M(p, "beiVertragDatumBis"), DevExpress.XtraBars.BarEditItem).EditValue = #4/30/2026#
                CType(LogistikJobsTests.M(p, "bciMonat"), DevExpress.XtraBars.BarCheckItem).Checked = True
                Dim gv = CType(LogistikJobsTests.M(p, "bgvPlan"), DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)
                Assert.Equal("K-1", gv.GetRowCellValue(0, "VERTRAG_NUMMER").ToString)
                ' Cells are set only after the plan has been switched into editing.
                LogistikJobsTests.Click(p, "bbiBearbeiten")
                ' 30 fm in March; 10 fm in April, after the contract's delivery ends (FE-LG-09): not taken.
                gv.SetRowCellValue(0, "SOLL_COL_520263", 30)
                ' The month has no leading zero, so April 2026 becomes SOLL_COL_5 + 2026 + 4 =
                ' SOLL_COL_520264.
                gv.SetRowCellValue(0, "SOLL_COL_520264", 10)
                LogistikJobsTests.Click(p, "bbiSpeichern")
                afterSave = gv.GetRowCellValue(0, "SOLL_COL_520263")
                otherLine = gv.GetRowCellValue(gv.LocateByValue("ID", 2), "SOLL_COL_520263")
                ' After the save, April's cell is empty again, which shows the 10 fm was dropped.
                Assert.Equal("", gv.GetRowCellValue(0, "SOLL_COL_520264").ToString)
                Assert.Equal("", Messages())
            End Sub)
        Assert.Equal(30D, CDec(afterSave))
        Assert.Equal("", otherLine.ToString)
        ' VERTRAG_KOPF is joined on ID 1 alone, so PERIOD is K-1's. Single fails if more than one
        ' planned quantity was stored.
        Dim r = DorlaVex.C_Data.Table("SELECT VP.ID_VERTRAG_MENGEN, VPM.ID_ACL, VPM.JAHR, VPM.MONAT, VPM.MENGE_SOLL, VK.PERIOD FROM VERTRAG_PLAN_MENGE VPM INNER JOIN VERTRAG_PLAN VP ON VP.ID = VPM.ID_VERTRAG_PLAN INNER JOIN VERTRAG_KOPF VK ON VK.ID = 1").Rows.Cast(Of DataRow).Single()
        Assert.Equal("1|1|2026|3|30|5", String.Join("|", r.ItemArray.Select(Function(o) If(TypeOf o Is Decimal, CDec(o).ToString("0"), o.ToString))))
    End Sub

    <Fact>
    Public Sub TransportPlan_AnOrderOfALine_CountsOnceInTheLinesTransportSum()
        ACustomersContract()
        ' A second line of K-1 (1), and a sent order of 25 fm on line 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_MENGEN (ID_VERTRAG, ORDNUNG, BEZEICHNUNG, MENGE, ID_T_ME, SELEKTION_NG) VALUES (1, 2, N'Kiefer', 20, 1, N'57|8|KI')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TRANSPORTAUFTRAG (NUMMER, ID_VERTRAG_MENGE, MENGE) VALUES (N'TA-001', 1, 25)")
        ' File 1 points at order 1. Transport order 1 then hangs on that file.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO JALVEVIA_FILE (ID_TRANSPORTAUFTRAG) VALUES (1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO JALVEVIA_TRANSPORT_ORDER (ID_JALVEVIA_FILE, ID_T_JALVEVIA_STATUS) VALUES (1, N'10')")
        Dim sum As Object = Nothing
        OnRibbonDialog(Of Global.ObneZo.F_BRIRIVO_TA_Plan)("bbiTAPlanAusRech",
            Sub(p)
                Dim gv = CType(LogistikJobsTests.M(p, "bgvPlan"), DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)
                ' The line is found by its ID rather than its row position, because the second
                ' line could sort first.
                sum = gv.GetRowCellValue(gv.LocateByValue("ID", 1), "SUM_MENGE_TA")
            End Sub)
        ' 25 and not a multiple of it: the joins through the exchange file and the transport order
        ' must not repeat the order's quantity.
        Assert.Equal(25D, CDec(sum))
    End Sub

    <Fact>
    Public Sub PlanAutoAssistant_MakesTransportOrdersOfThePlannedLoads_RefusedWithNoLoadPlanned()
        ACustomersContract()
        OnRibbonDialog(Of Global.ObneZo.F_BRIRIVO_TA_Plan)("bbiTAPlanAusRech",
            Sub(p)
                ' No loads planned yet: nothing for the assistant (FE-GL-01).
                LogistikJobsTests.Click(p, "bbiAutoAssistent")
                ' Contains is used because other messages may also have been logged.
                Assert.Contains("FE-GL-01", Messages())
                ' Two loads of the lorry's 25 fm planned for the line.
                Dim gv = CType(LogistikJobsTests.M(p, "bgvPlan"), DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)
                LogistikJobsTests.Click(p, "bbiBearbeiten")
                ' Two loads are set on row 0. At the lorry's 25 fm each, this plans 50 fm for the
                ' line.
                gv.SetRowCellValue(0, "ANZAHL_TA", 2)
                LogistikJobsTests.Click(p, "bbiSpeichern")
                Dim failure As New List(Of Exception)
                ' Set up before the second bbiAutoAssistent click, because that click opens the
                ' plan assistant.
                Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_BRIRIVO_TA_PlanAssitant)(
                    Sub(a)
                        Dim ta = CType(LogistikJobsTests.M(LogistikJobsTests.M(a, "ucTa"), "GridView"), DevExpress.XtraGrid.Views.Grid.GridView)
                        For i = 0 To ta.DataRowCount - 1
                            ' The customer is filled on every proposed order, as in the ribbon
                            ' assistant.
                            ta.SetRowCellValue(i, "ID_ADR_KUNDE", 2)
                        Next
                        LogistikJobsTests.Click(a, "bbiSpeichern")
                        Assert.False(a.Visible)
                    End Sub, failure)
                LogistikJobsTests.Click(p, "bbiAutoAssistent")
                tm.Dispose()
                ' The step's exception is rethrown as it is, so that an assertion inside the
                ' assistant shows its own message.
                If failure.Count > 0 Then Throw failure(0)
                Assert.Equal("", Messages())
            End Sub)
        Dim t = DorlaVex.C_Data.Table("SELECT NUMMER, MENGE, ID_VERTRAG_MENGE, ID_ADR_KUNDE FROM TRANSPORTAUFTRAG ORDER BY ID").Rows.Cast(Of DataRow)
        Assert.Equal({"TA-001|25|1|2", "TA-002|25|1|2"}, t.Select(Function(r) String.Join("|", r.ItemArray.Select(Function(o) If(TypeOf o Is Decimal, CDec(o).ToString("0"), o.ToString)))).ToArray())
    End Sub

End Class
