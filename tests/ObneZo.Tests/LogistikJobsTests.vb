' Opens the logistics record forms the way the main window's tree nodes and actions open them, on
' rows each test inserts, and checks what is saved, numbered, printed, locked or deleted. The
' constructor points both data libraries at the test connection, sets user 1 and organisation 1,
' and writes an empty ini file in the test directory; Dispose restores the ini path from before.
' InMain is the core: a ribbon form is shown modally, the start action runs once it is shown, and
' a timer polls for the opened form of type T, runs the step on it, closes both windows and hands
' a failure back after ShowDialog. M and Click reach non-public controls and ribbon items by
' reflection.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Logistics: the records' forms opened as the main window's nodes open them (C_Main_TreeView), on rows the
''' tests make, on a fresh stand-in database.
''' </summary>
Public Class LogistikJobsTests
    Inherits FreshDatabaseTest

    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    ''' <summary>The forms' map names the entry assembly: ZenroRaTests gives the runner's domain one.</summary>
    Shared Sub New()
        ' RunClassConstructor runs ZenroRaTests' shared constructor at most once per application
        ' domain, even if another test class has triggered it already.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle)
    End Sub

    Public Sub New()
        MyBase.New("logistik-jobs-")
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        SoltaRo.C_LogistikDLL.SetConnectionString = _connStr
        WfpLocCore.C_Loc.SetLanguage("DE")
        ' User 1 and organisation 1 are the IDs the tests' rows refer to, for example
        ' ID_USERS_FREIGABE 1 and TSP_USERS_ACL (1, 2).
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        LanviVo.C_SharedData.IniFilePath = Path.Combine(_dir, "ObneZo_ini.xml")
        ' An appSettings section with no entries is written before the file is opened, so the
        ' settings load from a file that exists but holds nothing.
        File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
        LanreTo.C_AppSettings.LoadSettings(False)
    End Sub

    Public Overrides Sub Dispose()
        ' The path is restored before the base disposes, while the test's state still exists.
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Looks for a property first, then a field; public and non-public instance members both count.
    ''' WithEvents controls in Visual Basic are compiled as properties over a hidden backing field,
    ''' which is why the property lookup comes first. An unknown name leaves GetField with Nothing,
    ''' and the call on it throws a NullReferenceException.
    ''' </summary>
    Friend Shared Function M(o As Object, n As String) As Object
        Dim ty = o.GetType()
        Dim p = ty.GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If p IsNot Nothing Then Return p.GetValue(o)
        Return ty.GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(o)
    End Function

    Friend Shared Sub Click(o As Object, n As String)
        ' PerformClick runs the item's handlers before it returns. A modal dialog they open
        ' therefore blocks here, which is why every dialog handler is set up before its click.
        CType(M(o, n), DevExpress.XtraBars.BarItem).PerformClick()
    End Sub

    ''' <summary>A click on the cell of the grid view's row and field: it opens the column's editor, or ticks a check cell.</summary>
    Friend Shared Sub ClickCell(gv As DevExpress.XtraGrid.Views.Grid.GridView, row As Integer, field As String)
        ' The row and column must be focused before ShowEditor, which opens the editor of the
        ' focused cell.
        gv.FocusedRowHandle = row
        gv.FocusedColumn = gv.Columns.ColumnByFieldName(field)
        gv.ShowEditor()
    End Sub

    ''' <summary>Text typed into a cell as a user does: the cell clicked, the text typed into its editor, the cell left.</summary>
    Friend Shared Sub TypeInCell(gv As DevExpress.XtraGrid.Views.Grid.GridView, row As Integer, field As String, text As String)
        ClickCell(gv, row, field)
        ' ActiveEditor exists only while the editor opened by ClickCell is open. CloseEditor then
        ' posts the typed text to the cell.
        gv.ActiveEditor.Text = text
        gv.CloseEditor()
    End Sub

    ''' <summary>The main window's Neu (pId 0) or Bearbeiten on pNode; pStep runs on the opened form of type T once it is shown.</summary>
    Private Sub InNode(Of T As Form)(ByVal pNode As String, ByVal pId As Integer, ByVal pStep As Action(Of T))
        ' pId 0 always goes to tsb_Neu, so a record whose ID is 0 cannot be opened for editing
        ' this way.
        InMain(Of T)(Sub(main)
                         If pId = 0 Then
                             Global.ObneZo.C_Main_TreeView.tsb_Neu(main, pNode, 0)
                         Else
                             Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, pNode, pId, False)
                         End If
                     End Sub, pStep)
    End Sub

    '''<summary>pStart opens the form from the main window; pStep runs on the opened form of type T once it is shown.</summary>
    Private Sub InMain(Of T As Form)(ByVal pStart As Action(Of Form), ByVal pStep As Action(Of T))
        ' Written either by the timer's step or by the start action. It is thrown only after
        ' ShowDialog has returned, so the exception reaches the test instead of escaping from a
        ' WinForms event.
        Dim failure As Exception = Nothing
        ' A bare ribbon form acts as the window the start action opens forms from. Showing it
        ' modally gives a message loop in which the timer ticks.
        Dim main As New DevExpress.XtraBars.Ribbon.RibbonForm()
        ' The WinForms timer ticks on the UI thread, every 200 ms while the modal loop runs.
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                ' Only a visible form of type T counts. While none is found, the
                                ' tick simply waits for the next one.
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                If f Is Nothing OrElse Not f.Visible Then Exit Sub
                                ' Stopped before the step runs. Steps open nested dialogs and
                                ' previews that pump messages, and a running timer would enter
                                ' this handler again.
                                tm.Stop()
                                Try
                                    pStep(f)
                                    ' Closes the form unless the step already closed or disposed
                                    ' it. A form still visible afterwards counts as a failure.
                                    If Not f.IsDisposed Then f.Close()
                                    If f.Visible Then Throw New Exception("the form stayed open")
                                Catch ex As Exception
                                    failure = ex
                                    ' After a failure the form is disposed rather than closed, so
                                    ' no close handling can keep it on screen.
                                    f.Dispose()
                                End Try
                                main.Close()
                            End Sub
        AddHandler main.Shown, Sub() main.BeginInvoke(New Action(
            Sub()
                Try
                    tm.Start()
                    pStart(main)
                Catch ex As Exception
                    failure = ex
                    main.Close()
                End Try
            End Sub))
        main.ShowDialog()
        tm.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
    End Sub

    ''' <summary>A number format for pModul's records; the number field is locked to the generated number.</summary>
    Private Shared Sub NumberFormat(ByVal pModul As String, ByVal pFormat As String)
        ' The format is non-manual and the default. No earlier numbers exist in a test's database,
        ' so the first generated number ends in 001.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_NR (MODUL, FORMATNR, MANUELL, STANDART) VALUES (@M, @F, 0, 1)",
                                   {DorlaVex.C_Data.ParBindNVarCh("M", 50, pModul), DorlaVex.C_Data.ParBindNVarCh("F", 100, pFormat)})
    End Sub

    ''' <summary>
    ''' Worked case: ACL-XXX with branch name Xanten gives "Xanten" + "-" + "001". The X inside the
    ''' name is not taken as part of the counter.
    ''' </summary>
    <Fact>
    Public Sub NumberFormat_WithTheBranch_KeepsTheBranchNameWhole()
        ' A branch name with an X in it: the counter goes into the format's run of X, after the name.
        NumberFormat("LIEFERSCHEIN", "ACL-XXX")
        DorlaVex.C_Data.ExecuteSQL("UPDATE ACL SET VERM_BEZEICH = N'Xanten' WHERE ID = 1")
        Dim uc As New ObraBex.ucText
        Dim gen As New Global.ObneZo.C_GenNr("LIEFERSCHEIN")
        ' Writes the generated number into the ucText's Value. The 0 is passed through unchanged.
        gen.gen(uc, 0)
        Assert.Equal("Xanten-001", uc.Value)
    End Sub

    <Fact>
    Public Sub WoodReadyNotice_New_SavedWithItsNumber_ThenChanged()
        NumberFormat("LOGBER", "BM-XXX")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        ' ID 0 opens an empty form for a new record.
        InNode(Of Global.ObneZo.F_BRIRIVO_BM)("BER_MEL", 0,
            Sub(f)
                Dim uc = M(f, "ucControlsBM")
                M(uc, "uctNummerExtern").Value = "EXT-7"
                M(uc, "ucnGesamtMenge").Value = "120"
                ' Lookup fields get both the row ID, which is stored, and the shown text. ID 1 is
                ' the fm row inserted above.
                M(uc, "uchME").ValueID = "1"
                M(uc, "uchME").Value = "fm"
                Click(f, "bbiSpeichern")
            End Sub)
        ' Single fails unless exactly one notice was saved.
        Dim r = DorlaVex.C_Data.Table("SELECT ID, NUMMER, NUMMER_EXTERN, MENGE_GESAMT FROM BEREITSMELDUNG").Rows.Cast(Of DataRow).Single()
        Assert.Equal("BM-001", r("NUMMER").ToString)
        Assert.Equal("EXT-7", r("NUMMER_EXTERN").ToString)
        Assert.Equal(120D, CDec(r("MENGE_GESAMT")))
        ' Its exchange record (a new notice: state 10) is written and linked back to it.
        Assert.Equal("10", DorlaVex.C_Data.Table("SELECT N.StatusID FROM JALVEVIA_FILE F INNER JOIN JALVEVIA_SUPPLY_INFORMATION_NOTE N ON N.ID_JALVEVIA_FILE = F.ID WHERE F.ID_BEREITSMELDUNG = " & r("ID").ToString).Rows(0)(0).ToString)
        InNode(Of Global.ObneZo.F_BRIRIVO_BM)("BER_MEL", CInt(r("ID")),
            Sub(f)
                ' The saved record opens read-only, so Bearbeiten is needed before the field can
                ' change.
                Click(f, "bbiBearbeiten")
                M(M(f, "ucControlsBM"), "uctNummerExtern").Value = "EXT-8"
                Click(f, "bbiSpeichern")
            End Sub)
        Assert.Equal("EXT-8", DorlaVex.C_Data.Table("SELECT NUMMER_EXTERN FROM BEREITSMELDUNG").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub WoodReadyNotice_EditedOnTheHeader_OffersSaveAndCancel()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG (NUMMER, MENGE_GESAMT, IST_VORLAGE, GUID) VALUES (N'BM-001', 50, 0, N'SIN-1')")
        Dim shown As String = ""
        InNode(Of Global.ObneZo.F_BRIRIVO_BM)("BER_MEL", 1,
            Sub(f)
                Click(f, "bbiBearbeiten")
                ' Each item's Visibility enum as text, joined in the order the names are listed.
                shown = String.Join("|", {"bbiSpeichern", "bbiSpeichernClose", "bbiAbbrechen"}.Select(Function(n) CType(M(f, n), DevExpress.XtraBars.BarItem).Visibility.ToString))
                ' Cancelled, so the edit leaves the record unchanged.
                Click(f, "bbiAbbrechen")
            End Sub)
        Assert.Equal("Always|Always|Always", shown)
    End Sub

    <Fact>
    Public Sub WoodReadyNotice_HeaderAndPicturesTabs_OfferTheirOwnSpecialActions()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG (NUMMER, MENGE_GESAMT, IST_VORLAGE, GUID) VALUES (N'BM-001', 50, 0, N'SIN-1')")
        ' Only bbiBildExport belongs to the pictures tab. Every other item belongs to the header.
        Dim items = {"bbiSenden", "bbiStorno", "bbiCreateVorlage", "bciFreigaben", "bbiTransportauftrag", "bbiBildExport"}
        Dim onHeader As String = "", onPictures As String = ""
        InNode(Of Global.ObneZo.F_BRIRIVO_BM)("BER_MEL", 1,
            Sub(f)
                onHeader = String.Join("|", items.Select(Function(n) CType(M(f, n), DevExpress.XtraBars.BarItem).Visibility.ToString))
                ' Switching the tab page is what swaps which items are shown.
                CType(M(f, "xtcTransAuft"), DevExpress.XtraTab.XtraTabControl).SelectedTabPage = CType(M(f, "xtpBilder"), DevExpress.XtraTab.XtraTabPage)
                onPictures = String.Join("|", items.Select(Function(n) CType(M(f, n), DevExpress.XtraBars.BarItem).Visibility.ToString))
            End Sub)
        ' Expected: on the header every item except bbiBildExport is shown; on the pictures tab
        ' only bbiBildExport is.
        Assert.Equal("Always|Always|Always|Always|Always|Never", onHeader)
        Assert.Equal("Never|Never|Never|Never|Never|Always", onPictures)
    End Sub

    <Fact>
    Public Sub WoodReadyNoticeTemplate_Saved_ThenANoticeMadeFromIt()
        NumberFormat("LOGBER", "BM-XXX")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        ' The template form has its own node. Its number is typed in, not generated.
        InNode(Of Global.ObneZo.F_BRIRIVO_BM_Vorlage)("BER_MEL_VORLAGE", 0,
            Sub(f)
                Dim uc = M(f, "ucControlsBM")
                M(uc, "uctNummer").Value = "Vorlage Nord"
                M(uc, "ucnGesamtMenge").Value = "80"
                M(uc, "uchME").ValueID = "1"
                M(uc, "uchME").Value = "fm"
                M(M(f, "ucControlsFrei"), "uctFreiText1").Value = "Halde 3"
                Click(f, "bbiSpeichern")
            End Sub)
        ' The template is found by its typed name, since it has no generated number.
        Dim t = DorlaVex.C_Data.Table("SELECT ID, IST_VORLAGE FROM BEREITSMELDUNG WHERE NUMMER = N'Vorlage Nord'").Rows(0)
        Assert.True(CBool(t("IST_VORLAGE")))
        ' The main window's "new from template" on the template node.
        Dim id = Global.ObneZo.C_BririvoBereitstellung.CreateBereitsMeldungFromVorlage(CInt(t("ID")))
        ' LEFT JOIN keeps the notice even when it has no free-text row. FREITEXT1 then reads as
        ' empty instead of the row disappearing.
        Dim r = DorlaVex.C_Data.Table("SELECT BM.NUMMER, BM.IST_VORLAGE, BM.MENGE_GESAMT, BM.ID_T_ME, F.FREITEXT1 FROM BEREITSMELDUNG BM LEFT JOIN BEREITSMELDUNG_FREE F ON F.ID_BEREITSMELDUNG = BM.ID WHERE BM.ID = " & id).Rows(0)
        ' The new notice gets the first generated number, while quantity, unit and free text come
        ' from the template.
        Assert.Equal("BM-001", r("NUMMER").ToString)
        Assert.False(CBool(r("IST_VORLAGE")))
        Assert.Equal(80D, CDec(r("MENGE_GESAMT")))
        Assert.Equal(1, CInt(r("ID_T_ME")))
        Assert.Equal("Halde 3", r("FREITEXT1").ToString)
    End Sub

    <Fact>
    Public Sub WoodReadyNotice_CopiedTwice_AsTheMainWindowsCopyAsksHowOften()
        NumberFormat("LOGBER", "BM-XXX")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG (NUMMER, MENGE_GESAMT, IST_VORLAGE, GUID) VALUES (N'BM-001', 50, 0, N'SIN-1')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG_FREE (ID_BEREITSMELDUNG, FREITEXT1) VALUES (1, N'Halde 3')")
        ' The count asked for: 2.
        Dim tm As New Timer With {.Interval = 200}
        ' Answers the count prompt once it appears: the input form's EDITCONTROL, searched for
        ' among all nested controls, is set to 2 and confirmed.
        AddHandler tm.Tick, Sub()
                                Dim box = Application.OpenForms.OfType(Of DevExpress.XtraEditors.XtraInputBoxForm)().FirstOrDefault()
                                If box Is Nothing Then Exit Sub
                                tm.Stop()
                                box.Controls.Find("EDITCONTROL", True).OfType(Of DevExpress.XtraEditors.BaseEdit)().Single().EditValue = 2
                                box.DialogResult = DialogResult.OK
                            End Sub
        tm.Start()
        ' Returns the number of copies made. A fresh ribbon form serves as the owner of the
        ' prompt.
        Assert.Equal(2, Global.ObneZo.C_BririvoBereitstellung.CopyBereitstellung(New DevExpress.XtraBars.Ribbon.RibbonForm(), "1"))
        tm.Dispose()
        ' ID > 1 leaves out the original, so only the copies are checked.
        Dim t = DorlaVex.C_Data.Table("SELECT BM.NUMMER, BM.MENGE_GESAMT, BM.GUID, F.FREITEXT1 FROM BEREITSMELDUNG BM LEFT JOIN BEREITSMELDUNG_FREE F ON F.ID_BEREITSMELDUNG = BM.ID WHERE BM.ID > 1 ORDER BY BM.ID")
        ' The copies' numbers continue after the existing BM-001.
        Assert.Equal({"BM-002", "BM-003"}, t.Rows.Cast(Of DataRow).Select(Function(r) r("NUMMER").ToString).ToArray())
        For Each r As DataRow In t.Rows
            Assert.Equal(50D, CDec(r("MENGE_GESAMT")))
            Assert.Equal("Halde 3", r("FREITEXT1").ToString)
        Next
        ' Each copy gets a GUID of its own, different from the other copy's.
        Assert.NotEqual(t.Rows(0)("GUID").ToString, t.Rows(1)("GUID").ToString)
    End Sub

    <Fact>
    Public Sub WoodReadyNotices_ReleasedThenClosed_AsTheMainWindowsActionsDo()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG (NUMMER, MENGE_GESAMT, MENGE_FREIG_ABFRACHT, IST_VORLAGE) VALUES (N'BM-001', 50, NULL, 0), (N'BM-002', 70, 20, 0), (N'BM-003', 90, NULL, 0)")
        ' Worked case: notices 1 and 2 are released. Notice 1 had no freight quantity and gets its
        ' whole 50; notice 2 keeps its 20. Notice 3 stays untouched, and only notice 2 is closed.
        ' The IDs are passed as a comma-separated string.
        Assert.True(Global.ObneZo.C_BririvoBereitstellung.SetFreigabe("1,2"))
        ' The release logs the info message IN-G1-04, and the call still returns True.
        Assert.Contains("IN-G1-04", Messages())
        Assert.True(Global.ObneZo.C_BririvoBereitstellung.SetAbgeschlossen("2"))
        Dim t = DorlaVex.C_Data.Table("SELECT ID_USERS_FREIGABE, DATUM_FREIGABE, MENGE_FREIG_ABFRACHT, DATUM_ABGESCHLOSSEN FROM BEREITSMELDUNG ORDER BY ID").Rows
        ' Released: by the user; the quantity released for transport is the whole quantity where none was set.
        Assert.Equal(1, CInt(t(0)("ID_USERS_FREIGABE")))
        Assert.Equal(50D, CDec(t(0)("MENGE_FREIG_ABFRACHT")))
        Assert.Equal(20D, CDec(t(1)("MENGE_FREIG_ABFRACHT")))
        Assert.True(IsDBNull(t(2)("DATUM_FREIGABE")))
        Assert.True(IsDBNull(t(2)("MENGE_FREIG_ABFRACHT")))
        Assert.True(IsDBNull(t(0)("DATUM_ABGESCHLOSSEN")))
        Assert.False(IsDBNull(t(1)("DATUM_ABGESCHLOSSEN")))
    End Sub

    <Fact>
    Public Sub DeliveryConfirmation_New_SavedWithItsNumber_ThenChanged()
        NumberFormat("ANLIEFERBESTAETIGUNG", "DC-XXX")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Säge Nord', N'Säge Nord')")
        InNode(Of Global.ObneZo.F_BRIRIVO_Anlieferbestatig)("ANLIEFERBESTAETIGUNG", 0,
            Sub(f)
                Dim uc = M(f, "ucControlsALB")
                M(uc, "ucnMenge").Value = "30"
                M(uc, "uchME").ValueID = "1"
                M(uc, "uchME").Value = "fm"
                ' Customer and logistics coordinator both point at address 1.
                For Each a In {"uchKunde", "uchLogistikoordinator"}
                    M(uc, a).ValueID = "1"
                    M(uc, a).Value = "10"
                Next
                Click(f, "bbiSpeichern")
            End Sub)
        Dim r = DorlaVex.C_Data.Table("SELECT ID, NUMMER, MENGE, ID_ADR_KUNDE FROM ANLIEFERBESTAETIGUNG").Rows.Cast(Of DataRow).Single()
        Assert.Equal("DC-001", r("NUMMER").ToString)
        Assert.Equal(30D, CDec(r("MENGE")))
        Assert.Equal(1, CInt(r("ID_ADR_KUNDE")))
        ' Its exchange record (a new confirmation: state 10) is written and linked back to it.
        Assert.Equal("10", DorlaVex.C_Data.Table("SELECT N.StatusID FROM JALVEVIA_FILE F INNER JOIN JALVEVIA_DELIVERY_CONFIRMATION N ON N.ID_JALVEVIA_FILE = F.ID WHERE F.ID_ANLIEFERBESTAETIGUNG = " & r("ID").ToString).Rows(0)(0).ToString)
        InNode(Of Global.ObneZo.F_BRIRIVO_Anlieferbestatig)("ANLIEFERBESTAETIGUNG", CInt(r("ID")),
            Sub(f)
                Click(f, "bbiBearbeiten")
                M(M(f, "ucControlsALB"), "ucnMenge").Value = "35"
                Click(f, "bbiSpeichern")
            End Sub)
        Assert.Equal(35D, CDec(DorlaVex.C_Data.Table("SELECT MENGE FROM ANLIEFERBESTAETIGUNG").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub DeliveryConfirmation_OpenedInTheWorkAreaOrAsADialog_ReleasesItsLockWhenClosed()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANLIEFERBESTAETIGUNG (NUMMER, IST_VORLAGE) VALUES (N'DC-001', 0)")
        ' Counts the lock rows held for confirmation 1. It is read live each time it is called.
        Dim locks As Func(Of Integer) = Function() DorlaVex.C_Data.Table("SELECT ID FROM LOCK_USERS WHERE ID_ANLIEFERBESTAETIGUNG = 1").Rows.Count
        Dim held As New List(Of Integer)
        ' One count is taken while the form is open and one after it has closed.
        InNode(Of Global.ObneZo.F_BRIRIVO_Anlieferbestatig)("ANLIEFERBESTAETIGUNG", 1, Sub(f) held.Add(locks()))
        held.Add(locks())
        ' As a link from another record opens it: C_Module.RunModalForm, a dialog.
        InMain(Of Global.ObneZo.F_BRIRIVO_Anlieferbestatig)(Sub(m) Global.ObneZo.C_Module.RunModalForm(1, "ANLIEFERBESTAETIGUNG"), Sub(f) held.Add(locks()))
        held.Add(locks())
        ' Expected: one lock while the form is open, whether opened from the node or as a dialog,
        ' and none after each close.
        Assert.Equal("1 0 1 0", String.Join(" ", held))
    End Sub

    <Fact>
    Public Sub DeliveryConfirmation_CtrlInTheCustomerField_ShowsTheSearchWithTheCustomersCategoryTicked()
        NumberFormat("ANLIEFERBESTAETIGUNG", "DC-XXX")
        ' The customer category stands for the logistics address kind customer (1); the dealer's does not.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP) VALUES (N'KU', N'Kunde', N'KU'), (N'HA', N'Händler', N'HA')")
        ' Category 1 maps to exchange address type 1 and category 2 to type 3.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_T_KAT_ADRESS_JALVEVIA_ADRESS (ID_T_KAT_ADRESS, ID_T_JALVEVIA_ADRESS_TYP) VALUES (1, 1), (2, 3)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Säge Nord', N'Säge Nord'), (N'20', N'Holz Süd', N'Holz Süd')")
        ' The search lists the logistics customers: a customer, and a customer that is a dealer as well.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1), (2, 1), (2, 2)")
        ' ticked records the categories ticked when the search opens. listed records the short
        ' names the grid shows after each refresh.
        Dim ticked As String = Nothing, listed As New List(Of String)
        Dim failures As New List(Of Exception)
        InNode(Of Global.ObneZo.F_BRIRIVO_Anlieferbestatig)("ANLIEFERBESTAETIGUNG", 0,
            Sub(f)
                ' Using disposes the dialog handler even when the key call throws.
                Using tm = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_Adresse_Suchen)(
                    Sub(s)
                        Dim l = CType(M(s, "clbcKategorie"), DevExpress.XtraEditors.CheckedListBoxControl)
                        Dim gv = CType(M(s, "gvAdresse"), DevExpress.XtraGrid.Views.Grid.GridView)
                        ticked = String.Join(",", l.CheckedItems.Cast(Of Object).Select(Function(i) l.GetItemText(i)))
                        ' The customers unticked, then the dealers ticked, each time Aktualisieren.
                        For Each c In {"0:False", "1:True"}
                            ' Each pair is "index:checked". First Kunde (index 0) is unticked,
                            ' which lists nothing; then Händler (index 1) is ticked, which lists
                            ' only address 2.
                            l.SetItemChecked(CInt(c.Split(":"c)(0)), CBool(c.Split(":"c)(1)))
                            Click(s, "bbiAktualisieren")
                            listed.Add(String.Join(",", Enumerable.Range(0, gv.DataRowCount).Select(Function(r) gv.GetRowCellValue(r, "KURZBEZEICHNUNG"))))
                        Next
                    End Sub, failures)
                    ' Ctrl pressed and let go in the field.
                    Try
                        ' OnKeyUp is protected on Control, so it is invoked by reflection on the
                        ' field's inner text box, as a released Ctrl key. Its exception arrives
                        ' wrapped in a TargetInvocationException and is unwrapped.
                        GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(M(M(M(f, "ucControlsALB"), "uchKunde"), "txtValue"), {New KeyEventArgs(Keys.ControlKey)})
                    Catch ex As TargetInvocationException
                        failures.Add(ex.InnerException)
                    End Try
                End Using
                ' The new confirmation is cancelled, so the test saves nothing.
                Click(f, "bbiAbbrechen")
            End Sub)
        If failures.Count > 0 Then Throw New Exception("in the search; messages: " & Messages(), failures(0))
        Assert.Equal("Kunde", ticked)
        Assert.Equal({"", "Holz Süd"}, listed)
    End Sub

    ''' <summary>The lines of the print that the form's item pItem previews (the preview closed again).</summary>
    Private Shared Function Printed(f As Form, pItem As String) As String()
        ' Stays Nothing if no preview is shown while the click runs.
        Dim lines As String() = Nothing
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim p = Application.OpenForms.OfType(Of CylaRa.F_R_PrintRibb)().FirstOrDefault(Function(x) x.Visible)
                                If p Is Nothing Then Exit Sub
                                tm.Stop()
                                ' The lines are read before Close. Closing the preview lets the
                                ' item's click return.
                                lines = p.Report.DocumentLines.ToArray()
                                p.Close()
                            End Sub
        tm.Start()
        ' Finally disposes the timer even when the click throws.
        Try
            Click(f, pItem)
        Finally
            tm.Dispose()
        End Try
        Return lines
    End Function

    ''' <summary>
    ''' Each print must show the quantity with its unit's short name. The order's print must also
    ''' show the supplier's postal code and town together on one line.
    ''' </summary>
    <Fact>
    Public Sub DeliveryConfirmationAndTransportOrder_Printed_ShowTheirQuantityAndTheSuppliersTown()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, PLZ, ORT) VALUES (N'10', N'Säge Nord', N'Säge Nord', N'79100', N'Freiburg')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANLIEFERBESTAETIGUNG (NUMMER, MENGE, ID_T_ME, ID_ACL_ORG, IST_VORLAGE) VALUES (N'DC-001', 40, 1, 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TRANSPORTAUFTRAG (NUMMER, MENGE, ID_T_ME, ID_ADR_LIEFERANT, ID_ACL_ORG, IST_VORLAGE) VALUES (N'TA-001', 25, 1, 1, 1, 0)")
        Dim dc As String() = Nothing, ta As String() = Nothing
        InNode(Of Global.ObneZo.F_BRIRIVO_Anlieferbestatig)("ANLIEFERBESTAETIGUNG", 1, Sub(f) dc = Printed(f, "bbiReportPreview"))
        InNode(Of Global.ObneZo.F_BRIRIVO_TA)("TRANS_AUF", 1, Sub(f) ta = Printed(f, "bbiReportPreview"))
        Assert.Contains("40 fm", dc)
        Assert.Contains("79100 Freiburg", ta)
        Assert.Contains("25 fm", ta)
    End Sub

    <Fact>
    Public Sub WoodReadyNotice_WithoutItsUnit_IsRefusedWithItsMessage()
        NumberFormat("LOGBER", "BM-XXX")
        InNode(Of Global.ObneZo.F_BRIRIVO_BM)("BER_MEL", 0,
            Sub(f)
                ' Only the quantity is filled; the unit is left out.
                M(M(f, "ucControlsBM"), "ucnGesamtMenge").Value = "120"
                Click(f, "bbiSpeichern")
                Assert.Contains("FE-GL-49", Messages())
                Click(f, "bbiAbbrechen")
            End Sub)
        ' The refusal leaves no notice row behind.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM BEREITSMELDUNG").Rows.Count)
    End Sub

    <Fact>
    Public Sub TransportOrder_New_SavedWithItsNumber_ThenChanged()
        NumberFormat("TRANSPORT", "TA-XXX")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_TRANSPORTMITTEL (KURZ, LANG) VALUES (N'LKW', N'Lastwagen')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Säge Nord', N'Säge Nord')")
        InNode(Of Global.ObneZo.F_BRIRIVO_TA)("TRANS_AUF", 0,
            Sub(f)
                Dim uc = M(f, "ucControlsTA")
                M(uc, "ucnMenge").Value = "25"
                M(uc, "ucdAbfuhrVon").Value = "01.03.2026"
                M(uc, "ucdAbfuhrBis").Value = "05.03.2026"
                ' Each entry is "name:text". The lookup gets row ID 1 and the given display text.
                For Each p In {"uchME:fm", "uchTransportmittel:LKW", "uchACLOrg:ORG"}
                    M(uc, p.Split(":"c)(0)).ValueID = "1"
                    M(uc, p.Split(":"c)(0)).Value = p.Split(":"c)(1)
                Next
                ' All five address fields point at address 1.
                For Each a In {"uchKunde", "uchLogistikoordinator", "uchLieferant", "uchLieferadresse", "uchTransporteur"}
                    M(uc, a).ValueID = "1"
                    M(uc, a).Value = "10"
                Next
                Click(f, "bbiSpeichern")
            End Sub)
        Dim r = DorlaVex.C_Data.Table("SELECT ID, NUMMER, MENGE, ID_ADR_KUNDE FROM TRANSPORTAUFTRAG").Rows.Cast(Of DataRow).Single()
        Assert.Equal("TA-001", r("NUMMER").ToString)
        Assert.Equal(25D, CDec(r("MENGE")))
        ' Its exchange record (a new order: state 10) is written and linked back to it.
        Assert.Equal("10", DorlaVex.C_Data.Table("SELECT N.StatusID FROM JALVEVIA_FILE F INNER JOIN JALVEVIA_TRANSPORT_ORDER N ON N.ID_JALVEVIA_FILE = F.ID WHERE F.ID_TRANSPORTAUFTRAG = " & r("ID").ToString).Rows(0)(0).ToString)
        InNode(Of Global.ObneZo.F_BRIRIVO_TA)("TRANS_AUF", CInt(r("ID")),
            Sub(f)
                Click(f, "bbiBearbeiten")
                M(M(f, "ucControlsTA"), "ucnMenge").Value = "28"
                Click(f, "bbiSpeichern")
            End Sub)
        Assert.Equal(28D, CDec(DorlaVex.C_Data.Table("SELECT MENGE FROM TRANSPORTAUFTRAG").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub TransportOrder_WithoutItsQuantity_IsRefusedWithItsMessage()
        NumberFormat("TRANSPORT", "TA-XXX")
        InNode(Of Global.ObneZo.F_BRIRIVO_TA)("TRANS_AUF", 0,
            Sub(f)
                M(M(f, "ucControlsTA"), "ucdAbfuhrVon").Value = "01.03.2026"
                Click(f, "bbiSpeichern")
                ' The missing quantity refuses the save with FE-GL-49, even though a date was
                ' given.
                Assert.Contains("FE-GL-49", Messages())
                Click(f, "bbiAbbrechen")
            End Sub)
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM TRANSPORTAUFTRAG").Rows.Count)
    End Sub

    <Fact>
    Public Sub DeliveryNote_New_SavedWithItsNumber_ThenChanged()
        NumberFormat("LIEFERSCHEIN", "LS-XXX")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Säge Nord', N'Säge Nord')")
        InNode(Of Global.ObneZo.F_BRIRIVO_LSCH)("LIEFERSCHEIN", 0,
            Sub(f)
                Dim uc = M(f, "ucControlsLSCH")
                ' Quantity 18, to be replaced later by what the stack editor gives.
                M(uc, "ucnMenge").Value = "18"
                M(uc, "ucdErstelldatum").Value = "02.03.2026"
                M(uc, "uchME").ValueID = "1"
                M(uc, "uchME").Value = "fm"
                For Each a In {"uchKunde", "uchLieferant"}
                    M(uc, a).ValueID = "1"
                    M(uc, a).Value = "10"
                Next
                Click(f, "bbiSpeichern")
            End Sub)
        Dim r = DorlaVex.C_Data.Table("SELECT ID, NUMMER, MENGE, ID_ADR_KUNDE FROM LIEFERSCHEIN").Rows.Cast(Of DataRow).Single()
        Assert.Equal("LS-001", r("NUMMER").ToString)
        Assert.Equal(18D, CDec(r("MENGE")))
        Assert.Equal(1, CInt(r("ID_ADR_KUNDE")))
        ' Changed: Ctrl in the quantity opens the stack editor; a stack of 2 x 1.5 x 3 m saved there, its 9 stacked metres taken
        ' as the note's quantity (the user's Yes).
        Dim failures As New List(Of Exception)
        InNode(Of Global.ObneZo.F_BRIRIVO_LSCH)("LIEFERSCHEIN", CInt(r("ID")),
            Sub(f)
                Click(f, "bbiBearbeiten")
                ' Makes the message box answer Yes without being shown. It is cleared in Finally
                ' so that later tests see normal prompts.
                Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", "Yes")
                Try
                    Using tm = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_BRIRIVO_Stapel)(
                        Sub(st)
                            Click(st, "bbiBearbeiten")
                            Dim gv = CType(M(st, "gvStapel"), DevExpress.XtraGrid.Views.Grid.GridView)
                            ' After AddNewRow the new row is focused, so FocusedRowHandle
                            ' addresses it.
                            gv.AddNewRow()
                            gv.SetRowCellValue(gv.FocusedRowHandle, "BREITE", 2D)
                            gv.SetRowCellValue(gv.FocusedRowHandle, "HOHE", 1.5D)
                            gv.SetRowCellValue(gv.FocusedRowHandle, "LANGE", 3D)
                            Click(st, "bbiSpeichern")
                        End Sub, failures)
                        ' The Ctrl handler is called directly by reflection instead of through a
                        ' key press. It opens the stack editor and then asks whether to take the
                        ' result.
                        GetType(Global.ObneZo.ucBRIRIVO_ControlsLSCH).GetMethod("ucnMenge_ValuePressCtrl", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(M(f, "ucControlsLSCH"), Nothing)
                    End Using
                Finally
                    Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
                End Try
                ' The note is saved again so the quantity taken from the stack is stored.
                Click(f, "bbiSpeichern")
            End Sub)
        If failures.Count > 0 Then Throw New Exception("in the stack editor; messages: " & Messages(), failures(0))
        ' InvariantCulture gives 1.5 rather than 1,5. The fields are note 1, stack 1, width,
        ' height and length.
        Assert.Equal("1|1|2|1.5|3", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_LIEFERSCHEIN, NUMMER, BREITE, HOHE, LANGE FROM LIEFERSCHEIN_STAPEL").Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) CDec(v).ToString(Globalization.CultureInfo.InvariantCulture))))
        Assert.Equal(9D, CDec(DorlaVex.C_Data.Table("SELECT MENGE FROM LIEFERSCHEIN").Rows(0)(0)))
        ' The saved note's exchange record (its first: state 10) is written and linked back to it.
        Assert.Equal("10", DorlaVex.C_Data.Table("SELECT N.StatusID FROM JALVEVIA_FILE F INNER JOIN JALVEVIA_TRANSPORT_DELIVERY_NOTE N ON N.ID_JALVEVIA_FILE = F.ID WHERE F.ID_LIEFERSCHEIN = " & r("ID").ToString).Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub DeliveryNote_WithoutItsCustomer_IsRefusedWithItsMessage()
        NumberFormat("LIEFERSCHEIN", "LS-XXX")
        InNode(Of Global.ObneZo.F_BRIRIVO_LSCH)("LIEFERSCHEIN", 0,
            Sub(f)
                M(M(f, "ucControlsLSCH"), "ucnMenge").Value = "18"
                Click(f, "bbiSpeichern")
                Assert.Contains("FE-GL-49", Messages())
                Click(f, "bbiAbbrechen")
            End Sub)
        ' Without a customer, no delivery note row is written.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM LIEFERSCHEIN").Rows.Count)
    End Sub

    <Fact>
    Public Sub AcceptanceSlip_New_Saved_ThenChanged()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Säge Nord', N'Säge Nord')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG (NUMMER, MENGE_GESAMT, IST_VORLAGE) VALUES (N'BM-001', 50, 0)")
        ' Transport order TA-1 belongs to notice 1. The slip picks up the notice through this
        ' order.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TRANSPORTAUFTRAG (NUMMER, ID_BEREITSMELDUNG, ID_T_ME, IST_VORLAGE) VALUES (N'TA-1', 1, 1, 0)")
        InNode(Of Global.ObneZo.F_BRIRIVO_Annahmeschein)("ANNAHMESCHEIN", 0,
            Sub(f)
                Dim uc = M(f, "ucControlsAN")
                M(uc, "uctANNr").Value = "AN-7"
                M(uc, "ucnMenge").Value = "22"
                M(uc, "ucDatumAN").Value = "03.03.2026"
                ' The notice's number field is locked: the transport order's number, typed in, brings it.
                HabJobsTests.Type(M(uc, "uchTA"), "TA-1")
                ' Same "name:text" handling as the transport order, here for the unit alone.
                For Each p In {"uchME:fm"}
                    M(uc, p.Split(":"c)(0)).ValueID = "1"
                    M(uc, p.Split(":"c)(0)).Value = p.Split(":"c)(1)
                Next
                For Each a In {"uchKunde", "uchLogistikoordinator", "uchLieferant", "uchLieferadresse"}
                    M(uc, a).ValueID = "1"
                    M(uc, a).Value = "10"
                Next
                Click(f, "bbiSpeichern")
            End Sub)
        Dim r = DorlaVex.C_Data.Table("SELECT ID, NUMMER, MENGE, ID_BEREITSMELDUNG FROM ANNAHMESCHEIN").Rows.Cast(Of DataRow).Single()
        Assert.Equal("AN-7", r("NUMMER").ToString)
        Assert.Equal(22D, CDec(r("MENGE")))
        ' ID_BEREITSMELDUNG 1 arrives through order TA-1; it was never set directly.
        Assert.Equal(1, CInt(r("ID_BEREITSMELDUNG")))
        InNode(Of Global.ObneZo.F_BRIRIVO_Annahmeschein)("ANNAHMESCHEIN", CInt(r("ID")),
            Sub(f)
                Click(f, "bbiBearbeiten")
                M(M(f, "ucControlsAN"), "ucnMenge").Value = "24"
                Click(f, "bbiSpeichern")
            End Sub)
        Assert.Equal(24D, CDec(DorlaVex.C_Data.Table("SELECT MENGE FROM ANNAHMESCHEIN").Rows(0)(0)))
        ' The saved slip's exchange record (its first: state 10) is written and linked back to it.
        Assert.Equal("10", DorlaVex.C_Data.Table("SELECT N.StatusID FROM JALVEVIA_FILE F INNER JOIN JALVEVIA_ACCEPTANCE_NOTE N ON N.ID_JALVEVIA_FILE = F.ID WHERE F.ID_ANNAHMESCHEIN = " & r("ID").ToString).Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub AcceptanceSlip_ALineDeletedWithLoschen()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANNAHMESCHEIN (NUMMER) VALUES (N'AN-7')")
        ' Two lines, of 25 and 5, in ORDNUNG order.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANNAHMESCHEIN_DETAIL (ID_ANNAHMESCHEIN, MENGE, ORDNUNG) VALUES (1, 25, 1), (1, 5, 2)")
        Dim shown As String = ""
        InNode(Of Global.ObneZo.F_BRIRIVO_Annahmeschein)("ANNAHMESCHEIN", 1,
            Sub(f)
                ' Late-bound: M returns Object, and the tab page is set without a cast.
                M(f, "xtcAnnahmeschein").SelectedTabPage = M(f, "xtpDetail")
                Click(f, "bbiLoschen") ' the first line is focused; asked first
                shown = Messages()
                Click(f, "bbiAbbrechen")
            End Sub)
        ' The question SI-GL-01 was shown. Deleting the focused first line leaves only the 5.
        Assert.Contains("SI-GL-01", shown)
        Assert.Equal({"5"}, DorlaVex.C_Data.Table("SELECT CAST(MENGE AS INT) FROM ANNAHMESCHEIN_DETAIL").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
    End Sub

    <Fact>
    Public Sub DeliveryNote_ALineDeletedWithLoschen()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN (NUMMER, IST_VORLAGE) VALUES (N'LS-7', 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN_DETAIL (ID_LIEFERSCHEIN, MENGE, ORDNUNG) VALUES (1, 25, 1), (1, 5, 2)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN_DETAIL_FREE (ID_LIEFERSCHEIN_DETAIL) VALUES (1)")
        Dim shown As String = ""
        InNode(Of Global.ObneZo.F_BRIRIVO_LSCH)("LIEFERSCHEIN", 1,
            Sub(f)
                M(f, "xtcKopf").SelectedTabPage = M(f, "xtpDetail")
                Click(f, "bbiLoschen") ' the first line is focused; asked first
                shown = Messages()
                Click(f, "bbiAbbrechen")
            End Sub)
        Assert.Contains("SI-GL-01", shown)
        ' The delete raises no error message alongside the question.
        Assert.DoesNotContain("FE-", shown)
        Assert.Equal({"5"}, DorlaVex.C_Data.Table("SELECT CAST(MENGE AS INT) FROM LIEFERSCHEIN_DETAIL").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
        Assert.Equal(0, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM LIEFERSCHEIN_DETAIL_FREE").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub AcceptanceSlip_WithoutItsNumber_IsRefusedWithItsMessage()
        ' No number format is set up, so the slip's number stays empty and the save is refused.
        InNode(Of Global.ObneZo.F_BRIRIVO_Annahmeschein)("ANNAHMESCHEIN", 0,
            Sub(f)
                M(M(f, "ucControlsAN"), "ucnMenge").Value = "22"
                Click(f, "bbiSpeichern")
                Assert.Contains("FE-GL-49", Messages())
                Click(f, "bbiAbbrechen")
            End Sub)
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM ANNAHMESCHEIN").Rows.Count)
    End Sub

    <Fact>
    Public Sub WoodReadyNotices_MovedToAnotherOrganisation_AsTheMainWindowsActionAsksWhich()
        ' Organisation 2 (NORD) sits under organisation 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL (KURZ, ACL, LANG, UNZULASSIG, ID_ACL_0) VALUES (N'NORD', N'2', N'Forstbetrieb Nord', 0, 1)")
        ' User 1 is given organisation 2 so that it is offered in the prompt.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_USERS_ACL (ID_USERS, ID_ACL) VALUES (1, 2)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG (NUMMER, ID_ACL_ORG, IST_VORLAGE) VALUES (N'BM-001', 1, 0), (N'BM-002', 1, 0), (N'BM-003', 1, 0)")
        ' The organisation asked for: NORD, typed into the list.
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim box = Application.OpenForms.OfType(Of DevExpress.XtraEditors.XtraInputBoxForm)().FirstOrDefault()
                                If box Is Nothing Then Exit Sub
                                tm.Stop()
                                ' The list's text is set to the organisation's short name rather
                                ' than to its EditValue.
                                box.Controls.Find("EDITCONTROL", True).OfType(Of DevExpress.XtraEditors.BaseEdit)().Single().Text = "NORD"
                                box.DialogResult = DialogResult.OK
                            End Sub
        tm.Start()
        Assert.True(Global.ObneZo.C_BririvoBereitstellung.ChangeACLorg("1,3"))
        tm.Dispose()
        ' Notices 1 and 3 move to organisation 2; notice 2 stays in 1.
        Assert.Equal({"2", "1", "2"}, DorlaVex.C_Data.Table("SELECT ID_ACL_ORG FROM BEREITSMELDUNG ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
    End Sub

    <Fact>
    Public Sub DeliveryNote_ReconciledWithItsSuggestedTimberList_FromTheRibbonItem()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ERFASSUNGSART (KURZ, LANG, EINZELSTAMM_CALC) VALUES (N'P', N'Polter', 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN (NUMMER, MENGE, IST_VORLAGE, IST_VORFRACHT) VALUES (N'LS-001', 40, 0, 0)")
        ' Both lines belong to order 7 and carry piles P-1 and P-2.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN_DETAIL (ID_LIEFERSCHEIN, MENGE, ORDNUNG, ID_AUFTRAG_KOPF, NL_POLTER_NR) VALUES (1, 30, 1, 7, N'P-1'), (1, 10, 2, 7, N'P-2')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME, ID_ACL, DATUM_HAB) VALUES (N'Liste Nord', 1, '2026-03-01')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)")
        ' One entry of 8 pieces and 40 volume on order 7. Order 7 is what ties it to the note.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB (ID_HAB_KOPF, STK, KUBATUR, ID_AUFTRAG_KOPF, ID_T_ERFASSUNGSART) VALUES (1, 8, 40, 7, 1)")
        ' The ribbon item's action (bbiLfsAbgleich).
        InMain(Of Global.ObneZo.F_BRIRIVO_Abgleich)(Sub(main) Global.ObneZo.c_mdiRun.RunF_BRIRIVO_Abgleich(),
            Sub(f)
                ' The note's row proposes timber list 1.
                Dim gv = CType(M(f, "gvLFS"), DevExpress.XtraGrid.Views.Grid.GridView)
                Assert.Equal("1", gv.GetDataRow(0)("ID_HAB_KOPF").ToString)
                Click(f, "bbiAbgleich")
            End Sub)
        ' The entry is split over the note's two lines by their (whole-number) quantities, each part on its line's pile.
        Dim t = DorlaVex.C_Data.Table("SELECT HAB.ID_LIEFERSCHEIN_DETAIL, HAB.STK, HAB.KUBATUR, POLTER.NUMMER FROM HAB LEFT JOIN POLTER ON POLTER.ID = HAB.ID_POLTER ORDER BY HAB.ID_LIEFERSCHEIN_DETAIL").Rows
        Assert.Equal({"1|6|30.0|P-1", "2|2|10.0|P-2"}, t.Cast(Of DataRow).Select(Function(r) r(0).ToString & "|" & CInt(r(1)) & "|" & CDec(r(2)).ToString("0.0", Globalization.CultureInfo.InvariantCulture) & "|" & r(3).ToString).ToArray())
    End Sub

    <Fact>
    Public Sub DeliveryNoteReconciliation_ACustomerColumnGivenForOneLineOnly_ShownOnThatLine()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN (NUMMER, MENGE, IST_VORLAGE, IST_VORFRACHT) VALUES (N'LS-001', 40, 0, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN_DETAIL (ID_LIEFERSCHEIN, MENGE, ORDNUNG, ID_AUFTRAG_KOPF) VALUES (1, 30, 1, 7), (1, 10, 2, 7)")
        ' The customer's procedure gives a column of its own, for the note's first line only.
        DorlaVex.C_Data.ExecuteSQL("UPDATE __procs SET body = REPLACE(body, 'FROM LIEFERSCHEIN_DETAIL WHERE', ', N''Eiche'' AS KLASSE FROM LIEFERSCHEIN_DETAIL WHERE LIEFERSCHEIN_DETAIL.ORDNUNG = 1 AND') WHERE name = 'cust_midetor_BRIRIVO_LIEFERSCHEIN_ABGLEICH_DETAIL_SEL'")
        ' The procedure's stored text is edited in __procs, so the change applies only in this
        ' test's database.
        Dim shown As String = ""
        InMain(Of Global.ObneZo.F_BRIRIVO_Abgleich)(Sub(main) Global.ObneZo.c_mdiRun.RunF_BRIRIVO_Abgleich(),
            Sub(f) shown = String.Join("|", CType(M(f, "dsSource"), DataSet).Tables("DETAIL").Rows.Cast(Of DataRow).Select(Function(r) r("CUST_COL_2").ToString)))
        ' The first line shows Eiche; the second line's cell is empty.
        Assert.Equal("Eiche|", shown)
    End Sub

End Class
