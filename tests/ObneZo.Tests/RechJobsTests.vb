' Drives the program's invoice, receipt and offer forms through reflection on their controls, then
' checks by SQL what each job wrote to the database. Each test seeds rows whose identity IDs start
' at 1, and the foreign keys in later inserts rely on that order. A form is run with
' Application.Run, or a dialog is opened modally, while WinForms timers poll for the expected
' window, act on it and close it. Exceptions raised inside timer ticks are collected and rethrown
' after the message loop, together with the collected message text. A dialog's timer must be
' started before the call that opens the dialog, because that call blocks until the dialog closes.
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Invoices (028 F_Rech), opened as the main window's invoice nodes open them (C_Main_TreeView), on rows the
''' tests make, on a fresh stand-in database.
''' </summary>
Public Class RechJobsTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' The connection string, UI language, user ID and ACL ID are shared static settings. Every
    ''' form and job in these tests reads them, so they are set before any test body runs.
    ''' </summary>
    Public Sub New()
        MyBase.New("rech-jobs-")
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
    End Sub

    ''' <summary>
    ''' Reads a member by name, whether public or not. Designer controls declared WithEvents are
    ''' properties in Visual Basic, which is why a property lookup reaches them. Plain fields need
    ''' GetField instead, as the customer block test shows.
    ''' </summary>
    Private Shared Function M(o As Object, n As String) As Object
        Return o.GetType().GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(o)
    End Function

    ''' <summary>
    ''' PerformClick raises the bar item's click handlers synchronously. Any dialog the handler
    ''' opens modally therefore blocks here until that dialog is closed.
    ''' </summary>
    Private Shared Sub Click(o As Object, n As String)
        CType(M(o, n), DevExpress.XtraBars.BarItem).PerformClick()
    End Sub

    ''' <summary>Runs pSteps on the first shown form of type T (a dialog the job opens), then closes it.</summary>
    Private Shared Function OnDialog(Of T As Form)(pSteps As Action(Of T), failures As List(Of Exception)) As Timer
        ' A Windows Forms timer ticks on the UI thread inside whatever message loop is running,
        ' including the loop of a modal dialog. That lets this timer reach a dialog that was
        ' opened after it started. The caller disposes the returned timer with Using once the
        ' triggering call returns.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                ' Only a visible form counts. A dialog that has been created but
                                ' not yet shown is skipped until a later tick.
                                Dim d = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                If d Is Nothing OrElse Not d.Visible Then Exit Sub
                                ' The timer stops before the steps run. Steps that open a nested
                                ' modal dialog would otherwise re-enter this tick every 100 ms.
                                tm.Stop()
                                Try
                                    ' On failure, the exception is stored for the caller. The
                                    ' dialog is disposed instead of closed, which ends its modal
                                    ' loop even if an open edit would block Close.
                                    pSteps(d)
                                Catch ex As Exception
                                    failures.Add(ex)
                                    d.Dispose() ' an edit left open would keep it from closing
                                    Exit Sub
                                End Try
                                ' Closing the dialog ends its modal loop, so the call that opened
                                ' it returns to the caller's code.
                                d.Close()
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>An invoice of the customer category KUNDE that the user may write, opened with the node's Bearbeiten.</summary>
    Private Sub InInvoice(failures As List(Of Exception), pSteps As Action(Of Global.ObneZo.F_Rech))
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER) VALUES (N'KUNDE', N'Kunde', N'KUNDE', 0)")
        ' With its customer: an invoice without address is deleted when its form closes (C_Rech.CheckDokument).
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Muster')")
        ' The values 1 for ACL, category and customer assume this fresh database assigns ID 1 to
        ' each row seeded just above.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, RE_NUMMER, IST_NETTO, IST_ABSCHLAGSZAHLUNG) VALUES (1, 1, 1, N'RE-1', 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_KUNDE', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_KUNDE', 1, 1)")
        Dim failure As Exception = Nothing
        Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "RECHFA_KUNDE", 1, False)
        ' tsb_Bearbeiten has returned with the form open, so Single finds it. Single throws if the
        ' call opened no form or more than one.
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Rech)().Single()
        ' This one-shot timer fires once Application.Run has started the form's message loop. The
        ' steps therefore run on a fully shown form.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Try
                                   pSteps(f)
                               Catch ex As Exception
                                   failure = ex
                               End Try
                               ' Close can leave the form open, for example when closing is
                               ' refused. A form that is still visible is disposed, so that
                               ' Application.Run returns in either case.
                               f.Close()
                               If f.Visible Then f.Dispose()
                           End Sub
        t.Start()
        ' Blocks until the form closes or is disposed. The steps and any dialogs they open all run
        ' inside this loop.
        Application.Run(f)
        t.Dispose()
        ' Dialog failures are checked first. An exception in a nested dialog can cause a follow-on
        ' error in the form's own steps, so the dialog's exception is reported as the cause.
        If failures.Count > 0 Then Throw New Exception("in a dialog; messages: " & Messages(), failures(0))
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
    End Sub

    <Fact>
    Public Sub F_Rech_GoodsPosition_Saved_TheTotalsAndTaxComputed()
        ' Tax rate 1 at 20 % and unit 1. The position's ValueID "1" selections below refer to
        ' these rows.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_MWST (KURZ, PROZENT, LDNR) VALUES (N'20', 20, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG) VALUES (N'Stk', N'Stück')")
        ' A surcharge of 2 % on the sum, over the invoice's selected timber (none here).
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ABSCHLAG_TYP (ID, KURZ, LANG, IST_PROZENT, MENGE_AUS, IST_SELEKTION) VALUES (1, 'ZUS', 'Zuschlag', 1, 'SUMME', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_ABSCHLAG (ID_RECH_KOPF, LINE, ID_T_ABSCHLAG_TYP, BEZEICHNUNG, WERT) VALUES (1, 1, 1, N'Zuschlag', 2)")
        Dim failures As New List(Of Exception)
        ' Inside the invoice form, the goods dialog's timer is started before bbiArtPos, because
        ' that click opens F_Rech_Waren modally and does not return until it closes.
        InInvoice(failures,
            Sub(f)
                Using tm = OnDialog(Of Global.ObneZo.F_Rech_Waren)(
                    Sub(w)
                        ' A position typed by hand: not picked from the goods catalogue.
                        M(w, "bciWarenkatalog").Checked = False
                        Click(w, "bbiNeu")
                        M(w, "uctBezeichnung").Value = "Forstpflanzen"
                        M(w, "ucnMenge").Value = "10"
                        M(w, "ucnEinhpreisNetto").Value = "12"
                        M(w, "uchMwst").ValueID = "1"
                        M(w, "uchEinheit").ValueID = "1"
                        ' Save stores the position. Abbrechen then closes the dialog, so the later
                        ' Close by OnDialog finds it already closed.
                        Click(w, "bbiSpeichern")
                        Click(w, "bbiAbbrechen")
                    End Sub, failures)
                    Click(f, "bbiArtPos")
                End Using
            End Sub)
        ' 10 x 12 net at 20 %: the position, the tax row and the header's totals, as C_Rech.MakeTaxes wrote them.
        Assert.Equal("Forstpflanzen|10|12", String.Join("|", DorlaVex.C_Data.Table("SELECT BEZEICHNUNG, CAST(MENGE AS FLOAT), CAST(PREIS_EINH AS FLOAT) FROM RECH_WAREN WHERE ID_RECH_KOPF = 1").Rows.Cast(Of DataRow).Single().ItemArray))
        ' The tax row has rate 1, tax 24 = 120 × 20 % and base 120.
        Assert.Equal("1|24|120", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_T_MWST, PREIS, PREIS_GRUND FROM RECH_MWST WHERE ID_RECH_KOPF = 1").Rows.Cast(Of DataRow).Single().ItemArray))
        ' Gross 144 = net 120 + tax 24. The asserted net header totals equal the goods sum of 120.
        Assert.Equal("120|120|144", String.Join("|", DorlaVex.C_Data.Table("SELECT NETTOPREIS_WAREN, NETTOPREIS, BRUTTOPREIS FROM RECH_KOPF WHERE ID = 1").Rows(0).ItemArray))
        ' The surcharge line: 2 % of the sum 120 (its timber selection, a batch on the invoice's timber, kept none).
        Dim z = DorlaVex.C_Data.Table("SELECT PREIS, PREIS_GRUND FROM RECH_ABSCHLAG WHERE ID_RECH_KOPF = 1").Rows(0)
        Assert.Equal(2.4D, CDec(z("PREIS")))
        Assert.Equal(120D, CDec(z("PREIS_GRUND")))
    End Sub

    <Fact>
    Public Sub F_Rech_GoodsFromAWorkOrdersReceipt_TakenOnAsALineOfTheOrder()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WARENKATALOG (NUMMER, LANG, IST_NETTO) VALUES (N'7', N'Zaunmaterial', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO AUFTRAG_KOPF (NUMMER, NAME) VALUES (N'A-1', N'Pflege')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BELEGE_KOPF (NUMMER, ID_ACL, DATUM) VALUES (N'B-1', 1, '2026-03-02')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BELEGE (ID_BELEGE_KOPF, ID_AUFTRAG_KOPF, ID_WARENKATALOG, MENGE) VALUES (1, 1, 1, 5)")
        Dim failures As New List(Of Exception)
        Dim picker As Form = Nothing
        InInvoice(failures,
            Sub(f)
                Using tm = OnDialog(Of Global.ObneZo.F_Rech_Waren)(
                    Sub(w)
                        ' The order picker: the receipt's line checked, then taken on.
                        Using tp = OnDialog(Of Global.ObneZo.F_Rech_Waren_Auftrag)(
                            Sub(a)
                                ' The picker is kept so it can be disposed after the invoice form
                                ' has finished.
                                picker = a
                                ' Walks three levels down the picker tree and ticks each leaf. The
                                ' code expects the receipt lines to sit under the first node of
                                ' the first node.
                                For Each n As DevExpress.XtraTreeList.Nodes.TreeListNode In CType(M(a, "tlAK"), DevExpress.XtraTreeList.TreeList).Nodes(0).Nodes(0).Nodes
                                    n.Checked = True
                                Next
                                Click(a, "bbiAuswahl")
                            End Sub, failures)
                            Click(w, "bbiAuftragProjekt")
                        End Using
                        Click(w, "bbiAbbrechen")
                    End Sub, failures)
                    Click(f, "bbiArtPos")
                End Using
            End Sub)
        picker?.Dispose()
        ' A single goods line is expected, carrying the catalogue name, quantity 5, TYP_AUFTRAG 1
        ' and order 1.
        Assert.Equal("Zaunmaterial|5|1|1", String.Join("|", DorlaVex.C_Data.Table("SELECT LANG, CAST(MENGE AS INT), TYP_AUFTRAG, ID_AUFTRAG_KOPF FROM RECH_WAREN").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub F_Rech_Opened_TheCustomerBlockShowsTheCustomersName()
        Dim failures As New List(Of Exception)
        InInvoice(failures,
            Sub(f)
                ' objKunde is read as a non-public field, not through M. Its label is then read as
                ' a property of that object.
                Dim kunde = f.GetType().GetField("objKunde", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                Dim label = CType(M(kunde, "lcHtmlInfo"), DevExpress.XtraEditors.LabelControl)
                ' The name is a line of the block's text below the company's; the label is high enough to show it.
                Dim line = Array.FindIndex(label.Text.Split({"<br>"}, StringSplitOptions.None), Function(s) s = "Muster")
                ' An index above 0 means the name is not the first line, so at least one line,
                ' such as the company line, comes before it.
                Assert.True(line > 0, label.Text)
                ' The label needs room for all lines up to and including the name. For example,
                ' with the name at index 2, a font height of 13 and a top padding of 0, the height
                ' must be at least 39.
                Assert.True(label.Height >= label.Padding.Top + (line + 1) * label.Font.Height, $"height {label.Height}, line {line}")
            End Sub)
    End Sub

    <Fact>
    Public Sub F_Rech_GoodsPosition_WithoutUnit_IsRefusedWithItsMessage()
        Dim failures As New List(Of Exception)
        InInvoice(failures,
            Sub(f)
                Using tm = OnDialog(Of Global.ObneZo.F_Rech_Waren)(
                    Sub(w)
                        M(w, "bciWarenkatalog").Checked = False
                        Click(w, "bbiNeu")
                        M(w, "uctBezeichnung").Value = "Forstpflanzen"
                        M(w, "ucnMenge").Value = "10"
                        M(w, "ucnEinhpreisNetto").Value = "12"
                        Click(w, "bbiSpeichern")
                        ' Checked inside the dialog, right after Save and before Abbrechen. A
                        ' failure here goes through the failures list and is rethrown by
                        ' InInvoice.
                        Assert.Contains("FE-GL-49", Messages())
                        Click(w, "bbiAbbrechen")
                    End Sub, failures)
                    Click(f, "bbiArtPos")
                End Using
            End Sub)
        ' The refused save left the RECH_WAREN table empty.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM RECH_WAREN").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_Rech_ProofPrintThenDeliveryNote_OfAnInvoiceNotYetNumbered_ListsTheOrdersTimeRecord()
        LanviVo.C_SharedData.WindowsTempPath = _dir & IO.Path.DirectorySeparatorChar ' the prints' folder, as the start sets it
        Dim failures As New List(Of Exception)
        InInvoice(failures,
            Sub(f)
                ' Worker Huber's hours on order A-7, taken on as the invoice's goods line.
                For Each q In {"INSERT INTO ADR (NUMMER, NAME, KURZBEZEICHNUNG) VALUES (N'501', N'Huber', N'Huber')",
                               "INSERT INTO AUFTRAG_KOPF (NUMMER, NAME) VALUES (N'A-7', N'Zaun setzen')",
                               "INSERT INTO RECH_WAREN (ID_RECH_KOPF, BEZEICHNUNG, MENGE, PREIS_EINH) VALUES (1, N'Zaunbau', 6, 40)",
                               "INSERT INTO ZEIT_ERFASSUNG (ID_ADR_ARB, ID_AUFTRAG_KOPF, ID_RECH_WAREN, DATUM_BUCHUNG, MENGE) VALUES (2, 1, 1, '2026-03-02', 6)"}
                    DorlaVex.C_Data.ExecuteSQL(q)
                Next
                Click(f, "bbiAusdruckProbe")
                Click(f, "bbiLieferschein")
            End Sub)
        Dim d = DorlaVex.C_Data.Table("SELECT RECH_DOKUMENT_FILE, LIEFER_DOKUMENT_FILE FROM RECH_KOPF_DOKUMENTE WHERE ID_RECH_KOPF = 1").Rows(0)
        ' Column 1 is the delivery note's stored PDF. Its extracted text must show the order's
        ' name and the worker.
        Dim printed = SettingsJobsTests.PdfText(CType(d(1), Byte()))
        ' Column 0 being non-null shows that the proof print was stored as well.
        Assert.True(Not IsDBNull(d(0)) AndAlso printed.Contains("Zaun setzen") AndAlso printed.Contains("Huber"), printed)
    End Sub

    ''' <summary>A new receipt from the BELEGE node's Neu (numbers typed by hand), pSteps run on it once shown.</summary>
    Private Sub InNewReceipt(pSteps As Action(Of Global.ObneZo.F_Belege))
        ' The BELEG numbering is set to manual, so the number typed into uctNummer is used when
        ' saving.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_NR (MODUL, MANUELL, STANDART) VALUES (N'BELEG', 1, 1)")
        Dim failure As Exception = Nothing
        ' tsb_Neu opens the form for a new receipt with ID 0. The same Single check as in
        ' InInvoice follows.
        Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "BELEGE", 0)
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Belege)().Single()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Try
                                   pSteps(f)
                               Catch ex As Exception
                                   failure = ex
                               End Try
                               ' Dispose ends Application.Run whether or not the steps saved.
                               ' Nothing unsaved is kept.
                               f.Dispose()
                           End Sub
        t.Start()
        Application.Run(f)
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
    End Sub

    <Fact>
    Public Sub F_Belege_New_Saved_TheReceiptIsStored()
        InNewReceipt(
            Sub(f)
                M(f, "uctNummer").Value = "B-1"
                M(f, "ucnRechnungsBetrag").Value = "80"
                M(f, "ucdRechnungsDatum").Value = New Date(2026, 3, 2)
                M(f, "uctZahlungsGrund").Value = "Motorsägenkette"
                Click(f, "bbiSpeichern")
                ' Reloaded from the stored header (midetor_BELEGE_KOPF_SEL), its number locked.
                Assert.Equal("Motorsägenkette", M(f, "uctZahlungsGrund").Value)
                Assert.True(M(f, "uctNummer").ValueLock)
            End Sub)
        ' The stored header holds number B-1, document type 1, amount 80, the reason text and ACL
        ' 1 from the constructor.
        Assert.Equal("B-1|1|80|Motorsägenkette|1", String.Join("|", DorlaVex.C_Data.Table("SELECT NUMMER, BELEGART, CAST(RECHNUNG_BETRAG AS FLOAT), ZAHLUNGSGRUND, ID_ACL FROM BELEGE_KOPF").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub F_Belege_AttachmentAdded_StoredWithTheUser()
        Dim file As String = IO.Path.Combine(_dir, "Quittung.txt")
        IO.File.WriteAllText(file, "Kette")
        ' The object returned by PickFile stays alive across the whole receipt run and is disposed
        ' only after the form has closed.
        Using pick = PickFile(file)
            InNewReceipt(
                Sub(f)
                    M(f, "uctNummer").Value = "B-1"
                    M(f, "ucnRechnungsBetrag").Value = "80"
                    M(f, "ucdRechnungsDatum").Value = New Date(2026, 3, 2)
                    Click(f, "bbiSpeichern")
                    Click(f, "bbiDocNeu")
                End Sub)
        End Using
        ' One attachment is expected on receipt 1 by user 1. Its length is 5 because WriteAllText
        ' stored "Kette" as five UTF-8 bytes with no byte order mark.
        Assert.Equal("1|1|Quittung.txt|5", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_BELEGE_KOPF, ID_USERS, DOKUMENT, LENGTH(DOKUMENT_FILE) FROM BELEGE_KOPF_ANHANGE").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub F_Belege_New_WithoutAmount_IsRefusedWithItsMessage()
        InNewReceipt(
            Sub(f)
                M(f, "uctNummer").Value = "B-1"
                M(f, "ucdRechnungsDatum").Value = New Date(2026, 3, 2)
                Click(f, "bbiSpeichern")
            End Sub)
        ' With no amount, the save shows FE-GL-49 and no receipt header is written.
        Assert.Contains("FE-GL-49", Messages())
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM BELEGE_KOPF").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_Belege_LineDeleted_TheLockIsOnItsOwnReceipt()
        ' Two receipt headers, 1 and 2, in one insert. Only receipt 2 has a line.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BELEGE_KOPF (NUMMER, BELEGART, ID_ACL) VALUES (N'B-1', N'1', 1), (N'B-2', N'1', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BELEGE (ID_BELEGE_KOPF, KOSTEN) VALUES (2, 80)")
        ' deleteBelege is called for receipt 1. The assertion that follows expects the lock table
        ' to hold exactly receipt 2, with no entry for receipt 1.
        Assert.True(Global.ObneZo.c_belege.deleteBelege(1, False))
        Assert.Equal("2", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_BELEGE_KOPF FROM LOCK_USERS WHERE ID_BELEGE_KOPF IS NOT NULL").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub F_Belege_Existing_WithoutTheInvalidFlag_Opens()
        ' UNZULASSIG is explicitly NULL, which is the case under test.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BELEGE_KOPF (NUMMER, BELEGART, RECHNUNG_BETRAG, ID_ACL, UNZULASSIG) VALUES (N'B-1', N'1', 80, 1, NULL)")
        Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "BELEGE", 1, False)
        ' SingleOrDefault returns Nothing if the form was refused, so the assertion can show the
        ' messages instead of Single throwing.
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Belege)().SingleOrDefault()
        Try
            Assert.True(f IsNot Nothing, Messages())
            Assert.Equal("B-1", M(f, "uctNummer").Value)
        Finally
            f?.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub F_Angebot_GoodsPositionFromTheCatalogue_Saved_TheSumsAndTaxComputed()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_MWST (KURZ, PROZENT, LDNR) VALUES (N'10', 10, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG) VALUES (N'Stk', N'Stück')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_WAREN_GR (NUMMER, LANG) VALUES (N'1', N'Pflege')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WARENKATALOG (NUMMER, LANG, IST_NETTO, ID_T_ME, ID_T_MWST, ID_T_WAREN_GR, IST_ABSCHLAGSZAHLUNG, IST_MWST_SATZ_ERZWINGEN) VALUES (4, N'Pflanzung', 1, 1, 1, 1, 0, 0), (5, N'Wertastung', 1, 1, 1, 1, 0, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER) VALUES (N'KUNDE', N'Kunde', N'KUNDE', 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANGEBOT_KOPF (ID_ACL, ID_T_KAT_ADRESS, NUMMER, IST_NETTO) VALUES (1, 1, N'A-1', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'ANGEBOTFA_KUNDE', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'ANGEBOTFA_KUNDE', 1, 1)")
        Dim failures As New List(Of Exception)
        Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "ANGEBOTFA_KUNDE", 1, False)
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Angebot)().Single()
        ' Nesting runs from the outside in. This tick starts the goods dialog's timer, then clicks
        ' bbiArtPos. Inside the goods dialog, the catalogue search timer starts before bbiNeu
        ' opens the search.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Try
                                   Using tm = OnDialog(Of Global.ObneZo.F_Rech_Waren)(
                                       Sub(w)
                                           M(w, "bciWarenkatalog").Checked = True
                                           Using tk = OnDialog(Of CalneRio.F_WarenKatalog_Suchen)(
                                               Sub(k)
                                                   CType(M(k, "gvWaren"), DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = 1 ' the second product's row clicked
                                                   Click(k, "bbiAuswahl")
                                               End Sub, failures)
                                               Click(w, "bbiNeu")
                                           End Using
                                           M(w, "ucnMenge").Value = "4"
                                           M(w, "ucnEinhpreisNetto").Value = "30"
                                           Click(w, "bbiSpeichern")
                                       End Sub, failures)
                                       Click(f, "bbiArtPos")
                                   End Using
                               Catch ex As Exception
                                   failures.Add(ex)
                               End Try
                               ' Dispose ends Application.Run after the steps, whether or not they
                               ' threw.
                               f.Dispose()
                           End Sub
        t.Start()
        Application.Run(f)
        t.Dispose()
        If failures.Count > 0 Then Throw New Exception("in the offer; messages: " & Messages(), failures(0))
        ' The catalogue's product is the line; 4 x 30 net at 10 %, as C_Angebot.MakeTaxes wrote them.
        Assert.Equal("5|Wertastung|1|1", String.Join("|", DorlaVex.C_Data.Table("SELECT NUMMER, LANG, ID_T_ME, ID_T_MWST FROM ANGEBOT_WAREN").Rows.Cast(Of DataRow).Single().ItemArray))
        ' Net goods 4 × 30 = 120, tax 12 = 120 × 10 %, gross 132.
        Assert.Equal("120|120|132", String.Join("|", DorlaVex.C_Data.Table("SELECT NETTOPREIS_WAREN, NETTOPREIS, BRUTTOPREIS FROM ANGEBOT_KOPF WHERE ID = 1").Rows(0).ItemArray))
        Assert.Equal("1|12|120", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_T_MWST, PREIS, PREIS_GRUND FROM ANGEBOT_MWST").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub F_Angebot_NewFromTheWizard_ItsHeaderAndCustomer_AndDeletedWhenGivenUp()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER) VALUES (N'KUNDE', N'Kunde', N'KUNDE', 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'ANGEBOTFA_KUNDE', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'ANGEBOTFA_KUNDE', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Muster')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ANGEBOTSTATUS (KURZ, LANG, NUMMER, STANDART, LDNR) VALUES (N'OFFEN', N'Offen', N'1', 1, 1)")
        Dim failures As New List(Of Exception), made As String = "", saved As String = ""
        ' The node's Neu: the wizard's first tile, Next: the new header with its free fields' row. The next page's first
        ' tile, Next: the customer picked in the address search, then the header's page with its stored values. Closed,
        ' the user's Yes deletes the offer again.
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", "Yes")
        Try
            ' The wizard's steps run while tsb_Neu is still blocked in the wizard's modal loop.
            ' The values are captured into made and saved, and asserted after it returns.
            Using tm = OnDialog(Of Global.ObneZo.F_VermWizzard)(
                Sub(w)
                    ' One wizard step clicks the first tile of the current page's tile group, then
                    ' clicks the Button inside the wizard's nbNext control.
                    Dim nextStep = Sub()
                                       CType(M(w.CurrentControl, "tg"), DevExpress.XtraEditors.TileGroup).Items(0).PerformItemClick()
                                       CType(LogistikJobsTests.M(M(w, "nbNext"), "Button"), Button).PerformClick()
                                   End Sub
                    nextStep()
                    ' Right after the first step, exactly one offer header with a free-field row
                    ' must exist. It is expected to carry ACL 1, category 1 and free row 1.
                    made = String.Join("|", DorlaVex.C_Data.Table("SELECT ANGEBOT_KOPF.ID_ACL, ANGEBOT_KOPF.ID_T_KAT_ADRESS, ANGEBOT_KOPF_FREE.ID FROM ANGEBOT_KOPF INNER JOIN ANGEBOT_KOPF_FREE ON ANGEBOT_KOPF_FREE.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID").Rows.Cast(Of DataRow).Single().ItemArray)
                    ' The address search is opened by the second step, so its timer starts before
                    ' that step. Auswahl picks the search's current row, which is the only address
                    ' seeded.
                    Using ta = OnDialog(Of CalneRio.F_Adresse_Suchen)(Sub(a) Click(a, "bbiAuswahl"), failures)
                        nextStep()
                    End Using
                    Dim page = w.CurrentControl
                    ' Records the chosen customer's ID, the type name of the page now shown and
                    ' the status text the page loaded.
                    saved = String.Join("|", DorlaVex.C_Data.Table("SELECT ID_ADR_KU FROM ANGEBOT_KOPF").Rows(0)(0), page.GetType().Name, M(page, "uchStatus").ValueLong)
                End Sub, failures)
                Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "ANGEBOTFA_KUNDE", 0)
            End Using
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
        End Try
        If failures.Count > 0 Then Throw New Exception("in the wizard; messages: " & Messages(), failures(0))
        Assert.Equal("1|1|1", made)
        Assert.Equal("1|ucAngebotKopf_edit|Offen", saved)
        ' Closing the wizard after the steps gets the Yes answer, which deletes the new offer. No
        ' header remains.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM ANGEBOT_KOPF").Rows.Count)
    End Sub

    <Fact>
    Public Sub ucAngebotKopf_edit_NewOfferWithoutCustomer_OpensWithItsDefaults()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ANGEBOTSTATUS (KURZ, LANG, NUMMER, STANDART, LDNR) VALUES (N'OFFEN', N'Offen', N'1', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANGEBOT_KOPF (ID_ACL) VALUES (1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANGEBOT_KOPF_FREE (ID_ANGEBOT_KOPF) VALUES (1)")
        ' The wizard's header page of a new offer that has no customer yet.
        Using f As New Form, page As New Global.ObneZo.ucAngebotKopf_edit(True)
            f.Controls.Add(page)
            f.Show()
            page.Run(1, False, True, True)
            ' With no customer, the price category's ValueID is empty, so the joined text starts
            ' with "|". The status falls back to the default status row.
            Assert.Equal("|Offen", M(page, "uchKatPreise").ValueID & "|" & M(page, "uchStatus").ValueLong)
        End Using
    End Sub

    <Fact>
    Public Sub Storno_ReleasedInvoice_TheCancellationDocumentIsWritten()
        LanviVo.C_SharedData.WindowsTempPath = _dir & IO.Path.DirectorySeparatorChar ' the documents are kept in the database
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG) VALUES (N'KUNDE', N'Kunde', N'K', 0, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Muster')")
        ' The invoice is released, since DATUM_FREIGABE is set, and it is linked to timber entry
        ' 7. A release is what Storno requires, as the refusal test shows.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, NUMMER, IST_NETTO, DATUM_RECH, NETTOTAGE, DATUM_FREIGABE) VALUES (1, 1, 1, N'RE-1', 1, '2026-03-02', 30, '2026-03-02')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_HAB) VALUES (1, 7)")
        Dim failures As New List(Of Exception)
        ' The main window's Storno item on the invoice node: the invoice's row selected, the reason asked for.
        Using tm = OnDialog(Of Global.ObneZo.F_VermStornogrund)(
            Sub(d)
                M(d, "ucrBemerkungStorno").Value = "Falsche Menge"
                CType(M(d, "sbYes"), Button).PerformClick()
            End Sub, failures)
            Using parent As New Form
                ' The second argument is False for a plain cancellation; the Storno & Neu test
                ' passes True. The option expression is 1 only when an OPTIONEN row sets
                ' BELEG_FUR_STORNO, as in the cancellation-invoice test.
                Assert.True(Global.ObneZo.C_Rech.Storno(parent, 1, False, True, New ArrayList, LanviVo.C_Optionen.GetNumber("BELEG_FUR_STORNO") = 1, False), Messages())
            End Using
        End Using
        If failures.Count > 0 Then Throw New Exception("in the dialog; messages: " & Messages(), failures(0))
        ' Cancelled with its reason, its printed invoice and the cancellation document stored, its timber released.
        Dim k = DorlaVex.C_Data.Table("SELECT DATUM_STORNO, ID_USERS_STORNO, BEMERKUNG_STORNO FROM RECH_KOPF WHERE ID = 1").Rows(0)
        Assert.False(IsDBNull(k("DATUM_STORNO")))
        Assert.Equal("1|Falsche Menge", k("ID_USERS_STORNO").ToString & "|" & k("BEMERKUNG_STORNO").ToString)
        Dim doc = DorlaVex.C_Data.Table("SELECT RECH_DOKUMENT, RECH_STORNO_DOKUMENT, RECH_STORNO_DOKUMENT_FILE FROM RECH_KOPF_DOKUMENTE WHERE ID_RECH_KOPF = 1").Rows(0)
        ' Both the invoice print and the cancellation print are named with the invoice number and
        ' the customer's address number.
        Assert.Equal("RE-1_300.pdf|RE-1_300.pdf", doc("RECH_DOKUMENT").ToString & "|" & doc("RECH_STORNO_DOKUMENT").ToString)
        Dim storno = SettingsJobsTests.PdfText(CType(doc("RECH_STORNO_DOKUMENT_FILE"), Byte()))
        Assert.Contains("Rechnung Nr.", storno) ' the stored print of the invoice, as cancelled
        Assert.Contains("02.03.2026", storno)
        ' The cancellation removed the invoice's timber link.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM RECH_HOLZ_HAB").Rows.Count)
    End Sub

    <Fact>
    Public Sub StornoUndNeu_ReleasedInvoice_ANewInvoiceTakesItsHeaderAndTimber()
        LanviVo.C_SharedData.WindowsTempPath = _dir & IO.Path.DirectorySeparatorChar
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG) VALUES (N'KUNDE', N'Kunde', N'K', 0, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Muster')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, NUMMER, IST_NETTO, DATUM_RECH, NETTOTAGE, DATUM_FREIGABE, BEMERKUNG_EXTERN) VALUES (1, 1, 1, N'RE-1', 1, '2026-03-02', 30, '2026-03-02', N'Los 4')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF_FREE (ID_RECH_KOPF, FREITEXT1) VALUES (1, N'Abt. 12')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_HAB) VALUES (1, 7)")
        Dim failures As New List(Of Exception)
        ' The main window's Storno & Neu item: the reason asked for, then the invoice cancelled and a new one made from it.
        Using tm = OnDialog(Of Global.ObneZo.F_VermStornogrund)(
            Sub(d)
                M(d, "ucrBemerkungStorno").Value = "Falscher Preis"
                CType(M(d, "sbYes"), Button).PerformClick()
            End Sub, failures)
            Using parent As New Form
                ' The second argument, True, requests a new invoice as well. It becomes header 2
                ' in this fresh database.
                Assert.True(Global.ObneZo.C_Rech.Storno(parent, 1, True, True, New ArrayList, LanviVo.C_Optionen.GetNumber("BELEG_FUR_STORNO") = 1, False), Messages())
            End Using
        End Using
        If failures.Count > 0 Then Throw New Exception("in the dialog; messages: " & Messages(), failures(0))
        Assert.False(IsDBNull(DorlaVex.C_Data.Table("SELECT DATUM_STORNO FROM RECH_KOPF WHERE ID = 1").Rows(0)(0)))
        ' The new invoice: the header's customer and texts, its free fields, the timber; not released, not cancelled.
        Dim n = DorlaVex.C_Data.Table("SELECT ID_ADR_KU, BEMERKUNG_EXTERN, DATUM_FREIGABE, DATUM_STORNO FROM RECH_KOPF WHERE ID = 2").Rows(0)
        Assert.Equal("1|Los 4", n("ID_ADR_KU").ToString & "|" & n("BEMERKUNG_EXTERN").ToString)
        ' The new invoice must have neither a release date nor a cancellation date.
        Assert.True(IsDBNull(n("DATUM_FREIGABE")) AndAlso IsDBNull(n("DATUM_STORNO")))
        Assert.Equal("Abt. 12", DorlaVex.C_Data.Table("SELECT FREITEXT1 FROM RECH_KOPF_FREE WHERE ID_RECH_KOPF = 2").Rows(0)(0).ToString)
        ' Exactly one timber link remains, now on invoice 2, so the link was moved to the new
        ' invoice and not copied.
        Assert.Equal("2|7", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_RECH_KOPF, ID_HAB FROM RECH_HOLZ_HAB").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub Storno_InvoiceNotReleased_IsRefusedWithItsMessage()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER) VALUES (N'KUNDE', N'Kunde', N'K', 0)")
        ' No release date, so Storno refuses with FE-GL-32 before asking for a reason. That is why
        ' no dialog timer is started here.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, NUMMER, IST_NETTO) VALUES (1, 1, N'RE-1', 1)")
        Using parent As New Form
            Assert.False(Global.ObneZo.C_Rech.Storno(parent, 1, False, True, New ArrayList, LanviVo.C_Optionen.GetNumber("BELEG_FUR_STORNO") = 1, False))
        End Using
        Assert.Contains("FE-GL-32", Messages())
        Assert.True(IsDBNull(DorlaVex.C_Data.Table("SELECT DATUM_STORNO FROM RECH_KOPF WHERE ID = 1").Rows(0)(0)))
    End Sub

    ''' <summary>Invoice 1 (printed) sold entry 1 (10 fm at 80) to the customer; its forest owner (address 1) has no
    ''' settlement yet: the settlement made as F_Rech's button opens it, the forest owners' category chosen, Neu clicked.</summary>
    Private Sub AutomAbrech()
        ' IDs that the asserts rely on: category 1 is the forest owners' and category 2 the
        ' customers'; address 1 is the owner; timber entry 1 holds 10 units. Invoice 1 is released
        ' and printed, sells that entry at 80, and the entry is assigned to category 1 and address
        ' 1.
        For Each q In {"INSERT INTO T_ME (KURZ, LANG, FM, ATTO, LUTRO, MWH, RM, SRM, TRANSP, HOLZ) VALUES (N'fm', N'Festmeter', 1, 0, 0, 0, 0, 0, 0, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_LEER_HABART) VALUES (N'WB', N'Waldbesitzer', N'WALDB', 1, 1, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_AUSGANGSRECHNUNG) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 1)",
                       "INSERT INTO ADR (NUMMER, NAME, KURZBEZEICHNUNG) VALUES ('100', N'Waldbesitzer', N'WB')",
                       "INSERT INTO HAB_KOPF (NAME) VALUES (N'HAB-1')",
                       "INSERT INTO HAB (ID_HAB_KOPF, ID_T_ME, STK, MENGE, KUBATUR) VALUES (1, 1, 3, 10, 10)",
                       "INSERT INTO RECH_KOPF (ID_T_KAT_ADRESS, ID_ADR_KU, RE_NUMMER, DATUM_RECH, DATUM_FREIGABE) VALUES (2, 1, N'R-1', '2026-01-05', '2026-01-05')",
                       "INSERT INTO RECH_KOPF_DOKUMENTE (ID_RECH_KOPF, DATUM_RECH_DOKUMENT) VALUES (1, '2026-01-05')",
                       "INSERT INTO RECH_HOLZ (ID_RECH_KOPF, ID_T_ME, MENGE, PREIS_EINH) VALUES (1, 1, 10, 80)",
                       "INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_RECH_HOLZ, ID_HAB) VALUES (1, 1, 1)",
                       "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_ADR) VALUES (1, 1, 1)",
                       "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_WALDB', 1, 1)",
                       "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_WALDB', 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim failures As New List(Of Exception)
        ' The settlement as F_Rech's button opens it from invoice 1: the forest owners' category chosen, Neu clicked.
        Using tm = OnDialog(Of Global.ObneZo.F_Rech_AutomAbrech)(
            Sub(f)
                ' Focus moves to the invalid row first, so that setting row 0 is a real change
                ' even when row 0 was already focused.
                CType(M(f, "gvAbr"), DevExpress.XtraGrid.Views.Base.ColumnView).FocusInvalidRow()
                M(f, "gvAbr").FocusedRowHandle = 0
                Click(f, "bbiNeu")
            End Sub, failures)
            ' Opens the settlement dialog modally for invoice 1. The timer above selects the row
            ' and clicks Neu.
            Global.ObneZo.C_Rech.RunAutomAbrech(1)
        End Using
        If failures.Count > 0 Then Throw New Exception("in the settlement; messages: " & Messages(), failures(0))
    End Sub

    <Fact>
    Public Sub AutomAbrech_FromASoldInvoice_TheForestOwnersSettlementIsMade()
        AutomAbrech()
        Dim n = DorlaVex.C_Data.Table("SELECT ID_T_KAT_ADRESS, ID_ADR_KU FROM RECH_KOPF WHERE ID = 2").Rows(0)
        ' The settlement is invoice 2, made out to the forest owners' category and the owner's
        ' address.
        Assert.Equal("1|1", n("ID_T_KAT_ADRESS").ToString & "|" & n("ID_ADR_KU").ToString)
        Assert.Equal(1, DorlaVex.C_Data.Table("SELECT ID FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = 2 AND ID_HAB = 1").Rows.Count)
    End Sub

    ''' <summary>Invoice 1 (a goods line, its payment method) printed as the main window's Seriendruck item
    ''' runs it on the selected invoice: the invoice ticked, Ausdruck clicked.</summary>
    Private Sub Seriendruck()
        LanviVo.C_SharedData.WindowsTempPath = _dir & IO.Path.DirectorySeparatorChar
        ' The template folder and the category's default template point at a minimal layout file
        ' written here.
        LanviVo.C_SharedData.PathPrintTempLates = _dir ' the templates offered: the category's own
        Dim template = IO.Path.Combine(_dir, "R_Rech.repx")
        IO.File.WriteAllText(template, "<XtraReport />")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_KALK_AUSSCHLIESSEN, IST_AUSGANGSRECHNUNG, TEMPLATE_PATH_STANDART) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 0, 0, 1, @P)", {DorlaVex.C_Data.ParBindNVarCh("P", 500, template)})
        ' The numbering format RE-NUM gives the first number RE-1, which the Seriendruck test
        ' asserts.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_RECHNR (ID_T_KAT_ADRESS, FORMATNR, STANDART, MANUELL) VALUES (1, N'RE-NUM', 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ZAHLART (KURZ, LANG, FUR_AUSGANGSRECHNUNG) VALUES (N'UE', N'Überweisung', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Muster')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, IST_NETTO, DATUM_RECH, NETTOTAGE, ID_T_ZAHLART) VALUES (1, 1, 1, 1, '2026-03-02', 30, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_MWST (KURZ, PROZENT) VALUES (N'20', 20)")
        ' The goods line is 10 × 12 = 120 net at 20 %, so the printed gross total is 144,00.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_WAREN (ID_RECH_KOPF, BEZEICHNUNG, MENGE, PREIS_EINH, ID_T_MWST) VALUES (1, N'Forstpflanzen', 10, 12, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_KUNDE', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_KUNDE', 1, 1)")
        Ausdruck(1)
    End Sub

    ''' <summary>Invoice pId of the category 1 printed as the main window's Seriendruck item runs it on the selected
    ''' invoice: the invoice ticked, Ausdruck clicked.</summary>
    Private Sub Ausdruck(pId As Integer)
        Dim failures As New List(Of Exception)
        ' The temporary table holds the invoice ID the print dialog is meant to list. It is
        ' dropped again after the print.
        DorlaVex.C_Data.ExecuteSQL("CREATE TABLE #AUTOMAT_ABRECH (ID int PRIMARY KEY)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO #AUTOMAT_ABRECH (ID) VALUES (" & pId & ")")
        ' The PDF viewer opens during printing, inside the other dialogs. Its timer refreshes the
        ' viewer once and closes it, and disposing the timer stops it either way.
        Using pdf = OnDialog(Of CalneRio.F_ViewerPdf)(Sub(v) v.Refresh(), failures) ' the printed PDF shown, closed
            Using tm = OnDialog(Of Global.ObneZo.F_Rech_AutomAbrech)(
                Sub(f)
                    ' Ticks the AUSWAHL cell of the first grid row, then clicks Ausdruck to print
                    ' every ticked invoice.
                    CType(M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SetRowCellValue(0, "AUSWAHL", True)
                    Click(f, "bbiAusdruck")
                End Sub, failures)
                Using a As New Global.ObneZo.F_Rech_AutomAbrech
                    ' Run shows the dialog, and the timer above acts on it once it is visible. The
                    ' Using disposes the form afterwards.
                    a.Run("DRUCK", 1, 0)
                End Using
            End Using
        End Using
        DorlaVex.C_Data.ExecuteSQL("DROP TABLE #AUTOMAT_ABRECH")
        If failures.Count > 0 Then Throw New Exception("in the print; messages: " & Messages(), failures(0))
    End Sub

    <Fact>
    Public Sub AutomAbrech_TheSettlement_IsPrintedWithItsLineAndTheOwnersCertificate()
        AutomAbrech()
        LanviVo.C_SharedData.WindowsTempPath = _dir & IO.Path.DirectorySeparatorChar
        LanviVo.C_SharedData.PathPrintTempLates = _dir ' the templates offered: the category's own
        Dim template = IO.Path.Combine(_dir, "R_Rech.repx")
        IO.File.WriteAllText(template, "<XtraReport />")
        ' The forest owners' category, which the settlement uses, gets the minimal template as its
        ' default.
        DorlaVex.C_Data.ExecuteSQL("UPDATE T_KAT_ADRESS SET TEMPLATE_PATH_STANDART = @P WHERE ID = 1", {DorlaVex.C_Data.ParBindNVarCh("P", 500, template)})
        For Each q In {"INSERT INTO EINST_RECHNR (ID_T_KAT_ADRESS, FORMATNR, STANDART, MANUELL) VALUES (1, N'GS-NUM', 1, 0)",
                       "INSERT INTO T_ZAHLART (KURZ, LANG) VALUES (N'UE', N'Überweisung')",
                       "UPDATE RECH_KOPF SET ID_T_ZAHLART = 1 WHERE ID = 2",
                       "INSERT INTO T_ZERT_ART (KURZ, LANG) VALUES (N'PEFC', N'PEFC')",
                       "INSERT INTO ADR_ZERT (ID_ADR, ID_T_ZERT_ART, NUMMER, PROZENT) VALUES (1, 1, N'PEFC/06-44-1', 100)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Ausdruck(2)
        Dim d = DorlaVex.C_Data.Table("SELECT RECH_DOKUMENT, RECH_DOKUMENT_FILE FROM RECH_KOPF_DOKUMENTE WHERE ID_RECH_KOPF = 2").Rows(0)
        ' The file name joins the settlement number GS-1 (from format GS-NUM) with the owner's
        ' address number 100, in the same way as RE-1_300.
        Assert.Equal("GS-1_100.pdf", d(0).ToString)
        Dim text = SettingsJobsTests.PdfText(CType(d(1), Byte()))
        Assert.Contains("Waldbesitzer", text)
        ' Quantity 10 is printed with three decimals and a comma separator.
        Assert.Contains("10,000", text)
        ' The entry is bought under its owner's certificate.
        Assert.Equal("1 1", String.Join(" ", DorlaVex.C_Data.Table("SELECT ID_HAB, ID_ADR_ZERT FROM HAB_ZERT_EK").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub Seriendruck_SelectedInvoice_IsNumberedReleasedAndPrinted()
        Seriendruck()
        Dim k = DorlaVex.C_Data.Table("SELECT NUMMER, DATUM_FREIGABE FROM RECH_KOPF WHERE ID = 1").Rows(0)
        ' The invoice was seeded without a number. The print numbered it RE-1 and set its release
        ' date.
        Assert.Equal("RE-1", k("NUMMER").ToString)
        Assert.False(IsDBNull(k("DATUM_FREIGABE")))
        ' Its print stored, and the printed batch exported (the PDF the viewer shows).
        Dim d = DorlaVex.C_Data.Table("SELECT RECH_DOKUMENT, RECH_DOKUMENT_FILE FROM RECH_KOPF_DOKUMENTE WHERE ID_RECH_KOPF = 1").Rows(0)
        Assert.Equal("RE-1_300.pdf", d(0).ToString)
        ' A PDF whose pages hold the printed customer and gross total (10 x 12 and 20 % tax).
        Dim text = SettingsJobsTests.PdfText(CType(d(1), Byte()))
        Assert.Contains("Muster", text)
        Assert.Contains("RE-1", text)
        Assert.Contains("144,00", text)
        ' Exactly one export PDF is expected in the temp folder.
        Assert.Single(IO.Directory.GetFiles(_dir, "Export_*.pdf"))
    End Sub

    <Fact>
    Public Sub Create_XRech_ReleasedInvoice_TheXRechnungIsWrittenValidatedAndStored()
        LanviVo.C_SharedData.WindowsTempPath = _dir & IO.Path.DirectorySeparatorChar
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_MWST (KURZ, PROZENT) VALUES (N'20', 20)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG) VALUES (N'H87', N'Stück')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_NATIONEN (KURZ_INTER, LANG) VALUES (N'DE', N'Deutschland')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG) VALUES (N'KUNDE', N'Kunde', N'K', 0, 1)")
        ' The organisation's own address (the seller) and the customer, who takes XRechnungen.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, FIRMA, STRASSE, PLZ, ORT, ID_T_NATIONEN, UID_NUMMER) VALUES (N'1', N'Forstbetrieb Muster', N'Waldweg 1', N'12345', N'Eichstadt', 1, N'DE123456789')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, FIRMA, STRASSE, PLZ, ORT, ID_T_NATIONEN, UID_NUMMER, XRECH_ERHALTEN) VALUES (N'300', N'Sägewerk Beispiel', N'Holzweg 2', N'54321', N'Holzhausen', 1, N'DE987654321', 1)")
        DorlaVex.C_Data.ExecuteSQL("UPDATE ACL SET ID_ADR = 1 WHERE ID = 1")
        ' The header's gross of 144 matches 10 × 12 plus 20 %. The asserted PayableAmount is 144
        ' as well.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, NUMMER, IST_NETTO, DATUM_RECH, DATUM_FREIGABE, BRUTTOPREIS) VALUES (1, 1, 2, N'RE-7', 1, '2026-03-02', '2026-03-02', 144)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_WAREN (ID_RECH_KOPF, BEZEICHNUNG, MENGE, PREIS_EINH, ID_T_ME, ID_T_MWST) VALUES (1, N'Forstpflanzen', 10, 12, 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF_DOKUMENTE (ID_RECH_KOPF, RECH_DOKUMENT) VALUES (1, N'RE-7_300.pdf')") ' printed
        ' As the invoice form's XRechnung item makes it (the UBL schema files beside the program).
        Dim oldDir = Environment.CurrentDirectory, xmlPath As String = ""
        ' The working directory moves to the assembly folder for the relative schema paths, as in
        ' the GenXML test, and is restored in Finally.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Try
            Using parent As New Form
                Assert.True(Global.ObneZo.C_Rech.Create_XRech(parent, xmlPath, 1, New ArrayList), Messages())
            End Using
        Finally
            Environment.CurrentDirectory = oldDir
        End Try
        Dim doc = DorlaVex.C_Data.Table("SELECT XRECH_DOKUMENT, XRECH_DOKUMENT_FILE FROM RECH_KOPF_DOKUMENTE WHERE ID_RECH_KOPF = 1").Rows(0)
        ' The stored XML is named after the invoice number. The file's bytes are parsed straight
        ' from the database column.
        Assert.Equal("RE-7.xml", doc("XRECH_DOKUMENT").ToString)
        Dim x = Xml.Linq.XDocument.Load(New IO.MemoryStream(CType(doc("XRECH_DOKUMENT_FILE"), Byte()))).Root
        Dim b As Xml.Linq.XNamespace = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"
        Dim a As Xml.Linq.XNamespace = "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"
        Assert.Equal("RE-7", x.Element(b + "ID").Value)
        Assert.Equal("DE987654321", x.Element(a + "AccountingCustomerParty").Descendants(b + "CompanyID").First().Value)
        Assert.Equal(144D, Decimal.Parse(x.Element(a + "LegalMonetaryTotal").Element(b + "PayableAmount").Value, Globalization.CultureInfo.InvariantCulture))
        Assert.Equal("Forstpflanzen", x.Element(a + "InvoiceLine").Element(a + "Item").Element(b + "Name").Value)
    End Sub

    <Fact>
    Public Sub Storno_WithCancellationInvoice_TheCancellationIsWrittenAndLinked()
        LanviVo.C_SharedData.WindowsTempPath = _dir & IO.Path.DirectorySeparatorChar
        Dim template = IO.Path.Combine(_dir, "R_RechSo.repx")
        IO.File.WriteAllText(template, "<XtraReport />") ' a layout in XML form: the report class draws it
        ' This option row makes the option expression passed to Storno evaluate to True.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'BELEG_FUR_STORNO', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG, TEMPLATE_PATH_STANDART) VALUES (N'KUNDE', N'Kunde', N'K', 0, 1, @P)", {DorlaVex.C_Data.ParBindNVarCh("P", 500, template)})
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_RECHNR (ID_T_KAT_ADRESS, FORMATNR, STANDART, MANUELL) VALUES (1, N'ST-NUM', 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Muster')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, NUMMER, IST_NETTO, DATUM_RECH, NETTOTAGE, DATUM_FREIGABE) VALUES (1, 1, 1, N'RE-1', 1, '2026-03-02', 30, '2026-03-02')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF_FREE (ID_RECH_KOPF) VALUES (1)")
        Dim failures As New List(Of Exception), done As Boolean
        ' The new cancellation invoice's header page appears inside some open form. This timer
        ' polls every open form's direct child controls for it, then clicks its Save.
        Dim kopf As New Timer With {.Interval = 100}
        AddHandler kopf.Tick, Sub()
                                  Dim u = Application.OpenForms.Cast(Of Form).SelectMany(Function(x) x.Controls.OfType(Of Global.ObneZo.ucKopf_edit)).FirstOrDefault()
                                  If u Is Nothing OrElse Not u.Visible Then Exit Sub
                                  kopf.Stop()
                                  Try
                                      Click(u, "bbiSpeichern")
                                  Catch ex As Exception
                                      failures.Add(ex)
                                      ' On failure, the form hosting the page is disposed, so that
                                      ' the Storno call does not stay blocked on it.
                                      u.ParentForm.Dispose()
                                  End Try
                              End Sub
        kopf.Start()
        Using tm = OnDialog(Of Global.ObneZo.F_VermStornogrund)(
            Sub(d)
                M(d, "ucrBemerkungStorno").Value = "Falsche Menge"
                CType(M(d, "sbYes"), Button).PerformClick()
            End Sub, failures)
            Using parent As New Form
                done = Global.ObneZo.C_Rech.Storno(parent, 1, False, True, New ArrayList, LanviVo.C_Optionen.GetNumber("BELEG_FUR_STORNO") = 1, False)
            End Using
        End Using
        ' Disposed after Storno returns. If the header page never appeared, the timer is still
        ' running until this point.
        kopf.Dispose()
        If failures.Count > 0 Then Throw New Exception("in the dialog; messages: " & Messages(), failures(0))
        Assert.True(done, Messages())
        ' The invoice cancelled; the cancellation invoice numbered, released and printed, linked to it, itself cancelled.
        Assert.False(IsDBNull(DorlaVex.C_Data.Table("SELECT DATUM_STORNO FROM RECH_KOPF WHERE ID = 1").Rows(0)(0)))
        Dim st = DorlaVex.C_Data.Table("SELECT NUMMER, ID_RECH_KOPF_STORNO_REF, BEMERKUNG_STORNO, DATUM_FREIGABE, DATUM_STORNO FROM RECH_KOPF WHERE ID = 2").Rows(0)
        ' Header 2 is the cancellation invoice. It is numbered ST-1 from format ST-NUM, points
        ' back to invoice 1 and carries the reason.
        Assert.Equal("ST-1|1|Falsche Menge", st("NUMMER").ToString & "|" & st("ID_RECH_KOPF_STORNO_REF").ToString & "|" & st("BEMERKUNG_STORNO").ToString)
        Assert.False(IsDBNull(st("DATUM_FREIGABE")) OrElse IsDBNull(st("DATUM_STORNO")))
        ' The cancellation print is stored on header 2, named with its number and the customer's
        ' address number.
        Assert.Equal("ST-1_300.pdf", DorlaVex.C_Data.Table("SELECT RECH_STORNO_DOKUMENT FROM RECH_KOPF_DOKUMENTE WHERE ID_RECH_KOPF = 2").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub AuftragToWaren_GroupedReceiptLinesOfTwoCatalogueEntriesOfOneName_EachLinkedToItsOwnLine()
        ' The order picker lists both entries under one article node (grouped by name), so they come as one entry.
        For Each q In {"INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER) VALUES (N'KUNDE', N'Kunde', N'KUNDE', 0)",
                       "INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, RE_NUMMER, IST_NETTO) VALUES (1, 1, N'RE-1', 1)",
                       "INSERT INTO WARENKATALOG (NUMMER, LANG, IST_NETTO) VALUES (N'7', N'Zaunmaterial', 1)",
                       "INSERT INTO WARENKATALOG (NUMMER, LANG, IST_NETTO) VALUES (N'8', N'Zaunmaterial', 1)",
                       "INSERT INTO AUFTRAG_KOPF (NUMMER, NAME) VALUES (N'A-1', N'Pflege')",
                       "INSERT INTO BELEGE_KOPF (NUMMER, ID_ACL, DATUM) VALUES (N'B-1', 1, '2026-03-02')",
                       "INSERT INTO BELEGE (ID_BELEGE_KOPF, ID_AUFTRAG_KOPF, ID_WARENKATALOG, MENGE) VALUES (1, 1, 1, 5)",
                       "INSERT INTO BELEGE (ID_BELEGE_KOPF, ID_AUFTRAG_KOPF, ID_WARENKATALOG, MENGE) VALUES (1, 1, 2, 3)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' One entry for order 1 carries both IDs, 1 and 2, in a single comma-separated string, the
        ' same as one grouped article node. The final argument is invoice 1.
        Assert.True(Global.ObneZo.C_Rech.AuftragToWaren(New ArrayList From {New Object() {1, "1,2", 1}}, 1), Messages())
        Dim links = DorlaVex.C_Data.Table("SELECT B.ID_WARENKATALOG, W.ID_WARENKATALOG_NUR_INFO, CAST(W.MENGE AS INT) FROM BELEGE B INNER JOIN RECH_WAREN W ON W.ID = B.ID_RECH_WAREN ORDER BY B.ID")
        Assert.Equal("1|1|5,2|2|3", String.Join(",", links.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray))))
    End Sub

End Class
