' Tests for mailing wood-ready notices, the CIM note's undo, copy and reconcile actions, the
' standing-timber centre and free object types on maps. Each test seeds rows through
' DorlaVex.C_Data, drives the main window inside InMain, then reads the database back. InMain
' wraps the base class's InMainWindow and turns its collected failures into one assertion. Windows
' that block the clicking call are handled by a Windows Forms Timer started before the click. Its
' Tick finds the visible form in Application.OpenForms, stops itself, acts and closes the form so
' the click returns. InDialog packages this, capturing exceptions from the tick and rethrowing
' them after the window work.
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The wood-ready notices' mail, the rail consignment notes' leftovers (undoing a reconciliation, copying a
''' note, reconciling from a note) and the standing-timber centre, opened as the main window opens them on rows the tests
''' make, behind the licence check.
''' </summary>
Public Class LogistikMailTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("logistik-mail-")
    End Sub

    ''' <summary>In the main window: pStep; what it throws fails the test.</summary>
    Private Sub InMain(ByVal pStep As Action(Of Global.ObneZo.F_Main_Ribb))
        ' The wrapped function adds no failures of its own, so the list holds only what
        ' InMainWindow collects around pStep.
        Dim failures = InMainWindow(Function(f)
                                        pStep(f)
                                        Return New List(Of String)
                                    End Function)
        ' The failure text joins every collected failure with the messages shown, so a red run
        ' shows both at once.
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
    End Sub

    ''' <summary>Notice BM-001 of a customer with an exchange mail address, mailed from the node's mail item (the connection
    ''' string with MultipleActiveResultSets, as C_ConnStr makes it); pPort: the logistics mail account's SMTP port (0: none).
    ''' Waits until the sending window is closed (or has shown its result); the messages shown.</summary>
    Private Function MailNotice(ByVal pPort As Integer) As String
        ' The connection is closed and rebuilt with MultipleActiveResultSets appended, and the
        ' instance stays that way for the rest of the test.
        DorlaVex.C_Data.CloseConnection()
        DorlaVex.C_Data.Instance(_connStr & ";MultipleActiveResultSets=true")
        ' With pPort 0 no EINST_EMAIL row is written;
        ' WoodReadyNotice_WithoutTheLogisticsMailAccount relies on that.
        If pPort > 0 Then
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_EMAIL (PROPERTY_NAME, HOST, PORT, MAIL_FROM, USERNAME, USE_OUTLOOK) VALUES (N'LOGISTIK_JALVEVIA', N'127.0.0.1', @PORT, N'logistik@forst.example', N'logistik@forst.example', 0)",
                                       {DorlaVex.C_Data.ParBindNVarCh("PORT", 10, pPort.ToString)})
            ' Settings are reloaded after the insert so the new account row is read; without it
            ' the earlier load would not have the logistics account.
            LanreTo.C_AppSettings.LoadSettings(False)
        End If
        ' The customer carries the TECH_EMAIL the mail must reach; the notice below points at it
        ' as ID_ADR_KUNDE 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME, KURZBEZEICHNUNG, TECH_EMAIL) VALUES (N'300', N'Säge Süd', N'Säge Süd', N'saege@holz.example')")
        ' Released (DATUM_FREIGABE set) and not a template (IST_VORLAGE 0), quantity 30.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG (NUMMER, MENGE_GESAMT, IST_VORLAGE, ID_ADR_KUNDE, ID_ACL_ORG, DATUM_FREIGABE) VALUES (N'BM-001', 30, 0, 1, 1, GETDATE())")
        Dim shown As String = ""
        InMain(Sub(f)
                   ' Focus the BER_MEL node, select every row of gvMain and click
                   ' bbiLogistikEmail.
                   ImportJobsTests.FocusNode(f, "BER_MEL")
                   CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SelectAll()
                   LogistikJobsTests.Click(f, "bbiLogistikEmail")
                   ' Waits up to 120 seconds. It ends early once no F_BRIRIVO_EmailSend is visible
                   ' or messages.log exists in _dir. DoEvents keeps the message loop pumping so
                   ' the sending window can work and close.
                   Dim until = Now.AddSeconds(120)
                   While Now < until AndAlso Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_EmailSend)().Any(Function(o) o.Visible) AndAlso Not IO.File.Exists(IO.Path.Combine(_dir, "messages.log"))
                       Application.DoEvents()
                       Threading.Thread.Sleep(50)
                   End While
                   ' Messages are read before the leftover send windows are closed, so they
                   ' reflect the sending run only.
                   shown = Messages()
                   ' ToList takes a copy first, since Close changes Application.OpenForms while it
                   ' is being walked.
                   For Each o In Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_EmailSend)().ToList()
                       o.Close()
                   Next
               End Sub)
        Return shown
    End Function

    <Fact>
    Public Sub WoodReadyNotice_Mailed_ThroughTheLogisticsAccount()
        ' The receiver is disposed at the end of the Using block, after the mail has been checked.
        Using smtp As New SmtpReceiver
            Dim shown = MailNotice(smtp.Port)
            ' The check expects message IN-EM-01. On failure its text adds the first queue row's
            ' FEHLER column.
            Assert.True(shown.Contains("IN-EM-01"), shown & " " & DorlaVex.C_Data.Table("SELECT FEHLER FROM JALVEVIA_MAIL_QUEUE").Rows(0)(0).ToString)
            ' Single fails unless exactly one mail arrived. The pair's Key is compared with the
            ' customer's TECH_EMAIL and its Value must contain the notice number.
            Dim m = smtp.Mails.Single()
            Assert.Equal("saege@holz.example", m.Key)
            Assert.Contains("BM-001", m.Value)
        End Using
        ' Exactly one queue row is expected. The joined string checks that it points at row 1 of
        ' BEREITSMELDUNG and is processed, e.g. "1|BEREITSMELDUNG|True".
        Dim q = DorlaVex.C_Data.Table("SELECT BRIRIVO_ID, BRIRIVO_TABLE, IST_VERARBEITET, DATUM_SEND FROM JALVEVIA_MAIL_QUEUE").Rows.Cast(Of DataRow).Single()
        Assert.Equal("1|BEREITSMELDUNG|True", q("BRIRIVO_ID").ToString & "|" & q("BRIRIVO_TABLE").ToString & "|" & CBool(q("IST_VERARBEITET")).ToString)
        Assert.False(IsDBNull(q("DATUM_SEND")))
        ' The sent mail is also recorded in JALVEVIA_MAIL with the customer's address as MAIL_TO.
        Assert.Equal("saege@holz.example", DorlaVex.C_Data.Table("SELECT MAIL_TO FROM JALVEVIA_MAIL").Rows(0)(0).ToString)
        ' The notice itself gets a DATUM_SENDEN stamp.
        Assert.False(IsDBNull(DorlaVex.C_Data.Table("SELECT DATUM_SENDEN FROM BEREITSMELDUNG").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub WoodReadyNotice_WithoutTheLogisticsMailAccount_IsRefused()
        ' Without an account row the run must show FE-GL-37 and leave no send window open.
        Assert.Contains("FE-GL-37", MailNotice(0))
        Assert.Empty(Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_EmailSend)())
        ' The notice stays queued for a later start.
        Assert.Equal("False", CBool(DorlaVex.C_Data.Table("SELECT IST_VERARBEITET FROM JALVEVIA_MAIL_QUEUE").Rows(0)(0)).ToString)
    End Sub

    ''' <summary>Released note CIM-1 with a felling's two timber entries reconciled; pInvoiced: one of them invoiced.</summary>
    Private Shared Sub ReconciledNote(ByVal pInvoiced As Boolean)
        ' Note CIM-1 (ID 1) released; felling list 1 with its HAB_KOPF_DEF row, then two timber
        ' entries of 12.5 and 7.5 both tied to note 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CIM_KOPF (NUMMER, ID_ACL, DATUM_FREIGABE) VALUES (N'CIM-1', 1, GETDATE())")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME, ID_ACL, DATUM_HAB) VALUES (N'Schlag Nord', 1, GETDATE())")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB (ID_HAB_KOPF, KUBATUR, ID_CIM_KOPF) VALUES (1, 12.5, 1), (1, 7.5, 1)")
        ' When invoiced, RECH_HOLZ_HAB ties entry 2 to invoice head 1.
        If pInvoiced Then DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_HAB) VALUES (1, 2)")
    End Sub

    ''' <summary>Note 1 as the CIM node's Bearbeiten opens it (the note's actions are offered while it is not being edited).</summary>
    Private Shared Function OpenNote(ByVal f As Global.ObneZo.F_Main_Ribb) As Global.ObneZo.F_CIM
        ' The last argument False is passed as it stands; the note's actions checked below depend
        ' on the form opening this way.
        Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, "CIM", 1, False)
        ' Single fails if no visible F_CIM or more than one is open.
        Return Application.OpenForms.OfType(Of Global.ObneZo.F_CIM).Single(Function(o) o.Visible)
    End Function

    ''' <summary>Note 1's felling row undone on its timber tab; the messages shown.</summary>
    Private Function UndoReconciliation() As String
        Dim shown As String = ""
        InMain(Sub(f)
                   Dim c = OpenNote(f)
                   ' The xtpHAB tab is selected before gvHAB is read.
                   Dim xtc = CType(LogistikJobsTests.M(c, "xtcCIM"), DevExpress.XtraTab.XtraTabControl)
                   xtc.SelectedTabPage = CType(LogistikJobsTests.M(c, "xtpHAB"), DevExpress.XtraTab.XtraTabPage)
                   Dim gv = CType(LogistikJobsTests.M(c, "gvHAB"), DevExpress.XtraGrid.Views.Grid.GridView)
                   ' The two entries share one felling list, so the grid shows one row; focusing
                   ' handle 0 targets it for bbiAbgliechZuruck.
                   Assert.Equal(1, gv.DataRowCount)
                   gv.FocusedRowHandle = 0
                   LogistikJobsTests.Click(c, "bbiAbgliechZuruck")
                   shown = Messages()
                   ' The note form is disposed inside the step so no F_CIM is left for later
                   ' tests.
                   c.Dispose()
               End Sub)
        Return shown
    End Function

    <Fact>
    Public Sub CimReconciliation_Undone_FreesTheFellingsEntries()
        ReconciledNote(False)
        ' An undo with no invoiced entry shows no message at all.
        Assert.Equal("", UndoReconciliation())
        ' No HAB row may keep any CIM link afterwards.
        Assert.Equal(0, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM HAB WHERE ID_CIM_KOPF IS NOT NULL").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub CimReconciliation_WithAnInvoicedEntry_IsNotUndone()
        ReconciledNote(True)
        ' The invoiced entry blocks the undo with FE-LG-20.
        Assert.Contains("FE-LG-20", UndoReconciliation())
        ' Both entries keep ID_CIM_KOPF 1, so nothing is partly undone.
        Assert.Equal(2, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM HAB WHERE ID_CIM_KOPF = 1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Cim_Copied_OpensTheCopyWithTheNotesData()
        ' Source note with VERSAND_NR and TRANSPORTMITTEL_NR set; its copy must carry both values.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CIM_KOPF (NUMMER, ID_ACL, VERSAND_NR, TRANSPORTMITTEL_NR) VALUES (N'CIM-1', 1, N'V-77', N'31 80 4721 001-2')")
        InMain(Sub(f)
                   ImportJobsTests.FocusNode(f, "CIM")
                   CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SelectAll()
                   LogistikJobsTests.Click(f, "bbiCopy")
                   ' The copy opens in a visible F_CIM whose uctVersandNr already shows the
                   ' source's V-77.
                   Dim c = Application.OpenForms.OfType(Of Global.ObneZo.F_CIM).Single(Function(o) o.Visible)
                   Assert.Equal("V-77", LogistikJobsTests.M(c, "uctVersandNr").Value)
                   c.Dispose()
               End Sub)
        ' The copy is row ID 2, numbered CIM-2 after CIM-1, with both transport fields copied
        ' unchanged.
        Dim r = DorlaVex.C_Data.Table("SELECT NUMMER, VERSAND_NR, TRANSPORTMITTEL_NR FROM CIM_KOPF WHERE ID = 2").Rows.Cast(Of DataRow).Single()
        Assert.Equal("CIM-2|V-77|31 80 4721 001-2", r(0).ToString & "|" & r(1).ToString & "|" & r(2).ToString)
    End Sub

    <Fact>
    Public Sub CimReconciliation_FromTheNote_WithDeliveryNoteLines()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CIM_KOPF (NUMMER, ID_ACL, DATUM_FREIGABE) VALUES (N'CIM-1', 1, GETDATE())")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN (NUMMER) VALUES (N'LS-1')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN_DETAIL (ID_LIEFERSCHEIN, MENGE) VALUES (1, 24)")
        ' With this option set, the picked line needs no separate ticking before bbiAbgleich.
        LanviVo.C_Optionen.SetNumber("CIM_AUTO_ABGLEICH", 1) ' a picked line is ticked for reconciliation at once
        InMain(Sub(f)
                   Dim c = OpenNote(f)
                   ' The note's reconciliation window is modal: the line picked there (its selection list, modal too), then reconciled.
                   Dim pick = CimIzJobsTests.FirstRowPicker()
                   ' The tick polls every 300 ms until F_CIM_AbgleichLfs is visible, then stops so
                   ' it acts only once.
                   Dim run As New Timer With {.Interval = 300}
                   AddHandler run.Tick, Sub()
                                            Dim a = Application.OpenForms.OfType(Of Global.ObneZo.F_CIM_AbgleichLfs).FirstOrDefault
                                            If a Is Nothing OrElse Not a.Visible Then Exit Sub
                                            run.Stop()
                                            pick.Start()
                                            LogistikJobsTests.Click(a, "bbiAswahlData")
                                            LogistikJobsTests.Click(a, "bbiAbgleich")
                                            ' Closing the reconciliation window ends its modal
                                            ' loop, so the click on bbiAbgleichLfs can return.
                                            a.Close()
                                        End Sub
                   run.Start()
                   ' This click blocks while the modal window is open; the timer already running
                   ' does the work meanwhile.
                   LogistikJobsTests.Click(c, "bbiAbgleichLfs")
                   run.Dispose()
                   pick.Dispose()
                   c.Dispose()
               End Sub)
        ' The delivery note line of 24 is now tied to note 1.
        Assert.Equal("1", DorlaVex.C_Data.Table("SELECT ID_CIM_KOPF FROM LIEFERSCHEIN_DETAIL").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub StandingTimberCentre_ListsItsRecordsOnceAGroupingColumnIsChosen()
        ' Two standing-timber records S-1 and S-2 for the grid to list.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO STEH_PROTOKOLL_KOPF (NUMMER, ID_ACL) VALUES (N'S-1', 1), (N'S-2', 1)")
        Dim failure As New List(Of Exception)
        InMain(Sub(f)
                   ' Double-clicking the SIZ node opens F_IZ_Ribb; Single fails if it is not open
                   ' exactly once.
                   Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(f, "SIZ", False)
                   Dim c = Application.OpenForms.OfType(Of Global.ObneZo.F_IZ_Ribb).Single
                   Dim tl = CType(LogistikJobsTests.M(c, "tlIZ"), DevExpress.XtraTreeList.TreeList)
                   ' No grouping column yet: the tree's root has no groups.
                   Assert.Equal(0, tl.Nodes(0).Nodes.Count)
                   ' The organisation chosen as the tree's column, as the user does with the tree's Spalten item.
                   Dim pick As New Timer With {.Interval = 300}
                   AddHandler pick.Tick, Sub()
                                             ' The tick waits for a visible F_ColumnSelect; Stop
                                             ' comes first so the handler never runs twice on it.
                                             Dim d = Application.OpenForms.OfType(Of CalneRio.F_ColumnSelect)().FirstOrDefault(Function(o) o.Visible)
                                             If d Is Nothing Then Exit Sub
                                             pick.Stop()
                                             Try
                                                 Dim t = CType(LogistikJobsTests.M(LogistikJobsTests.M(d, "UcColumnSelect1"), "tlFields"), DevExpress.XtraTreeList.TreeList)
                                                 t.Selection.Clear()
                                                 ' The field whose Tag is GENCOL3 becomes the only
                                                 ' selection; Single fails if it is absent or
                                                 ' repeated.
                                                 t.Selection.Add(t.FindNodes(Function(n) CStr(n.Tag) = "GENCOL3").Single())
                                                 CType(LogistikJobsTests.M(LogistikJobsTests.M(d, "UcColumnSelect1"), "bAppendSelected"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                                                 LogistikJobsTests.Click(d, "bbiSpeichern")
                                             Catch ex As Exception
                                                 ' The exception is kept for the test and the dialog
                                                 ' closed, so the blocking bbiTreeViewSpalten click
                                                 ' still returns.
                                                 failure.Add(ex)
                                                 d.Close()
                                             End Try
                                         End Sub
                   pick.Start()
                   LogistikJobsTests.Click(c, "bbiTreeViewSpalten")
                   pick.Dispose()
                   ' Focusing the first group under the root loads its records. DoEvents lets the
                   ' grid fill before its count is read: 2 for S-1 and S-2.
                   tl.FocusedNode = tl.Nodes(0).Nodes(0)
                   Application.DoEvents()
                   Assert.Equal(2, CType(LogistikJobsTests.M(c, "gvIZ"), DevExpress.XtraGrid.Views.Grid.GridView).DataRowCount)
                   c.Close()
               End Sub)
        ' A failure inside the tick is rethrown here, outside the message loop, with the original
        ' as inner exception.
        If failure.Count > 0 Then Throw New Exception("in the column choice", failure(0))
    End Sub

    ''' <summary>In the main window: pOpen opens a dialog of type T; pStep runs on it once it is shown, then it is closed.</summary>
    Private Sub InDialog(Of T As Form)(ByVal pOpen As Action(Of Global.ObneZo.F_Main_Ribb), ByVal pStep As Action(Of T))
        ' Set from the timer tick and read after InMain returns; both run on the UI thread.
        Dim failure As Exception = Nothing
        InMain(Sub(f)
                   ' Started before pOpen, because pOpen may only return once the dialog is
                   ' closed.
                   Dim tm As New Timer With {.Interval = 200}
                   AddHandler tm.Tick, Sub()
                                           Dim d = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                           If d Is Nothing Then Exit Sub
                                           tm.Stop()
                                           Try
                                               pStep(d)
                                           Catch ex As Exception
                                               failure = ex
                                           End Try
                                           ' Close runs even after pStep failed, so pOpen is never
                                           ' left waiting on an open dialog.
                                           d.Close()
                                       End Sub
                   tm.Start()
                   pOpen(f)
                   tm.Dispose()
               End Sub)
        ' The dialog's failure is rethrown with the messages shown, wrapping the original
        ' exception.
        If failure IsNot Nothing Then Throw New Exception("in the dialog; messages: " & Messages(), failure)
    End Sub

    ''' <summary>The free object type Hochstand (its table GTO_HOCHSTAND with a field HOEHE) and its object 1, 4 high.</summary>
    Private Shared Sub HochstandType()
        ' The order matters. The type and its field are registered, the physical table is created
        ' from CreateSQLcommandNewTable, HOEHE is added, then object 1 is inserted with HOEHE 4;
        ' the insert needs the table and the column.
        For Each s In {"INSERT INTO GEO_TYP_OBJECT_TABLE (TABLE_NAME_LOGIC, TABLE_NAME_PHYSICAL, LDNR) VALUES (N'Hochstand', N'GTO_HOCHSTAND', 1)",
                       "INSERT INTO GEO_TYP_OBJECT_FIELD (ID_GEO_TYP_OBJECT_TABLE, FIELD_NAME_LOGIC, FIELD_NAME_PHYSICAL, DATA_TYPE, IST_FK, IST_SYSTEM) VALUES (1, N'Hoehe', N'HOEHE', N'INT', 0, 0)",
                       CalneRio.c_geo_typ_object.CreateSQLcommandNewTable("GTO_HOCHSTAND"), "ALTER TABLE GTO_HOCHSTAND ADD HOEHE INT NULL",
                       "INSERT INTO GTO_HOCHSTAND (ID_ACL, ID_USERS, ID_USERS_ANDERUNG, HOEHE) VALUES (1, 1, 1, 4)"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
    End Sub

    <Fact>
    Public Sub FreeObject_WithAPosition_IsAMarkerOnItsTypesMap()
        HochstandType()
        ' The WKT point lists longitude then latitude, so POINT (7.85 47.99) must come back as Lat
        ' 47.99, Lng 7.85.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (GEO) VALUES ('SRID=4326;POINT (7.85 47.99)')")
        ' Map row tying object 1 of GTO_HOCHSTAND to position 1 as a point described "Hochstand
        ' 1".
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO GEO_GTO_KARTE (GTO_ID, GTO_TABLE_NAME, TYP, BESCHREIBUNG, ID_GEO_POSITION) VALUES (1, N'GTO_HOCHSTAND', N'POINT', N'Hochstand 1', 1)")
        InDialog(Of CalneRio.F_A_GTO_Map)(Sub(f)
                                             ImportJobsTests.FocusNode(f, "FREIOBJEKTE_GTO_HOCHSTAND")
                                             LogistikJobsTests.Click(f, "bbiMap")
                                         End Sub,
                                         Sub(m)
                                             ' The map's gOverlay must hold exactly one marker for
                                             ' the one positioned object.
                                             Dim marker = CType(LogistikJobsTests.M(m, "gOverlay"), GMap.NET.WindowsForms.GMapOverlay).Markers.Single
                                             ' Compared to 6 decimal places, so small float
                                             ' conversions in the map do not fail the test.
                                             Assert.Equal(47.99, marker.Position.Lat, 6)
                                             Assert.Equal(7.85, marker.Position.Lng, 6)
                                         End Sub)
    End Sub

    <Fact>
    Public Sub FreeObject_OnItsTypesMap_AKmlAreaImported()
        HochstandType()
        ' The node gets ACL_TREEVIEW and USERS_TREEVIEW rows with both flags 1 for user 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'FREIOBJEKTE_GTO_HOCHSTAND', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'FREIOBJEKTE_GTO_HOCHSTAND', 1, 1)")
        Dim file As String = IO.Path.Combine(_dir, "Hochstand.kml")
        ' A polygon ring of four coordinates whose last point repeats the first, closing it.
        IO.File.WriteAllText(file, "<kml xmlns=""http://www.opengis.net/kml/2.2""><Placemark><Polygon><outerBoundaryIs><LinearRing><coordinates>7.85,47.99,0 7.86,47.99,0 7.86,48.0,0 7.85,47.99,0</coordinates></LinearRing></outerBoundaryIs></Polygon></Placemark></kml>")
        ' PickFile is given the KML path; what it returns is disposed in Finally even when the
        ' dialog fails.
        Dim pick = PickFile(file), shown As String = ""
        Try
            InDialog(Of CalneRio.F_A_GTO_Map)(Sub(f)
                                                 ImportJobsTests.FocusNode(f, "FREIOBJEKTE_GTO_HOCHSTAND")
                                                 LogistikJobsTests.Click(f, "bbiMap")
                                             End Sub,
                                             Sub(m)
                                                 LogistikJobsTests.Click(m, "bbiKMLFlaeche")
                                                 shown = Messages()
                                             End Sub)
        Finally
            pick.Dispose()
        End Try
        ' The import must show IN-GL-23.
        Assert.Contains("IN-GL-23", shown)
        ' Exactly one map row must result. Through its position and that position's original it
        ' links the file name, object 1 and type POLYGON.
        Assert.Equal("Hochstand.kml|1|POLYGON", String.Join("|", DorlaVex.C_Data.Table("SELECT O.DOKUMENT, K.GTO_ID, K.TYP FROM GEO_GTO_KARTE K JOIN GEO_POSITION P ON P.ID = K.ID_GEO_POSITION JOIN GEO_POSITION_ORIG O ON O.ID = P.ID_GEO_POSITION_ORIG").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub FreeObject_TwoPointsAddedOnItsMap_EachGetsItsOwnPosition()
        HochstandType()
        ' As the map's add button hands the drawn points on.
        CalneRio.c_geo_typ_object.GeoObject_Save("POINT", 0, New List(Of ZenroRa.C_GmapPoint) From {New ZenroRa.C_GmapPoint(1, "Nord", 47.99, 7.85), New ZenroRa.C_GmapPoint(2, "Sued", 47.98, 7.86)}, 1, "GTO_HOCHSTAND")
        ' Ordered by position ID, the descriptions come out as Nord then Sued, so each point got a
        ' separate position in list order.
        Assert.Equal("Nord|Sued", String.Join("|", DorlaVex.C_Data.Table("SELECT K.BESCHREIBUNG FROM GEO_GTO_KARTE K JOIN GEO_POSITION P ON P.ID = K.ID_GEO_POSITION ORDER BY P.ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub FreeObject_OnItsTypesMap_ItsGeometryDeleted_AnotherTypesObjectWithTheSameIdKeepsItsOwn()
        HochstandType()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'FREIOBJEKTE_GTO_HOCHSTAND', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'FREIOBJEKTE_GTO_HOCHSTAND', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (GEO) VALUES ('SRID=4326;POINT (7.85 47.99)'), ('SRID=4326;POINT (7.86 47.98)')")
        ' Two map rows share GTO_ID 1 but belong to different tables, GTO_HOCHSTAND and
        ' GTO_KANZEL.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO GEO_GTO_KARTE (GTO_ID, GTO_TABLE_NAME, TYP, ID_GEO_POSITION) VALUES (1, N'GTO_HOCHSTAND', N'POINT', 1), (1, N'GTO_KANZEL', N'POINT', 2)")
        InDialog(Of CalneRio.F_A_GTO_Map)(Sub(f)
                                             ImportJobsTests.FocusNode(f, "FREIOBJEKTE_GTO_HOCHSTAND")
                                             LogistikJobsTests.Click(f, "bbiMap")
                                         End Sub,
                                         Sub(m) LogistikJobsTests.Click(m, "bbiFlaecheDel"))
        ' After the delete on the Hochstand map only the GTO_KANZEL row and its position 2 remain.
        Assert.Equal("GTO_KANZEL|2", String.Join("|", DorlaVex.C_Data.Table("SELECT K.GTO_TABLE_NAME, P.ID FROM GEO_GTO_KARTE K JOIN GEO_POSITION P ON P.ID = K.ID_GEO_POSITION").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub FreeObjectType_TableRenamed_ItsObjectsListedUnderTheNewName()
        HochstandType()
        InDialog(Of CalneRio.F_A_GEO_TYP_OBJECT)(Sub(f) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, "OBJEKTTYPEN", 1, False),
                                                Sub(d)
                                                    LogistikJobsTests.Click(d, "bbiBearbeiten")
                                                    ' The physical name is typed as KANZEL; the
                                                    ' assertion below expects it stored as GTO_KANZEL.
                                                    LogistikJobsTests.M(d, "uctTableNamePhysical").Value = "KANZEL"
                                                    LogistikJobsTests.Click(d, "bbiSpeichern")
                                                End Sub)
        Dim shown = Messages()
        ' Saving the rename must show no message at all.
        Assert.True(shown = "", shown)
        Assert.Equal("GTO_KANZEL", DorlaVex.C_Data.Table("SELECT TABLE_NAME_PHYSICAL FROM GEO_TYP_OBJECT_TABLE").Rows(0)(0).ToString)
        Dim listed As New List(Of String)
        InMain(Sub(f)
                   ImportJobsTests.FocusNode(f, "FREIOBJEKTE_GTO_KANZEL")
                   ' The renamed table's node must list object 1's HOEHE, so the existing data
                   ' moved with the name.
                   listed = ImportJobsTests.Listed(f, "HOEHE")
               End Sub)
        Assert.Equal({"4"}, listed)
    End Sub

End Class
