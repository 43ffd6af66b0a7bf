' Drives the timber-contract and forest-care-contract windows end to end: each test inserts its
' rows with SQL, opens the window through the main tree view's actions, reaches controls by name
' through reflection, clicks them, and then asserts on the stored rows. The constructor hands the
' inherited connection string to the general library and sets German, user 1 and ACL 1, which the
' inserted rights rows and the ID_USERS checks depend on; every test expects its inserted rows to
' get ID 1. F_Vertrag runs in a message loop of its own in InContract, where a timer waits until
' the quantities document has its control before the steps run. F_Waldpflegevertrag opens as a
' dialog and is driven by an OnDialog handler in InCareContract. Exceptions raised inside a form
' are held and rethrown after its loop ends, with the text of the messages log attached.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Timber contracts (028 F_Vertrag) and forest-care contracts (017 F_Waldpflegevertrag), opened as the main
''' window's nodes open them (C_Main_TreeView), on rows the tests make, on a fresh stand-in database.
''' </summary>
Public Class VertragJobsTests
    Inherits FreshDatabaseTest

    Public Sub New()
        ' The prefix is handed to the base class; _dir and _connStr used below are inherited from
        ' it.
        MyBase.New("vertrag-jobs-")
        ' The general library gets the same database the tests insert into.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        WfpLocCore.C_Loc.SetLanguage("DE")
        ' User 1 matches the USERS_TREEVIEW rights row and the ID_USERS values checked in the
        ' asserts.
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
    End Sub

    Private Shared Function M(o As Object, n As String) As Object
        ' Reads an instance property by name, public or not; a mistyped name makes GetProperty
        ' return Nothing and GetValue throw, which fails the test. Returning Object lets callers
        ' reach Value, ValueID and MaximizedControl through late binding.
        Return o.GetType().GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(o)
    End Function

    Private Shared Sub Click(o As Object, n As String)
        ' Bar buttons are BarItems; PerformClick raises their click as a user's would.
        CType(M(o, n), DevExpress.XtraBars.BarItem).PerformClick()
    End Sub

    Private Function Messages() As String
        ' The log lives in the test folder; while no message has been written the text is empty,
        ' so Contains checks fail instead of throwing.
        Dim log As String = Path.Combine(_dir, "messages.log")
        Return If(File.Exists(log), File.ReadAllText(log), "")
    End Function

    ''' <summary>A contract of the category KAUF that the user may write (its node's rights), opened with the node's Bearbeiten.</summary>
    Private Sub InContract(pSteps As Action(Of Global.ObneZo.F_Vertrag))
        ' Category KAUF becomes ID 1, and the contract V-1 in it becomes contract 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER) VALUES (N'KAUF', N'Kauf', N'KAUF', 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF (NUMMER, ID_T_KAT_ADRESS) VALUES (N'V-1', 1)")
        ' Read and write rights on the node HOLZVERTRAGE_KAUF for level 0 and for user 1, matching
        ' the node opened below.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'HOLZVERTRAGE_KAUF', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'HOLZVERTRAGE_KAUF', 1, 1)")
        Dim failure As Exception = Nothing
        ' Opens contract 1 as the node's Bearbeiten does; Single then requires exactly one
        ' F_Vertrag to be open.
        Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "HOLZVERTRAGE_KAUF", 1, False)
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Vertrag)().Single()
        ' Its documents are laid out once it is shown.
        Dim t As New Timer With {.Interval = 100}, ticks As Integer
        AddHandler t.Tick, Sub()
                               ticks += 1
                               ' Waits until docMengen has a control, but at most 100 ticks of 100
                               ' ms, about ten seconds; after that the steps run anyway and fail
                               ' on their own.
                               If M(f, "docMengen").Control Is Nothing AndAlso ticks < 100 Then Exit Sub
                               ' Stopped first, so the steps run only once.
                               t.Stop()
                               Try
                                   pSteps(f)
                               Catch ex As Exception
                                   failure = ex
                                   f.Dispose() ' an edit left open would keep it from closing
                                   Exit Sub
                               End Try
                               ' A regular Close, so the form's own closing code runs.
                               f.Close()
                               ' A form still visible after Close has refused to close; it is
                               ' disposed so that Application.Run returns.
                               If f.Visible Then failure = New Exception("the contract stayed open; messages: " & Messages()) : f.Dispose()
                           End Sub
        t.Start()
        ' Shows the form and blocks until it is closed or disposed.
        Application.Run(f)
        t.Dispose()
        ' Raised only after the loop has ended, carrying the log text and the original exception
        ' as its inner one.
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
    End Sub

    ''' <summary>Maximizes or restores a document of the contract with its header's button.</summary>
    Private Shared Sub Doc(d As Object, pMaximize As Boolean)
        ' Maximizing clicks the header button of the document's normal control; restoring clicks
        ' that of its maximized control. d is late-bound.
        AdrEditOfficeCalendarJobsTests.ClickHeaderButton(If(pMaximize, d.Control.Parent, d.MaximizedControl.Parent))
    End Sub

    <Fact>
    Public Sub F_Vertrag_QuantityAndDeduction_SavedAndChanged_ThenTheContractDeleted()
        ' Unit fm and wood kind FI get ID 1; deduction type 1 is inserted with an explicit ID.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG) VALUES (N'fm', N'Festmeter')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ) VALUES (N'FI')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ABSCHLAG_TYP (ID, KURZ, LANG, IST_PROZENT, MENGE_AUS) VALUES (1, 'RAB', 'Rabatt', 1, 'SUMME')")
        InContract(
            Sub(f)
                ' The quantities: a new line with its wood kind, saved; then its amount changed.
                Dim dm = M(f, "docMengen")
                ' Once maximized, the document's edit panel is read from MaximizedControl.
                Doc(dm, True)
                Dim uq = dm.MaximizedControl
                Click(uq, "bbiNeu")
                M(uq, "uctBezeichnung").Value = "Fichte Abschnitte"
                M(uq, "ucnMenge").Value = "120"
                ' The unit needs both its ID and its text; ID 1 is the fm row inserted above.
                M(uq, "uchMe").ValueID = "1"
                M(uq, "uchMe").Value = "fm"
                M(uq, "uctHolzart").Value = "FI"
                ' The first save inserts the line; Bearbeiten and the second save then change it,
                ' so exactly one row must be left.
                Click(uq, "bbiSpeichern")
                Click(uq, "bbiBearbeiten")
                M(uq, "ucnMenge").Value = "150"
                Click(uq, "bbiSpeichern")
                ' Restored before the next document is maximized.
                Doc(dm, False)
                ' The deductions: a line saved, then its value changed.
                Dim da = M(f, "docAbschlag")
                Doc(da, True)
                Dim ua = da.MaximizedControl
                ' Bearbeiten comes first; the cells below are set on the focused row, the one
                ' sbAdd added.
                Click(ua, "bbiBearbeiten")
                M(ua, "sbAdd").PerformClick()
                Dim gv = M(ua, "gvMain")
                gv.SetRowCellValue(gv.FocusedRowHandle, "ID_T_ABSCHLAG_TYP", 1)
                gv.SetRowCellValue(gv.FocusedRowHandle, "BEZEICHNUNG", "Rabatt")
                ' The value 2 is saved first and then changed to 3 in a second edit.
                gv.SetRowCellValue(gv.FocusedRowHandle, "WERT", 2D)
                Click(ua, "bbiSpeichern")
                Click(ua, "bbiBearbeiten")
                gv.SetRowCellValue(gv.FocusedRowHandle, "WERT", 3D)
                Click(ua, "bbiSpeichern")
                Doc(da, False)
            End Sub)
        Dim q = DorlaVex.C_Data.Table("SELECT BEZEICHNUNG, MENGE, SELEKTION_NG FROM VERTRAG_MENGEN WHERE ID_VERTRAG = 1")
        ' One row holding the changed quantity, so the second save updated the line instead of
        ' adding one.
        Assert.Equal(1, q.Rows.Count)
        Assert.Equal(150D, CDec(q.Rows(0)("MENGE")))
        ' The stored selection text ends with FI, the wood kind that was set.
        Assert.Equal("57|8|FI", q.Rows(0)("SELEKTION_NG").ToString)
        Dim a = DorlaVex.C_Data.Table("SELECT BEZEICHNUNG, WERT FROM VERTRAG_ABSCHLAG WHERE ID_VERTRAG_KOPF = 1")
        Assert.Equal(1, a.Rows.Count)
        ' The deduction likewise holds its second value, 3.
        Assert.Equal(3D, CDec(a.Rows(0)("WERT")))
        ' The node's Löschen: asked once, the contract goes with its lines.
        Assert.True(Global.ObneZo.C_Main_TreeView.tsb_Loschen(Nothing, "HOLZVERTRAGE_KAUF", "1"))
        ' SI-GL-01 in the log is the one question asked before deleting.
        Assert.Contains("SI-GL-01", Messages())
        ' The header and both kinds of lines are gone.
        For Each t In {"VERTRAG_KOPF WHERE ID = 1", "VERTRAG_MENGEN WHERE ID_VERTRAG = 1", "VERTRAG_ABSCHLAG WHERE ID_VERTRAG_KOPF = 1"}
            Assert.Equal(0, DorlaVex.C_Data.Table("SELECT * FROM " & t).Rows.Count)
        Next
    End Sub

    <Fact>
    Public Sub F_Vertrag_Header_Maximized_ShowsItsOrganisationAndOrder_AndSavesItsRemark()
        ' Order A-7 and currency EUR each become ID 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO AUFTRAG_KOPF (NUMMER, NAME) VALUES (N'A-7', N'Zaun setzen')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_WAEHRUNG (KURZ, LANG) VALUES (N'EUR', N'Euro')")
        InContract(Sub(f)
                       ' Updated after the form has opened, so what the maximized header shows
                       ' comes from this row.
                       DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET ID_ACL_ORG = 1, ID_AUFTRAG_KOPF = 1, ID_T_WAEHRUNG = 1, DATUM_VERTRAG = '2026-03-02'")
                       ' The header's document maximized: its edit shows the stored header; a remark typed and saved.
                       Dim dk = M(f, "docVertragKopf")
                       Doc(dk, True)
                       Dim uk = dk.MaximizedControl
                       ' ValueLong of the order field holds its name; organisation 1 is expected
                       ' to show ZENTRALE, a row the test does not insert.
                       Assert.Equal("ZENTRALE|A-7|Zaun setzen|EUR", M(uk, "uchACLorg").Value & "|" & M(uk, "uchAuftrag").Value & "|" & M(uk, "uchAuftrag").ValueLong & "|" & M(uk, "uchWahrung").Value)
                       Click(uk, "bbiBearbeiten")
                       M(uk, "ucrBemerkungIntern").Value = "Abfuhr bis Mai"
                       Click(uk, "bbiSpeichern")
                       Doc(dk, False)
                   End Sub)
        ' Saved with the remark; its invoice kind, none chosen, stays empty.
        Assert.Equal("Abfuhr bis Mai|", String.Join("|", DorlaVex.C_Data.Table("SELECT BEMERKUNG_INTERN, ID_T_RECHNUNGSART FROM VERTRAG_KOPF").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub F_Vertrag_Header_PlaceOfFulfilmentTypePicked_OffersTheCustomerOnlyFromItsCategories()
        ' The customer is a buyer (category 1); one kind takes the address from buyers and sawmills, one from sawmills only.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'4001', N'HOLZ', N'Holzkauf')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        ' KS takes its address from categories 1 and 2, SG only from 2; the categories are listed
        ' as comma-separated text.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ERFUELLUNGSORT_TYP (KURZ, LANG, TYP, T_KAT_ADRESS_ID, UNZULASSIG) VALUES (N'KS', N'Käufer oder Säge', N'ADR', N'1,2', 0), (N'SG', N'Säge', N'ADR', N'2', 0)")
        Dim offered As New List(Of String)
        InContract(Sub(f)
                       ' The sawmill category is added once the form is open and gets ID 2.
                       DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER) VALUES (N'SAEGE', N'Sägewerk', N'SAEGE', 0)")
                       ' The customer, address 1, is in category 1 only.
                       DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET ID_ADR_KU = 1")
                       Dim dk = M(f, "docVertragKopf")
                       Doc(dk, True)
                       Dim uk = dk.MaximizedControl
                       Click(uk, "bbiBearbeiten")
                       For Each kind In {"KS", "SG"}
                           ' Keying a kind fills the address only where the kind's categories
                           ' include the customer's category.
                           Key(M(uk, "uchErfullungsort"), kind)
                           offered.Add(M(uk, "uchAdressES").Value.ToString)
                       Next
                       ' Cancel leaves the header as stored.
                       Click(uk, "bbiAbbrechen")
                       Doc(dk, False)
                   End Sub)
        ' KS offered 4001 and SG offered nothing, hence the empty second part.
        Assert.Equal("4001|", String.Join("|", offered))
    End Sub

    <Fact>
    Public Sub F_Vertrag_Zert_DocOpen_WritesTheCertificatesStoredFileToTheTempFolder()
        ' The temp path ends with a separator, so a file name can be appended directly.
        LanviVo.C_SharedData.WindowsTempPath = _dir & Path.DirectorySeparatorChar
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME) VALUES (N'500', N'Säge Nord')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ZERT_ART (KURZ, LANG) VALUES (N'PEFC', N'PEFC Kette')")
        ' The certificate's file name and its bytes are stored with the address; ParBindVarBinary
        ' binds the bytes to @F.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_ZERT (ID_ADR, ID_T_ZERT_ART, NUMMER, DOKUMENT, DOKUMENT_FILE) VALUES (1, 1, N'Z-7', N'Zertifikat Z-7.txt', @F)",
                                   DorlaVex.C_Data.ParBindVarBinary("F", Text.Encoding.UTF8.GetBytes("PEFC Z-7")))
        ' Contract 1 carries certificate 1 at 100 percent.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_ZERT (ID_VERTRAG_KOPF, ID_ADR_ZERT, PROZENT) VALUES (1, 1, 100)")
        ' The certificates' document maximized; its "open document" item on the listed certificate.
        InContract(Sub(f)
                       Dim dz = M(f, "docZert")
                       Doc(dz, True)
                       Click(dz.MaximizedControl, "bbiDocOpen")
                       Doc(dz, False)
                   End Sub)
        ' The file was written under its stored name into the temp folder and holds the stored
        ' bytes.
        Assert.Equal("PEFC Z-7", File.ReadAllText(Path.Combine(_dir, "Zertifikat Z-7.txt")))
    End Sub

    <Fact>
    Public Sub F_Vertrag_ArtPos_GoodsLineFromTheCatalogueSaved_IsListed()
        ' VAT, unit Stk and catalogue entry 100 each get ID 1, and the entry points to that unit
        ' and VAT.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_MWST (KURZ, PROZENT, LDNR) VALUES (N'20', 20, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG) VALUES (N'Stk', N'Stück')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WARENKATALOG (NUMMER, KURZ, LANG, BEZEICHNUNG, ID_T_ME, ID_T_MWST, IST_NETTO) VALUES (N'100', N'FP', N'Forstpflanzen', N'Fichte 3j', 1, 1, 1)")
        ' Failures from both dialog handlers are gathered here and checked after the form has
        ' closed.
        Dim failures As New List(Of Exception), listed As String = ""
        InContract(
            Sub(f)
                ' The handler for the goods window is in place before bbiArtPos below opens it.
                Using tm = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_Rech_Waren)(
                    Sub(w)
                        ' A contract's new line is picked from the goods catalogue (its only source).
                        Using tk = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_WarenKatalog_Suchen)(Sub(k) Click(k, "bbiAuswahl"), failures)
                            ' Neu opens the catalogue search, whose handler takes the entry with
                            ' bbiAuswahl.
                            Click(w, "bbiNeu")
                        End Using
                        ' Only the net unit price is typed; name and unit come from the catalogue
                        ' entry.
                        M(w, "ucnEinhpreisNetto").Value = "12"
                        Click(w, "bbiSpeichern")
                        Dim gv = M(w, "gvRechWaren")
                        ' Row count, name and unit of the focused grid row, joined so that a
                        ' single assert can check them after the form has closed.
                        listed = gv.RowCount & "|" & gv.GetDataRow(gv.FocusedRowHandle)("BEZEICHNUNG") & "|" & gv.GetDataRow(gv.FocusedRowHandle)("T_ME_KURZ")
                    End Sub, failures)
                    Click(f, "bbiArtPos")
                End Using
            End Sub)
        ' The first failure is rethrown with the log text.
        If failures.Count > 0 Then Throw New Exception("in the goods lines; messages: " & Messages(), failures(0))
        Assert.Equal("1|Fichte 3j|Stk", listed)
        ' Number, short name, name, price 12, VAT 1 and catalogue link 1 are stored on the single
        ' goods line.
        Assert.Equal("100|FP|Fichte 3j|12|1|1", String.Join("|", DorlaVex.C_Data.Table("SELECT NUMMER, KURZ, BEZEICHNUNG, CAST(PREIS_EINH AS FLOAT), ID_T_MWST, ID_WARENKATALOG_NUR_INFO FROM VERTRAG_WAREN WHERE ID_VERTRAG_KOPF = 1").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub F_Vertrag_QuantityLine_LengthToBelowLengthFrom_IsRefusedWithItsMessage()
        ' Unit fm gets ID 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG) VALUES (N'fm', N'Festmeter')")
        InContract(
            Sub(f)
                Dim dm = M(f, "docMengen")
                Doc(dm, True)
                Dim uq = dm.MaximizedControl
                Click(uq, "bbiNeu")
                M(uq, "uctBezeichnung").Value = "Fichte lang"
                M(uq, "ucnMenge").Value = "80"
                M(uq, "uchMe").ValueID = "1"
                M(uq, "uchMe").Value = "fm"
                M(uq, "ucnLaengeVon").Value = "12"
                ' A length-to of 8 below a length-from of 12 must be refused.
                M(uq, "ucnLaengeBis").Value = "8"
                Click(uq, "bbiSpeichern")
                ' A refused save leaves the panel in edit mode.
                Assert.True(uq.IsEditing)
                ' Cancelled, since an edit left open would keep the form from closing.
                Click(uq, "bbiAbbrechen")
                Doc(dm, False)
            End Sub)
        ' FE-GL-35 is the message code the refusal writes to the log.
        Assert.Contains("FE-GL-35", Messages())
        ' Nothing was stored.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_MENGEN").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_Vertrag_QuantityLineCopied_UnderADecimalComma_KeepsItsAmountAndArticleText()
        ' The line is stored with 12.5 before the form opens.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_MENGEN (ID_VERTRAG, ORDNUNG, BEZEICHNUNG, MENGE, ARTIKEL_BESCHREIBUNG) VALUES (1, 1, N'Fichte', 12.5, N'Abschnitte 4 m')")
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' The copy runs under a culture with a decimal comma; the form's loop runs on this thread,
        ' so it sees this culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            InContract(
                Sub(f)
                    Dim dm = M(f, "docMengen")
                    Doc(dm, True)
                    M(dm.MaximizedControl, "gvMengen").SelectRow(0)
                    Click(dm.MaximizedControl, "bbiKopieren")
                    Doc(dm, False)
                End Sub)
        Finally
            ' Restored in Finally, so a failing copy does not leave the thread on German settings.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Dim q = DorlaVex.C_Data.Table("SELECT CAST(MENGE AS FLOAT), ARTIKEL_BESCHREIBUNG FROM VERTRAG_MENGEN WHERE ID_VERTRAG = 1 ORDER BY ORDNUNG")
        ' Formatted with the invariant culture so the expected text uses a point: both the
        ' original and the copy must read 12.5 and keep their article text.
        Assert.Equal("12.5|Abschnitte 4 m;12.5|Abschnitte 4 m", String.Join(";", q.Rows.Cast(Of DataRow).Select(Function(r) String.Format(Globalization.CultureInfo.InvariantCulture, "{0}|{1}", r(0), r(1)))))
    End Sub

    <Fact>
    Public Sub F_Vertrag_PriceLineSaved_ThenItsSerialChangeRaisesThePriceByAPercentage()
        ' 80 raised by 10 percent: 80 × 1.1 = 88.
        Assert.Equal(88.0, SerialChangeOfAPriceLineOf80(
            Sub(w)
                Key(M(w, "ucnPreisProzentual"), "10")
            End Sub))
    End Sub

    <Fact>
    Public Sub F_Vertrag_PriceLineSaved_ThenItsSerialChangeByAnAbsoluteAmount_ChosenByAClickOnItsOption()
        ' 80 raised by an absolute 5 gives 85.
        Assert.Equal(85.0, SerialChangeOfAPriceLineOf80(
            Sub(w)
                ' The user's click in the middle of the low, wide group, where its second option (Absolut) lies.
                Dim rg = CType(M(w, "rgPreis"), Control)
                ' The child under the group's centre is the option a user would hit there;
                ' GetChildAtPoint yields Nothing when none lies there.
                Dim at = rg.GetChildAtPoint(New Drawing.Point(rg.Width \ 2, rg.Height \ 2))
                Assert.True(at IsNot Nothing, "no option in the middle of the group")
                ' OnClick is protected, so the click is raised on that option by reflection.
                GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(at, {EventArgs.Empty})
                ' Key fails if the amount box lies outside its field.
                Key(M(w, "ucnPreisAbsolut"), "5")
            End Sub))
    End Sub

    ''' <summary>A price line of 80 saved in a contract's price panel, selected, and changed in the serial change as
    ''' pChoose keys it; returns the line's price after the change.</summary>
    Private Function SerialChangeOfAPriceLineOf80(pChoose As Action(Of Global.ObneZo.F_Vertrag_SerienAnderung)) As Double
        ' Runs the serial change, then checks its message in the log and reads the single stored
        ' price line.
        ShownAfterSerialChangeOfAPriceLineOf80(pChoose)
        ' IN-GL-32 is the message code expected in the log after the change.
        Assert.Contains("IN-GL-32", Messages())
        Dim line = DorlaVex.C_Data.Table("SELECT BEZEICHNUNG, SELEKTION_NG, CAST(PREIS AS FLOAT) FROM VERTRAG_PREIS WHERE ID_VERTRAG = 1").Rows.Cast(Of DataRow).Single()
        ' Label and selection text are joined; the selection holds separators of its own, so the
        ' expected text has more than two parts.
        Assert.Equal("Fichte Langholz|57|8|FI", String.Join("|", line(0), line(1)))
        ' The price comes back as Double, since the query casts it to FLOAT.
        Return CDbl(line(2))
    End Function

    ''' <summary>A price line of 80 saved in a contract's price panel, selected, and changed in the serial change as
    ''' pChoose keys it; pChanged, if given, runs on the serial change once its button is clicked. Returns the line's
    ''' label the panel shows after the change.</summary>
    Private Function ShownAfterSerialChangeOfAPriceLineOf80(pChoose As Action(Of Global.ObneZo.F_Vertrag_SerienAnderung), Optional pChanged As Action(Of Global.ObneZo.F_Vertrag_SerienAnderung) = Nothing) As String
        ' Unit fm is marked as a wood unit; it and wood kind FI both get ID 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ) VALUES (N'FI')")
        Dim failures As New List(Of Exception), shown As String = ""
        InContract(
            Sub(f)
                Dim dp = M(f, "docPreis")
                Doc(dp, True)
                Dim up = dp.MaximizedControl
                Click(up, "bbiNeu")
                M(up, "uctBezeichnung").Value = "Fichte Langholz"
                ' Price and unit are keyed the way a user types, which also checks that their
                ' value boxes are in sight.
                Key(M(up, "ucnPreis"), "80")
                Key(M(up, "uchMe"), "fm")
                ' The wood kind is set directly.
                M(up, "uctHolzart").Value = "FI"
                Click(up, "bbiSpeichern")
                ' Row 0, the new line, is selected for the serial change.
                M(up, "gvPreis").SelectRow(0)
                ' The handler for the serial-change dialog is in place before the panel's
                ' bbiSerienAnderung opens it.
                Using tm = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_Vertrag_SerienAnderung)(
                    Sub(w)
                        pChoose(w)
                        ' The dialog's own bbiSerienAnderung applies the choices; pChanged then
                        ' checks the dialog's state.
                        Click(w, "bbiSerienAnderung")
                        If pChanged IsNot Nothing Then pChanged(w)
                    End Sub, failures)
                    Click(up, "bbiSerienAnderung")
                End Using
                ' The label the price grid shows after the dialog has done its work.
                shown = M(up, "gvPreis").GetRowCellValue(0, "BEZEICHNUNG").ToString
                Doc(dp, False)
            End Sub)
        ' The first handler failure is rethrown with the log text.
        If failures.Count > 0 Then Throw New Exception("in the serial change; messages: " & Messages(), failures(0))
        Return shown
    End Function

    <Fact>
    Public Sub F_Vertrag_PriceLineSaved_ThenItsSerialChangeOnlyRenewsTheLabels_ShowsTheRenewedLabel()
        Dim shown = ShownAfterSerialChangeOfAPriceLineOf80(
            Sub(w)
                ' Only the option that renews the labels from the lines' selections.
                Click(w, "bciBeziechAktualisieren")
            End Sub,
            Sub(w) Assert.False(w.Visible, "the serial change stayed open; messages: " & Messages()))
        ' The label is renewed to FI both in the grid and in the stored line.
        Assert.Equal("FI|FI", shown & "|" & DorlaVex.C_Data.Table("SELECT BEZEICHNUNG FROM VERTRAG_PREIS WHERE ID_VERTRAG = 1").Rows(0)(0).ToString)
    End Sub

    ''' <summary>Keys pText into the value box of a field, which a user sees only where it lies within the field.</summary>
    Private Shared Sub Key(pField As Control, pText As String)
        ' txtValue is the field's inner value box.
        Dim box = CType(M(pField, "txtValue"), Control)
        ' The box's bounds must lie within the field's client area, the part a user can see.
        Assert.True(pField.ClientRectangle.Contains(box.Bounds), pField.Name & ": value box " & box.Bounds.ToString & " out of sight")
        ' The typing itself is left to HabJobsTests.Type.
        HabJobsTests.Type(pField, pText)
    End Sub

    <Fact>
    Public Sub HOLZVERTRAGE_Kopieren_CopiesTheContractWithItsLines_UnderTheNextNumber()
        ' IST_RECHNUNG 1 on the single category.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER, IST_RECHNUNG) VALUES (N'KAUF', N'Kauf', N'KAUF', 0, 1)")
        ' Default, non-manual format V-XXX for category 1, from which the copy draws its number.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_VERTRAGNR (ID_T_KAT_ADRESS, FORMATNR, STANDART, MANUELL) VALUES (1, N'V-XXX', 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF (NUMMER, ID_T_KAT_ADRESS, DATUM) VALUES (N'V-001', 1, '2026-03-01')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_MENGEN (ID_VERTRAG, BEZEICHNUNG, MENGE) VALUES (1, N'Fichte Abschnitte', 120)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_PREIS (ID_VERTRAG, BEZEICHNUNG, PREIS) VALUES (1, N'Fichte B', 85)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_ABSCHLAG (ID_VERTRAG_KOPF, BEZEICHNUNG, WERT) VALUES (1, N'Rabatt', 2)")
        ' As the main window's Kopieren on the contract's row (one category to copy into: no choice asked).
        Dim idNew As Integer
        ' idNew is filled with the new contract's ID; the log text serves as the failure message.
        Assert.True(Global.ObneZo.c_vertrag.Copy(Nothing, 1, idNew), Messages())
        ' Next number under the format: V-001 exists, so the copy gets V-002.
        Assert.Equal("V-002", DorlaVex.C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & idNew).Rows(0)(0).ToString)
        ' Quantity, price and deduction lines are copied with their values.
        Assert.Equal(120D, CDec(DorlaVex.C_Data.Table("SELECT MENGE FROM VERTRAG_MENGEN WHERE ID_VERTRAG = " & idNew).Rows(0)(0)))
        Assert.Equal(85D, CDec(DorlaVex.C_Data.Table("SELECT PREIS FROM VERTRAG_PREIS WHERE ID_VERTRAG = " & idNew).Rows(0)(0)))
        Assert.Equal(2D, CDec(DorlaVex.C_Data.Table("SELECT WERT FROM VERTRAG_ABSCHLAG WHERE ID_VERTRAG_KOPF = " & idNew).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub HOLZVERTRAGE_Kopieren_WithASettlementOfOneLine_TheOtherLineKeepsItsContractPrice()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER, IST_RECHNUNG) VALUES (N'KAUF', N'Kauf', N'KAUF', 0, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_VERTRAGNR (ID_T_KAT_ADRESS, FORMATNR, STANDART, MANUELL) VALUES (1, N'V-XXX', 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF (NUMMER, ID_T_KAT_ADRESS, DATUM) VALUES (N'V-001', 1, '2026-03-01')")
        ' Two price lines, ID 1 at 85 and ID 2 at 70.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_PREIS (ID_VERTRAG, BEZEICHNUNG, PREIS) VALUES (1, N'Fichte B', 85), (1, N'Kiefer B', 70)")
        ' The contract's settlement in its own category priced only the first line.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_ABRECH (ID_VERTRAG_KOPF, ID_T_KAT_ADRESS) VALUES (1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_ABRECH_PREIS (ID_VERTRAG_ABRECH, ID_VERTRAG_PREIS, PREIS) VALUES (1, 1, 90)")
        Dim idNew As Integer
        Assert.True(Global.ObneZo.c_vertrag.Copy(Nothing, 1, idNew), Messages())
        ' Ordered by name, with prices formatted as "0.##" so that 90.00 reads 90 and a NULL price
        ' reads as empty; the first line takes the settled 90 and the second keeps its 70.
        Assert.Equal("Fichte B 90|Kiefer B 70", String.Join("|", DorlaVex.C_Data.Table("SELECT BEZEICHNUNG, PREIS FROM VERTRAG_PREIS WHERE ID_VERTRAG = " & idNew & " ORDER BY BEZEICHNUNG").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & If(IsDBNull(r(1)), "", CDec(r(1)).ToString("0.##")))))
    End Sub

    ''' <summary>The owner's forest-care contract W-1 with a planned measure (2 ha) and a proof, his site 12a (4.5 ha) and
    ''' district Eichwald, opened with the node's Bearbeiten; pSteps runs on it once shown, then it is closed.</summary>
    Private Sub InCareContract(pSteps As Action(Of CalneRio.F_Waldpflegevertrag))
        ' Address 10 becomes owner 1; the contract, plan, proof, site and district each get ID 1
        ' and point to that owner.
        For Each q In {"INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Wald Ost', N'Wald Ost')",
                       "INSERT INTO WPV_KOPF (NUMMER, ID_ADR, ID_ACL) VALUES (N'W-1', 1, 1)",
                       "INSERT INTO WPV_PLAN (ID_WPV_KOPF, BESCHREIBUNG, HEKTAR) VALUES (1, N'Mahd', 2)",
                       "INSERT INTO WPV_NACHWEIS (ID_WPV_KOPF, MENGE) VALUES (1, 1)",
                       "INSERT INTO T_QUASATOR (KURZ, WO1, ID_ADR_WB, HEKTAR, ORTSNAME) VALUES (N'12a', N'Nordwald', 1, 4.5, N'Nordhang')",
                       "INSERT INTO T_GEMARKUNG (GEMARKUNG, GEMARKUNGSKENNZAHL, ID_ADR_WB) VALUES (N'Eichwald', N'1234', 1)",
                       "INSERT INTO ADR_GEMARKUNGEN (ID_T_GEMARKUNG, ID_ADR_WB) VALUES (1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The only window: it opens modal, and pSteps runs once it is shown.
        Dim f As CalneRio.F_Waldpflegevertrag = Nothing
        Dim failures As New List(Of Exception)
        ' The handler stores the form in f first, so the Finally below can dispose it even when
        ' the steps fail.
        Dim t = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_Waldpflegevertrag)(Sub(d)
                                                                                  f = d
                                                                                  pSteps(d)
                                                                              End Sub, failures)
        Try
            ' Opens contract 1 as the node's Bearbeiten does.
            Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "WALDPFLEGEVERTRAGE", 1, False)
        Finally
            t.Dispose()
            ' f is Nothing if the dialog never appeared.
            f?.Dispose()
        End Try
        ' A handler failure is rethrown with the log text after the dialog has closed.
        If failures.Count > 0 Then Throw New Exception("in the form; messages: " & Messages(), failures(0))
    End Sub

    ''' <summary>On the contract's page pPage and its list pList (of the tabs pTabs), the table actions' Neu (bbiAddData) takes
    ''' the first row of the picker T.</summary>
    Private Shared Sub AddFromPicker(Of T As Form)(f As Object, pPage As String, pTabs As String, pList As String)
        Dim failures As New List(Of Exception)
        ' The outer page is shown first, then the inner tab that holds the list.
        Page(f, pPage)
        M(f, pTabs).SelectedTabPage = M(f, pList)
        ' The picker's handler is in place before bbiAddData opens it.
        Using tm = LogistikAssistantDeleteJobsTests.OnDialog(Of T)(Sub(d) Click(d, "bbiAuswahl"), failures)
            Click(f, "bbiAddData")
        End Using
        ' The first picker failure is rethrown into the steps that called it.
        If failures.Count > 0 Then Throw failures(0)
    End Sub

    ''' <summary>Shows the contract's page pPage as a click on its tab does.</summary>
    Private Shared Sub Page(f As Object, pPage As String)
        ' Setting the page does not raise a click, so OnClick of the tab control is invoked by
        ' reflection afterwards.
        M(f, "xtcWpv").SelectedTabPage = M(f, pPage)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(M(f, "xtcWpv"), {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub F_Waldpflegevertrag_SiteAddedToThePlan_DistrictToTheProof_LinkedWithTheUser()
        ' The site's hectares are added to the plan's (asked, Yes).
        InCareContract(Sub(f)
                           ' The site 12a is picked for the plan from the planning page's site
                           ' list.
                           AddFromPicker(Of CalneRio.F_A_T_QUASATOR)(f, "xtpWpvPlanung", "xtcPlanungTables", "xtpPlanWO")
                           ' The district is picked for the proof.
                           AddFromPicker(Of CalneRio.F_A_T_GEMARKUNG)(f, "xtpWpvNachweis", "xtcLNWTables", "xtpLNWGem")
                       End Sub)
        ' One dated link row, with user 1 as both creator and last editor.
        Assert.Equal("1|1|1|1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_WPV_PLAN, ID_T_QUASATOR, ID_USERS, ID_USERS_ANDERUNG FROM WPV_PLAN_T_QUASATOR WHERE DATUM IS NOT NULL").Rows.Cast(Of DataRow).Single().ItemArray))
        ' Hectares 2 + 4.5 = 6.5, which times 10 cast to INT gives 65; the site's place name is
        ' copied into the plan.
        Assert.Equal("65|Nordhang|1", String.Join("|", DorlaVex.C_Data.Table("SELECT CAST(HEKTAR * 10 AS INT), ORTSNAME, ID_USERS_ANDERUNG FROM WPV_PLAN").Rows(0).ItemArray))
        ' The district's link to the proof is stored the same way.
        Assert.Equal("1|1|1|1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_WPV_NACHWEIS, ID_T_GEMARKUNG, ID_USERS, ID_USERS_ANDERUNG FROM WPV_NACHWEIS_T_GEMARKUNG WHERE DATUM IS NOT NULL").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub F_Waldpflegevertrag_DocumentsPage_AFilePickedIsStored()
        ' Ten characters, written as UTF-8 without a byte order mark, so ten bytes.
        Dim file As String = Path.Combine(_dir, "Zaunplan.txt")
        IO.File.WriteAllText(file, "Zaun 120 m")
        ' PickFile's result is disposed in Finally, even if the contract fails.
        Dim pick = PickFile(file)
        Try
            InCareContract(Sub(f)
                               Page(f, "xtpWpvDokumente")
                               Click(f, "bbiNeu")
                           End Sub)
        Finally
            pick.Dispose()
        End Try
        ' One document row for contract 1, with the file's name, its ten bytes and user 1 in both
        ' user columns.
        Assert.Equal("1|Zaunplan.txt|10|1|1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_WPV_KOPF, DOKUMENT, LENGTH(DOKUMENT_FILE), ID_USERS, ID_USERS_ANDERUNG FROM WPV_DOKUMENTE").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub F_Waldpflegevertrag_DocumentsPage_AZippedDocumentOpenedAndChanged_IsWrittenBackOnClosing()
        ' Files opened from the contract go into the test folder.
        LanviVo.C_SharedData.WindowsTempPath = _dir & Path.DirectorySeparatorChar
        Dim zip As New MemoryStream()
        ' The archive is opened with leaveOpen True, so the stream can still be read after the
        ' archive is disposed; the writer is disposed first, then the archive, which completes the
        ' entry.
        Using a As New IO.Compression.ZipArchive(zip, IO.Compression.ZipArchiveMode.Create, True), w As New StreamWriter(a.CreateEntry("Zaunplan.txt").Open())
            w.Write("Zaun 120 m")
        End Using
        ' IST_ZIP 1 marks the stored bytes as a zip.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WPV_DOKUMENTE (ID_WPV_KOPF, DOKUMENT, DOKUMENT_FILE, IST_ZIP) VALUES (1, N'Zaunplan.txt', @F, 1)",
                                   DorlaVex.C_Data.ParBindVarBinary("F", zip.ToArray()))
        ' Bearbeiten on the listed document opens it, unzipped, from the temp folder; the file is changed, then the contract
        ' closed and the question whether to store it answered Yes.
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", "Yes")
        Try
            InCareContract(Sub(f)
                               Page(f, "xtpWpvDokumente")
                               Click(f, "bbiBearbeiten")
                               ' The document was unzipped into a folder named after it, inside
                               ' the temp folder.
                               Dim opened As String = Path.Combine(_dir, "Zaunplan", "Zaunplan.txt")
                               IO.File.WriteAllText(opened, "Zaun 140 m")
                               ' The write time is moved a minute ahead, so the file is newer than
                               ' when it was opened.
                               IO.File.SetLastWriteTime(opened, Date.Now.AddMinutes(1))
                           End Sub)
        Finally
            ' Cleared in Finally, so the answer does not carry over to other tests.
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
        End Try
        Dim row = DorlaVex.C_Data.Table("SELECT DOKUMENT_FILE, IST_ZIP FROM WPV_DOKUMENTE").Rows.Cast(Of DataRow).Single()
        ' The changed text is stored as plain bytes.
        Assert.Equal("Zaun 140 m", Text.Encoding.UTF8.GetString(CType(row("DOKUMENT_FILE"), Byte())))
        ' The flag is cleared, since the written-back file is no longer zipped.
        Assert.False(CBool(row("IST_ZIP")))
    End Sub

    ''' <summary>On the planning page's list pList, Neu (bbiAddData) opens the line dialog T; its fields (name|id|value) are filled
    ''' and saved, then it is closed.</summary>
    Private Shared Sub AddLine(Of T As Form)(f As Object, pList As String, pFields As String())
        Dim failures As New List(Of Exception)
        ' Always the planning page; pList selects its inner tab.
        Page(f, "xtpWpvPlanung")
        M(f, "xtcPlanungTables").SelectedTabPage = M(f, pList)
        Using tm = LogistikAssistantDeleteJobsTests.OnDialog(Of T)(Sub(d)
                                                         ' "ucnMenge||3" splits into the name, an empty ID
                                                         ' and 3, so only Value is set, while
                                                         ' "uchArtikel|1|100" sets ValueID 1 and Value 100.
                                                         For Each fld In pFields.Select(Function(x) x.Split("|"c))
                                                             If fld(1) <> "" Then M(d, fld(0)).ValueID = fld(1)
                                                             M(d, fld(0)).Value = fld(2)
                                                         Next
                                                         Click(d, "bbiSpeichern")
                                                     End Sub, failures)
            Click(f, "bbiAddData")
        End Using
        ' The first failure is rethrown into the calling steps.
        If failures.Count > 0 Then Throw failures(0)
    End Sub

    <Fact>
    Public Sub F_Waldpflegevertrag_PlansMaterialAndSortLines_AddedInTheirDialogs_Listed()
        ' Catalogue entry 100 and the TSM rows NH and L each get ID 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WARENKATALOG (NUMMER, LANG, BEZEICHNUNG) VALUES (N'100', N'Forstpflanzen', N'Fichte 3j')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSM_HAG_WPV (KURZ, LANG) VALUES (N'NH', N'Nadelholz')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSM_HSG_WPV (KURZ, LANG) VALUES (N'L', N'Langholz')")
        InCareContract(Sub(f)
                           ' Material line: article 100, quantity 3, buying price 2.
                           AddLine(Of CalneRio.F_WPV_Material)(f, "xtpPlanMaterial", {"uchArtikel|1|100", "ucnMenge||3", "ucnEKPreis||2"})
                           AddLine(Of CalneRio.F_WPV_Sortiment)(f, "xtpPlanSort", {"uchHaGr|1|NH", "uchHsGr|1|L", "ucnMenge||4"})
                           Dim mat = CType(M(f, "gcMaterial"), DevExpress.XtraGrid.GridControl).DataSource.Rows(0), srt = CType(M(f, "gcSort"), DevExpress.XtraGrid.GridControl).DataSource.Rows(0)
                           ' EK_KOSTEN is the quantity times the buying price: 3 × 2 = 6.
                           Assert.Equal("100|6|NH|L", String.Join("|", mat("WARENKATALOG_NUMMER"), CDec(mat("EK_KOSTEN")).ToString("0"), srt("HAG_KURZ"), srt("HSG_KURZ")))
                       End Sub)
        ' Stored under plan 1 with catalogue entry 1 and quantity 3.
        Assert.Equal("1|1|3", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_WPV_PLAN, ID_WARENKATALOG, CAST(MENGE AS INT) FROM WPV_PLAN_MATERIAL").Rows.Cast(Of DataRow).Single().ItemArray))
        ' The sort line is stored under plan 1 with both groups and quantity 4.
        Assert.Equal("1|1|1|4", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_WPV_PLAN, ID_TSM_HAG_WPV, ID_TSM_HSG_WPV, CAST(MENGE AS INT) FROM WPV_PLAN_SORTIMENT").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub WALDPFLEGEVERTRAGE_Loschen_DeletesTheContractWithItsPlansAndProofs()
        ' A contract with one plan, one plan sort line and one proof, each ID 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WPV_KOPF (NUMMER) VALUES (N'W-1')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WPV_PLAN (ID_WPV_KOPF, MENGE_PLAN) VALUES (1, 3)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WPV_PLAN_SORTIMENT (ID_WPV_PLAN, MENGE) VALUES (1, 2)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WPV_NACHWEIS (ID_WPV_KOPF, MENGE) VALUES (1, 1)")
        ' The node's Löschen, confirmed.
        Assert.True(Global.ObneZo.C_Main_TreeView.tsb_Loschen(Nothing, "WALDPFLEGEVERTRAGE", "1"), Messages())
        ' Every table is empty, including the sort line, which hangs only on the plan.
        For Each t In {"WPV_KOPF", "WPV_PLAN", "WPV_PLAN_SORTIMENT", "WPV_NACHWEIS"}
            Assert.Equal(0, DorlaVex.C_Data.Table("SELECT * FROM " & t).Rows.Count)
        Next
    End Sub

    <Fact>
    Public Sub WPV_KOPIE_CopiesTheForestCareContractIntoTheChosenYear_WithItsRecurringPlansAndThatYears()
        ' Two T_FWJ rows, IDs 1 and 2, whose NUMMER is the year.
        For Each y In {2026, 2027}
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_FWJ (KURZ, NUMMER, DATE_FROM, DATE_TO, LDNR) VALUES (N'" & y & "', N'" & y & "', '" & y & "-01-01', '" & y & "-12-31', " & y & ")")
        Next
        ' The contract sits in year 1, with address 7 and a runtime start.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WPV_KOPF (NUMMER, ID_ADR, ID_T_FWJ, BEMERKUNG, LAUFZEITBEGINN) VALUES (N'W-1', 7, 1, N'Pflege Nord', '2026-01-01')")
        ' Planting in 2026 only, mowing every year, fencing planned for 2027.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WPV_PLAN (ID_WPV_KOPF, BESCHREIBUNG, DATUM_PLAN, JAHR_WIEDERKEHR) VALUES (1, N'Pflanzung', '2026-04-10', 0), (1, N'Mahd', '2026-06-15', 1), (1, N'Zaunbau', '2027-03-01', 0)")
        ' The node's copy action asks for the year: the user takes 2027.
        Dim failure As Exception = Nothing
        ' The year choice is a GridHelp window; this timer waits for a visible one and then
        ' answers it.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim g = Application.OpenForms.OfType(Of ObraBex.GridHelp)().FirstOrDefault(Function(o) o.Visible)
                               ' Ticks before the window is up do nothing and leave the timer
                               ' running.
                               If g Is Nothing OrElse Not g.Visible Then Exit Sub
                               t.Stop()
                               Try
                                   Dim gv = CType(M(g, "gvHelp"), DevExpress.XtraGrid.Views.Grid.GridView)
                                   ' Focuses the row whose NUMMER is the second year; First throws
                                   ' if no row matches, and that lands in failure.
                                   gv.FocusedRowHandle = Enumerable.Range(0, gv.DataRowCount).First(Function(i) gv.GetDataRow(i)("NUMMER").ToString = "2027")
                                   M(g, "bOK").PerformClick()
                               Catch ex As Exception
                                   failure = ex
                                   ' On failure the window is closed so that the action can
                                   ' return.
                                   g.Close()
                               End Try
                           End Sub
        Dim ids As String = "1"
        ' A ribbon form is passed as the main window the action gets.
        Using main As New DevExpress.XtraBars.Ribbon.RibbonForm()
            t.Start()
            ' ids goes in as the source contract and comes back as the new one.
            Assert.True(Global.ObneZo.C_Main_TreeView.tsb_Aktion(main, "WPV_KOPIE", ids))
            t.Dispose()
        End Using
        If failure IsNot Nothing Then Throw New Exception("in the year choice", failure)
        ' The copy is contract 2.
        Assert.Equal("2", ids)
        Dim k = DorlaVex.C_Data.Table("SELECT NUMMER, ID_ADR, ID_T_FWJ, BEMERKUNG, LAUFZEITBEGINN, ID_USERS FROM WPV_KOPF WHERE ID = 2")
        ' Number, address, remark and runtime start are kept, the year becomes ID 2, and user 1 is
        ' the creator.
        Assert.Equal("W-1|7|2|Pflege Nord|1", String.Join("|", {k.Rows(0)("NUMMER"), k.Rows(0)("ID_ADR"), k.Rows(0)("ID_T_FWJ"), k.Rows(0)("BEMERKUNG"), k.Rows(0)("ID_USERS")}))
        Assert.Equal(New Date(2026, 1, 1), CDate(k.Rows(0)("LAUFZEITBEGINN")))
        Dim p = DorlaVex.C_Data.Table("SELECT BESCHREIBUNG, DATUM_PLAN FROM WPV_PLAN WHERE ID_WPV_KOPF = 2 ORDER BY DATUM_PLAN")
        ' Only plans for the chosen year are copied: the recurring one moved into it and the one
        ' already planned for it, while the one-off plan of the earlier year is left out; ordered
        ' by date, Zaunbau comes before Mahd.
        Assert.Equal({"Zaunbau 2027-03-01", "Mahd 2027-06-15"}, p.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & " " & CDate(r(1)).ToString("yyyy-MM-dd")).ToArray())
    End Sub

    <Fact>
    Public Sub WALDPFLEGEVERTRAGE_Copy_ARecurringPlanOnTheLeapDay_IsCopiedToTheLastDayOfFebruary()
        For Each y In {2028, 2029}
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_FWJ (KURZ, NUMMER, DATE_FROM, DATE_TO, LDNR) VALUES (N'" & y & "', N'" & y & "', '" & y & "-01-01', '" & y & "-12-31', " & y & ")")
        Next
        ' The contract sits in year 1 with a single yearly recurring plan on the leap day.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WPV_KOPF (NUMMER, ID_ADR, ID_T_FWJ) VALUES (N'W-1', 7, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WPV_PLAN (ID_WPV_KOPF, BESCHREIBUNG, DATUM_PLAN, JAHR_WIEDERKEHR) VALUES (1, N'Kontrolle', '2028-02-29', 1)")
        ' The ribbon's copy of the focused contract asks for the year: the user takes 2029.
        Dim failure As New List(Of Exception)
        Using main As New DevExpress.XtraBars.Ribbon.RibbonForm()
            ' Here the year picker is answered by an OnDialog handler instead of a timer.
            Using LogistikAssistantDeleteJobsTests.OnDialog(Of ObraBex.GridHelp)(Sub(g)
                                                                      Dim gv = CType(M(g, "gvHelp"), DevExpress.XtraGrid.Views.Grid.GridView)
                                                                      gv.FocusedRowHandle = Enumerable.Range(0, gv.DataRowCount).First(Function(i) gv.GetDataRow(i)("NUMMER").ToString = "2029")
                                                                      M(g, "bOK").PerformClick()
                                                                  End Sub, failure)
                ' Copy returns the new contract's ID, 2.
                Assert.Equal(2, CalneRio.C_Waldpflegevertrag.Copy("1", main))
            End Using
        End Using
        ' No failure occurred in the year choice.
        Assert.Empty(failure)
        ' The next year has no leap day, so the plan is set to the last day of February.
        Assert.Equal("Kontrolle 2029-02-28", String.Join(" ", DorlaVex.C_Data.Table("SELECT BESCHREIBUNG, DATUM_PLAN FROM WPV_PLAN WHERE ID_WPV_KOPF = 2").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & " " & CDate(r(1)).ToString("yyyy-MM-dd"))))
    End Sub

End Class
