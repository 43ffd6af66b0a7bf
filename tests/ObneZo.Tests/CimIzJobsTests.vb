Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Rail consignment notes (CIM), evaluation centres, cockpit, contracts' sync, opened as the main window opens
''' them on rows the tests make, behind the licence check.
''' </summary>
Public Class CimIzJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("cim-iz-")
    End Sub

    ''' <summary>In the main window: pStep; what it throws fails the test.</summary>
    Private Sub InMain(ByVal pStep As Action(Of Global.ObneZo.F_Main_Ribb))
        Dim failures = InMainWindow(Function(f)
                                        pStep(f)
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
    End Sub

    ''' <summary>A waggon type (a transport group that is no lorry) for the note's required waggon.</summary>
    Private Shared Sub Waggon()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_TRANSPORTMITTEL_GR (KURZ, LANG, IST_LKW) VALUES (N'Bahn', N'Bahnwaggon', 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_TRANSPORTMITTEL (KURZ, LANG, ID_T_TRANSPORTMITTEL_GR, LDNR, UNZULASSIG) VALUES (N'Eanos', N'Eanos', 1, 1, 0)")
    End Sub

    ''' <summary>F_CIM as the CIM node's Neu opens it, its header filled (pWaggon False: its waggon type left empty), saved; the messages it showed.</summary>
    Private Function NewCim(ByVal f As Global.ObneZo.F_Main_Ribb, ByVal pWaggon As Boolean) As String
        Global.ObneZo.C_Main_TreeView.tsb_Neu(f, "CIM", 0)
        Dim c = Application.OpenForms.OfType(Of Global.ObneZo.F_CIM).Single()
        LogistikJobsTests.M(c, "uctTransportmittelNr").Value = "31 80 4721 001-2"
        If pWaggon Then
            LogistikJobsTests.M(c, "uchTransportmittel").ValueID = "1"
            LogistikJobsTests.M(c, "uchTransportmittel").Value = "Eanos"
        End If
        LogistikJobsTests.M(c, "ucdAusstellungsdatum").Value = New Date(2026, 3, 2)
        LogistikJobsTests.M(c, "uctVersandNr").Value = "V-77"
        LogistikJobsTests.Click(c, "bbiSpeichern")
        c.Dispose()
        Return Messages()
    End Function

    <Fact>
    Public Sub Cim_New_SavedListedChanged()
        Waggon()
        InMain(Sub(f)
                   Assert.Equal("", NewCim(f, True))
                   ImportJobsTests.FocusNode(f, "CIM")
                   Assert.Equal({"1"}, ImportJobsTests.Listed(f, "ID"))
                   ' Bearbeiten on the listed note: it opens read-only, its Bearbeiten lets it be changed.
                   Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, "CIM", 1, False)
                   Dim c = Application.OpenForms.OfType(Of Global.ObneZo.F_CIM).Single()
                   Assert.Equal("V-77", LogistikJobsTests.M(c, "uctVersandNr").Value)
                   ' The release for reconciliation is offered only where its option is on (here off).
                   Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, CType(LogistikJobsTests.M(c, "bcifreigabeFurAbgleich"), DevExpress.XtraBars.BarItem).Visibility)
                   LogistikJobsTests.Click(c, "bbiBearbeiten")
                   LogistikJobsTests.M(c, "uctVersandNr").Value = "V-78"
                   LogistikJobsTests.Click(c, "bbiSpeichern")
                   Assert.Equal("", Messages())
                   c.Close()
               End Sub)
        Dim r = DorlaVex.C_Data.Table("SELECT VERSAND_NR, TRANSPORTMITTEL_NR, ID_T_TRANSPORTMITTEL, DATUM_AUSSTELLUNG FROM CIM_KOPF").Rows.Cast(Of DataRow).Single()
        Assert.Equal("V-78", r("VERSAND_NR").ToString)
        Assert.Equal("31 80 4721 001-2", r("TRANSPORTMITTEL_NR").ToString)
        Assert.Equal(1, CInt(r("ID_T_TRANSPORTMITTEL")))
        Assert.Equal(New Date(2026, 3, 2), CDate(r("DATUM_AUSSTELLUNG")))
    End Sub

    <Fact>
    Public Sub Cim_Copied_GetsTheNextNumber_AndTheSourcesFields()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CIM_KOPF (NUMMER, ID_ACL, VERSAND_NR) VALUES (N'CIM-007', 1, N'V-77')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CIM_KOPF_FREE (ID_CIM_KOPF) VALUES (1)")
        Dim id = Global.ObneZo.C_CIM.Copy(Nothing, 1)
        Dim r = DorlaVex.C_Data.Table("SELECT NUMMER, VERSAND_NR FROM CIM_KOPF WHERE ID = " & id).Rows(0)
        Assert.Equal("CIM-008|V-77", r("NUMMER").ToString & "|" & r("VERSAND_NR").ToString)
    End Sub

    <Fact>
    Public Sub Cim_WithoutItsWaggonType_IsRefused()
        Waggon()
        Dim shown As String = ""
        InMain(Sub(f) shown = NewCim(f, False))
        Assert.Contains("FE-GL-49", shown)
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT COUNT(*) FROM CIM_KOPF").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Cim_Reconciled_WithTheTimberEntries()
        ' A released note and a felling's two timber entries not reconciled yet.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CIM_KOPF (NUMMER, ID_ACL, DATUM_FREIGABE) VALUES (N'CIM-1', 1, GETDATE())")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME, ID_ACL, DATUM_HAB) VALUES (N'Schlag Nord', 1, GETDATE())")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB (ID_HAB_KOPF, KUBATUR) VALUES (1, 12.5), (1, 7.5)")
        InMain(Sub(f)
                   ImportJobsTests.FocusNode(f, "CIM")
                   LogistikJobsTests.Click(f, "bbiCIMAbgleich")
                   Dim a = Application.OpenForms.OfType(Of Global.ObneZo.F_CIM_Abgleich).Single()
                   ' The felling picked for the note in the selection list, then reconciled.
                   PickFirstLine(a)
                   LogistikJobsTests.Click(a, "bbiAbgleich")
                   a.Close()
                   Assert.Equal("", Messages()) ' (read before the main window's closing asks its question)
               End Sub)
        Assert.Equal({"1", "1"}, DorlaVex.C_Data.Table("SELECT ID_CIM_KOPF FROM HAB").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Sub

    <Fact>
    Public Sub Cim_Reconciled_WithDeliveryNoteLines()
        LanviVo.C_Optionen.SetNumber("CIM_AUTO_ABGLEICH", 1) ' a picked line is ticked for reconciliation at once
        InLineReconciliation(Sub(a)
                             End Sub)
    End Sub

    ''' <summary>A released note and a delivery note's line not reconciled yet, in the reconciliation with delivery notes as
    ''' the CIM node opens it: the line picked for the note in the selection list, pSteps, then reconciled.</summary>
    Private Sub InLineReconciliation(ByVal pSteps As Action(Of Global.ObneZo.F_CIM_AbgleichLfs))
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CIM_KOPF (NUMMER, ID_ACL, DATUM_FREIGABE) VALUES (N'CIM-1', 1, GETDATE())")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN (NUMMER) VALUES (N'LS-1')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN_DETAIL (ID_LIEFERSCHEIN, MENGE) VALUES (1, 24)")
        InMain(Sub(f)
                   ImportJobsTests.FocusNode(f, "CIM")
                   LogistikJobsTests.Click(f, "bbiCIMAbgleichLfs")
                   Dim a = Application.OpenForms.OfType(Of Global.ObneZo.F_CIM_AbgleichLfs).Single()
                   PickFirstLine(a)
                   pSteps(a)
                   LogistikJobsTests.Click(a, "bbiAbgleich")
                   a.Close()
               End Sub)
        Assert.Equal("1", DorlaVex.C_Data.Table("SELECT ID_CIM_KOPF FROM LIEFERSCHEIN_DETAIL").Rows(0)(0).ToString)
    End Sub

    ''' <summary>A timer (started by the caller) that picks the first row of the selection list once it is shown.</summary>
    Friend Shared Function FirstRowPicker() As Timer
        Dim pick As New Timer With {.Interval = 300}
        AddHandler pick.Tick, Sub()
                                  Dim h = Application.OpenForms.OfType(Of CalneRio.F_GridHelp).FirstOrDefault
                                  If h Is Nothing OrElse Not h.Visible Then Exit Sub
                                  pick.Stop()
                                  h.Controls.OfType(Of DataGridView).Single.Rows(0).Selected = True
                                  h.DialogResult = DialogResult.OK
                              End Sub
        Return pick
    End Function

    ''' <summary>Auswahl of a reconciliation window: the first entry of the selection list picked for the focused note.</summary>
    Private Shared Sub PickFirstLine(ByVal a As Form)
        FirstRowPicker().Start()
        LogistikJobsTests.Click(a, "bbiAswahlData")
    End Sub

    <Fact>
    Public Sub Cim_Reconciled_WithALineTickedInTheNotesDetailRows()
        InLineReconciliation(Sub(a)
                                 ' Picked, not ticked yet: the note's detail rows stay closed till its expand button (the row's left) is clicked.
                                 Dim gv = CType(LogistikJobsTests.M(a, "gvCIM"), DevExpress.XtraGrid.Views.Grid.GridView)
                                 Assert.Null(gv.GetDetailView(0, 0))
                                 MainWindowTest.ClickRow(gv.GridControl, 0)
                                 Dim d = CType(gv.GetDetailView(0, 0), DevExpress.XtraGrid.Views.Grid.GridView)
                                 Assert.Equal(1, d.RowCount)
                                 ' The line's cell clicked and its tick button (+) pressed.
                                 LogistikJobsTests.ClickCell(d, 0, "ID_CIM_KOPF")
                                 Dim plus = CType(d.ActiveEditor, Control).Controls.OfType(Of Label).Single(Function(b) b.Text = "+")
                                 GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(plus, {EventArgs.Empty})
                                 Assert.True(CBool(d.GetRowCellValue(0, "AUSWAHL")))
                             End Sub)
    End Sub

    <Fact>
    Public Sub Cockpit_ShowsItsTilesWithTheirGridAndChart()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'HUBER', N'Huber', N'Freiburg'), (N'MAIER', N'Maier', N'Basel')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_COCKPIT (NODE_NAME, NODE_TAG, LDNR, FUR_COCKPIT, TYPE, COMMAND) VALUES " &
                                   "(N'Adressen', N'ADRESSEN', 1, 1, N'TABLE', N'SELECT ID, KURZ, ORT FROM ADR'), " &
                                   "(N'Orte', N'ORTE', 2, 1, N'CHART_BAR', N'SELECT ORT, COUNT(*) AS ANZAHL FROM ADR GROUP BY ORT')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'GR_COCKPIT', 1, 0)") ' the user's cockpit opened
        InMain(Sub(f)
                   ' The cockpit, then the address list, then the cockpit again (made anew on its shown page).
                   For Each node In {"COCKPIT", "ADR_ALL", "COCKPIT"}
                       ImportJobsTests.FocusNode(f, node)
                   Next
                   Dim all As Func(Of Control, IEnumerable(Of Control)) = Function(c) c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(all(x)))
                   ' The tiles shown in the cockpit (its documents' controls, laid out after the cockpit was made).
                   Dim tiles = all(all(f).OfType(Of Global.ObneZo.ucCockpit).Single).OfType(Of Global.ObneZo.CockpitModule).Where(Function(t) t.Visible).ToList
                   Dim grid = tiles.OfType(Of Global.ObneZo.ucCockpitGrid).Single
                   Assert.Equal({"HUBER", "MAIER"}, CType(LogistikJobsTests.M(grid, "gcData").DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("KURZ").ToString))
                   Dim chart = tiles.OfType(Of Global.ObneZo.ucCockpitChart).Single
                   Dim bars = CType(LogistikJobsTests.M(chart, "ccData"), DevExpress.XtraCharts.ChartControl).Series(0).Points
                   Assert.Equal(2, bars.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub CareContracts_ExportedToTheSetFolder_AndImportedFromTheSetFolder_AsANewContract()
        Dim export As String = IO.Path.Combine(_dir, "wpv-export"), import As String = IO.Path.Combine(_dir, "wpv-import")
        IO.Directory.CreateDirectory(export)
        IO.Directory.CreateDirectory(import)
        LanviVo.C_Optionen.SetText("WPV_EXPORT_XML", export) ' the settings' folders of care contracts,
        LanviVo.C_Optionen.SetText("WPV_IMPORT_XML", import)
        LanviVo.C_Optionen.SetText("EXP_IMP_WPV", "1") ' exchanged by hand
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WPV_KOPF (NUMMER, BEMERKUNG, ID_ACL) VALUES (N'WPV-1', N'Pflege Nord', 1)")
        ' As the login sets them on an installation with a master password (the settings' mail passwords).
        LanviVo.C_SharedData.DPAPIEnabled = True
        LanviVo.C_SharedData.DPAPIMasterPassword = "master-" & Guid.NewGuid().ToString("N")
        ' The settings opened from their node; its export, then (the other installation's file back) its import.
        Dim onSettings As Action(Of Global.ObneZo.F_Einstellungen) = Nothing
        Dim user As New Timer With {.Interval = 300}
        AddHandler user.Tick, Sub()
                                  Dim s = Application.OpenForms.OfType(Of Global.ObneZo.F_Einstellungen).FirstOrDefault(Function(x) x.Visible)
                                  If s Is Nothing Then Exit Sub
                                  user.Stop()
                                  Try
                                      onSettings(s)
                                  Finally
                                      s.Close()
                                  End Try
                              End Sub
        ' A button of the settings, clicked on its page as the user opens it (its tab pages chosen).
        Dim press = Sub(s As Form, n As String)
                        Dim b = CType(LogistikJobsTests.M(s, n), Button)
                        Dim c As Control = b
                        Do While c IsNot Nothing
                            If TypeOf c Is DevExpress.XtraTab.XtraTabPage Then CType(c.Parent, DevExpress.XtraTab.XtraTabControl).SelectedTabPage = CType(c, DevExpress.XtraTab.XtraTabPage)
                            c = c.Parent
                        Loop
                        Application.DoEvents()
                        b.PerformClick()
                    End Sub
        onSettings = Sub(s) press(s, "sbWPVExport")
        InMain(Sub(f)
                   user.Start()
                   Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(f, "GLOB_EINSTEL", False)
               End Sub)
        Dim exported = IO.Directory.GetFiles(export).Single
        Assert.Equal(Today.ToString("dd.MM.yyyy"), LanviVo.C_Optionen.GetText("LAST_WPV_EXPORT"))
        ' The other installation, which holds no contract of that ID, reads the file in.
        DorlaVex.C_Data.ExecuteSQL("DELETE FROM WPV_KOPF")
        IO.File.Copy(exported, IO.Path.Combine(import, IO.Path.GetFileName(exported)))
        onSettings = Sub(s) press(s, "sbWPVImport")
        InMain(Sub(f)
                   user.Start()
                   Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(f, "GLOB_EINSTEL", False)
               End Sub)
        LanviVo.C_SharedData.DPAPIEnabled = False
        Assert.Equal("WPV-1|Pflege Nord", String.Join("|", DorlaVex.C_Data.Table("SELECT NUMMER, BEMERKUNG FROM WPV_KOPF").Rows.Cast(Of DataRow).Single().ItemArray))
        Assert.True(IO.File.Exists(IO.Path.Combine(import, "Done", IO.Path.GetFileName(exported))))
    End Sub

    <Fact>
    Public Sub LogisticsMap_MarksTheListedNoticesAtTheirPositions()
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the maps' entry assembly
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (GEO) VALUES ('SRID=4326;POINT (7.85 47.99)')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG (NUMMER, IST_VORLAGE, ID_GEO_POSITION) VALUES (N'BM-001', 0, 1), (N'BM-002', 0, NULL)")
        InMain(Sub(f)
                   ImportJobsTests.FocusNode(f, "BER_MEL")
                   LogistikJobsTests.Click(f, "bbiMap")
                   Dim m = Application.OpenForms.OfType(Of CalneRio.F_GMapGridView).Single
                   Dim poi = CType(LogistikJobsTests.M(m, "olPOI"), GMap.NET.WindowsForms.GMapOverlay)
                   Dim marker = poi.Markers.Single
                   Assert.Equal(47.99, marker.Position.Lat, 6)
                   Assert.Equal(7.85, marker.Position.Lng, 6)
                   m.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AppConfiguration_ItsModelShowsItsSwitchesAndFields()
        ' A configuration model of the app: new transport orders allowed, the order's number the first detail field.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, RELATION, MODEL) VALUES (N'Fahrer', N'BRIRIVO_APP_CONFIG', N'')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO JALVEVIA_APP_KONFIG_KOPF (ID_MODELS, TO_NEU, TO_EDIT) VALUES (1, 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_JALVEVIA_FELDER (FELD_NAME, LANG, TYP) VALUES (N'NUMMER', N'Auftragsnummer', N'TO')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO JALVEVIA_APP_KONFIG (ID_JALVEVIA_APP_KONFIG_KOPF, ID_T_JALVEVIA_FELDER, ROWNUMBER_DETAIL) VALUES (1, 1, 1)")
        InMain(Sub(f)
                   Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(f, "BRIRIVO_APP_CONFIG", False)
                   Dim c = Application.OpenForms.OfType(Of Global.ObneZo.F_Bririvo_AppConfig).Single
                   Assert.False(LogistikJobsTests.M(c, "uccToNew").ValueChecked) ' no model chosen yet: the defaults
                   Dim models = CType(LogistikJobsTests.M(c, "bsiModelle"), DevExpress.XtraBars.BarSubItem)
                   models.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Single(Function(l) l.Item.Caption = "Fahrer").Item.PerformClick()
                   Assert.True(LogistikJobsTests.M(c, "uccToNew").ValueChecked)
                   Assert.False(LogistikJobsTests.M(c, "uccToEdit").ValueChecked)
                   Dim fields = CType(LogistikJobsTests.M(LogistikJobsTests.M(c, "ucTODetail"), "gcField").DataSource, DataTable)
                   Assert.Equal({"Auftragsnummer"}, fields.Rows.Cast(Of DataRow).Select(Function(r) r("BEZEICHNUNG").ToString))
                   c.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub EvaluationCentres_EachTypeCountsTheRecordsMadeForIt()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'HUBER', N'Huber', N'Freiburg'), (N'MAIER', N'Maier', N'Basel')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Schlag 1', 1), (N'Schlag 2', 1), (N'Schlag 3', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ZEIT_ERFASSUNG (ID_ACL, DATUM_BUCHUNG, MENGE) VALUES (1, '2026-03-02', 8)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO KLR (ID_ACL, BELEGENUMMER, DATUM_BUCHUNG, KOSTEN) VALUES (1, N'K-1', '2026-03-02', 100), (1, N'K-2', '2026-03-03', 50)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, RE_NUMMER) VALUES (1, N'R-1')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BELEGE_KOPF (NUMMER, ID_ACL) VALUES (N'B-1', 1), (N'B-2', 1)")
        Dim counted As New List(Of String)
        InMain(Sub(f)
                   For Each t In {"AIZ", "HIZ", "ZIZ", "KIZ", "VIZ", "BIZ"}
                       ' The centre opened from its node; its tree's first group (the organisation) chosen.
                       Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(f, t, False)
                       Dim c = Application.OpenForms.OfType(Of Global.ObneZo.F_IZ_Ribb).Single
                       Dim tl = CType(LogistikJobsTests.M(c, "tlIZ"), DevExpress.XtraTreeList.TreeList)
                       tl.FocusedNode = tl.Nodes(0).Nodes(0)
                       Application.DoEvents()
                       counted.Add(t & "=" & CType(LogistikJobsTests.M(c, "gvIZ"), DevExpress.XtraGrid.Views.Grid.GridView).DataRowCount)
                       If t = "HIZ" Then Assert.Contains("<B>3</B>", CStr(LogistikJobsTests.M(c, "bsiAnzahl").Caption)) ' the fellings' count in the status bar
                       c.Close()
                   Next
               End Sub)
        Assert.Equal({"AIZ=2", "HIZ=3", "ZIZ=1", "KIZ=2", "VIZ=1", "BIZ=2"}, counted)
    End Sub

End Class
