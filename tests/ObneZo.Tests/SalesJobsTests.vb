' Creates invoices, a small customer, a receipt and offers through the main window's forms, then
' reads the saved rows back with DorlaVex.C_Data.Table. Seed helpers (Kunde, Stamm, Sql) insert
' the category, customer, tax and master rows each scenario needs. InWizard opens the invoice
' node's Neu and hands the wizard to a step delegate, and TileNext, NextClick, Zahlart and Goods
' walk its pages. Dialogs met on the way are answered by the disposable handles from OnDialog,
' created before the step that opens them and disposed after it. Message box questions are
' answered through OBNEZO_MESSAGEBOX_ANSWER, set to Yes only around the calls that ask and cleared
' in a Finally.
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Sales: new invoices from the invoice wizard's tiles (the node's Neu), receipts with their booked lines; behind the
''' licence check, on a fresh stand-in database.
''' </summary>
Public Class SalesJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("sales-jobs-")
    End Sub

    ''' <summary>
    ''' Runs the statements one by one in the given order; later inserts rely on the IDs that
    ''' earlier ones received.
    ''' </summary>
    Private Shared Sub Sql(ParamArray pStatements() As String)
        For Each q In pStatements
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
    End Sub

    ''' <summary>The outgoing invoices' category KUNDE with its node RECHFA_KUNDE and customer Muster (address 1).</summary>
    Private Sub Kunde()
        ' On an empty database these rows all get ID 1: category KUNDE, address Muster and a tax
        ' rate of 10 %. With that rate, a net of 500 becomes a gross of 550. The two treeview rows
        ' let user 1 read and write the RECHFA_KUNDE node.
        Sql("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER, IST_RECHNUNG, IST_AUSGANGSRECHNUNG) VALUES (N'KUNDE', N'Kunde', N'KUNDE', 0, 1, 1)",
            "INSERT INTO ADR (NUMMER, NAME, KURZBEZEICHNUNG) VALUES (N'300', N'Muster', N'Muster')",
            "INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)",
            "INSERT INTO T_MWST (KURZ, PROZENT, LDNR) VALUES (N'10', 10, 1)",
            "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_KUNDE', 1, 1)",
            "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_KUNDE', 1, 1)")
    End Sub

    ''' <summary>The tile pTile of the wizard's page clicked, then Next.</summary>
    Private Shared Sub TileNext(w As Global.ObneZo.F_VermWizzard, pTile As Integer)
        ' Tiles are counted from 0 in the current page's tile group.
        CType(LogistikJobsTests.M(w.CurrentControl, "tg"), DevExpress.XtraEditors.TileGroup).Items(pTile).PerformItemClick()
        NextClick(w)
    End Sub

    Private Shared Sub NextClick(w As Global.ObneZo.F_VermWizzard)
        CType(LogistikJobsTests.M(LogistikJobsTests.M(w, "nbNext"), "Button"), Button).PerformClick()
    End Sub

    ''' <summary>The master rows a header and a goods line ask for: currency and business case (each the standard one),
    ''' payment type UEB, unit Stk.</summary>
    Private Shared Sub Stamm()
        ' Each row gets ID 1, so the goods line's unit ValueID "1" is Stk. In TimberTile, the unit
        ' fm inserted after this becomes ID 2, which HAB and HAB_RECH_DATA use.
        Sql("INSERT INTO T_WAEHRUNG (KURZ, LANG, STANDART, LDNR) VALUES (N'EUR', N'Euro', 1, 1)",
            "INSERT INTO T_GESCHAEFTSFALL (KURZ, LANG, STANDART, LDNR) VALUES (N'HANDEL', N'Handel', 1, 1)",
            "INSERT INTO T_ZAHLART (KURZ, LANG, FUR_AUSGANGSRECHNUNG, LDNR) VALUES (N'UEB', N'Überweisung', 1, 1)",
            "INSERT INTO T_ME (KURZ, LANG) VALUES (N'Stk', N'Stück')")
    End Sub

    ''' <summary>On the header page the payment type typed.</summary>
    Private Shared Sub Zahlart(w As Global.ObneZo.F_VermWizzard)
        ' Asserting the page first makes a step that lands on the wrong page fail here, not at a
        ' missing control.
        Assert.IsType(Of Global.ObneZo.ucKopf_edit)(w.CurrentControl)
        Dim z = LogistikJobsTests.M(w.CurrentControl, "uchZahlart")
        z.Value = "UEB"
        ' The code is set as Value and then ValueCheck is called, the same pair used below for
        ' uchNationen.
        z.ValueCheck()
    End Sub

    ''' <summary>On the header page the payment type typed, then Goods.</summary>
    Private Shared Sub HeaderAndGoods(w As Global.ObneZo.F_VermWizzard, pFailures As List(Of Exception))
        Zahlart(w)
        Goods(w, pFailures)
    End Sub

    ''' <summary>Next; in the goods dialog one line typed (500 net at 10 %), saved, Weiter; the article columns kept as offered.</summary>
    Private Shared Sub Goods(w As Global.ObneZo.F_VermWizzard, pFailures As List(Of Exception))
        ' Both handlers are armed before NextClick, which opens the goods dialog and then the
        ' column selection. The goods line is quantity 1 at a net unit price of 500 with tax ID 1
        ' (10 %) and unit ID 1 (Stk), giving a net of 500 and a gross of 550. The column selection
        ' is closed with Speichern, keeping the offered columns.
        Using tc = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_ColumnSelect)(Sub(d) LogistikJobsTests.Click(d, "bbiSpeichern"), pFailures),
              tg = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_Rech_Waren)(
                  Sub(g)
                      LogistikJobsTests.M(g, "bciWarenkatalog").Checked = False
                      LogistikJobsTests.Click(g, "bbiNeu")
                      LogistikJobsTests.M(g, "uctBezeichnung").Value = "Anzahlung"
                      LogistikJobsTests.M(g, "ucnMenge").Value = "1"
                      LogistikJobsTests.M(g, "ucnEinhpreisNetto").Value = "500"
                      LogistikJobsTests.M(g, "uchMwst").ValueID = "1"
                      LogistikJobsTests.M(g, "uchEinheit").ValueID = "1"
                      LogistikJobsTests.Click(g, "bbiSpeichern")
                      LogistikJobsTests.Click(g, "bbiWeiter")
                  End Sub, pFailures)
            ' This call sits inside the Using, so both handlers are still live when their dialogs
            ' open; they are disposed only after it returns.
            NextClick(w)
        End Using
    End Sub

    ''' <summary>The invoice node's Neu; pSteps on the wizard once shown. What fails is thrown with the messages shown.</summary>
    ''' <summary>The list selection (F_IZ_Ribb), once shown: its first list's entries all added, then Weiter; its ribbon drew both insert buttons.</summary>
    Private Shared Function AllOfTheListsFirstNode(pFailures As List(Of Exception)) As Timer
        ' The caller owns the returned timer and disposes it after the step that opens the
        ' selection. The first child of the first root node is focused before the insert-all
        ' click. The captions of both insert buttons must be among the texts of the ToolStrip
        ' items that were available before the clicks.
        Return LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_IZ_Ribb)(
            Sub(z)
                Dim tl = CType(LogistikJobsTests.M(z, "tlIZ"), DevExpress.XtraTreeList.TreeList)
                tl.FocusedNode = tl.Nodes(0).Nodes(0)
                Dim drawn = CType(LogistikJobsTests.M(z, "rcMain"), ToolStrip).Items.Cast(Of ToolStripItem)().Where(Function(i) i.Available).Select(Function(i) i.Text).ToList()
                LogistikJobsTests.Click(z, "bbiEinfugenAlles")
                LogistikJobsTests.Click(z, "bbiWeiter")
                Assert.Subset(New HashSet(Of String)(drawn), New HashSet(Of String)({"bbiEinfugen", "bbiEinfugenAlles"}.Select(Function(n) CType(LogistikJobsTests.M(z, n), DevExpress.XtraBars.BarItem).Caption)))
            End Sub, pFailures)
    End Function

    ''' <summary>
    ''' failures is shared by the step delegate and every OnDialog handler, so an exception in any
    ''' dialog ends up here. It is rethrown after cleanup with Messages() in the text.
    ''' </summary>
    Private Sub InWizard(pSteps As Action(Of Global.ObneZo.F_VermWizzard, List(Of Exception)))
        Dim failures As New List(Of Exception)
        ' A step that fails asks whether to give the invoice up: Yes, the wizard closes.
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", "Yes")
        Try
            Using tm = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_VermWizzard)(Sub(w) pSteps(w, failures), failures)
                ' Opens Neu on RECHFA_KUNDE, the node that Kunde() grants user 1 access to; the
                ' wizard handler runs pSteps once the wizard shows.
                Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "RECHFA_KUNDE", 0)
            End Using
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
            ' The saved invoice's window, as the node opens it after the wizard.
            For Each r In Application.OpenForms.OfType(Of Global.ObneZo.F_Rech)().ToList()
                r.Dispose()
            Next
        End Try
        ' Only the first failure is kept, as the inner exception.
        If failures.Count > 0 Then Throw New Exception("in the wizard; messages: " & Messages(), failures(0))
    End Sub

    <Fact>
    Public Sub NewInvoice_FromAnOffer_TakesTheOffersCustomerAndGoods()
        Kunde()
        ' The status OK is flagged for invoices and the offer A-1 is released, so the wizard lists
        ' it. Its single line is 4 at 30, making 120.
        Sql("INSERT INTO T_ANGEBOTSTATUS (KURZ, LANG, NUMMER, STANDART, LDNR, FUR_RECHNUNG) VALUES (N'OK', N'Angenommen', N'1', 1, 1, 1)",
            "INSERT INTO ANGEBOT_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, NUMMER, IST_NETTO, DATUM_FREIGABE, ID_T_ANGEBOTSTATUS) VALUES (1, 1, 1, N'A-1', 1, '2026-03-02', 1)",
            "INSERT INTO ANGEBOT_KOPF_FREE (ID_ANGEBOT_KOPF) VALUES (1)",
            "INSERT INTO ANGEBOT_WAREN (ID_ANGEBOT_KOPF, BEZEICHNUNG, MENGE, PREIS_EINH, PREIS, ID_T_MWST) VALUES (1, N'Wertastung', 4, 30, 120, 1)")
        ' The first tile ("from an offer"), Next: the released offers of the category listed, A-1 picked.
        Dim pick = PlanJobsTests.GridHelpFirstRowPicker()
        pick.Start()
        InWizard(Sub(w, f) TileNext(w, 0))
        pick.Dispose()
        ' The expected "1|1|1" means the offer (ID 1), customer 1 and category 1 were all carried
        ' into the invoice header.
        Assert.Equal("1|1|1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_ANGEBOT_KOPF_AUS, ID_ADR_KU, ID_T_KAT_ADRESS FROM RECH_KOPF").Rows.Cast(Of DataRow).Single().ItemArray))
        Assert.Equal("Wertastung|120", String.Join("|", DorlaVex.C_Data.Table("SELECT BEZEICHNUNG, CAST(PREIS AS FLOAT) FROM RECH_WAREN").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub NewInvoice_DownPayment_CustomerHeaderAndGoods_SavedWithItsTax()
        Kunde()
        Stamm()
        ' The down payment's tile, Next: the customer found in the address search; the header's page, its goods and
        ' columns; the wizard finishes.
        Using ta = HabPileNoticeJobsTests.AddressChosen("Muster")
            InWizard(Sub(w, f)
                         TileNext(w, 4)
                         HeaderAndGoods(w, f)
                     End Sub)
        End Using
        ' Customer 1, flagged as a down payment, with payment type UEB, currency and business case
        ' each ID 1. Net 500 plus 10 % tax gives a gross of 550.
        Assert.Equal("1|True|1|1|1|500|550", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_ADR_KU, IST_ABSCHLAGSZAHLUNG, ID_T_ZAHLART, ID_T_WAEHRUNG, ID_T_GESCHAEFTSFALL, CAST(NETTOPREIS AS FLOAT), CAST(BRUTTOPREIS AS FLOAT) FROM RECH_KOPF").Rows.Cast(Of DataRow).Single().ItemArray))
        Assert.Equal("Anzahlung|500", String.Join("|", DorlaVex.C_Data.Table("SELECT BEZEICHNUNG, CAST(PREIS_EINH AS FLOAT) FROM RECH_WAREN").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub NewInvoice_Articles_CustomerHeaderAndGoods_Saved()
        Kunde()
        Stamm()
        ' The articles' tile, then the goods' tile, the customer found in the address search; the header, goods, columns.
        Using ta = HabPileNoticeJobsTests.AddressChosen("Muster")
            InWizard(Sub(w, f)
                         ' Tile 2 (articles) on the first page, then tile 0 on the page that
                         ' follows.
                         TileNext(w, 2)
                         TileNext(w, 0)
                         HeaderAndGoods(w, f)
                     End Sub)
        End Using
        ' The same goods as the down payment test, but IST_ABSCHLAGSZAHLUNG stays False on this
        ' path.
        Assert.Equal("1|False|500|550", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_ADR_KU, IST_ABSCHLAGSZAHLUNG, CAST(NETTOPREIS AS FLOAT), CAST(BRUTTOPREIS AS FLOAT) FROM RECH_KOPF").Rows.Cast(Of DataRow).Single().ItemArray))
        Assert.Equal("Anzahlung", DorlaVex.C_Data.Table("SELECT BEZEICHNUNG FROM RECH_WAREN").Rows.Cast(Of DataRow).Single()(0))
    End Sub

    <Fact>
    Public Sub NewInvoice_FromADeliveryNote_ItsCustomerAndItsGoodsLine_Saved()
        Kunde()
        Stamm()
        ' A note that is not a template (IST_VORLAGE 0), with one billable line of 4 Brennholz for
        ' address 1 in unit 1.
        Sql("INSERT INTO WARENKATALOG (NUMMER, BEZEICHNUNG) VALUES (N'W1', N'Brennholz')",
            "INSERT INTO LIEFERSCHEIN (NUMMER, IST_VORLAGE, ID_ACL_ORG) VALUES (N'LS-1', 0, 1)",
            "INSERT INTO LIEFERSCHEIN_WAREN (ID_LIEFERSCHEIN, BEZEICHNUNG, MENGE, ID_T_ME, ID_WARENKATALOG_NUR_INFO, VERRECHENBAR, ID_ADR) VALUES (1, N'Brennholz', 4, 1, 1, 1, 1)")
        ' The articles' tile, "from delivery note", its start tile; the note's billable line added, the customer taken from it.
        InWizard(Sub(w, f)
                     TileNext(w, 2)
                     TileNext(w, 1)
                     ' The selection handler is armed before the tile click that opens the list
                     ' selection.
                     Using tz = AllOfTheListsFirstNode(f)
                         TileNext(w, 1)
                     End Using
                     Zahlart(w)
                     Using tc = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_ColumnSelect)(Sub(d) LogistikJobsTests.Click(d, "bbiSpeichern"), f)
                         NextClick(w)
                     End Using
                 End Sub)
        ' The subquery reads ID_RECH_WAREN from the note's only line; the value 1 means that line
        ' was linked to the new invoice line.
        Assert.Equal("1|1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_ADR_KU, (SELECT ID_RECH_WAREN FROM LIEFERSCHEIN_WAREN) FROM RECH_KOPF").Rows.Cast(Of DataRow).Single().ItemArray))
        Assert.Equal("Brennholz|4", String.Join("|", DorlaVex.C_Data.Table("SELECT BEZEICHNUNG, CAST(MENGE AS FLOAT) FROM RECH_WAREN").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub NewInvoice_FromTimberGoods_TheListsGoodsRowDoubleClicked_ItsCustomerAndLine_Saved()
        Kunde()
        Stamm()
        ' The timber goods row carries billing data for address 1: 4 units at 25 with tax ID 1.
        Sql("INSERT INTO WARENKATALOG (NUMMER, KURZ, LANG, BEZEICHNUNG) VALUES (N'W1', N'BH', N'Brennholz', N'Brennholz')",
            "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
            "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
            "INSERT INTO HAB_WAREN (ID_HAB_KOPF, ID_WARENKATALOG) VALUES (1, 1)",
            "INSERT INTO HAB_WAREN_RECH_DATA (ID_HAB_WAREN, ID_T_KAT_ADRESS, ID_ADR, MENGE, ID_T_ME, PREIS_EINH, ID_T_MWST) VALUES (1, 1, 1, 4, 1, 25, 1)")
        ' The articles' tile, "from timber goods", the start tile; the list's node, its goods row double-clicked.
        InWizard(Sub(w, f)
                     TileNext(w, 2)
                     TileNext(w, 2)
                     Using tz = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_IZ_Ribb)(
                         Sub(z)
                             Dim tl = CType(LogistikJobsTests.M(z, "tlIZ"), DevExpress.XtraTreeList.TreeList)
                             tl.FocusedNode = tl.Nodes(0).Nodes(0)
                             Dim g = CType(LogistikJobsTests.M(z, "gcIZ"), DevExpress.XtraGrid.GridControl)
                             Dim v = CType(g.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                             ' Scans pixel rows from the top of the grid at x = 5 for the first
                             ' one inside a data row. First throws if the grid shows no row.
                             Dim y = Enumerable.Range(0, g.Height).First(Function(i) v.CalcHitInfo(New Drawing.Point(5, i)).InRow)
                             v.FocusedRowHandle = 0 ' the row clicked, then double-clicked where it is shown
                             v.SelectRow(0)
                             ' The cursor is put 2 px inside that row, so the double-click happens
                             ' over row 0 on screen.
                             Cursor.Position = g.PointToScreen(New Drawing.Point(5, y + 2))
                             ' Control.OnDoubleClick is protected, so it is raised through
                             ' reflection on the grid control.
                             GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {EventArgs.Empty})
                             LogistikJobsTests.Click(z, "bbiWeiter")
                         End Sub, f)
                         TileNext(w, 1)
                     End Using
                     Zahlart(w)
                     Using tc = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_ColumnSelect)(Sub(d) LogistikJobsTests.Click(d, "bbiSpeichern"), f)
                         NextClick(w)
                     End Using
                 End Sub)
        Assert.Equal("1|1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_ADR_KU, (SELECT ID_RECH_WAREN FROM HAB_WAREN_RECH_DATA) FROM RECH_KOPF").Rows.Cast(Of DataRow).Single().ItemArray))
        ' The invoice line takes the goods row's description, quantity 4 and unit price 25.
        Assert.Equal("Brennholz|4|25", String.Join("|", DorlaVex.C_Data.Table("SELECT BEZEICHNUNG, CAST(MENGE AS FLOAT), CAST(PREIS_EINH AS FLOAT) FROM RECH_WAREN").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub NewInvoice_Timber_FromTheListsEntries_ItsSalesSmallCustomerAndPrice()
        ' Tile 1 is timber only; on the timber page only Next is clicked.
        TimberTile(1, Sub(w, f) NextClick(w))
        Assert.DoesNotContain("SI-RE-08", Messages()) ' the list's entry has its price: the save asks nothing
        ' HAB 1 has a quantity of 10 in unit 2 (fm) at a price of 80, which gives a net of 800.
        ' The small customer typed in TimberTile is saved as ID 1.
        Assert.Equal("1|1|800", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_ADR_KU, ID_KLEINKUNDE_VERM, CAST(NETTOPREIS AS FLOAT) FROM RECH_KOPF").Rows.Cast(Of DataRow).Single().ItemArray))
        Assert.Equal("Muster|Linz", String.Join("|", DorlaVex.C_Data.Table("SELECT NAME, ORT FROM KLEINKUNDE_VERM").Rows.Cast(Of DataRow).Single().ItemArray))
        ' RECH_HOLZ_HAB ties the invoice to the list's entry HAB 1.
        Assert.Equal("1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_HAB FROM RECH_HOLZ_HAB").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub NewInvoice_TimberAndArticles_TheListsEntryThenAGoodsLine_Saved()
        ' Tile 3 adds a goods line to the timber, so the net is 800 for the timber plus 500 for
        ' goods, giving 1300.
        TimberTile(3, Sub(w, f) Goods(w, f))
        Assert.Equal("1|1300", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_ADR_KU, CAST(NETTOPREIS AS FLOAT) FROM RECH_KOPF").Rows.Cast(Of DataRow).Single().ItemArray))
        Assert.Equal("1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_HAB FROM RECH_HOLZ_HAB").Rows.Cast(Of DataRow).Single().ItemArray))
        Assert.Equal("Anzahlung|500", String.Join("|", DorlaVex.C_Data.Table("SELECT BEZEICHNUNG, CAST(PREIS_EINH AS FLOAT) FROM RECH_WAREN").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    ''' <summary>The timber tile (1) or the timber-and-articles tile (3), then "from the timber": the list's entry added in
    ''' the selection, its sale names the customer, a small-quantity one, whose small customer is typed; the header's page,
    ''' then on the timber page pTimberPage.</summary>
    Private Sub TimberTile(pTile As Integer, pTimberPage As Action(Of Global.ObneZo.F_VermWizzard, List(Of Exception)))
        ' The fm unit gets ID 2 after Stamm's Stk, which HAB and HAB_RECH_DATA refer to.
        ' HAB_RECH_DATA prices entry 1 at 80 for category 1 and address 1. Because the address is
        ' flagged IST_KLEINMENGEN, the small customer dialog is expected.
        Kunde()
        Stamm()
        Sql("UPDATE T_KAT_ADRESS SET IST_KALK_AUSSCHLIESSEN = 0, IST_LEER_HABART = 1",
            "UPDATE ADR SET IST_KLEINMENGEN = 1",
            "INSERT INTO T_NATIONEN (KURZ_NATIO, LANG, LDNR) VALUES (N'A', N'Österreich', 1)",
            "INSERT INTO T_ME (KURZ, LANG, FM, HOLZ) VALUES (N'fm', N'Festmeter', 1, 1)",
            "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
            "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
            "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_ME, STK, MENGE, KUBATUR) VALUES (1, N'1', 2, 3, 10, 10)",
            "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_ADR, ID_T_ME, PREIS_EINH) VALUES (1, 1, 1, 2, 80)",
            "INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Hiebe', N'10|10;56;40|10;56;40|', N'VIEW_RECH_HDS_KUNDE', 1, 1)")
        InWizard(Sub(w, f)
                     TileNext(w, pTile)
                     ' Both handlers are armed in one Using before TileNext(w, 1). The small
                     ' customer dialog gets a postcode, a town and the nation A; the list
                     ' selection adds the first node's entries.
                     Using tk = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_KleinKunde_Auswahl)(
                         Sub(d)
                             Dim k = LogistikJobsTests.M(d, "ucKK")
                             LogistikJobsTests.M(k, "uctPLZ").Value = "4020"
                             LogistikJobsTests.M(k, "uctORT").Value = "Linz"
                             Dim n = LogistikJobsTests.M(k, "uchNationen")
                             n.Value = "A"
                             n.ValueCheck()
                             LogistikJobsTests.Click(d, "bbiWeiter")
                         End Sub, f),
                           tz = AllOfTheListsFirstNode(f)
                         TileNext(w, 1)
                     End Using
                     Zahlart(w)
                     NextClick(w)
                     ' After the header page, Next must land on the timber page before pTimberPage
                     ' runs.
                     Assert.IsType(Of Global.ObneZo.ucHolz_edit)(w.CurrentControl)
                     pTimberPage(w, f)
                 End Sub)
    End Sub

    <Fact>
    Public Sub SmallCustomer_EditedAndSaved_KeepsItsPhoneAndFax()
        ' One nation (ID 1) and a small customer (ID 1) with both phone and fax set, which the
        ' edit and save must keep.
        Sql("INSERT INTO T_NATIONEN (KURZ_NATIO, LANG, LDNR) VALUES (N'A', N'Österreich', 1)",
            "INSERT INTO KLEINKUNDE (NAME, PLZ, ORT, ID_T_NATIONEN, TELEFON, TELEFAX) VALUES (N'Muster', N'4020', N'Linz', 1, N'0732 111', N'0732 222')")
        Dim failure As New List(Of Exception)
        Using tk = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_KleinKunde)(
            Sub(d)
                LogistikJobsTests.Click(d, "bbiBearbeiten")
                LogistikJobsTests.Click(d, "bbiSpeichern")
            End Sub, failure)
            Dim id As Integer = 1
            ' Call is needed because a VB statement cannot begin with New. The handler above is
            ' armed before Run and answers the form with Bearbeiten, then Speichern.
            Call New Global.ObneZo.F_KleinKunde().Run(False, id)
        End Using
        Assert.Empty(failure)
        Assert.Equal("0732 111|0732 222", String.Join("|", DorlaVex.C_Data.Table("SELECT TELEFON, TELEFAX FROM KLEINKUNDE").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub Receipt_CostLine_Saved_ThenTheReceiptDeleted()
        ' One standard numbering row for module BELEG with MANUELL 1, and work order A-1 (ID 1),
        ' which the cost line picks by ValueID 1.
        Sql("INSERT INTO EINST_NR (MODUL, MANUELL, STANDART) VALUES (N'BELEG', 1, 1)",
            "INSERT INTO AUFTRAG_KOPF (NUMMER, NAME, ID_ACL, ID_ACL_ORG) VALUES (N'A-1', N'Zaun setzen', 1, 1)")
        ' The receipts node's Neu: the header typed and saved, then on the cost-accounting page a new line of the work
        ' order A-1 with its quantity and cost.
        Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "BELEGE", 0)
        ' Single requires exactly one receipt form to be open after Neu.
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Belege)().Single()
        Try
            LogistikJobsTests.M(f, "uctNummer").Value = "B-1"
            LogistikJobsTests.M(f, "ucnRechnungsBetrag").Value = "80"
            LogistikJobsTests.M(f, "ucdRechnungsDatum").Value = New Date(2026, 3, 2)
            LogistikJobsTests.Click(f, "bbiSpeichern")
            ' The expected "80,00" uses a comma as the decimal separator.
            Assert.Equal("80,00", LogistikJobsTests.M(f, "ucnRechnungsBetrag").Value) ' the amount as the saved header reads it back
            ' The cost-accounting tab is selected before Neu, so the new line is entered on that
            ' page's controls.
            CType(LogistikJobsTests.M(f, "xtcMain"), DevExpress.XtraTab.XtraTabControl).SelectedTabPage = CType(LogistikJobsTests.M(f, "xtpKLR"), DevExpress.XtraTab.XtraTabPage)
            LogistikJobsTests.Click(f, "bbiNeu")
            LogistikJobsTests.M(f, "uchAuftrag_Kopf").ValueID = "1"
            LogistikJobsTests.M(f, "ucnMenge").Value = "1"
            LogistikJobsTests.M(f, "ucnKostenArt").Value = "80"
            LogistikJobsTests.Click(f, "bbiSpeichern")
        Finally
            ' Disposing f alone is not enough, because the save opens a second receipt form; the
            ' loop below disposes every remaining one.
            f.Dispose()
            ' The line's save asks SI-BE-01 (the stand-in answers Yes): the form closes and a fresh receipt form opens.
            For Each n In Application.OpenForms.OfType(Of Global.ObneZo.F_Belege)().ToList()
                n.Dispose()
            Next
        End Try
        Dim shown = Messages()
        Assert.True(DorlaVex.C_Data.Table("SELECT ID FROM BELEGE").Rows.Count = 1, shown)
        ' One line belonging to receipt header 1, with a cost of 80.
        Assert.Equal("1|80", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_BELEGE_KOPF, CAST(KOSTEN AS FLOAT) FROM BELEGE").Rows.Cast(Of DataRow).Single().ItemArray))
        ' The node's Löschen, the question answered Yes: the receipt goes with its line.
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", "Yes")
        Try
            ' Deletes receipt 1 from the BELEGE node; the question it asks is answered Yes through
            ' the variable.
            Global.ObneZo.C_Main_TreeView.tsb_Loschen(Nothing, "BELEGE", "1")
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
        End Try
        ' UNION ALL counts lines and headers together, so 0 means both are gone.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM BELEGE UNION ALL SELECT ID FROM BELEGE_KOPF").Rows.Count)
    End Sub

    <Fact>
    Public Sub Offer_Printed_TakesTheNextNumberOfItsFormat()
        Kunde()
        ' The automatic format AN-XXXX (MANUELL 0) is the standard for category 1. The offer is
        ' inserted without a number, so printing must assign the first one, which the assertions
        ' expect as AN-0001.
        Sql("INSERT INTO EINST_ANGEBOTNR (ID_T_KAT_ADRESS, FORMATNR, STANDART, MANUELL) VALUES (1, N'AN-XXXX', 1, 0)",
            "INSERT INTO ANGEBOT_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, IST_NETTO, DATUM_RECH) VALUES (1, 1, 1, 1, '2026-03-02')",
            "INSERT INTO ANGEBOT_WAREN (ID_ANGEBOT_KOPF, BEZEICHNUNG, MENGE, PREIS_EINH, ID_T_MWST) VALUES (1, N'Wertastung', 4, 30, 1)",
            "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'ANGEBOTFA_KUNDE', 1, 1)",
            "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'ANGEBOTFA_KUNDE', 1, 1)")
        ' The offer opened with the node's Bearbeiten, printed; the question whether to complete it answered Yes.
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", "Yes")
        ' The variable is set before the offer opens, because the completion question comes during
        ' the print click.
        Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "ANGEBOTFA_KUNDE", 1, False)
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Angebot)().Single()
        Try
            LogistikJobsTests.Click(f, "bbiAusdruck")
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
            f.Dispose()
        End Try
        Dim shown = Messages()
        Assert.True("AN-0001" = DorlaVex.C_Data.Table("SELECT NUMMER FROM ANGEBOT_KOPF").Rows(0)(0).ToString, shown)
        ' The counter row for format 1 must now hold a last number of 1.
        Assert.Equal("1|1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_EINST_ANGEBOTNR, LAST_NUMMER FROM EINST_ANGEBOTNR_NUM").Rows.Cast(Of DataRow).Single().ItemArray))
        ' The PDF is written to _dir, named after the offer's new number.
        Assert.True(IO.File.Exists(IO.Path.Combine(_dir, "AN-0001.pdf")), shown)
    End Sub

    <Fact>
    Public Sub Offer_Preview_ShowsItsHeadWithTheDiscountAndNetPaymentLines()
        Kunde()
        ' The offer date plus SKONTOTAGE1 (10) and plus NETTOTAGE (30) gives the two dates stored
        ' in DATUM_SKONTO1 and DATUM_NETTO, which the assertions below expect in day.month.year
        ' form.
        Sql("INSERT INTO ANGEBOT_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, IST_NETTO, DATUM_RECH, NUMMER, BRUTTOPREIS, SKONTO1, SKONTOTAGE1, DATUM_SKONTO1, NETTOTAGE, DATUM_NETTO) VALUES (1, 1, 1, 1, '2026-03-02', N'AN-0007', 132, 2, 10, '2026-03-12', 30, '2026-04-01')",
            "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'ANGEBOTFA_KUNDE', 1, 1)",
            "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'ANGEBOTFA_KUNDE', 1, 1)")
        ' Points the report library at this test's database, so the preview reads the seeded
        ' offer.
        ObtaTro.C_RepSharedData.SetConnectionString = _connStr
        Dim shown As New List(Of String)
        Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "ANGEBOTFA_KUNDE", 1, False)
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Angebot)().Single()
        Try
            ' The preview handle collects the text of each preview shown and is disposed before
            ' the form closes.
            Using preview = AddressPlanJobsTests.Previews(shown)
                LogistikJobsTests.Click(f, "bbiReportPreview")
            End Using
        Finally
            f.Close()
            f.Dispose()
        End Try
        Dim printed = String.Join(vbLf, shown)
        ' Exactly one preview must have shown, with the offer number and the customer's name in
        ' it.
        Assert.True(shown.Count = 1 AndAlso printed.Contains("AN-0007") AndAlso printed.Contains("Muster"), printed)
        ' The percentage is formatted with n1 in the current culture, so the expected text uses
        ' the same decimal separator as the report.
        Assert.Contains(2D.ToString("n1") & "% Skonto bei Zahlung innerhalb 10 Tagen bis zum 12.03.2026", printed)
        Assert.Contains("innerhalb 30 Tagen bis zum 01.04.2026", printed)
    End Sub

End Class
