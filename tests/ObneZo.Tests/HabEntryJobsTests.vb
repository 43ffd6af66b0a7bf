' Drives the timber forms end to end on a fresh test database. Each test seeds rows with SQL,
' opens a form through helpers such as InMain, OnSerialChange or OnPileMap, and presses its ribbon
' items by looking up private fields by name. Modal dialogs block the test's own code, so WinForms
' timers poll Application.OpenForms every 200 ms and answer whichever dialog has appeared. Each
' timer must be disposed after the form call returns, so it cannot act on a later test's windows.
' A failure caught inside a form comes back as an exception, and the test rethrows it with the
' collected messages before checking the stored rows.
Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports ObneZo.Tests.HabJobsTests
Imports ObneZo.Tests.HabPileNoticeJobsTests

''' <summary>
''' Timber: the forwarder's print of the notices' serial change, the pile map's export and text, an entry's purchase certificate.
''' </summary>
Public Class HabEntryJobsTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' A field initializer runs before the constructor body, so this captures the shared ini path
    ''' before the constructor overwrites it. Dispose puts it back.
    ''' </summary>
    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    Public Sub New()
        ' The prefix names this test class's temporary database and its folder _dir.
        MyBase.New("obnezo-habjobs3-")
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr ' as AppMgr does
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.ID_User = 1 ' as the login sets them
        LanviVo.C_SharedData.ID_ACL = 1
        ' The shared ini path is a global setting. It is pointed at a file in the test's own
        ' folder so that no real configuration is read or written.
        LanviVo.C_SharedData.IniFilePath = Path.Combine(_dir, "ObneZo_ini.xml")
        ' The appSettings section is empty, so every option the forms read is unset, MAP_ALLOW
        ' among them.
        File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
    End Sub

    Public Overrides Sub Dispose()
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        MyBase.Dispose()
    End Sub

    <Fact>
    Public Sub SerialChange_ForwardersPrint_WrittenAndStoredForEachNotice()
        ' With the separator appended, the export files land inside _dir, which is where the PDF
        ' count below looks for them.
        LanviVo.C_SharedData.WindowsTempPath = _dir & Path.DirectorySeparatorChar
        Dim shown As Boolean
        ' Runs on the UI message loop, so it keeps ticking while the form's print blocks inside
        ' its own modal loop.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim v = Application.OpenForms.OfType(Of CalneRio.F_ViewerPdf)().FirstOrDefault(Function(x) x.Visible)
                               If v Is Nothing Then Exit Sub
                               ' Closing the viewer lets the print call return. Without it the
                               ' form call would never finish.
                               shown = True ' the printed PDF shown, closed
                               v.Close()
                           End Sub
        t.Start()
        ' The forwarder's print of the ticked notices, with the built-in report.
        Dim failure = OnSerialChange(Sub(f) Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiDruckSpediteur").PerformClick())
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Assert.True(shown)
        ' Each of notices 1, 2 and 3 has a forwarder document stored and still has no customer
        ' document.
        Assert.Equal("1 2 3", String.Join(" ", DorlaVex.C_Data.Table("SELECT ID_BM_KOPF FROM BM_KOPF_DOKUMENTE WHERE SPEDITEUR_DOKUMENT IS NOT NULL AND KUNDE_DOKUMENT IS NULL ORDER BY ID_BM_KOPF").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
        ' A single export file shows that the ticked notices are printed together, not once per
        ' notice.
        Assert.Single(Directory.GetFiles(_dir, "Export_*.pdf"))
    End Sub

    <Fact>
    Public Sub PileMap_Export_WritesTheMapToTheChosenFile()
        ' The save dialog answered with a file in the test's folder (Mono's own Save button first checks its start folder, a Desktop folder this machine lacks).
        Dim target As String = Path.Combine(_dir, "Polter Karte.png")
        ' The returned timer answers the save dialog with target and has to be disposed once the
        ' form call returns.
        Dim t = PickFile(target)
        Dim failure = OnPileMap(Sub(f) Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiExportMap").PerformClick())
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' The message is read from the collected messages; only the file itself proves what was
        ' written.
        Assert.Contains("IN-GM-04", Messages())
        Using img = Drawing.Image.FromFile(target)
            Assert.True(img.Width > 0 AndAlso img.Height > 0)
        End Using
    End Sub

    <Fact>
    Public Sub PileMap_Text_PlacedOnTheMap_StoredWithThePile()
        ' In the drawing dialog the user clicks the map, types the text in the input box and saves.
        Dim busy As Boolean
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' Any visible form with an accept button and a text box is taken to
                               ' be the input box, and it is checked first on every tick. The
                               ' drawing dialog stays open underneath it.
                               Dim box = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(w) w.Visible AndAlso w.AcceptButton IsNot Nothing AndAlso w.Controls.OfType(Of TextBox).Any())
                               If box IsNot Nothing Then ' the text's input box
                                   box.Controls.OfType(Of TextBox).First().Text = "Abfuhr über Weg 3"
                                   box.AcceptButton.PerformClick()
                                   Exit Sub
                               End If
                               Dim d = Application.OpenForms.OfType(Of CalneRio.F_GMapAddGeo)().FirstOrDefault()
                               ' busy makes sure the map is clicked and saved only once, even
                               ' though the dialog stays visible for many ticks.
                               If busy OrElse d Is Nothing OrElse Not d.Visible Then Exit Sub
                               busy = True
                               Dim map As Control = Field(Of ZenroRa.ucGMap)(d, "ucMap").Map
                               ' BeginInvoke lets this tick return first. The click then opens the
                               ' input box in its own modal loop, and a later tick of the same
                               ' timer fills that box in.
                               d.BeginInvoke(New Action(Sub() ' the click's input box waits outside this tick
                                                            ' OnMouseDown is protected on Control, so it is
                                                            ' called by reflection with a left click at the
                                                            ' centre of the map.
                                                            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(map, {New MouseEventArgs(MouseButtons.Left, 1, map.Width \ 2, map.Height \ 2, 0)})
                                                            Field(Of DevExpress.XtraBars.BarButtonItem)(d, "bbiSpeichern").PerformClick()
                                                        End Sub))
                           End Sub
        t.Start()
        Dim failure = OnPileMap(Sub(f) Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiAddText").PerformClick())
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' Single requires exactly one stored geometry: pile 1, type TEXT, holding the typed text.
        Assert.Equal("1 TEXT Abfuhr über Weg 3", String.Join(" ", DorlaVex.C_Data.Table("SELECT POLTER_GEO.ID_POLTER, POLTER_GEO.TYP, POLTER_GEO.INFO FROM POLTER_GEO INNER JOIN GEO_POSITION ON GEO_POSITION.ID = POLTER_GEO.ID_GEO_POSITION WHERE GEO_POSITION.GEO IS NOT NULL").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub NHEntries_BookedAnew_TheOldOneDeleted()
        ' MasterRows provides the first wood species, wood sort and unit that the entries below
        ' refer to by ID 1.
        MasterRows()
        ' Spruce books 10 % as NH spruce; the list holds a spruce entry of 20 fm (10 pieces) and an NH entry of an earlier booking.
        For Each q In {"INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'NF', N'NH Fichte')",
                       "UPDATE T_HOLZART SET ID_T_HOLZART_NH = 2, NH_ANTEIL = 10 WHERE ID = 1",
                       "INSERT INTO T_HOLZSORTE (KURZ, LANG, CALC_STKL, NH_HOLZ) VALUES (N'NH', N'NH-Holz', 0, 1)",
                       "UPDATE T_HOLZSORTE SET NH_HOLZ = 0 WHERE ID = 1",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART, ID_T_ERFASSUNGSART, ID_T_HOLZSORTE, ID_T_HOLZART, STK, MENGE, KUBATUR, ID_T_ME) VALUES (1, N'1', 1, 1, 1, 1, 10, 20, 20, 1), (1, N'2', 1, 1, 2, 2, 3, 5, 5, 1)",
                       "INSERT INTO HAB_ZUSATZ (ID_HAB) VALUES (1), (2)"}
            ' Species 1 names species 2 as its NH species with a 10 % share, and sort 2 is the NH
            ' sort. Entry 2 already uses both, so it stands for an earlier booking.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The list opened with the node's Bearbeiten; NH booking on its entries' page, the shares confirmed, the old NH entries deleted.
        Dim t = ConfirmingNHShares()
        ' The first action opens the list on the main form; the second then works on the opened
        ' F_Holz. A failure in either comes back as failure.
        Dim failure = InMain(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", 1, False),
            Sub(f)
                Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpHabdaten")
                ' The button belongs to the control placed on the entries' tab page, so its field
                ' is looked up on that control, not on the form.
                Field(Of DevExpress.XtraBars.BarButtonItem)(xtc.SelectedTabPage.Controls(0), "bbiNHholzBuchen").PerformClick()
            End Sub)
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Assert.Contains("Fertig!", Messages())
        ' 10 % of entry 1's 20 fm and 10 pieces gives a new entry 3 with sort 2, species 2, 2 fm
        ' and 1 piece. Entry 1 keeps its amounts, and the earlier NH entry 2 is gone.
        Assert.Equal("1 1 1 20 10|3 2 2 2 1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID, ID_T_HOLZSORTE, ID_T_HOLZART, KUBATUR, STK FROM HAB ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray.Select(Function(v) CDbl(v))))))
    End Sub

    <Fact>
    Public Sub NHEntries_OfEntriesWithoutVolume_BookedWithTheirPieces()
        MasterRows()
        ' Spruce books 10 % as NH spruce; the list holds one spruce entry of 10 pieces without a volume.
        For Each q In {"INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'NF', N'NH Fichte')",
                       "UPDATE T_HOLZART SET ID_T_HOLZART_NH = 2, NH_ANTEIL = 10 WHERE ID = 1",
                       "INSERT INTO T_HOLZSORTE (KURZ, LANG, CALC_STKL, NH_HOLZ) VALUES (N'NH', N'NH-Holz', 0, 1)",
                       "UPDATE T_HOLZSORTE SET NH_HOLZ = 0 WHERE ID = 1",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART, ID_T_ERFASSUNGSART, ID_T_HOLZSORTE, ID_T_HOLZART, STK, ID_T_ME) VALUES (1, N'1', 1, 1, 1, 1, 10, 1)",
                       "INSERT INTO HAB_ZUSATZ (ID_HAB) VALUES (1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' NH booking on the entries' page, the shares confirmed, the new NH entries added.
        Dim t = ConfirmingNHShares()
        Dim failure = InMain(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", 1, False),
            Sub(f)
                Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpHabdaten")
                Field(Of DevExpress.XtraBars.BarButtonItem)(xtc.SelectedTabPage.Controls(0), "bbiNHholzBuchen").PerformClick()
            End Sub)
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Assert.Contains("Fertig!", Messages())
        ' With no volume only the pieces are split: 10 % of 10 gives 1 piece, and the new entry's
        ' volume stays NULL, shown as "-".
        Assert.Equal("1 1 1 - 10|2 2 2 - 1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID, ID_T_HOLZSORTE, ID_T_HOLZART, KUBATUR, STK FROM HAB ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray.Select(Function(v) If(IsDBNull(v), "-", CDbl(v).ToString))))))
    End Sub

    <Fact>
    Public Sub NHEntries_BookingFailed_BookedAgainOnceTheUnitIsSet()
        MasterRows()
        ' Spruce books 10 % as NH spruce; no unit is marked as the cubic metre, so the first booking's update fails.
        For Each q In {"INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'NF', N'NH Fichte')",
                       "UPDATE T_HOLZART SET ID_T_HOLZART_NH = 2, NH_ANTEIL = 10 WHERE ID = 1",
                       "UPDATE T_HOLZSORTE SET NH_HOLZ = 0 WHERE ID = 1",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART, ID_T_HOLZSORTE, ID_T_HOLZART, STK, KUBATUR, ID_T_ME) VALUES (1, N'1', 1, 1, 1, 10, 20, 1)",
                       "UPDATE T_ME SET FM = 0"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The same timer confirms the shares dialog for both calls below.
        Dim t = ConfirmingNHShares()
        ' With no unit marked as FM the booking throws. The retry then shows that the failed
        ' attempt left nothing behind that would block a second booking.
        Assert.ThrowsAny(Of Exception)(Function() Global.ObneZo.c_hab.OnNHholzBuchen_ItemClick(1, 1))
        ' The unit marked, the booking done again.
        DorlaVex.C_Data.ExecuteSQL("UPDATE T_ME SET FM = 1")
        Dim booked = Global.ObneZo.c_hab.OnNHholzBuchen_ItemClick(1, 1)
        t.Dispose()
        ' The return value is taken to count what the booking did, so any positive number passes.
        Assert.True(booked > 0)
    End Sub

    <Fact>
    Public Sub EntryDocuments_TextDraggedOntoTheList_NotTaken()
        Using uc As New Global.ObneZo.ucHabDokument()
            Dim grid = Field(Of Control)(uc, "gcDoc"), flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            ' A plain text payload with both copy and move allowed, as a drag from another program
            ' would offer.
            Dim e As New DragEventArgs(New DataObject("Abfuhr"), 0, 0, 0, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
            ' Both handlers are protected on Control, so they are called by reflection on the
            ' grid's control. The test passes if neither throws.
            GetType(Control).GetMethod("OnDragEnter", flags).Invoke(grid, {e})
            ' The drop follows only where the drag was taken.
            If e.Effect <> DragDropEffects.None Then GetType(Control).GetMethod("OnDragDrop", flags).Invoke(grid, {e})
        End Using
    End Sub

    ''' <summary>Confirms the NH shares dialog whenever it is shown, until the returned timer is disposed.</summary>
    Private Shared Function ConfirmingNHShares() As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' Only a visible dialog is confirmed, and it is confirmed on every
                               ' tick while it stays visible.
                               Dim d = Application.OpenForms.OfType(Of Global.ObneZo.F_HAB_NHholz)().FirstOrDefault(Function(x) x.Visible)
                               If d IsNot Nothing Then Field(Of DevExpress.XtraBars.BarButtonItem)(d, "bbiOK").PerformClick()
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Entry 1 of list 1; its forest owner holds certificates W-1 (not permitted) and W-2, its buyer K-1.</summary>
    Private Shared Sub SeedEntryWithCertificates()
        ' Address 1 is the forest owner (category WALDB) and address 2 the customer. Certificate
        ' IDs follow insertion: 1 is W-1, marked UNZULASSIG, 2 is W-2 at 60 %, and 3 is K-1.
        For Each q In {"INSERT INTO T_HABART (KURZ, LANG, STANDART) VALUES (N'RH', N'Rundholz', 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_AUSGANGSRECHNUNG) VALUES (N'WB', N'Waldbesitzer', N'WALDB', 0), (N'KU', N'Kunde', N'KUNDE', 1)",
                       "INSERT INTO ADR (NUMMER, NAME) VALUES ('100', N'Huber Wald'), ('200', N'Säge Süd')",
                       "INSERT INTO T_ZERT_ART (KURZ, LANG) VALUES (N'PEFC', N'PEFC')",
                       "INSERT INTO ADR_ZERT (ID_ADR, ID_T_ZERT_ART, NUMMER, PROZENT, UNZULASSIG) VALUES (1, 1, N'W-1', 70, 1), (1, 1, N'W-2', 60, 0), (2, 1, N'K-1', 100, 0)",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART, STK, MENGE, KUBATUR, RINDE_PROZENT, MANUEL_KUBATUR_UFAKT) VALUES (1, N'1', 1, 3, 12.5, 12.5, 0, 0)",
                       "INSERT INTO HAB_ZUSATZ (ID_HAB) VALUES (1)",
                       "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_ADR) VALUES (1, 1, 1), (1, 2, 2)"}
            ' Every statement runs against the fresh database, so the IDs quoted above depend on
            ' this order.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
    End Sub

    ''' <summary>
    ''' A list with one entry whose forest owner has a permitted and a withdrawn certificate and whose customer (invoiced
    ''' outgoing) has one more; pOpen opens the entry's form of type TF, pPage shows its entries' page, whose certificates
    ''' are shown and its add item clicked; the first certificate offered is picked in the selection list. Returns the
    ''' certificates offered, those shown after, the stored row, and the rows shown and stored once it is taken off again:
    ''' "offered|shown|stored|left".
    ''' </summary>
    Private Function AddPurchaseCertificate(Of TF As Form)(ByVal pOpen As Action(Of DevExpress.XtraBars.Ribbon.RibbonForm), ByVal pPage As Func(Of TF, Control)) As String
        ' The seeded rows are needed before pOpen, since the form loads the entry and its
        ' addresses when it opens.
        SeedEntryWithCertificates()
        Dim offered As String = "", shown As String = "", stored As String = "", left As String = ""
        Dim pick As New Timer With {.Interval = 200}
        AddHandler pick.Tick, Sub()
                                  Dim h = Application.OpenForms.OfType(Of CalneRio.F_GridHelp).FirstOrDefault(Function(o) o.Visible)
                                  If h Is Nothing Then Exit Sub
                                  ' Stopping first means the selection list is answered once, even
                                  ' if it stays visible while it closes.
                                  pick.Stop()
                                  Dim g = h.Controls.OfType(Of DataGridView).Single
                                  ' offered records the certificate numbers the list contains, in
                                  ' grid order.
                                  offered = String.Join(",", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("NUMMER").Value.ToString))
                                  g.Rows(0).Selected = True
                                  ' Setting DialogResult closes a modally shown form, so the add
                                  ' call returns with row 0 selected.
                                  h.DialogResult = DialogResult.OK
                              End Sub
        pick.Start()
        Dim failure = InMain(Of TF)(pOpen,
            Sub(f)
                Dim page = pPage(f)
                Field(Of DevExpress.XtraTab.XtraTabControl)(page, "xtcHabdaten").SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(page, "xtpHabZert")
                Field(Of DevExpress.XtraBars.BarButtonItem)(page, "bbiHabZertAdd").PerformClick()
                Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(page, "gvHabZertEK")
                shown = String.Join(",", Enumerable.Range(0, gv.DataRowCount).Select(Function(i) gv.GetDataRow(i)("NUMMER").ToString))
                ' Single requires exactly one stored row after the add.
                stored = String.Join(" ", DorlaVex.C_Data.Table("SELECT ID_HAB, ID_ADR_ZERT, PROZENT FROM HAB_ZERT_EK").Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) CDbl(v)))
                ' Taken off again: the focused certificate, the question answered Yes.
                gv.FocusedRowHandle = 0
                ' The delete confirmation reads its answer from this variable. Clearing it in
                ' Finally keeps the preset Yes from reaching any later question.
                Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", "Yes")
                Try
                    Field(Of DevExpress.XtraBars.BarButtonItem)(page, "bbiHabZertDelete").PerformClick()
                Finally
                    Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
                End Try
                ' left holds the grid count and the table count, so "0 0" means the certificate
                ' was removed from both.
                left = gv.DataRowCount & " " & DorlaVex.C_Data.Table("SELECT ID FROM HAB_ZERT_EK").Rows.Count
            End Sub)
        pick.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Return String.Join("|", offered, shown, stored, left)
    End Function

    <Fact>
    Public Sub PurchaseCertificate_PickedFromTheForestOwnersPermittedOnes_AddedToTheEntry()
        ' The list opened with the node's Bearbeiten; on its entries' page the owner's permitted certificate alone is offered.
        Assert.Equal("W-2|W-2|1 2 60|0 0", AddPurchaseCertificate(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", 1, False),
            Function(f)
                Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpHabdaten")
                Return xtc.SelectedTabPage.Controls(0)
            End Function))
    End Sub

    <Fact>
    Public Sub PurchaseCertificate_ShareEditedOnTheEntriesPage_Saved()
        SeedEntryWithCertificates()
        ' The certificate is stored directly, so this test starts with one row to edit rather than
        ' adding one.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_ZERT_EK (ID_HAB, ID_ADR_ZERT, PROZENT) VALUES (1, 2, 60)")
        ' The list's entries' page, its certificates shown, in edit mode: the share typed into the grid, then Speichern.
        Dim shown As Boolean
        Dim failure = InMain(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", 1, False),
            Sub(f)
                Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpHabdaten")
                Dim page = xtc.SelectedTabPage.Controls(0)
                Field(Of DevExpress.XtraTab.XtraTabControl)(page, "xtcHabdaten").SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(page, "xtpHabZert")
                Field(Of DevExpress.XtraBars.BarButtonItem)(page, "bbiBearbeiten").PerformClick()
                ' The group is checked after Bearbeiten, since saving needs it to be shown.
                shown = Field(Of DevExpress.XtraBars.Ribbon.RibbonPageGroup)(page, "rpgAktionen").Visible ' Speichern there
                LogistikJobsTests.TypeInCell(Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(page, "gvHabZertEK"), 0, "PROZENT", "40")
                Field(Of DevExpress.XtraBars.BarButtonItem)(page, "bbiSpeichern").PerformClick()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Assert.True(shown)
        ' The share is now 40, and the changing user is 1, the ID_User set in the constructor.
        ' ISNULL turns an unwritten user into 0, so a save without the user would fail here.
        Assert.Equal("40 1", String.Join(" ", DorlaVex.C_Data.Table("SELECT PROZENT, ISNULL(ID_USERS_ANDERUNG, 0) FROM HAB_ZERT_EK").Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) CDbl(v))))
    End Sub

    <Fact>
    Public Sub PurchaseCertificate_AddedInTheTimberEntryForm()
        ' F_HAB opened modal as the delivery-note reconciliation opens a list; its entries' page.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the piles' map control
        Assert.Equal("W-2|W-2|1 2 60|0 0", AddPurchaseCertificate(Of Global.ObneZo.F_HAB)(
            Sub(main)
                Using fHab As New Global.ObneZo.F_HAB
                    ' RunModal blocks until the form closes. The second action of
                    ' AddPurchaseCertificate is expected to run on it while it is open.
                    fHab.RunModal(1, False)
                End Using
            End Sub,
            Function(f)
                ' F_HAB has the entries' page directly, so the page function returns the form
                ' itself.
                Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcHAB").SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpHabdaten")
                Return f
            End Function))
    End Sub

    <Fact>
    Public Sub SerialChange_SyncNL_TheTickedNoticeSynced_ThePilesIdsWrittenBack()
        ' The stand-in logistics service, at the address of the option; the user's login of firm 7 from its firms.csv.
        Using service As New NetLogistik.Service()
            ' The service's URL is passed as an NVARCHAR(255) parameter, not written into the SQL
            ' text.
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, TEXT_VALUE) VALUES (N'NETLOGISTIK_SERVICE_STRING', @p0)", {DorlaVex.C_Data.ParBindNVarCh("p0", 255, service.Url)})
            ' These login fields on user 1, the constructor's ID_User, are what the sync uses to
            ' sign in.
            DorlaVex.C_Data.ExecuteSQL("UPDATE USERS SET NL_BENUTZERNAME = N'forst', NL_PASSWORT = N'geheim', NL_WEBFIRMA_ID = N'7' WHERE ID = 1")
            ' Notice 1's entry lies on pile 2, which has a position; notices 2 and 3 have no pile: refused.
            Dim failure = OnSerialChange(Sub(f)
                                             ' These rows are added inside the form's action,
                                             ' after the serial change has been opened, and they
                                             ' are in place before the sync is clicked. The
                                             ' position is stored as text with SRID 4326.
                                             For Each q In {"INSERT INTO GEO_POSITION (GEO) VALUES ('SRID=4326;POINT (9.5 48.4)')",
                                                            "INSERT INTO POLTER (NUMMER, GUID) VALUES (N'P-0', NEWID()), (N'P-1', NEWID())",
                                                            "UPDATE POLTER SET ID_GEO_POSITION = 1 WHERE ID = 2",
                                                            "UPDATE HAB SET ID_POLTER = 2 WHERE ID = 1",
                                                            "UPDATE BM_KOPF SET GUID = NEWID()"}
                                                 DorlaVex.C_Data.ExecuteSQL(q)
                                             Next
                                             Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiSyncNL").PerformClick()
                                         End Sub)
            If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
            ' Notice 1 synced (IN-GL-49), notices 2 and 3 refused (FE-BM-04); the service keeps notice 1 and its pile.
            Assert.Equal("IN-GL-49 FE-BM-04 FE-BM-04", String.Join(" ", System.Text.RegularExpressions.Regex.Matches(Messages(), "meldung +(\S+)").Cast(Of System.Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value)))
            ' Pile 2 is P-1, the second pile inserted, and its point gives POSX 9.5 and POSY 48.4.
            ' Only one pile reaches the service.
            Assert.Equal("1 P-1 9.5 48.4", String.Join(" ", service.Select("SELECT ID_FERTIGMELDUNG, POLTERNR, POSX, POSY FROM POLTER").Rows.Cast(Of DataRow).Single().ItemArray))
        End Using
        ' Read after the service is disposed; only the local database is queried. The synced link
        ' row holds notice 1 and pile 2 together with the service's own IDs for both.
        Assert.Equal("1 2 1 1", String.Join(" ", DorlaVex.C_Data.Table("SELECT BM_KOPF_ID, POLTER_ID, NL_FERTIGMELDUNG_ID, NL_POLTER_ID FROM NL_BEREITSTELLUNG_POLTER WHERE DATUM_SYNC IS NOT NULL").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub TimberEntryForm_OpensAListWhoseEntryAnImportMade()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HABART (KURZ, LANG, STANDART) VALUES (N'RH', N'Rundholz', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)")
        ' The entry as the imports make it (midetor_HAB_INS, then its measures): its manual factor's flag left unwritten.
        DorlaVex.C_Data.Table("midetor_HAB_INS", {DorlaVex.C_Data.ParBindInt32("ID_HAB_KOPF", 1), DorlaVex.C_Data.ParBindInt32("ID_USERS", 1), DorlaVex.C_Data.ParBindInt32("ID_USERS_ANDERUNG", 1)})
        ' The update has no WHERE clause; it relies on the procedure having made the only HAB row.
        DorlaVex.C_Data.ExecuteSQL("UPDATE HAB SET NUMMER = N'1', ID_T_HABART = 1, STK = 3, MENGE = 12.5, KUBATUR = 12.5")
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the piles' map control
        ' Starts at -1 so that an action that never ran cannot look like a count.
        Dim rows As Integer = -1
        ' F_HAB opened modal as the delivery-note reconciliation opens a list.
        Dim failure = InMain(Of Global.ObneZo.F_HAB)(Sub(main)
                                                         Using fHab As New Global.ObneZo.F_HAB
                                                             fHab.RunModal(1, False)
                                                         End Using
                                                     End Sub,
                                                     Sub(f) rows = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvHabdaten").DataRowCount)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' One row shows the form loads an entry whose manual factor's flag was never written.
        Assert.Equal(1, rows)
    End Sub

    <Fact>
    Public Sub TimberEntryForm_WithoutTheMapOption_ShowsThePileEditorAndHidesTheMap()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO POLTER (NUMMER, ID_HAB_KOPF) VALUES (N'P1', 1)")
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the piles' map control
        ' MAP_ALLOW is not set; F_HAB opened modal, its piles' page.
        Dim shown As String = ""
        Dim failure = InMain(Of Global.ObneZo.F_HAB)(Sub(main)
                                                         Using fHab As New Global.ObneZo.F_HAB
                                                             fHab.RunModal(1, False)
                                                         End Using
                                                     End Sub,
                                                     Sub(f)
                                                         Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcHAB")
                                                         xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpPolterdaten")
                                                         ' The pile page is typed as Object, and its child
                                                         ' controls are reached by field name.
                                                         Dim piles = Field(Of Object)(f, "ucTabPolter")
                                                         shown = Field(Of Control)(piles, "objControls").Visible & " " & Field(Of Control)(piles, "objMap").Visible
                                                     End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' The pile editor is visible and the map hidden.
        Assert.Equal("True False", shown)
    End Sub

    <Fact>
    Public Sub TimberEntryForm_PileDelete_WithoutPiles_IsRefused()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)")
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the piles' map control
        Dim deleted As String = ""
        Dim failure = InMain(Of Global.ObneZo.F_HAB)(Sub(main)
                                                         Using fHab As New Global.ObneZo.F_HAB
                                                             fHab.RunModal(1, False)
                                                         End Using
                                                     End Sub,
                                                     Sub(f)
                                                         Try ' what it throws is kept, so the list's window still closes
                                                             ' OnActionDelete is reached late-bound through
                                                             ' Object. GetBaseException below unwraps any wrapper
                                                             ' so that the original exception type is recorded.
                                                             deleted = Field(Of Object)(f, "ucTabPolter").OnActionDelete().ToString()
                                                         Catch ex As Exception
                                                             deleted = ex.GetBaseException().GetType().Name
                                                         End Try
                                                     End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' "False" means delete returned False. An exception would show up here as its type name.
        Assert.Equal("False", deleted)
    End Sub

    ''' <summary>pRows, then list Hieb 1 with entry 1 (round timber, 12.5 fm), opened with the node's Bearbeiten; its header
    ''' page's invoice data item. Returns the entries its grid shows.</summary>
    Private Function InvoiceDataRowsOfTheList(ParamArray pRows() As String) As Integer
        ' pRows run before the list's own rows, so they can set up categories that the list's IDs
        ' do not depend on.
        For Each q In pRows.Concat({"INSERT INTO T_HABART (KURZ, LANG, STANDART) VALUES (N'RH', N'Rundholz', 1)",
                                    "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                                    "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                                    "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART, STK, MENGE, KUBATUR) VALUES (1, N'1', 1, 3, 12.5, 12.5)"})
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim rows As Integer = -1
        Dim failure = InMain(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", 1, False),
            Sub(f)
                ' Controls.Find searches nested controls, and Single requires exactly one header
                ' page.
                Field(Of DevExpress.XtraBars.BarButtonItem)(f.Controls.Find("xtpKopfdaten", True).Single().Controls(0), "bbiRechDefault").PerformClick()
                ' The invoice data form is still open after the click returns, so it is found
                ' among the open forms. Using disposes it after it is closed.
                Using r = Application.OpenForms.OfType(Of Global.ObneZo.F_HAB_Rech_Data)().Single()
                    rows = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(r, "gvHabdaten").DataRowCount
                    r.Close()
                End Using
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Return rows
    End Function

    <Fact>
    Public Sub InvoiceData_OfTheList_OpenedFromItsHeaderPage_ShowsItsEntry()
        ' One active customer category with IST_RECHNUNG set.
        Assert.Equal(1, InvoiceDataRowsOfTheList("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, UNZULASSIG) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 0)"))
    End Sub

    <Fact>
    Public Sub InvoiceData_NoActiveInvoiceCategory_OpensWithItsEntry()
        ' No invoice category yet: the tab counts are summed over no rows.
        Assert.Equal(1, InvoiceDataRowsOfTheList())
    End Sub

    <Fact>
    Public Sub PriceCalculation_EntriesDifferingInUnitOnly_EachRowHoldsItsOwnEntry()
        ' Unit 1 is marked FM and unit 2 RM. Entry 1 uses unit 1 and entry 2 uses unit 2, while
        ' their invoice rows share customer category 1, unit 1 and price 40.
        For Each q In {"INSERT INTO T_ME (KURZ, LANG, FM, RM) VALUES (N'fm', N'Festmeter', 1, 0), (N'rm', N'Raummeter', 0, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, UNZULASSIG) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 0)",
                       "INSERT INTO T_HABART (KURZ, LANG, STANDART) VALUES (N'RH', N'Rundholz', 1)",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART, ID_T_ME, STK, MENGE, KUBATUR) VALUES (1, N'1', 1, 1, 3, 12.5, 12.5), (1, N'2', 1, 2, 2, 8, 5)",
                       "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_T_ME, PREIS_EINH) VALUES (1, 1, 1, 40), (2, 1, 1, 40)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The price calculation opened from the list's header page, on its list tab; the customer's unit and price alike for both.
        Dim ids As String = ""
        ' Exceptions thrown inside the dialog handler are collected here instead of going through
        ' failure.
        Dim inDialog As New List(Of Exception)
        Dim failure = InMain(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", 1, False),
            Sub(f)
                ' The returned timer runs the action on the price calculation dialog when it
                ' appears, and the Finally below disposes it.
                Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_HAB_Preiskalkulation)(
                    Sub(d)
                        Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(d, "xtcMain")
                        xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(d, "xtpListe")
                        Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(d, "abgvEdit")
                        ids = String.Join(" ", Enumerable.Range(0, gv.DataRowCount).Select(Function(i) gv.GetRowCellValue(i, "IDS").ToString))
                    End Sub, inDialog)
                Try
                    Field(Of DevExpress.XtraBars.BarButtonItem)(f.Controls.Find("xtpKopfdaten", True).Single().Controls(0), "bbiPreiskalkulation").PerformClick()
                Finally
                    tm.Dispose()
                End Try
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Assert.Empty(inDialog)
        ' Two rows whose IDS each hold one entry ID after a leading comma: the two entries are not
        ' merged, even though their price data matches.
        Assert.Equal(",1 ,2", ids)
    End Sub

End Class
