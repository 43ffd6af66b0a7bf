' UI tests for offers, credit notes, the invoice journal's SEPA export and receipts, each seeding
' its rows with SQL before opening the real forms. A form is either run in its own message loop,
' with a timer clicking its items once the loop is up, or driven inside InMainWindow. Results are
' checked in the database tables and the files written. Static settings such as the print
' templates' path and the working directory are changed for a test and put back in a Finally
' block. Exceptions raised inside a loop are kept in a local variable and rethrown together with
' Messages() after it ends.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Invoices and offers: an offer printed through the report program, the SEPA files in the
''' chosen schema version, a receipt listed on its node; behind the licence check, on a fresh stand-in database.
''' </summary>
Public Class RechPrintSepaJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("rech-jobs3-")
    End Sub

    ''' <summary>Completed offer A-1 (one goods line, a customer) opened with the node's Bearbeiten (F_Angebot), its
    ''' print item clicked; the offer's template (ANGB_*.repx) in the test folder, a layout in code form.</summary>
    Private Sub AngebotDruck()
        ' The templates' path is static and shared by every test, so the old value is kept here
        ' and restored in the Finally block below.
        Dim templatesBefore = LanviVo.C_SharedData.PathPrintTempLates
        LanviVo.C_SharedData.PathPrintTempLates = _dir
        ' The template holds only a namespace declaration, a layout in code form rather than a
        ' serialized one, which is the case this test exercises.
        File.WriteAllText(Path.Combine(_dir, "ANGB_Alt.repx"), "namespace XtraReportSerialization { }")
        ' The report program, and its templates' folder, as the options name them.
        LanviVo.C_Optionen.SetText("PFAD_OLD_DX_REPORT_EXE", GetType(ObneZo_Reports.AppMgr).Assembly.Location)
        ' The report program is this test's reports assembly, so the print runs that assembly's
        ' code and no installed copy.
        LanviVo.C_Optionen.SetText("PFAD_TEMPLATES", _dir)
        ' The first rows give a 10 % rate, a customer category, a customer and a released offer
        ' A-1 with one line of 4 at 30. The last two rows give user 1 read and write rights on the
        ' ANGEBOTFA_KUNDE node that tsb_Bearbeiten opens below.
        For Each q In {"INSERT INTO T_MWST (KURZ, PROZENT, LDNR) VALUES (N'10', 10, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER) VALUES (N'KUNDE', N'Kunde', N'KUNDE', 0)",
                       "INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Säge Süd')",
                       "INSERT INTO ANGEBOT_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, NUMMER, IST_NETTO, DATUM_FREIGABE) VALUES (1, 1, 1, N'A-1', 1, '2026-03-02')",
                       "INSERT INTO ANGEBOT_WAREN (ID_ANGEBOT_KOPF, BEZEICHNUNG, MENGE, PREIS_EINH, ID_T_MWST) VALUES (1, N'Wertastung', 4, 30, 1)",
                       "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'ANGEBOTFA_KUNDE', 1, 1)",
                       "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'ANGEBOTFA_KUNDE', 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The timer's handler runs inside the message loop, so its exception is kept here and
        ' rethrown once Application.Run has returned.
        Dim failure As Exception = Nothing
        Try
            Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "ANGEBOTFA_KUNDE", 1, False)
            Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Angebot)().Single()
            ' The click has to wait for Application.Run to start the form's loop; the 100 ms timer
            ' fires once on the UI thread and stops itself first.
            Dim t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   Try
                                       LogistikJobsTests.Click(f, "bbiAusdruck")
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   ' Disposing the form ends Application.Run, whether or not the
                                   ' click failed; without it the test would hang.
                                   f.Dispose()
                               End Sub
            t.Start()
            Application.Run(f)
            t.Dispose()
        Finally
            LanviVo.C_SharedData.PathPrintTempLates = templatesBefore
        End Try
        ' The kept exception becomes the inner exception, and the program's messages are added to
        ' the text.
        If failure IsNot Nothing Then Throw New Exception("in the offer; messages: " & Messages(), failure)
    End Sub

    <Fact>
    Public Sub F_Angebot_Ausdruck_ATemplateInCodeForm_IsPrintedByTheReportProgram()
        ' The files already there are listed first, so the one this print makes can be found by
        ' difference even if older runs left some.
        Dim saved = Path.Combine(Path.GetTempPath(), "Ixrira") ' where the report program saves its documents
        Dim before = If(Directory.Exists(saved), Directory.GetFiles(saved, "Rep_ANGEBOT_*"), {})
        AngebotDruck()
        ' Assert.Single fails if the print saved no document, or more than one, in the shared temp
        ' folder.
        Dim made = Assert.Single(Directory.GetFiles(saved, "Rep_ANGEBOT_*").Except(before))
        Try
            ' The report program's document (C_Reports.ReportExe_GenReport) is the offer's PDF, stored with it.
            Dim d = DorlaVex.C_Data.Table("SELECT ANGEBOT_DOKUMENT, ANGEBOT_DOKUMENT_FILE FROM ANGEBOT_KOPF_DOKUMENTE WHERE ID_ANGEBOT_KOPF = 1").Rows(0)
            Assert.Equal("A-1.pdf", d(0))
            ' The saved document is read as text lines, and the stored PDF is checked separately
            ' through its extracted text.
            Assert.Contains("Angebot Nr.: A-1", File.ReadAllLines(made))
            Assert.Contains("Angebot Nr.: A-1", SettingsJobsTests.PdfText(CType(d(1), Byte())))
        Finally
            ' The new file is deleted even when an assertion fails, so the shared temp folder does
            ' not keep growing.
            File.Delete(made)
        End Try
    End Sub

    ''' <summary>
    ''' Seeds a forest owner whose address carries the 13 % rate (ID_T_MWST 2) while the
    ''' organisation's address carries 20 %. It also seeds a list with one 10 fm entry priced at 60
    ''' for him and an empty credit note for him.
    ''' </summary>
    <Fact>
    Public Sub F_Rech_CreditNote_TimberPositions_TaxedAtTheForestOwnersRate()
        ' List Hieb 1, entry 1 (10 fm) bought from forest owner Huber at 60; his flat rate 13 %, the organisation's 20 %.
        For Each q In {"INSERT INTO T_MWST (KURZ, PROZENT, LDNR) VALUES (N'20', 20, 1), (N'13', 13, 2)",
                       "INSERT INTO T_ME (KURZ, LANG, FM, ATTO, LUTRO, MWH, RM, SRM, TRANSP, HOLZ) VALUES (N'fm', N'Festmeter', 1, 0, 0, 0, 0, 0, 0, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG, IST_KALK_AUSSCHLIESSEN, IST_LEER_HABART) VALUES (N'WB', N'Waldbesitzer', N'WALDB', 1, 1, 0, 0, 1)",
                       "INSERT INTO ADR (NUMMER, NAME, ID_T_MWST) VALUES (N'1', N'Forstbetrieb', 1), (N'100', N'Huber', 2)",
                       "UPDATE ACL SET ID_ADR = 1 WHERE ID = 1",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_ME, STK, MENGE, KUBATUR) VALUES (1, N'1', 1, 3, 10, 10)",
                       "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_ADR, ID_T_ME, PREIS_EINH) VALUES (1, 1, 2, 1, 60)",
                       "INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, IST_NETTO, IST_ABSCHLAGSZAHLUNG) VALUES (1, 1, 2, 1, 0)",
                       "INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Hiebe', N'10|10;56;40|10;56;40|', N'VIEW_RECH_HDS_WALDB', 1, 1)",
                       "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_WALDB', 1, 1)",
                       "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_WALDB', 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' His credit note opened with the node's Bearbeiten; its timber item: the list's entries added in the selection.
        Dim failure As Exception = Nothing
        ' Opens record 1 of the RECHFA_WALDB node, the credit note inserted above, which the
        ' rights rows allow.
        Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "RECHFA_WALDB", 1, False)
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Rech)().Single()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               ' The timber item opens the selection form and blocks until it
                               ' closes, so this second timer is started before the click. It
                               ' polls every 100 ms until a visible selection form exists.
                               Dim z As New Timer With {.Interval = 100}
                               AddHandler z.Tick, Sub()
                                                      Dim d = Application.OpenForms.OfType(Of Global.ObneZo.F_IZ_Ribb)().FirstOrDefault(Function(o) o.Visible)
                                                      ' Until the selection form is shown the tick just
                                                      ' returns and the timer keeps running.
                                                      If d Is Nothing Then Exit Sub
                                                      z.Stop()
                                                      Try
                                                          Dim tl = CType(LogistikJobsTests.M(d, "tlIZ"), DevExpress.XtraTreeList.TreeList)
                                                          ' The first child of the first root node is focused,
                                                          ' the list Hieb 1, so that Einfügen Alles adds its
                                                          ' entries.
                                                          tl.FocusedNode = tl.Nodes(0).Nodes(0)
                                                          LogistikJobsTests.Click(d, "bbiEinfugenAlles")
                                                      Catch ex As Exception
                                                          failure = ex
                                                      End Try
                                                      ' Closing the selection form lets the blocked click
                                                      ' on bbiHIZ return.
                                                      d.Close()
                                                  End Sub
                               Try
                                   z.Start()
                                   LogistikJobsTests.Click(f, "bbiHIZ")
                               Catch ex As Exception
                                   failure = ex
                               Finally
                                   z.Dispose()
                               End Try
                               ' If the credit note is still visible after Close, it is disposed
                               ' so that Application.Run ends in every case.
                               f.Close()
                               If f.Visible Then f.Dispose()
                           End Sub
        t.Start()
        Application.Run(f)
        t.Dispose()
        ' Any failure from either timer surfaces here, after the loop, with the program's
        ' messages.
        If failure IsNot Nothing Then Throw New Exception("in the credit note; messages: " & Messages(), failure)
        ' 10 x 60, linked to the entry; taxed at 13 %, as C_Rech.MakeTaxes wrote it.
        Assert.Equal("10 60 600", String.Join(" ", DorlaVex.C_Data.Table("SELECT CAST(RECH_HOLZ.MENGE AS FLOAT), CAST(RECH_HOLZ.PREIS_EINH AS FLOAT), CAST(RECH_HOLZ.PREIS AS FLOAT) FROM RECH_HOLZ INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_HOLZ = RECH_HOLZ.ID").Rows.Cast(Of DataRow).Single().ItemArray))
        ' The single tax row uses ID_T_MWST 2, the 13 % rate: 13 % of the 600 base is 78.
        Assert.Equal("2|78|600", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_T_MWST, CAST(PREIS AS FLOAT), CAST(PREIS_GRUND AS FLOAT) FROM RECH_MWST WHERE ID_RECH_KOPF = 1").Rows.Cast(Of DataRow).Single().ItemArray))
        ' Gross is 600 + 78 = 678; at the organisation's 20 % it would have been 720.
        Assert.Equal("600|678", String.Join("|", DorlaVex.C_Data.Table("SELECT CAST(NETTOPREIS AS FLOAT), CAST(BRUTTOPREIS AS FLOAT) FROM RECH_KOPF WHERE ID = 1").Rows(0).ItemArray))
    End Sub

    ''' <summary>The invoice journal opened as its node does, the payment node of category pKatAdr focused, every row
    ''' ticked, the schema pXsd chosen, SEPA clicked; the file written (Nothing if none).</summary>
    Private Function Sepa(pKatAdr As Integer, pXsd As String) As String
        ' Each category gets its own folder, so the file lookup at the end sees only what this
        ' call wrote.
        Dim folder = Path.Combine(_dir, "sepa" & pKatAdr)
        Directory.CreateDirectory(folder)
        ' The option's value ends in a backslash.
        LanviVo.C_Optionen.SetText("PFAD_SEPA", folder & "\")
        Global.ObneZo.c_mdiRun.RunF_RJ(False)
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_RechJournal)().Single()
        Try
            Dim tl = CType(LogistikJobsTests.M(f, "tlRechJournal"), DevExpress.XtraTreeList.TreeList)
            ' Under the first root, the child whose Tag equals the category ID is picked, and then
            ' its first child, the payment node.
            tl.FocusedNode = tl.Nodes(0).Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode)().First(Function(n) n.Tag.ToString = pKatAdr.ToString).Nodes(0)
            Dim gv = CType(LogistikJobsTests.M(f, "gvJournal"), DevExpress.XtraGrid.Views.Grid.GridView)
            ' Every row is ticked in the AUSWAHL column, so all invoices in the node are exported.
            For j = 0 To gv.RowCount - 1
                gv.GetDataRow(j)("AUSWAHL") = True
            Next
            ' The schema is chosen by the item link whose Name equals the XSD file name; First
            ' throws if no such version is offered.
            CType(LogistikJobsTests.M(f, "bsiSepaXSD"), DevExpress.XtraBars.BarSubItem).ItemLinks.First(Function(l) l.Name = pXsd).PerformClick()
            LogistikJobsTests.Click(f, "bbiSEPA")
        Finally
            ' The journal is closed even after a failure, since the next call finds the journal
            ' with Single() and would fail with two open.
            f.Close()
        End Try
        ' Nothing when the export was refused; SingleOrDefault throws if more than one file was
        ' written.
        Return Directory.GetFiles(folder).SingleOrDefault()
    End Function

    <Fact>
    Public Sub RechJournal_Sepa_TheFilesAreWrittenInTheChosenSchemaVersion()
        ' The schemas are read from SepaXSD beside the program, relative to the working directory.
        Dim oldDir = Environment.CurrentDirectory
        ' SepaXSD is read by a relative path, so the working directory is set to the test's base
        ' directory and restored in the Finally block.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Try
            ' The seed is an organisation account with a creditor ID, a supplier account for
            ' credit, one SEPA payment type, and a buyer and a supplier category. Its invoices are
            ' R1 of 100.40 to buyer 2 and R2 of 200.50 from supplier 3, both due in 2099.
            For Each q In {"INSERT INTO T_BLZ (NUMMER, LANG, BIC) VALUES (N'32000', N'Raiffeisen', N'RZOOAT2L')",
                           "INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, FIRMA) VALUES (N'1', N'FORST', N'Forstbetrieb Nord'), (N'100', N'K', N'Säge Süd'), (N'200', N'L', N'Pflanzen West')",
                           "UPDATE ACL SET ID_ADR = 1 WHERE ID = 1",
                           "INSERT INTO ADR_BANK (ID_ADR, ID_T_BLZ, IBAN, GLAUBIGER_ID, RECHNUNG) VALUES (1, 1, N'AT61 1904 3002 3457 3201', N'AT98ZZZ00000000001', 1)",
                           "INSERT INTO ADR_BANK (ID_ADR, ID_T_BLZ, IBAN, KONTOINHABER, GUTSCHRIFT) VALUES (3, 1, N'DE02120300000000202051', N'Pflanzen West', 1)",
                           "INSERT INTO T_ZAHLART (KURZ, LANG, IST_SEPA, FUR_AUSGANGSRECHNUNG, FUR_EINGANGSRECHNUNG, UNZULASSIG, LDNR) VALUES (N'SEPA', N'SEPA', 1, 1, 1, 0, 1)",
                           "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_AUSGANGSRECHNUNG, IST_RECHNUNG, UNZULASSIG, LDNR) VALUES (N'K', N'Käufer', N'KAEUFER', 1, 1, 0, 1), (N'L', N'Lieferant', N'LIEFERANT', 0, 1, 0, 2)",
                           "INSERT INTO RECH_KOPF (ID_ACL, ID_ADR_KU, ID_T_KAT_ADRESS, ID_T_ZAHLART, NUMMER, DATUM_RECH, DATUM_FREIGABE, DATUM_NETTO, BRUTTOPREIS) VALUES (1, 2, 1, 1, N'R1', '2026-03-01', '2026-03-01', '2099-03-31', 100.40), (1, 3, 2, 1, N'R2', '2026-03-01', '2026-03-01', '2099-03-31', 200.50)"}
                DorlaVex.C_Data.ExecuteSQL(q)
            Next
            ' The buyer has no account to collect from: refused with its message, no file written.
            Assert.Null(Sepa(1, "pain.008.001.08_GBIC_5.xsd"))
            ' The refusal leaves the sepa1 folder empty, so the later call for category 1 still
            ' finds one file.
            Assert.Contains("IBAN ist leer", Messages())
            ' The buyer now has an account to collect from, so the direct debit can be written.
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_BANK (ID_ADR, ID_T_BLZ, IBAN, KONTOINHABER, RECHNUNG) VALUES (2, 1, N'DE89370400440532013000', N'Säge Süd', 1)")
            ' Each file in the version chosen (its schema's namespace), validated against it: both invoices booked exported.
            For Each c In {Tuple.Create(1, "pain.008.001.08_GBIC_5.xsd"), Tuple.Create(2, "pain.001.001.03_GBIC_3.xsd")}
                ' Category 1 uses pain.008, direct debit of the buyer's invoice; category 2 uses
                ' pain.001, credit transfer to the supplier. The expected namespace is read from
                ' each schema's targetNamespace.
                Dim ns = Xml.Linq.XDocument.Load(Path.Combine("SepaXSD", c.Item2)).Root.Attribute("targetNamespace").Value
                Assert.Equal(ns, Xml.Linq.XDocument.Load(Sepa(c.Item1, c.Item2)).Root.Name.NamespaceName)
            Next
            ' Both invoices have a payment row with an export date, in ID order.
            Assert.Equal("1 2", String.Join(" ", DorlaVex.C_Data.Table("SELECT ID_RECH_KOPF FROM RECH_ZAHLUNG WHERE DATUM_EXPORT IS NOT NULL ORDER BY ID_RECH_KOPF").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        Finally
            ' Restored even when an assertion fails, since the working directory is process-wide.
            Environment.CurrentDirectory = oldDir
        End Try
    End Sub

    <Fact>
    Public Sub F_Belege_New_Saved_IsListedOnItsNode()
        ' The BELEG numbering is set to manual, so the number typed below is kept.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_NR (MODUL, MANUELL, STANDART) VALUES (N'BELEG', 1, 1)")
        Dim listed As List(Of String) = Nothing
        Dim failures = InMainWindow(
            Function(f)
                ' The main window's Neu on the receipts' node: the receipt typed, saved, closed; the list refreshed.
                ImportJobsTests.FocusNode(f, "BELEGE")
                LogistikJobsTests.Click(f, "bbiNeu")
                ' DoEvents lets the click's new receipt form open before it is looked up.
                Application.DoEvents()
                Dim b = Application.OpenForms.OfType(Of Global.ObneZo.F_Belege)().Single()
                Try
                    LogistikJobsTests.M(b, "uctNummer").Value = "B-7"
                    LogistikJobsTests.M(b, "ucnRechnungsBetrag").Value = "80"
                    LogistikJobsTests.M(b, "ucdRechnungsDatum").Value = New Date(2026, 3, 2)
                    LogistikJobsTests.Click(b, "bbiSpeichern")
                Finally
                    ' The receipt form is disposed even if saving failed, so no second one is
                    ' found by a later Single().
                    b.Dispose()
                End Try
                LogistikJobsTests.Click(f, "bbiAktualisieren")
                Application.DoEvents()
                ' The list is read after the refresh and kept in the outer variable for the
                ' assertion after InMainWindow.
                listed = ImportJobsTests.Listed(f, "NUMMER")
                ' An empty list means this function adds no failures of its own to those
                ' InMainWindow collects.
                Return New List(Of String)
            End Function)
        ' The collected failures must be empty, and the node must list exactly the one receipt
        ' B-7.
        Assert.Empty(failures)
        Assert.Equal({"B-7"}, listed)
    End Sub

End Class
