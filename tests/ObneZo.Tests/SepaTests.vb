' Exercises the invoice journal's SEPA export and its header fields in-process on a fresh
' database. Each test seeds the rows it needs with raw SQL: bank, client address and account,
' payment type, address categories and invoices. It then opens the journal as the main program
' does and reaches the form's private controls by reflection to focus nodes, tick rows and click
' buttons. Export writes into its own folder, named in the PFAD_SEPA option, and returns that
' folder's single file. The tests strip whitespace between tags and look for XML fragments in it,
' then check the payment rows the export booked in RECH_ZAHLUNG.
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The invoice journal's SEPA export (F_RechJournal) on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class SepaTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-sepa-")
        ' C_ObneZoGenDLL keeps a connection string of its own, so it is given the base class's
        ' too; code run through it then reads the rows seeded here.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
    End Sub

    ''' <summary>
    ''' Takes the table name as the third space-separated word, so the SQL must begin exactly
    ''' "INSERT INTO &lt;table&gt; " with single spaces; for example "INSERT INTO T_BLZ (..." yields
    ''' T_BLZ. MAX(ID) is the new row's id only while ids grow with each insert and nothing else
    ''' writes to the table.
    ''' </summary>
    Private Shared Function NewId(sql As String) As Integer
        DorlaVex.C_Data.ExecuteSQL(sql)
        Return CInt(DorlaVex.C_Data.Table("SELECT MAX(ID) FROM " & sql.Split(" "c)(2)).Rows(0)(0))
    End Function

    ''' <summary>Opens the journal as the navigation's node does, picks the payment node, ticks all rows,
    ''' picks the schema and clicks the SEPA button; returns the file written.</summary>
    Private Function Export(pKatAdr As Integer, pXsd As String) As String
        ' A folder per address category (sepa<id>) means the Single() at the end sees only this
        ' export's file, even when one test exports twice.
        Dim folder = Path.Combine(_dir, "sepa" & pKatAdr)
        Directory.CreateDirectory(folder)
        ' The option is set before the journal opens, so the export finds this folder whenever it
        ' reads the option.
        LanviVo.C_Optionen.SetText("PFAD_SEPA", folder & "\")
        Global.ObneZo.c_mdiRun.RunF_RJ(False)
        ' Single() fails if a journal from an earlier call is still open; the Close in Finally
        ' prevents that.
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_RechJournal)().Single()
        Try
            ' Reads a non-public instance property of the journal by name; an unknown name makes
            ' GetProperty return Nothing, and the call on it then throws.
            Dim m As Func(Of String, Object) = Function(n) GetType(Global.ObneZo.F_RechJournal).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
            Dim tl = CType(m("tlRechJournal"), DevExpress.XtraTreeList.TreeList)
            ' The children of the tree's first root are the address categories, tagged with their
            ' ids. The one whose tag equals pKatAdr is taken, and its first child, the payment
            ' node, is focused.
            Dim kat = tl.Nodes(0).Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode)().First(Function(n) n.Tag.ToString = pKatAdr.ToString)
            tl.FocusedNode = kat.Nodes(0)
            Dim gv = CType(m("gvJournal"), DevExpress.XtraGrid.Views.Grid.GridView)
            ' Sets AUSWAHL on every grid row's data row, as ticking each box would; an empty grid
            ' leaves nothing selected.
            For j = 0 To gv.RowCount - 1
                gv.GetDataRow(j)("AUSWAHL") = True
            Next
            Dim bsi = CType(m("bsiSepaXSD"), DevExpress.XtraBars.BarSubItem)
            ' The schema's link is found by a name equal to the XSD file name; First throws when
            ' no such link exists, for example when the schema folder was not found.
            bsi.ItemLinks.First(Function(l) l.Name = pXsd).PerformClick()
            CType(m("bbiSEPA"), DevExpress.XtraBars.BarButtonItem).PerformClick()
        Finally
            f.Close()
        End Try
        ' Exactly one file is required; no file means the export wrote nothing.
        Return Directory.GetFiles(folder).Single()
    End Function

    <Fact>
    Public Sub RechJournal_Sepa_WritesTransferAndDebitFilesOfTheSelectedInvoices_AndBooksThemExported()
        ' The schemas are offered and read from SepaXSD beside the program (here the test assembly), relative to the
        ' working directory.
        Dim oldDir = Environment.CurrentDirectory
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' User 1 with ACL 1 acts as the logged-in user; ACL 1 is then pointed at the client
        ' address, which becomes the account side of both files.
        LanviVo.C_SharedData.ID_User = 1 : LanviVo.C_SharedData.ID_ACL = 1
        Try
            Dim blz = NewId("INSERT INTO T_BLZ (NUMMER, LANG, BIC) VALUES (N'32000', N'Raiffeisen', N'RZOOAT2L')")
            Dim mandant = NewId("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, FIRMA) VALUES (N'1', N'FORST', N'Forstbetrieb Nord')")
            DorlaVex.C_Data.ExecuteSQL("UPDATE ACL SET ID_ADR = " & mandant & " WHERE ID = 1")
            ' The client's IBAN is stored with spaces; the booked rows asserted below expect it
            ' without them. Its GLAUBIGER_ID serves as the creditor id.
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_BANK (ID_ADR, ID_T_BLZ, IBAN, GLAUBIGER_ID, RECHNUNG) VALUES (" & mandant & ", " & blz & ", N'AT61 1904 3002 3457 3201', N'AT98ZZZ00000000001', 1)")
            ' One SEPA payment type, allowed for incoming and outgoing invoices, is shared by all
            ' three invoices.
            Dim zahlart = NewId("INSERT INTO T_ZAHLART (KURZ, LANG, IST_SEPA, FUR_AUSGANGSRECHNUNG, FUR_EINGANGSRECHNUNG, UNZULASSIG, LDNR) VALUES (N'SEPA', N'SEPA', 1, 1, 1, 0, 1)")
            ' The two categories differ in IST_AUSGANGSRECHNUNG (1 for KAEUFER, 0 for LIEFERANT);
            ' each is its own node in the journal and is exported on its own.
            Dim kaeufer = NewId("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_AUSGANGSRECHNUNG, IST_RECHNUNG, UNZULASSIG, LDNR) VALUES (N'K', N'Käufer', N'KAEUFER', 1, 1, 0, 1)")
            Dim lieferant = NewId("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_AUSGANGSRECHNUNG, IST_RECHNUNG, UNZULASSIG, LDNR) VALUES (N'L', N'Lieferant', N'LIEFERANT', 0, 1, 0, 2)")
            ' Worked numbers: the buyers' invoices give 100.40 + 150.25 = 250.65, the debit file's
            ' CtrlSum; the supplier's 200.50 goes alone into the transfer file.
            Dim ibans = {"DE89370400440532013000", "AT483200000012345864", "DE02120300000000202051"}, betrag = {"100.40", "150.25", "200.50"}
            For i = 0 To 2
                Dim kunde = NewId("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10" & i & "', N'K" & i & "', N'Kunde " & i & "')")
                DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_BANK (ID_ADR, ID_T_BLZ, IBAN, KONTOINHABER, RECHNUNG, GUTSCHRIFT) VALUES (" & kunde & ", " & blz & ", N'" & ibans(i) & "', N'Kunde " & i & "', 1, 1)")
                ' The first two invoices, R0 and R1, go to the buyer category and R2 to the
                ' supplier category.
                DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, ID_ADR_KU, ID_T_KAT_ADRESS, ID_T_ZAHLART, NUMMER, DATUM_RECH, DATUM_FREIGABE, DATUM_NETTO, BRUTTOPREIS) VALUES (1, " &
                                           kunde & ", " & If(i < 2, kaeufer, lieferant) & ", " & zahlart & ", N'R" & i & "', '2026-03-01', '2026-03-01', '2099-03-31', " & betrag(i) & ")")
            Next

            ' Removing whitespace between tags lets the fragment asserts match whatever
            ' indentation the writer used; pain.008 is the direct-debit message and pain.001 the
            ' credit transfer.
            Dim lastschrift = Text.RegularExpressions.Regex.Replace(File.ReadAllText(Export(kaeufer, "pain.008.001.02_GBIC_3.xsd")), ">\s+<", "><")
            Dim ueberweisung = Text.RegularExpressions.Regex.Replace(File.ReadAllText(Export(lieferant, "pain.001.001.09.xsd")), ">\s+<", "><")
            ' The buyers' two invoices are collected from their accounts, the supplier's is paid to his.
            Assert.Contains("<CtrlSum>250.65</CtrlSum>", lastschrift)
            Assert.Contains("<PmtTpInf><SvcLvl><Cd>SEPA</Cd></SvcLvl><LclInstrm><Cd>CORE</Cd></LclInstrm><SeqTp>RCUR</SeqTp></PmtTpInf>", lastschrift)
            For i = 0 To 1
                Assert.Contains("<InstdAmt Ccy=""EUR"">" & betrag(i) & "</InstdAmt>", lastschrift)
                Assert.Contains("<DbtrAcct><Id><IBAN>" & ibans(i) & "</IBAN>", lastschrift)
            Next
            ' The supplier's IBAN must not appear in the debit file, which shows the export kept
            ' to the focused category.
            Assert.DoesNotContain(ibans(2), lastschrift)
            Assert.Contains("<InstdAmt Ccy=""EUR"">200.50</InstdAmt>", ueberweisung)
            Assert.Contains("<CdtrAcct><Id><IBAN>" & ibans(2) & "</IBAN>", ueberweisung)
            ' Each exported invoice is booked paid by SEPA, from the account to the account.
            Dim z = DorlaVex.C_Data.Table("SELECT ID_RECH_KOPF, BETRAG, ID_T_ZAHLART, IBAN_FROM, IBAN_TO FROM RECH_ZAHLUNG WHERE DATUM_EXPORT IS NOT NULL ORDER BY ID_RECH_KOPF")
            ' On a fresh database the invoice ids 1 to 3 are R0 to R2. Each amount is printed with
            ' two invariant decimals, so 100.4 becomes "100.40". For the debits the money flows
            ' from the customer's IBAN to the client's, and for the transfer from the client's
            ' IBAN to the supplier's.
            Assert.Equal({"1 100.40 DE89370400440532013000 AT611904300234573201", "2 150.25 AT483200000012345864 AT611904300234573201", "3 200.50 AT611904300234573201 DE02120300000000202051"},
                         z.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CDec(r(1)).ToString("0.00", Globalization.CultureInfo.InvariantCulture) & " " & r(3) & " " & r(4)).ToArray())
            Assert.All(z.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(zahlart, CInt(r(2))))
        Finally
            ' Restored even on failure, so other tests keep their working directory.
            Environment.CurrentDirectory = oldDir
        End Try
    End Sub

    <Fact>
    Public Sub RechJournal_Sepa_DebitFileWithTwoDueDates_GetsOneBlockIdPerDate_AndTheCreditorSchemeId()
        Dim oldDir = Environment.CurrentDirectory
        ' Switched so the schema folder beside the test assembly is found.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        LanviVo.C_SharedData.ID_User = 1 : LanviVo.C_SharedData.ID_ACL = 1
        Try
            Dim blz = NewId("INSERT INTO T_BLZ (NUMMER, LANG, BIC) VALUES (N'32000', N'Raiffeisen', N'RZOOAT2L')")
            Dim mandant = NewId("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, FIRMA) VALUES (N'1', N'FORST', N'Forstbetrieb Nord')")
            DorlaVex.C_Data.ExecuteSQL("UPDATE ACL SET ID_ADR = " & mandant & " WHERE ID = 1")
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_BANK (ID_ADR, ID_T_BLZ, IBAN, GLAUBIGER_ID, RECHNUNG) VALUES (" & mandant & ", " & blz & ", N'AT61 1904 3002 3457 3201', N'AT98ZZZ00000000001', 1)")
            Dim zahlart = NewId("INSERT INTO T_ZAHLART (KURZ, LANG, IST_SEPA, FUR_AUSGANGSRECHNUNG, FUR_EINGANGSRECHNUNG, UNZULASSIG, LDNR) VALUES (N'SEPA', N'SEPA', 1, 1, 1, 0, 1)")
            Dim kaeufer = NewId("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_AUSGANGSRECHNUNG, IST_RECHNUNG, UNZULASSIG, LDNR) VALUES (N'K', N'Käufer', N'KAEUFER', 1, 1, 0, 1)")
            ' Both invoices are 100 and due a month apart; the due date alone must split them into
            ' two payment blocks.
            Dim ibans = {"DE89370400440532013000", "AT483200000012345864"}, faellig = {"2099-03-31", "2099-04-30"}
            For i = 0 To 1
                Dim kunde = NewId("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10" & i & "', N'K" & i & "', N'Kunde " & i & "')")
                DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_BANK (ID_ADR, ID_T_BLZ, IBAN, KONTOINHABER, RECHNUNG, GUTSCHRIFT) VALUES (" & kunde & ", " & blz & ", N'" & ibans(i) & "', N'Kunde " & i & "', 1, 1)")
                DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, ID_ADR_KU, ID_T_KAT_ADRESS, ID_T_ZAHLART, NUMMER, DATUM_RECH, DATUM_FREIGABE, DATUM_NETTO, BRUTTOPREIS) VALUES (1, " &
                                           kunde & ", " & kaeufer & ", " & zahlart & ", N'R" & i & "', '2026-03-01', '2026-03-01', '" & faellig(i) & "', 100)")
            Next

            ' This export uses the newer pain.008.001.08 schema.
            Dim lastschrift = Text.RegularExpressions.Regex.Replace(File.ReadAllText(Export(kaeufer, "pain.008.001.08.xsd")), ">\s+<", "><")
            ' One payment block per due date, each with its own id, and the creditor id as scheme id.
            Dim ids = Text.RegularExpressions.Regex.Matches(lastschrift, "<PmtInfId>([^<]*)</PmtInfId>").Cast(Of Text.RegularExpressions.Match)().Select(Function(x) x.Groups(1).Value).ToArray()
            ' Two ids that are also distinct mean one PmtInfId per due date and no id reused.
            Assert.Equal(2, ids.Length)
            Assert.Equal(2, ids.Distinct().Count())
            ' The client bank row's GLAUBIGER_ID must appear as the private SEPA scheme id of the
            ' creditor.
            Assert.Contains("<CdtrSchmeId><Id><PrvtId><Othr><Id>AT98ZZZ00000000001</Id><SchmeNm><Prtry>SEPA</Prtry></SchmeNm></Othr></PrvtId></Id></CdtrSchmeId>", lastschrift)
        Finally
            Environment.CurrentDirectory = oldDir
        End Try
    End Sub

    <Fact>
    Public Sub RechJournal_TheClientsPhoneAndFaxAreShown()
        LanviVo.C_SharedData.ID_User = 1 : LanviVo.C_SharedData.ID_ACL = 1
        ' The phone and fax numbers live on the client address that ACL 1 points to.
        Dim mandant = NewId("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, FIRMA, TELEFON, TELEFAX) VALUES (N'1', N'FORST', N'Forstbetrieb Nord', N'0732 111', N'0732 222')")
        DorlaVex.C_Data.ExecuteSQL("UPDATE ACL SET ID_ADR = " & mandant & " WHERE ID = 1")
        Global.ObneZo.c_mdiRun.RunF_RJ(False)
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_RechJournal)().Single()
        Try
            Dim m As Func(Of String, Object) = Function(n) GetType(Global.ObneZo.F_RechJournal).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
            ' Value is called late-bound on Object; joining with "|" checks both fields in one
            ' assert.
            Assert.Equal("0732 111|0732 222", m("uctTelefon").Value & "|" & m("uctTelefax").Value)
        Finally
            f.Close()
        End Try
    End Sub

End Class
