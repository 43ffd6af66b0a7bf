' Each test inserts its rows through DorlaVex.C_Data, then either calls a tree-view or module
' delete method directly or drives the main window through InNode, which focuses a node and clicks
' ribbon items by name. Dialogs opened by a click are handled by OnDialog timers, which are armed
' before the click because the click returns only after the dialog has closed. Exceptions raised
' inside a dialog are collected and rethrown once the window step is over. Results are checked in
' the database rows and in the message codes that Messages returns, and MainWindowTest supplies
' InMainWindow, Messages and ClickRow.
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Logistics: the transport assistant and planning, deleting transport orders, delivery notes, acceptance slips,
''' wood-ready notices and delivery confirmations, opened as the main window opens them on rows the tests make, behind the licence check.
''' </summary>
Public Class LogistikAssistantDeleteJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("logistik-jobs2-")
    End Sub

    ''' <summary>In the main window on node pNode: pStep; what it throws fails the test.</summary>
    Private Sub InNode(ByVal pNode As String, ByVal pStep As Action(Of Global.ObneZo.F_Main_Ribb))
        ' The step reports no failures of its own; the list checked below is the one InMainWindow
        ' returns.
        Dim failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, pNode)
                                        pStep(f)
                                        Return New List(Of String)
                                    End Function)
        ' The failure text includes the messages shown so far, so a failed run shows why.
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
    End Sub

    ''' <summary>pStep on the dialog of type T once it is shown (the ribbon item's action waits for it); what it throws is kept.</summary>
    Friend Shared Function OnDialog(Of T As Form)(ByVal pStep As Action(Of T), ByVal pFailure As List(Of Exception)) As Timer
        ' A Windows Forms timer ticks on the UI thread, so it still runs while a modal dialog
        ' pumps messages; it polls every 300 ms.
        Dim tm As New Timer With {.Interval = 300}
        AddHandler tm.Tick, Sub()
                                ' Takes the first visible open form of type T and passes over
                                ' hidden ones.
                                Dim d = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                If d Is Nothing OrElse Not d.Visible Then Exit Sub
                                ' The timer is stopped before the step, so the step runs only once
                                ' even if the dialog is still open on the next tick.
                                tm.Stop()
                                Try
                                    pStep(d)
                                Catch ex As Exception
                                    ' An exception thrown in a tick handler would not reach the
                                    ' test, so it is kept for the caller to rethrow.
                                    pFailure.Add(ex)
                                End Try
                                ' A dialog the step left open is closed, so the click that is
                                ' waiting for it can return.
                                If d.Visible Then d.Close()
                            End Sub
        tm.Start()
        ' The caller disposes the timer after its click; until then it keeps polling if no dialog
        ' of type T appears.
        Return tm
    End Function

    <Fact>
    Public Sub TransportAssistant_FromADeliveryConfirmation_MakesATransportOrder()
        ' With the format TA-XXX, the first order is numbered TA-001.
        NumberFormat("TRANSPORT", "TA-XXX")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Säge Nord', N'Säge Nord')")
        ' Address 1 serves as customer, supplier and coordinator; the confirmation is released, is
        ' not a template, and covers 30 fm.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANLIEFERBESTAETIGUNG (NUMMER, MENGE, ID_T_ME, ID_ADR_KUNDE, ID_ADR_LIEFERANT, ID_ADR_LOGISTIKKOORDINATOR, ID_ACL_ORG, IST_VORLAGE, DATUM_FREIGABE, DATUM_VON, DATUM_BIS) VALUES (N'DC-001', 30, 1, 1, 1, 1, 1, 0, GETDATE(), '2026-03-02', '2026-03-06')")
        Dim failure As New List(Of Exception)
        InNode("TRANS_AUF", Sub(f)
                                ' Armed before the ribbon click, since the click returns only
                                ' after the assistant has closed.
                                Dim tm = OnDialog(Of Global.ObneZo.F_BRIRIVO_TA_Assistant)(
                                    Sub(a)
                                        ' The selection tree's first group (the confirmation's number) lists it.
                                        Dim tl = CType(LogistikJobsTests.M(a, "tlIZ"), DevExpress.XtraTreeList.TreeList)
                                        tl.FocusedNode = tl.Nodes(0).Nodes(0)
                                        Dim gv = CType(LogistikJobsTests.M(a, "gvData"), DevExpress.XtraGrid.Views.Grid.GridView)
                                        ' The grid lists exactly one row, the confirmation.
                                        Assert.Equal(1, gv.DataRowCount)
                                        LogistikJobsTests.Click(a, "bbiAddAll")
                                        ' Add all moves that row into the order grid of ucTa.
                                        Assert.Equal(1, CType(LogistikJobsTests.M(LogistikJobsTests.M(a, "ucTa"), "GridView"), DevExpress.XtraGrid.Views.Grid.GridView).DataRowCount)
                                        LogistikJobsTests.Click(a, "bbiSpeichern")
                                        Assert.Equal("", Messages())
                                        ' A save without messages closes the assistant.
                                        Assert.False(a.Visible)
                                    End Sub, failure)
                                LogistikJobsTests.Click(f, "bbiTAAssistantAusDC")
                                ' Disposed once the click returns, whether or not the dialog ever
                                ' appeared.
                                tm.Dispose()
                            End Sub)
        ' The first exception from inside the assistant is rethrown as the inner exception,
        ' together with the messages shown.
        If failure.Count > 0 Then Throw New Exception("in the assistant; messages: " & Messages(), failure(0))
        ' Single fails unless the save made exactly one order; with no transport means set up
        ' here, the 30 fm stay in one order.
        Dim r = DorlaVex.C_Data.Table("SELECT NUMMER, MENGE, ID_ANLIEFERBESTAETIGUNG FROM TRANSPORTAUFTRAG").Rows.Cast(Of DataRow).Single()
        Assert.Equal("TA-001", r("NUMMER").ToString)
        Assert.Equal(30D, CDec(r("MENGE")))
        Assert.Equal(1, CInt(r("ID_ANLIEFERBESTAETIGUNG")))
    End Sub

    <Fact>
    Public Sub TransportAssistant_FromAWoodReadyNotice_SplitsItIntoLoads()
        NumberFormat("TRANSPORT", "TA-XXX")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Säge Nord', N'Säge Nord')")
        ' A lorry, the means offered first, carries 25 fm a load.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_TRANSPORTMITTEL (KURZ, LANG, STANDART) VALUES (N'LKW', N'Lastwagen', 1)")
        ' Transport means 1 carries 25 in unit 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_TRANSPORTMITTEL_HOLZART_MENGE (ID_T_TRANSPORTMITTEL, ID_T_ME, MENGE) VALUES (1, 1, 25)")
        ' Notice BM-001 with 60 fm in total, released, with address 1 in every role.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG (NUMMER, MENGE_GESAMT, ID_T_ME, ID_ADR_KUNDE, ID_ADR_LIEFERANT, ID_ADR_LOGISTIKKOORDINATOR, ID_ADR_LIEFERUNG, ID_ACL_ORG, IST_VORLAGE, DATUM_FREIGABE, DATUM_VON, DATUM_BIS) VALUES (N'BM-001', 60, 1, 1, 1, 1, 1, 1, 0, GETDATE(), '2026-03-02', '2026-03-06')")
        Dim failure As New List(Of Exception)
        InNode("TRANS_AUF", Sub(f)
                                Dim tm = OnDialog(Of Global.ObneZo.F_BRIRIVO_TA_Assistant)(
                                    Sub(a)
                                        Dim tl = CType(LogistikJobsTests.M(a, "tlIZ"), DevExpress.XtraTreeList.TreeList)
                                        tl.FocusedNode = tl.Nodes(0).Nodes(0)
                                        ' The quantity asked for: the whole 60 fm.
                                        Dim q = OnDialog(Of Global.ObneZo.F_ImputMengeAnzahl)(Sub(d) d.DialogResult = DialogResult.OK, failure)
                                        ' The quantity timer is armed before Add all opens the
                                        ' quantity dialog; setting DialogResult to OK closes that
                                        ' modal dialog.
                                        LogistikJobsTests.Click(a, "bbiAddAll")
                                        ' Disposed once Add all has returned.
                                        q.Dispose()
                                        LogistikJobsTests.Click(a, "bbiSpeichern")
                                        Assert.Equal("", Messages())
                                        Assert.False(a.Visible)
                                    End Sub, failure)
                                LogistikJobsTests.Click(f, "bbiTAAssistantAusBM")
                                tm.Dispose()
                            End Sub)
        If failure.Count > 0 Then Throw New Exception("in the assistant; messages: " & Messages(), failure(0))
        Dim t = DorlaVex.C_Data.Table("SELECT NUMMER, MENGE, ID_BEREITSMELDUNG, ID_T_TRANSPORTMITTEL FROM TRANSPORTAUFTRAG ORDER BY ID").Rows.Cast(Of DataRow)
        ' 60 fm at 25 per load gives 25, 25 and the remaining 10, numbered TA-001 to TA-003, all
        ' from notice 1 and means 1.
        Assert.Equal({"TA-001|25|1|1", "TA-002|25|1|1", "TA-003|10|1|1"}, t.Select(Function(r) r(0).ToString & "|" & CDec(r(1)).ToString("0") & "|" & r(2).ToString & "|" & r(3).ToString).ToArray())
    End Sub

    <Fact>
    Public Sub TransportOrderDeliveryNoteAcceptanceSlip_Deleted_AsTheirNodesLoeschenDoes()
        ' An order, its delivery note with a line and the note's acceptance slip with a line.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TRANSPORTAUFTRAG (NUMMER, MENGE, IST_VORLAGE) VALUES (N'TA-001', 25, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN (NUMMER, MENGE, ID_TRANSPORTAUFTRAG, IST_VORLAGE) VALUES (N'LS-001', 25, 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN_DETAIL (ID_LIEFERSCHEIN, MENGE, ORDNUNG) VALUES (1, 25, 1)")
        ' The slip refers to both the note and the order.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANNAHMESCHEIN (NUMMER, MENGE, ID_LIEFERSCHEIN, ID_TRANSPORTAUFTRAG, IST_VORLAGE) VALUES (N'AN-001', 25, 1, 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANNAHMESCHEIN_DETAIL (ID_ANNAHMESCHEIN, MENGE, ORDNUNG) VALUES (1, 25, 1)")
        ' The order is refused while a delivery note refers to it.
        Assert.False(Global.ObneZo.C_Main_TreeView.tsb_Loschen(Nothing, "TRANS_AUF", "1"))
        Assert.Contains("FE-LG-16", Messages())
        ' Deleted from the bottom up (slip, then note, then order), each call succeeds because
        ' nothing refers to its record any more.
        For Each n In {"ANNAHMESCHEIN", "LIEFERSCHEIN", "TRANS_AUF"}
            Assert.True(Global.ObneZo.C_Main_TreeView.tsb_Loschen(Nothing, n, "1"), n & ": " & Messages())
        Next
        ' Heads and detail lines are all gone, so deleting a head also removes its lines.
        For Each t In {"ANNAHMESCHEIN", "ANNAHMESCHEIN_DETAIL", "LIEFERSCHEIN", "LIEFERSCHEIN_DETAIL", "TRANSPORTAUFTRAG"}
            Assert.Equal(0, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM " & t).Rows(0)(0)))
        Next
    End Sub

    <Fact>
    Public Sub TransportOrdersDeliveryNotesDeliveryConfirmations_TheFirstSent_TheNextStillCheckedAfterTheYes()
        ' Of each kind, the first was sent (its exchange record says so) and a later document refers to the second:
        ' the user's Yes to deleting the sent one leaves the second's check standing, so neither is deleted.
        For Each q In {"INSERT INTO TRANSPORTAUFTRAG (NUMMER, MENGE, IST_VORLAGE, DATUM_SENDEN) VALUES (N'TA-001', 25, 0, GETDATE())",
                       "INSERT INTO TRANSPORTAUFTRAG (NUMMER, MENGE, IST_VORLAGE) VALUES (N'TA-002', 25, 0)",
                       "INSERT INTO LIEFERSCHEIN (NUMMER, MENGE, IST_VORLAGE, DATUM_SENDEN) VALUES (N'LS-001', 25, 0, GETDATE())",
                       "INSERT INTO LIEFERSCHEIN (NUMMER, MENGE, ID_TRANSPORTAUFTRAG, IST_VORLAGE) VALUES (N'LS-002', 25, 2, 0)",
                       "INSERT INTO ANLIEFERBESTAETIGUNG (NUMMER, IST_VORLAGE, DATUM_SENDEN) VALUES (N'DC-001', 0, GETDATE())",
                       "INSERT INTO ANLIEFERBESTAETIGUNG (NUMMER, IST_VORLAGE) VALUES (N'DC-002', 0)",
                       "INSERT INTO ANNAHMESCHEIN (NUMMER, MENGE, ID_LIEFERSCHEIN, ID_ANLIEFERBESTAETIGUNG, IST_VORLAGE) VALUES (N'AN-001', 25, 2, 2, 0)",
                       "INSERT INTO JALVEVIA_FILE (ID_TRANSPORTAUFTRAG) VALUES (1)", "INSERT INTO JALVEVIA_TRANSPORT_ORDER (ID_JALVEVIA_FILE, ID_T_JALVEVIA_STATUS) VALUES (1, N'10')",
                       "INSERT INTO JALVEVIA_FILE (ID_LIEFERSCHEIN) VALUES (1)", "INSERT INTO JALVEVIA_TRANSPORT_DELIVERY_NOTE (ID_JALVEVIA_FILE, ID_T_JALVEVIA_STATUS) VALUES (2, 10)",
                       "INSERT INTO JALVEVIA_FILE (ID_ANLIEFERBESTAETIGUNG) VALUES (1)", "INSERT INTO JALVEVIA_DELIVERY_CONFIRMATION (ID_JALVEVIA_FILE, ID_T_JALVEVIA_STATUS) VALUES (3, N'10')"}
            ' Row 1 of each kind has DATUM_SENDEN and an exchange file with a status row; row 2 is
            ' referred to by LS-002 or by AN-001, which refers to both LS-002 and DC-002.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' While this variable is set, each question is answered with Yes; the Finally clears it
        ' even if an assert fails.
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", "Yes")
        Try
            For Each n In {"TRANS_AUF", "LIEFERSCHEIN", "ANLIEFERBESTAETIGUNG"}
                ' Both ids go in one call: the sent row brings the SI-LG-08 question, the referred
                ' row the FE-LG-16 refusal, and the call returns False.
                Assert.False(Global.ObneZo.C_Main_TreeView.tsb_Loschen(Nothing, n, "1,2"), n)
                Dim shown = Messages()
                Assert.True(shown.Contains("SI-LG-08") AndAlso shown.Contains("FE-LG-16"), n & ": " & shown)
            Next
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
        End Try
        For Each t In {"TRANSPORTAUFTRAG", "LIEFERSCHEIN", "ANLIEFERBESTAETIGUNG"}
            ' The table name is on both sides so that a failure names the table; each table still
            ' holds both rows.
            Assert.Equal(t & " 2", t & " " & DorlaVex.C_Data.Table("SELECT COUNT(*) FROM " & t).Rows(0)(0).ToString)
        Next
    End Sub

    <Fact>
    Public Sub WoodReadyNoticeAndDeliveryConfirmation_DeletedFromTheirNodes_WithTheirOwnRows()
        For Each q In {"INSERT INTO BEREITSMELDUNG (NUMMER, MENGE_GESAMT, IST_VORLAGE, ID_ACL_ORG) VALUES (N'BM-001', 30, 0, 1)",
                       "INSERT INTO BEREITSMELDUNG_ZERT (ID_BEREITSMELDUNG, PROZENT) VALUES (1, 100)",
                       "INSERT INTO ANLIEFERBESTAETIGUNG (NUMMER, NUMBER_, MENGE, IST_VORLAGE, ID_ACL_ORG) VALUES (N'DC-001', 1, 40, 0, 1)",
                       "INSERT INTO ANLIEFERBESTAETIGUNG_ZERT (ID_ANLIEFERBESTAETIGUNG, PROZENT) VALUES (1, 100)",
                       "INSERT INTO JALVEVIA_FILE (ID_BEREITSMELDUNG) VALUES (1)", "INSERT INTO JALVEVIA_FILE (ID_ANLIEFERBESTAETIGUNG) VALUES (1)"}
            ' The notice and the confirmation each have a ZERT row at 100 percent and an exchange
            ' file, and neither is sent.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' On each node its row clicked, then the ribbon's Löschen; the user answers Yes.
        Dim shown As String = ""
        InNode("BER_MEL", Sub(f)
                              For Each n In {"BER_MEL", "ANLIEFERBESTAETIGUNG"}
                                  ImportJobsTests.FocusNode(f, n)
                                  ' The list grid is found on the main window by its field name
                                  ' gcLV, and its first row is clicked.
                                  ClickRow(AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.GridControl)(f, "gcLV"), 0)
                                  LogistikJobsTests.Click(f, "bbiLoschen")
                              Next
                              ' The messages are read inside the window step.
                              shown = Messages()
                          End Sub)
        ' SI-GL-01 is shown, and no FE- code appears, so nothing was refused.
        Assert.Contains("SI-GL-01", shown)
        Assert.DoesNotContain("FE-", shown)
        ' The counts of the five tables, joined in order: the heads, their ZERT rows and both
        ' exchange files are all gone.
        Assert.Equal("0 0 0 0 0", String.Join(" ", {"BEREITSMELDUNG", "BEREITSMELDUNG_ZERT", "ANLIEFERBESTAETIGUNG", "ANLIEFERBESTAETIGUNG_ZERT", "JALVEVIA_FILE"}.Select(Function(t) DorlaVex.C_Data.Table("SELECT COUNT(*) FROM " & t).Rows(0)(0).ToString)))
    End Sub

    <Fact>
    Public Sub WoodReadyNotices_DeletedTogether_TheFirstSentAndConfirmed_TheNextWithADeliveryNoteStays()
        For Each q In {"INSERT INTO BEREITSMELDUNG (NUMMER, MENGE_GESAMT, IST_VORLAGE, ID_ACL_ORG, DATUM_SENDEN) VALUES (N'BM-001', 30, 0, 1, GETDATE()), (N'BM-002', 40, 0, 1, NULL)",
                       "INSERT INTO JALVEVIA_FILE (ID_BEREITSMELDUNG) VALUES (1)",
                       "INSERT INTO JALVEVIA_SUPPLY_INFORMATION_NOTE (ID_JALVEVIA_FILE, ID_T_JALVEVIA_STATUS) VALUES (1, N'10')",
                       "INSERT INTO LIEFERSCHEIN (NUMMER, ID_BEREITSMELDUNG) VALUES (N'LS-001', 2)"}
            ' BM-001 is sent and has an exchange record; BM-002 is unsent, but delivery note
            ' LS-001 refers to it.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The first notice was sent, and the user answers Yes to deleting it; the second is still checked, and its
        ' delivery note stops the batch.
        Assert.False(Global.ObneZo.C_BririvoBereitstellung.deleteBereitsMeldung("1,2", False))
        Dim shown = Messages()
        Assert.Contains("SI-LG-08", shown)
        Assert.Contains("FE-LG-16", shown)
        ' BM-001 is kept as well, so once one notice is refused nothing of the batch is deleted.
        Assert.Equal("BM-001,BM-002", String.Join(",", DorlaVex.C_Data.Table("SELECT NUMMER FROM BEREITSMELDUNG ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    ''' <summary>Both notices changed together from the node's serial change: the form's field pKey chosen, its control pControl given pValue, the change run; the messages shown.</summary>
    Private Function ChangeNotices(ByVal pKey As String, ByVal pControl As String, ByVal pValue As String) As String
        ' Two unsent notices of 30 and 40 fm, the rows that both serial-change tests work on.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG (NUMMER, MENGE_GESAMT, IST_VORLAGE) VALUES (N'BM-001', 30, 0), (N'BM-002', 40, 0)")
        Dim failure As New List(Of Exception)
        Dim shown As String = ""
        InNode("BER_MEL", Sub(f)
                              ' All rows of the main list are selected, so the change applies to
                              ' both notices.
                              CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SelectAll()
                              ' Two timers are armed before the ribbon click, one for the column
                              ' choice dialog and one for the change form.
                              Dim c = OnDialog(Of CalneRio.F_ColumnSelect)(
                                  Sub(d)
                                      Dim tl = CType(LogistikJobsTests.M(LogistikJobsTests.M(d, "UcColumnSelect1"), "tlFields"), DevExpress.XtraTreeList.TreeList)
                                      tl.Selection.Clear()
                                      ' Single throws unless exactly one field node has the tag
                                      ' GENCOL followed by pKey, and OnDialog keeps that throw in
                                      ' failure.
                                      tl.Selection.Add(tl.FindNodes(Function(n) CStr(n.Tag) = "GENCOL" & pKey).Single())
                                      CType(LogistikJobsTests.M(LogistikJobsTests.M(d, "UcColumnSelect1"), "bAppendSelected"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                                      LogistikJobsTests.Click(d, "bbiSpeichern")
                                  End Sub, failure)
                              Dim a = OnDialog(Of Global.ObneZo.F_BRIRIVO_BM_Anderung)(
                                  Sub(d)
                                      ' The control of the chosen field inside ucBM gets the new
                                      ' value, and then the serial change runs.
                                      LogistikJobsTests.M(LogistikJobsTests.M(d, "ucBM"), pControl).Value = pValue
                                      LogistikJobsTests.Click(d, "bbiSerienAnderung")
                                      ' The messages are taken while the change form is still
                                      ' open.
                                      shown = Messages()
                                  End Sub, failure)
                              LogistikJobsTests.Click(f, "bbiLogistikSerienAnder")
                              ' Both timers are disposed once the click returns.
                              c.Dispose()
                              a.Dispose()
                          End Sub)
        ' The first exception from a dialog is rethrown together with the messages taken in the
        ' form.
        If failure.Count > 0 Then Throw New Exception("in the serial change; messages: " & shown, failure(0))
        Return shown
    End Function

    <Fact>
    Public Sub WoodReadyNotices_SerialChange_SetsTheExternalNumberOfEverySelectedNotice()
        ' Field 3 with control uctNummerExtern: IN-G1-20 reports the change.
        Assert.Contains("IN-G1-20", ChangeNotices("3", "uctNummerExtern", "EXT-7"))
        ' Both rows now carry EXT-7.
        Assert.Equal("EXT-7,EXT-7", String.Join(",", DorlaVex.C_Data.Table("SELECT NUMMER_EXTERN FROM BEREITSMELDUNG ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub WoodReadyNotices_SerialChange_RequiredQuantityEmptied_IsRefused()
        ' With the total quantity emptied, FE-GL-49 refuses the change and no IN-G1-20 follows.
        Dim shown = ChangeNotices("14", "ucnGesamtMenge", "")
        Assert.Contains("FE-GL-49", shown)
        Assert.DoesNotContain("IN-G1-20", shown)
        ' The quantities stay 30 and 40.
        Assert.Equal("30,40", String.Join(",", DorlaVex.C_Data.Table("SELECT MENGE_GESAMT FROM BEREITSMELDUNG ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0)).ToString("0"))))
    End Sub

    <Fact>
    Public Sub TransportAssistant_FromAWoodOwnersContract_MakesOrdersOfItsQuantityLine()
        NumberFormat("TRANSPORT", "TA-XXX")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        ' Address 1 is the logistics coordinator; address 2 later becomes the orders' customer.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, IST_LOGISTIKKOORDINATOR) VALUES (N'10', N'Wald Ost', N'Wald Ost', 1), (N'20', N'Säge Nord', N'Säge Nord', 0)")
        ' Category 1 is marked as wood owner, and category 2 for outgoing invoices.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG) VALUES (N'WB', N'Waldbesitzer', N'WALDB', 1, 0), (N'KU', N'Kunde', N'KUNDE', 0, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_TRANSPORTMITTEL (KURZ, LANG, STANDART) VALUES (N'LKW', N'Lastwagen', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_TRANSPORTMITTEL_HOLZART_MENGE (ID_T_TRANSPORTMITTEL, ID_T_ME, MENGE) VALUES (1, 1, 25)")
        ' A released wood owner's contract with a line of 50 fm spruce, sold on through a customer's contract.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF (NUMMER, ID_T_KAT_ADRESS, ID_ADR_KU, ID_ACL, ID_ACL_ORG, DATUM_FREIGABE, DATUM_LIEFER_VON, DATUM_LIEFER_BIS) VALUES (N'V-7', 1, 1, 1, 1, GETDATE(), '2026-03-02', '2026-03-06'), (N'K-1', 2, 2, 1, 1, NULL, NULL, NULL)")
        ' Links contract K-1, row 2, to V-7, row 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF_KV (ID_VERTRAG_KOPF_KV, ID_VERTRAG_KOPF) VALUES (1, 2)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_MENGEN (ID_VERTRAG, ORDNUNG, BEZEICHNUNG, MENGE, ID_T_ME, SELEKTION_NG) VALUES (1, 1, N'Fichte', 50, 1, N'57|8|FI')")
        Dim failure As New List(Of Exception)
        InNode("TRANS_AUF", Sub(f)
                                Dim tm = OnDialog(Of Global.ObneZo.F_BRIRIVO_TA_Assistant)(
                                    Sub(a)
                                        Dim tl = CType(LogistikJobsTests.M(a, "tlIZ"), DevExpress.XtraTreeList.TreeList)
                                        tl.FocusedNode = tl.Nodes(0).Nodes(0)
                                        ' The quantity asked for: the line's open 50 fm.
                                        Dim q = OnDialog(Of Global.ObneZo.F_ImputMengeAnzahl)(Sub(d) d.DialogResult = DialogResult.OK, failure)
                                        LogistikJobsTests.Click(a, "bbiAddAll")
                                        q.Dispose()
                                        ' The order grid of ucTa, filled by Add all.
                                        Dim gv = CType(LogistikJobsTests.M(LogistikJobsTests.M(a, "ucTa"), "GridView"), DevExpress.XtraGrid.Views.Grid.GridView)
                                        ' Saved without a customer: refused.
                                        LogistikJobsTests.Click(a, "bbiSpeichern")
                                        ' The first save is refused with FE-GL-49.
                                        Assert.Contains("FE-GL-49", Messages())
                                        ' Every order row gets customer address 2 before the
                                        ' second save.
                                        For i = 0 To gv.DataRowCount - 1
                                            gv.SetRowCellValue(i, "ID_ADR_KUNDE", 2)
                                        Next
                                        LogistikJobsTests.Click(a, "bbiSpeichern")
                                        ' The second save shows nothing and closes the assistant.
                                        Assert.Equal("", Messages())
                                        Assert.False(a.Visible)
                                    End Sub, failure)
                                LogistikJobsTests.Click(f, "bbiTAAssistantAusWB")
                                tm.Dispose()
                            End Sub)
        If failure.Count > 0 Then Throw New Exception("in the assistant; messages: " & Messages(), failure(0))
        Dim t = DorlaVex.C_Data.Table("SELECT NUMMER, MENGE, ID_VERTRAG_KOPF, ID_VERTRAG_MENGE, ID_ADR_KUNDE FROM TRANSPORTAUFTRAG ORDER BY ID").Rows.Cast(Of DataRow)
        Assert.Equal({"TA-001|25|1|1|2", "TA-002|25|1|1|2"}, t.Select(Function(r) r(0).ToString & "|" & CDec(r(1)).ToString("0") & "|" & r(2).ToString & "|" & r(3).ToString & "|" & r(4).ToString).ToArray())
    End Sub

    ''' <summary>A number format for pModul's records.</summary>
    Private Shared Sub NumberFormat(ByVal pModul As String, ByVal pFormat As String)
        ' Adds a row to EINST_NR with MANUELL 0 and STANDART 1; with TA-XXX the assistant tests
        ' expect TA-001, TA-002 and TA-003 in save order.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_NR (MODUL, FORMATNR, MANUELL, STANDART) VALUES (@M, @F, 0, 1)",
                                   {DorlaVex.C_Data.ParBindNVarCh("M", 50, pModul), DorlaVex.C_Data.ParBindNVarCh("F", 100, pFormat)})
    End Sub

End Class
