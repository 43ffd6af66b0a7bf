' Drives the invoice, offer and payment workflows through their own forms, then checks the rows
' and messages they leave behind. Most tests seed rows with plain SQL, start a job or open a form,
' and script the dialog it shows from a WinForms timer. The timer ticks inside the modal message
' loop, finds the dialog, sets its controls and clicks its items through M and Click by
' reflection, then closes it. Exceptions raised in those scripted steps are collected and rethrown
' with Messages() once the job has returned. The constructor points the data, report and settings
' components at this test's database and folder, and Dispose restores the settings path.
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Serial invoices, timber positions and instalments, the serial print's refusals (028 F_Rech,
''' F_Rech_AutomAbrech), on rows the tests make, on a fresh stand-in database.
''' </summary>
Public Class RechSerialTimberJobsTests
    Inherits FreshDatabaseTest

    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    Public Sub New()
        ' The prefix is passed to the base test class, which supplies _connStr and _dir used
        ' below.
        MyBase.New("rech-jobs2-")
        ' Every component that talks to the database is given the same connection string, so
        ' forms, jobs and the assertions' queries all see the rows the test seeds.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        WfpLocCore.C_Loc.SetLanguage("DE")
        ' User 1 and ACL 1 are the ids that the seeded USERS_TREEVIEW, RECH_KOPF and HAB_KOPF rows
        ' refer to, so the rights checks and ACL filters find them.
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        ' Any connection the report side still holds open is closed first, so that its next use
        ' opens with the string set on the following line.
        ObtaTro.C_RepSharedData.CloseSqlConnection()
        ObtaTro.C_RepSharedData.SetConnectionString = _connStr
        LanviVo.C_SharedData.IniFilePath = IO.Path.Combine(_dir, "ObneZo_ini.xml") ' the user's settings file, as the start opens it
        ' An empty appSettings section is enough for the settings calls to read from and write to.
        ' It is written before the file is opened on the next line, which would otherwise have
        ' nothing to load.
        IO.File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
    End Sub

    Public Overrides Sub Dispose()
        ' The path is restored before the base class disposes, so later tests do not read settings
        ' from this test's folder.
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Reads a form's control by name through an instance property, public or not, so tests can
    ''' reach designer controls that are not public. An unknown name makes GetProperty return
    ''' Nothing, and GetValue then throws a NullReferenceException. Returning Object lets callers
    ''' assign properties late bound, as in M(x, "gvAbr").FocusedRowHandle = 0.
    ''' </summary>
    Private Shared Function M(o As Object, n As String) As Object
        Return o.GetType().GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(o)
    End Function

    Private Shared Sub Click(o As Object, n As String)
        ' PerformClick raises the item's click as a user click would. A member that is not a
        ' BarItem throws InvalidCastException here.
        CType(M(o, n), DevExpress.XtraBars.BarItem).PerformClick()
    End Sub

    ''' <summary>Runs pSteps on the first shown form of type T (a dialog the job opens), then closes it.</summary>
    Private Shared Function OnDialog(Of T As Form)(pSteps As Action(Of T), failures As List(Of Exception)) As Timer
        ' A WinForms timer ticks on the UI thread, and only while a message loop runs. In practice
        ' that means while the job's modal dialog or Application.Run is pumping, so the steps run
        ' inside that dialog's loop.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                ' Polls every 100 ms until a visible form of type T exists. Ticks
                                ' before the dialog appears simply return.
                                Dim d = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                If d Is Nothing OrElse Not d.Visible Then Exit Sub
                                ' The timer is stopped before the steps run, so they run once even
                                ' if they pump messages or open further dialogs.
                                tm.Stop()
                                Try
                                    pSteps(d)
                                Catch ex As Exception
                                    ' The failure is recorded rather than thrown, so the caller
                                    ' can rethrow it with the messages once the job has returned.
                                    ' Dispose, rather than Close, removes the dialog even where a
                                    ' close could be refused.
                                    failures.Add(ex)
                                    d.Dispose()
                                    Exit Sub
                                End Try
                                ' Closing ends the dialog's modal loop, and control goes back to
                                ' the code that opened it.
                                d.Close()
                            End Sub
        tm.Start()
        ' Callers hold the timer in a Using block around the action that opens the dialog. If the
        ' dialog never shows, as in the refusal tests, disposing the timer ends the polling.
        Return tm
    End Function

    ''' <summary>
    ''' Seeds a customer invoice whose header has no NUMMER and no ID_T_ZAHLART, together with read
    ''' and write rights on RECHFA_KUNDE for user 1. It then runs the automatic invoicing form in
    ''' "DRUCK" mode over a temp table holding invoice 1.
    ''' </summary>
    <Fact>
    Public Sub Seriendruck_InvoiceWithoutPaymentMethod_IsRefusedWithItsMessage()
        ' A customer invoice, not yet numbered (its number comes with the final print), without payment method.
        LanviVo.C_SharedData.WindowsTempPath = _dir & IO.Path.DirectorySeparatorChar
        ' The print and template paths are pointed into the test folder, so any file the print
        ' step writes stays there.
        LanviVo.C_SharedData.PathPrintTempLates = _dir
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 0, 1)")
        ' A default, non-manual number format for category 1 is in place. The refusal is then not
        ' caused by a missing number format.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_RECHNR (ID_T_KAT_ADRESS, FORMATNR, STANDART, MANUELL) VALUES (1, N'RE-NUM', 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Muster')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, IST_NETTO, DATUM_RECH, NETTOTAGE) VALUES (1, 1, 1, 1, '2026-03-02', 30)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_KUNDE', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_KUNDE', 1, 1)")
        Dim failures As New List(Of Exception)
        ' As the main window's Seriendruck item runs it on the selected invoice: ticked, Ausdruck clicked.
        DorlaVex.C_Data.ExecuteSQL("CREATE TABLE #AUTOMAT_ABRECH (ID int PRIMARY KEY)")
        ' A #-table is local to the SQL Server session that created it. The form can see it only
        ' through the same connection, and it is dropped after the run.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO #AUTOMAT_ABRECH (ID) VALUES (1)")
        ' The scripting timer is armed before the form is made and run, because Run blocks in the
        ' dialog's own message loop until the dialog closes.
        Using tm = OnDialog(Of Global.ObneZo.F_Rech_AutomAbrech)(
            Sub(f)
                ' Ticks row 0, the only invoice in the temp table, as the user would, then asks
                ' for the print.
                CType(M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SetRowCellValue(0, "AUSWAHL", True)
                Click(f, "bbiAusdruck")
            End Sub, failures)
            Using a As New Global.ObneZo.F_Rech_AutomAbrech
                a.Run("DRUCK", 1, 0)
            End Using
        End Using
        ' The temp table is dropped before any assertion can throw, so a failing test does not
        ' leave it in the session.
        DorlaVex.C_Data.ExecuteSQL("DROP TABLE #AUTOMAT_ABRECH")
        ' A scripted-step exception takes precedence over the message assertion, because otherwise
        ' the missing message would hide its cause.
        If failures.Count > 0 Then Throw New Exception("in the print; messages: " & Messages(), failures(0))
        Assert.Contains("FE-HV-14", Messages())
        Dim k = DorlaVex.C_Data.Table("SELECT NUMMER, DATUM_FREIGABE FROM RECH_KOPF WHERE ID = 1").Rows(0)
        ' Both NUMMER and DATUM_FREIGABE must still be NULL: a refused print must neither number
        ' nor release the invoice.
        Assert.True(IsDBNull(k("NUMMER")) AndAlso IsDBNull(k("DATUM_FREIGABE")))
    End Sub

    ''' <summary>The main window's Serienbeleg item on the forest owners' invoices (C_Rech.RunSerienBeleg): in step 1 list
    ''' Hieb 1 (entries 1 and 2; Hieb 2 holds entry 3) added to the selection, on; in step 2 the category focused, Neu
    ''' clicked. pOwners: the entries' forest owners (HAB_RECH_DATA rows).</summary>
    Private Function SerienBeleg(pOwners As String) As Boolean
        ' Seeds unit 1, forest owner category 1, addresses 1 and 2, lists 1 and 2, and entries 1
        ' to 3 (entries 1 and 2 in list 1, entry 3 in list 2). pOwners is concatenated into the
        ' VALUES clause as (ID_HAB, ID_T_KAT_ADRESS, ID_ADR) tuples.
        For Each q In {"INSERT INTO T_ME (KURZ, LANG, FM, ATTO, LUTRO, MWH, RM, SRM, TRANSP, HOLZ) VALUES (N'fm', N'Festmeter', 1, 0, 0, 0, 0, 0, 0, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_LEER_HABART, IST_KALK_AUSSCHLIESSEN) VALUES (N'WB', N'Waldbesitzer', N'WALDB', 1, 1, 1, 0)",
                       "INSERT INTO ADR (NUMMER, NAME, KURZBEZEICHNUNG) VALUES ('100', N'Huber', N'HU'), ('101', N'Maier', N'MA')",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1), (N'Hieb 2', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1), (2)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_ME, STK, MENGE, KUBATUR) VALUES (1, N'1', 1, 3, 10, 10), (1, N'2', 1, 2, 6, 6), (2, N'3', 1, 1, 4, 4)",
                       "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_ADR) VALUES " & pOwners,
                       "UPDATE HAB_RECH_DATA SET ID_T_ME = 1, PREIS_EINH = 40", ' the owners' price
                       "INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Hiebe', N'10|10;56;40|10;56;40|', N'VIEW_RECH_HDS_WALDB', 1, 1)",
                       "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_WALDB', 1, 1)",
                       "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_WALDB', 1, 1)"}
            ' Statements run in array order, because later rows refer to the ids of earlier ones;
            ' in a fresh database those ids start at 1.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' seen keeps a form from being handled again on later ticks while it is still visible.
        ' failure holds the first exception thrown in a tick.
        Dim seen As New HashSet(Of Form), failure As Exception = Nothing
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Try
                                   ' ToList takes a snapshot first, because clicking items below
                                   ' can open or close forms and so change Application.OpenForms
                                   ' while it is being enumerated.
                                   For Each x In Application.OpenForms.OfType(Of Form)().Where(Function(w) w.Visible AndAlso Not seen.Contains(w)).ToList()
                                       seen.Add(x)
                                       Select Case x.Name
                                           Case "F_IZ_Ribb"
                                               Dim tl = CType(M(x, "tlIZ"), DevExpress.XtraTreeList.TreeList)
                                               ' The first child of the first root is the entry
                                               ' group of list 1 (Hieb 1). Adding everything from
                                               ' there puts only that list's entries into the
                                               ' selection.
                                               tl.FocusedNode = tl.Nodes(0).Nodes(0)
                                               Click(x, "bbiEinfugenAlles")
                                               Click(x, "bbiWeiter")
                                               ' If the step refused to continue, the form is still
                                               ' shown; closing it lets RunSerienBeleg return, and
                                               ' its result is then False.
                                               If x.Visible Then x.Close() ' refused: the user gives up
                                           Case "F_Rech_AutomAbrech"
                                               ' Late bound through M's Object result: row 0 is the
                                               ' category shown in step 2.
                                               M(x, "gvAbr").FocusedRowHandle = 0
                                               Click(x, "bbiNeu")
                                               ' Closed once Neu has run, so RunSerienBeleg can
                                               ' finish and return.
                                               x.Close()
                                       End Select
                                   Next
                               Catch ex As Exception
                                   failure = ex
                                   ' The timer is stopped, so no later form is scripted after a
                                   ' failure. RunSerienBeleg still has to return by itself before
                                   ' the failure is rethrown.
                                   t.Stop()
                               End Try
                           End Sub
        t.Start()
        Try
            ' Assigning to the function's name sets the value returned once the Finally block and
            ' the failure check have run.
            SerienBeleg = Global.ObneZo.C_Rech.RunSerienBeleg(1)
        Finally
            ' Disposed in Finally, so the polling timer never outlives the job, whether the job
            ' returns or throws.
            t.Dispose()
        End Try
        ' Checked only after the job has returned, because an exception thrown inside the tick
        ' would not reach this caller.
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
    End Function

    <Fact>
    Public Sub RunSerienBeleg_TheSelectedListsEntries_AreInvoicedToTheirForestOwners()
        ' Entry 1 goes to address 1, entry 2 to address 2, and entry 3 (list 2) to address 1. Only
        ' list 1 is selected, so two invoices result and entry 3 is on neither.
        Assert.True(SerienBeleg("(1, 1, 1), (2, 1, 2), (3, 1, 1)"), Messages())
        ' One invoice a forest owner of the selected list, each with its entry; entry 3 of the other list on none.
        Assert.Equal("1 1 1|1 2 2", String.Join("|", DorlaVex.C_Data.Table("SELECT RECH_KOPF.ID_T_KAT_ADRESS, RECH_KOPF.ID_ADR_KU, RECH_HOLZ_HAB.ID_HAB FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID ORDER BY RECH_HOLZ_HAB.ID_HAB").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray))))
        ' Each with its entry's line (10 fm and 6 fm at 40) and its totals.
        Assert.Equal("10 40 400 400|6 40 240 240", String.Join("|", DorlaVex.C_Data.Table("SELECT CAST(RECH_HOLZ.MENGE AS FLOAT), CAST(RECH_HOLZ.PREIS_EINH AS FLOAT), CAST(RECH_HOLZ.PREIS AS FLOAT), CAST(RECH_KOPF.NETTOPREIS_HOLZ AS FLOAT) FROM RECH_HOLZ INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_HOLZ = RECH_HOLZ.ID INNER JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ.ID_RECH_KOPF ORDER BY RECH_HOLZ_HAB.ID_HAB").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray))))
        ' The first opened from the forest owners' invoice node.
        InInvoice(New List(Of Exception), Sub(f) Assert.True(f.Visible), 1, "RECHFA_WALDB")
        ' The generated invoice is an ordinary one: IST_ABSCHLAGSZAHLUNG is false on invoice 1.
        Assert.False(CBool(DorlaVex.C_Data.Table("SELECT IST_ABSCHLAGSZAHLUNG FROM RECH_KOPF WHERE ID = 1").Rows(0)(0)))
    End Sub

    ''' <summary>
    ''' Only entries 1 and 3 get owner rows, so entry 2 of the selected list has none.
    ''' </summary>
    <Fact>
    Public Sub RunSerienBeleg_AnEntryWithoutForestOwner_IsRefusedWithItsMessage()
        ' Entry 2 has no forest owner: the list is not added (FE-G1-52), and with nothing selected step 1 does not go on.
        Assert.False(SerienBeleg("(1, 1, 1), (3, 1, 1)"))
        ' Read once, so both message codes are checked against the same text.
        Dim shown = Messages()
        Assert.Contains("FE-G1-52", shown)
        Assert.Contains("FE-HV-07", shown)
        ' No RECH_KOPF rows at all: the refusal stops the job before any invoice is made.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM RECH_KOPF").Rows.Count)
    End Sub

    ''' <summary>An invoice opened with its node's Bearbeiten (F_Rech, by default a customer's); pSteps run on it once shown.</summary>
    Private Sub InInvoice(failures As List(Of Exception), pSteps As Action(Of Global.ObneZo.F_Rech), Optional pId As Integer = 1, Optional pNode As String = "RECHFA_KUNDE")
        Dim failure As Exception = Nothing
        ' Opens the record with pId through the tree node pNode, the same call the main window's
        ' Bearbeiten uses. The rights rows the callers seed are for that node.
        Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, pNode, pId, False)
        ' Single requires exactly one open F_Rech, so a form left open by an earlier step makes
        ' this throw.
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Rech)().Single()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' Stopped on the first tick, so pSteps runs exactly once.
                               t.Stop()
                               Try
                                   pSteps(f)
                               Catch ex As Exception
                                   failure = ex
                               End Try
                               ' Closing ends the message loop started by Application.Run below.
                               ' If Close left the form shown, Dispose removes it so that Run
                               ' returns.
                               f.Close()
                               If f.Visible Then f.Dispose()
                           End Sub
        t.Start()
        ' Application.Run shows the form and pumps messages until it closes. The timer ticks, and
        ' the dialogs the steps open, all run inside this loop.
        Application.Run(f)
        t.Dispose()
        ' Failures from dialogs scripted inside pSteps are checked before the form's own failure,
        ' because a dialog error is usually what made the steps fail.
        If failures.Count > 0 Then Throw New Exception("in a dialog; messages: " & Messages(), failures(0))
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
    End Sub

    ''' <summary>List Hieb 1: entry 1 (10 fm) sold to the customer at 80, entry 2 (6 fm) at 50; the organisation's VAT 20 %.
    ''' The invoice's timber item: the list's entries added in the selection (F_IZ_Ribb RECH_HDS), which is then closed.
    ''' pRows: rows made beforehand.</summary>
    Private Sub Holz(ParamArray pRows() As String)
        ' Worked totals: entry 1 gives 10 × 80 = 800 and entry 2 gives 6 × 50 = 300, so the net is
        ' 1100. VAT at 20 % on 1100 is 220, and the gross is 1320. The ACL's address 1 carries VAT
        ' row 1, and the customer, address 2, has none.
        For Each q In {"INSERT INTO T_MWST (KURZ, PROZENT, LDNR) VALUES (N'20', 20, 1)",
                       "INSERT INTO T_ME (KURZ, LANG, FM, ATTO, LUTRO, MWH, RM, SRM, TRANSP, HOLZ) VALUES (N'fm', N'Festmeter', 1, 0, 0, 0, 0, 0, 0, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG, IST_KALK_AUSSCHLIESSEN, IST_LEER_HABART) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 0, 1, 0, 1)",
                       "INSERT INTO ADR (NUMMER, NAME, ID_T_MWST) VALUES (N'1', N'Forstbetrieb', 1), (N'300', N'Säge Süd', NULL)",
                       "UPDATE ACL SET ID_ADR = 1 WHERE ID = 1",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_ME, STK, MENGE, KUBATUR) VALUES (1, N'1', 1, 3, 10, 10), (1, N'2', 1, 2, 6, 6)",
                       "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_ADR, ID_T_ME, PREIS_EINH) VALUES (1, 1, 2, 1, 80), (2, 1, 2, 1, 50)",
                       "INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, IST_NETTO, IST_ABSCHLAGSZAHLUNG) VALUES (1, 1, 2, 1, 0)",
                       "INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Hiebe', N'10|10;56;40|10;56;40|', N'VIEW_RECH_HDS_KUNDE', 1, 1)",
                       "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_KUNDE', 1, 1)",
                       "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_KUNDE', 1, 1)"}.Concat(pRows)
            ' pRows run after the base rows, so they can refer to their ids, such as list 1 and
            ' entries 1 and 2.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim failures As New List(Of Exception)
        InInvoice(failures,
            Sub(f)
                ' The dialog's timer is armed inside the invoice's steps, and bbiHIZ then opens
                ' the selection modally within the invoice form's loop.
                Using tm = OnDialog(Of Global.ObneZo.F_IZ_Ribb)(
                    Sub(z)
                        Dim tl = CType(M(z, "tlIZ"), DevExpress.XtraTreeList.TreeList)
                        ' The first child of the first root holds the list's entries. Once they
                        ' are added, OnDialog closes the selection, and the invoice takes over the
                        ' result.
                        tl.FocusedNode = tl.Nodes(0).Nodes(0)
                        Click(z, "bbiEinfugenAlles")
                    End Sub, failures)
                    Click(f, "bbiHIZ")
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub F_Rech_TimberSelection_TwoGroupedRowsRemoved_AllTheirEntriesLeaveTheInvoice()
        ' All four entries, two per list, are already linked to invoice 1 before the form opens.
        ' The selection therefore starts filled with them.
        For Each q In {"INSERT INTO T_ME (KURZ, LANG, FM, ATTO, LUTRO, MWH, RM, SRM, TRANSP, HOLZ) VALUES (N'fm', N'Festmeter', 1, 0, 0, 0, 0, 0, 0, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG, IST_KALK_AUSSCHLIESSEN, IST_LEER_HABART) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 0, 1, 0, 1)",
                       "INSERT INTO ADR (NUMMER, NAME) VALUES (N'1', N'Forstbetrieb'), (N'300', N'Säge Süd')",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1), (N'Hieb 2', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1), (2)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_ME, STK, MENGE, KUBATUR) VALUES (1, N'1', 1, 3, 10, 10), (1, N'2', 1, 2, 6, 6), (2, N'1', 1, 1, 4, 4), (2, N'2', 1, 1, 5, 5)",
                       "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_ADR, ID_T_ME, PREIS_EINH) VALUES (1, 1, 2, 1, 80), (2, 1, 2, 1, 50), (3, 1, 2, 1, 60), (4, 1, 2, 1, 70)",
                       "INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, IST_NETTO, IST_ABSCHLAGSZAHLUNG) VALUES (1, 1, 2, 1, 0)",
                       "INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_HAB) VALUES (1, 1), (1, 2), (1, 3), (1, 4)",
                       "INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Hiebe', N'10|10|10|', N'VIEW_RECH_HDS_KUNDE', 1, 1)",
                       "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_KUNDE', 1, 1)",
                       "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_KUNDE', 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim failures As New List(Of Exception)
        ' The invoice's selection, grouped: one row per list. The user selects both lists' rows and removes them.
        InInvoice(failures,
            Sub(f)
                Using tm = OnDialog(Of Global.ObneZo.F_IZ_Ribb)(
                    Sub(z)
                        ' Grouping is switched on first, so that gvIZ2 shows one row per list; the
                        ' next line checks that there are two.
                        CType(M(z, "bciGruppieren"), DevExpress.XtraBars.BarCheckItem).Checked = True
                        Dim gv = CType(M(z, "gvIZ2"), DevExpress.XtraGrid.Views.Grid.GridView)
                        Assert.Equal(2, gv.RowCount)
                        ' With both grouped rows selected, removal has to take every entry under
                        ' each group, not just one row per list.
                        gv.SelectAll()
                        Click(z, "bbiiStammLoschen")
                    End Sub, failures)
                    Click(f, "bbiHIZ")
                End Using
            End Sub)
        ' Zero links remain: all four entries left the invoice, not only two of them.
        Assert.Equal(0, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM RECH_HOLZ_HAB").Rows(0)(0)))
    End Sub

    ''' <summary>List Hieb 1 with entry 1 (10 fm), offer 1 to customer 1; pRows: rows made after them. The offer's timber
    ''' step (as the wizard's and the offer's Holz item open it): with no saved model the tree has no groups; the user picks
    ''' the list's name as the tree's column, then adds the list's entries and goes on.</summary>
    Private Sub OfferTimberByTheListsColumn(ParamArray pRows() As String)
        ' Seeds unit 1, customer category 1, address 1, list 1 with a single entry, and offer 1.
        ' pRows run afterwards and may refer to these ids.
        For Each q In {"INSERT INTO T_ME (KURZ, LANG, FM, ATTO, LUTRO, MWH, RM, SRM, TRANSP, HOLZ) VALUES (N'fm', N'Festmeter', 1, 0, 0, 0, 0, 0, 0, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG, IST_KALK_AUSSCHLIESSEN, IST_LEER_HABART) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 0, 1, 0, 1)",
                       "INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Muster')",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_ME, STK, MENGE, KUBATUR) VALUES (1, N'1', 1, 3, 10, 10)",
                       "INSERT INTO ANGEBOT_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU) VALUES (1, 1, 1)"}.Concat(pRows)
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim failures As New List(Of Exception)
        Using tm = OnDialog(Of Global.ObneZo.F_IZ_Ribb)(
            Sub(z)
                ' A nested dialog: its timer is armed inside the selection's steps, and
                ' bbiTreeViewSpalten opens the column dialog modally inside the selection's loop.
                Using tc = OnDialog(Of CalneRio.F_ColumnSelect)(
                    Sub(d)
                        Dim t = CType(M(M(d, "UcColumnSelect1"), "tlFields"), DevExpress.XtraTreeList.TreeList)
                        t.Selection.Clear()
                        ' Single requires exactly one field node tagged "GENCOL10". It becomes the
                        ' only selected node before being appended.
                        t.Selection.Add(t.FindNodes(Function(n) CStr(n.Tag) = "GENCOL10").Single())
                        CType(M(M(d, "UcColumnSelect1"), "bAppendSelected"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                        ' Saving closes the column choice, so the tree is rebuilt with that column
                        ' before the entry nodes are focused below.
                        Click(d, "bbiSpeichern")
                    End Sub, failures)
                    Click(z, "bbiTreeViewSpalten")
                End Using
                Dim tl = CType(M(z, "tlIZ"), DevExpress.XtraTreeList.TreeList)
                ' After the column choice, the first child of the first root is the list's entry
                ' node; without it, Nodes(0) would throw.
                tl.FocusedNode = tl.Nodes(0).Nodes(0)
                Click(z, "bbiEinfugenAlles")
                Click(z, "bbiWeiter")
            End Sub, failures)
            ' ShowHolz opens the selection for offer 1. The scripted steps run while it waits, and
            ' its True result means the timber was taken over.
            Assert.True(Global.ObneZo.C_Angebot.ShowHolz(Nothing, 1, ""), Messages())
        End Using
        If failures.Count > 0 Then Throw New Exception("in the timber selection; messages: " & Messages(), failures(0))
    End Sub

    <Fact>
    Public Sub F_Angebot_Timber_ListChosenByTheTreeColumnTheUserPicks_EntriesBecomeTheOffersLines()
        ' Without pRows: entry 1 is on no other document.
        OfferTimberByTheListsColumn()
        ' The entry's line (10 fm), linked to it, and the subtotal after it.
        Assert.Equal("10 1 False|10  True", String.Join("|", DorlaVex.C_Data.Table("SELECT CAST(MENGE AS FLOAT), ID_T_ME, SUBTOTAL FROM ANGEBOT_HOLZ WHERE ID_ANGEBOT_KOPF = 1 ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray))))
        Assert.Equal("1 1", String.Join(" ", DorlaVex.C_Data.Table("SELECT ID_HAB, ID_ANGEBOT_HOLZ FROM ANGEBOT_HOLZ_HAB").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    ''' <summary>
    ''' Adds forest owner category 2, address 2, and invoice 1 for them, with entry 1 already linked
    ''' to it.
    ''' </summary>
    <Fact>
    Public Sub F_Angebot_Timber_EntryOnTheForestOwnersCreditNote_StillOfferedToTheCustomer()
        ' The entry was bought: it is on the forest owner's credit note. The offer's timber step still lists it for the
        ' customer; the user adds the list's entries and goes on.
        OfferTimberByTheListsColumn("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG, IST_KALK_AUSSCHLIESSEN, IST_LEER_HABART) VALUES (N'WB', N'Waldbesitzer', N'WALDB', 1, 1, 0, 0, 1)",
                                    "INSERT INTO ADR (NUMMER, NAME) VALUES (N'400', N'Waldbesitzer Huber')",
                                    "INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU) VALUES (1, 2, 2)",
                                    "INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_HAB) VALUES (1, 1)")
        ' The entry still gets its offer line and link, even though it already sits on invoice 1.
        Assert.Equal("1 1", String.Join(" ", DorlaVex.C_Data.Table("SELECT ID_HAB, ID_ANGEBOT_HOLZ FROM ANGEBOT_HOLZ_HAB").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub F_Rech_TimberPositions_FromTheListsEntries_TheTotalsAndTaxComputed()
        ' Runs with the base rows only, so the two entries fall under no lot and no delivery term.
        Holz()
        ' One line an entry (10 x 80, 6 x 50), linked to it; the tax row and the header's totals as C_Rech.MakeTaxes wrote them.
        Assert.Equal("10 80 800|6 50 300", String.Join("|", DorlaVex.C_Data.Table("SELECT CAST(RECH_HOLZ.MENGE AS FLOAT), CAST(RECH_HOLZ.PREIS_EINH AS FLOAT), CAST(RECH_HOLZ.PREIS AS FLOAT) FROM RECH_HOLZ INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_HOLZ = RECH_HOLZ.ID ORDER BY RECH_HOLZ_HAB.ID_HAB").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray))))
        ' One tax row for VAT 1: 20 % of the 1100 base is 220.
        Assert.Equal("1|220|1100", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_T_MWST, CAST(PREIS AS FLOAT), CAST(PREIS_GRUND AS FLOAT) FROM RECH_MWST WHERE ID_RECH_KOPF = 1").Rows.Cast(Of DataRow).Single().ItemArray))
        ' The timber net is the whole net, because the invoice has no other lines. The gross is
        ' 1100 + 220 = 1320.
        Assert.Equal("1100|1100|1320", String.Join("|", DorlaVex.C_Data.Table("SELECT CAST(NETTOPREIS_HOLZ AS FLOAT), CAST(NETTOPREIS AS FLOAT), CAST(BRUTTOPREIS AS FLOAT) FROM RECH_KOPF WHERE ID = 1").Rows(0).ItemArray))
    End Sub

    ''' <summary>
    ''' Lots 1 and 2 are sold on delivery terms 1 and 2. Setting ID_LOS_KOPF = ID puts entry 1 in
    ''' lot 1 and entry 2 in lot 2, which relies on both numberings starting at 1.
    ''' </summary>
    <Fact>
    Public Sub F_Rech_TimberPositions_OfTwoDeliveryTerms_AreRefusedWithItsMessage()
        ' The two entries lie in lots sold on different delivery terms.
        Holz("INSERT INTO T_LIEFERART (KURZ) VALUES (N'FS'), (N'FW')",
             "INSERT INTO HAB_LOS_KOPF (ID_HAB_KOPF, LOSNR, ID_T_LIEFERART_VK) VALUES (1, N'L1', 1), (1, N'L2', 2)",
             "UPDATE HAB SET ID_LOS_KOPF = ID")
        Assert.Contains("SI-RE-07", Messages())
        ' No link rows: the refused selection adds neither entry to the invoice.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM RECH_HOLZ_HAB").Rows.Count)
    End Sub

    ''' <summary>Invoice 2 (10 x 100 net at 20 %) of the customer who paid the released instalment invoice AZ-1 (500): the
    ''' invoice's instalment item, AZ-1 ticked, pAmount deducted, OK.</summary>
    Private Sub Abschlag(pAmount As String)
        ' Invoice 1 is the released instalment invoice with one 500 line. Invoice 2 is the invoice
        ' being edited, with 10 × 100 = 1000 net. Both belong to address 1 and use VAT row 1 at 20
        ' %.
        For Each q In {"INSERT INTO T_MWST (KURZ, PROZENT, LDNR) VALUES (N'20', 20, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG, IST_KALK_AUSSCHLIESSEN) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 0, 1, 0)",
                       "INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Säge Süd')",
                       "INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, NUMMER, IST_NETTO, IST_ABSCHLAGSZAHLUNG, DATUM_RECH, DATUM_FREIGABE) VALUES (1, 1, 1, N'AZ-1', 1, 1, '2026-02-02', '2026-02-02')",
                       "INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, IST_NETTO, IST_ABSCHLAGSZAHLUNG) VALUES (1, 1, 1, 1, 0)",
                       "INSERT INTO RECH_WAREN (ID_RECH_KOPF, BEZEICHNUNG, MENGE, PREIS_EINH, ID_T_MWST) VALUES (1, N'Anzahlung', 1, 500, 1), (2, N'Rundholz', 10, 100, 1)",
                       "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_KUNDE', 1, 1)",
                       "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_KUNDE', 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim failures As New List(Of Exception)
        InInvoice(failures,
            Sub(f)
                Using tm = OnDialog(Of Global.ObneZo.F_Abschlagszahlung)(
                    Sub(a)
                        ' Row 0 is the only instalment invoice of this customer that is offered.
                        CType(M(a, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SetRowCellValue(0, "AUSWAHL", True)
                        ' The amount is assigned as a string through the late-bound editor value,
                        ' just as each caller passes it.
                        M(a, "ucnAbschlagszahlung").Value = pAmount
                        Click(a, "bbiOK")
                    End Sub, failures)
                    Click(f, "bbiAbschlagszahlung")
                End Using
            End Sub, 2)
    End Sub

    <Fact>
    Public Sub F_Rech_Instalment_Deducted_TheTotalsAndTaxComputed()
        ' Worked: 1000 − 300 gives a 700 net. VAT at 20 % is 140, and the gross is 840.
        Abschlag("300")
        ' The deduction line (-300, linked to the instalment's line); 1000 - 300 net, its tax and the totals by C_Rech.MakeTaxes.
        Assert.Equal("1 -300", String.Join(" ", DorlaVex.C_Data.Table("SELECT ID_RECH_WAREN_ABSCHLAGSZAHLUNG, CAST(PREIS_EINH AS FLOAT) FROM RECH_WAREN WHERE ID_RECH_KOPF = 2 AND ID_RECH_WAREN_ABSCHLAGSZAHLUNG IS NOT NULL").Rows.Cast(Of DataRow).Single().ItemArray))
        Assert.Equal("1|140|700", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_T_MWST, CAST(PREIS AS FLOAT), CAST(PREIS_GRUND AS FLOAT) FROM RECH_MWST WHERE ID_RECH_KOPF = 2").Rows.Cast(Of DataRow).Single().ItemArray))
        Assert.Equal("700|840", String.Join("|", DorlaVex.C_Data.Table("SELECT CAST(NETTOPREIS AS FLOAT), CAST(BRUTTOPREIS AS FLOAT) FROM RECH_KOPF WHERE ID = 2").Rows(0).ItemArray))
    End Sub

    ''' <summary>
    ''' 600 is more than the 500 the instalment invoice holds.
    ''' </summary>
    <Fact>
    Public Sub F_Rech_Instalment_MoreThanThePaidInstalment_IsRefusedWithItsMessage()
        Abschlag("600")
        Assert.Contains("FE-RE-19", Messages())
        ' No deduction line is written on any invoice after the refusal.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM RECH_WAREN WHERE ID_RECH_WAREN_ABSCHLAGSZAHLUNG IS NOT NULL").Rows.Count)
    End Sub

    ''' <summary>Invoices R1 (119) and R2 (200) of a customer, released, paid by bank transfer: the journal opened as the
    ''' main window's node does, the transfer node of the customers focused, pTicked rows ticked, the date set, its
    ''' Bezahlt setzen item clicked.</summary>
    Private Sub Bezahlt(ParamArray pTicked() As Integer)
        ' Payment method 1 and category 1 are both usable for outgoing invoices. The two invoices
        ' are released, and their due date lies far ahead.
        For Each q In {"INSERT INTO T_ZAHLART (KURZ, LANG, IST_SEPA, FUR_AUSGANGSRECHNUNG, FUR_EINGANGSRECHNUNG, UNZULASSIG, LDNR) VALUES (N'UE', N'Überweisung', 0, 1, 1, 0, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_AUSGANGSRECHNUNG, IST_RECHNUNG, UNZULASSIG, LDNR) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 1, 0, 1)",
                       "INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'300', N'SS', N'Säge Süd')",
                       "INSERT INTO RECH_KOPF (ID_ACL, ID_ADR_KU, ID_T_KAT_ADRESS, ID_T_ZAHLART, NUMMER, DATUM_RECH, DATUM_FREIGABE, DATUM_NETTO, BRUTTOPREIS) VALUES (1, 1, 1, 1, N'R1', '2026-03-01', '2026-03-01', '2099-03-31', 119), (1, 1, 1, 1, N'R2', '2026-03-02', '2026-03-02', '2099-03-31', 200)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' Opens the journal as the main window does. Single then requires it to be the only
        ' journal form.
        Global.ObneZo.c_mdiRun.RunF_RJ(False)
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_RechJournal)().Single()
        Try
            Dim tl = CType(M(f, "tlRechJournal"), DevExpress.XtraTreeList.TreeList)
            ' Third level of the journal tree: the summary's transfer node of customers. Focusing
            ' it loads the grid the indices below refer to.
            tl.FocusedNode = tl.Nodes(0).Nodes(0).Nodes(0)
            Dim gv = CType(M(f, "gvJournal"), DevExpress.XtraGrid.Views.Grid.GridView)
            For Each i In pTicked
                ' Rows are ticked by their grid index through the data row. The paid test expects
                ' index 1 to be invoice 2.
                gv.GetDataRow(i)("AUSWAHL") = True
            Next
            M(f, "ucdEinzugsdatum").Value = New Date(2026, 4, 15)
            ' The click runs synchronously, so no timer or message loop is needed here.
            Click(f, "bbiBezahltSetzten")
        Finally
            ' Closed in Finally, so a failed step does not leave a journal open that would break
            ' the next test's Single.
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RechJournal_BezahltSetzen_TheTickedInvoicesArePaidTheirOpenAmountOnTheDate()
        Bezahlt(1)
        ' Invoice 2 with method 1 is paid its whole 200, since nothing was paid on it before.
        ' Dates are formatted as yyyy-MM-dd so that they compare independently of the culture.
        Assert.Equal("2 1 200 2026-04-15", String.Join(" ", DorlaVex.C_Data.Table("SELECT ID_RECH_KOPF, ID_T_ZAHLART, CAST(BETRAG AS FLOAT), DATUM_ZAHL FROM RECH_ZAHLUNG").Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd"), v.ToString()))))
    End Sub

    <Fact>
    Public Sub RechJournal_BezahltSetzen_NothingTicked_IsRefusedWithItsMessage()
        ' No index is given, so nothing is ticked.
        Bezahlt()
        Assert.Contains("FE-GL-01", Messages())
        ' No payment row at all: invoice 1 stays unpaid as well.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM RECH_ZAHLUNG").Rows.Count)
    End Sub

    ''' <summary>Completed offer A-1 (one goods line) opened with the node's Bearbeiten (F_Angebot), its print item
    ''' clicked. pKunde: the offer's customer (NULL for none).</summary>
    Private Sub AngebotDruck(pKunde As String)
        LanviVo.C_SharedData.WindowsTempPath = _dir & IO.Path.DirectorySeparatorChar
        ' pKunde is concatenated into the ANGEBOT_KOPF insert, so "NULL" stores the offer with no
        ' customer.
        For Each q In {"INSERT INTO T_MWST (KURZ, PROZENT, LDNR) VALUES (N'10', 10, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER) VALUES (N'KUNDE', N'Kunde', N'KUNDE', 0)",
                       "INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Säge Süd')",
                       "INSERT INTO ANGEBOT_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, NUMMER, IST_NETTO, DATUM_FREIGABE) VALUES (1, 1, " & pKunde & ", N'A-1', 1, '2026-03-02')",
                       "INSERT INTO ANGEBOT_WAREN (ID_ANGEBOT_KOPF, BEZEICHNUNG, MENGE, PREIS_EINH, ID_T_MWST) VALUES (1, N'Wertastung', 4, 30, 1)",
                       "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'ANGEBOTFA_KUNDE', 1, 1)",
                       "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'ANGEBOTFA_KUNDE', 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim failure As Exception = Nothing
        Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "ANGEBOTFA_KUNDE", 1, False)
        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Angebot)().Single()
        Dim t As New Timer With {.Interval = 100}
        ' Runs once on the first tick, inside the loop started by Application.Run below.
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Try
                                   Click(f, "bbiAusdruck")
                               Catch ex As Exception
                                   failure = ex
                               End Try
                               ' Dispose instead of Close ends Application.Run, whatever state the
                               ' print left the offer in.
                               f.Dispose()
                           End Sub
        t.Start()
        Application.Run(f)
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the offer; messages: " & Messages(), failure)
    End Sub

    <Fact>
    Public Sub F_Angebot_Ausdruck_ThePrintFileIsWrittenAndStored()
        ' Offer 1 for customer 1, with one goods line of 4 × 30.
        AngebotDruck("1")
        ' The report's PDF in the temp folder, stored with the offer with its print copy; the offer then locked.
        Assert.True(IO.File.Exists(IO.Path.Combine(_dir, "A-1.pdf")), Messages())
        Dim d = DorlaVex.C_Data.Table("SELECT ANGEBOT_DOKUMENT, ANGEBOT_DOKUMENT_FILE, DRUCK_PRNX_FILE FROM ANGEBOT_KOPF_DOKUMENTE WHERE ID_ANGEBOT_KOPF = 1").Rows(0)
        Assert.Equal("A-1.pdf", d(0))
        ' The stored document must be byte-for-byte the file that was written.
        Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(_dir, "A-1.pdf")), CType(d(1), Byte()))
        Assert.NotEmpty(CType(d(2), Byte()))
    End Sub

    <Fact>
    Public Sub F_Angebot_Ausdruck_WithoutCustomer_IsRefusedWithItsMessage()
        AngebotDruck("NULL")
        Assert.Contains("FE-AN-03", Messages())
        ' No PDF is written when the print is refused.
        Assert.False(IO.File.Exists(IO.Path.Combine(_dir, "A-1.pdf")))
    End Sub

    ''' <summary>Released invoice RE-1 of a customer with a mail address, mailed with the invoice form's mail item
    ''' through the user's SMTP account (a receiver on this machine); the mail dialog sent as it stands. pDruck: the
    ''' invoice's print is stored, as its final print stores it.</summary>
    Private Function Mail(pDruck As Boolean) As SmtpReceiver
        ' The SMTP receiver listens on a local port and records the mails it receives. It is
        ' returned so the caller disposes it.
        Dim smtp As New SmtpReceiver
        LanviVo.C_SharedData.WindowsTempPath = _dir & IO.Path.DirectorySeparatorChar
        ' The user's mail account points at the receiver's port on the loopback address. The port
        ' is bound as an NVARCHAR parameter of length 10.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_EMAIL (PROPERTY_NAME, HOST, PORT, MAIL_FROM, USERNAME, USE_OUTLOOK) VALUES (N'USER', N'127.0.0.1', @PORT, N'buero@forst.example', N'buero@forst.example', 0)",
                                   {DorlaVex.C_Data.ParBindNVarCh("PORT", 10, smtp.Port.ToString)})
        ' Settings are reloaded after the account row exists, so the mail step sees it; loading
        ' them earlier would miss it.
        LanreTo.C_AppSettings.LoadSettings(False)
        For Each q In {"INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG, IST_KALK_AUSSCHLIESSEN) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 0, 1, 0)",
                       "INSERT INTO ADR (NUMMER, NAME, EMAIL) VALUES (N'300', N'Säge Süd', N'saege@holz.example')",
                       "INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, NUMMER, IST_NETTO, IST_ABSCHLAGSZAHLUNG, DATUM_RECH, DATUM_FREIGABE) VALUES (1, 1, 1, N'RE-1', 1, 0, '2026-03-02', '2026-03-02')",
                       "INSERT INTO RECH_WAREN (ID_RECH_KOPF, BEZEICHNUNG, MENGE, PREIS_EINH) VALUES (1, N'Rundholz', 10, 100)",
                       "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_KUNDE', 1, 1)",
                       "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_KUNDE', 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The stored print holds ASCII bytes. The mail test reads them back from the attachment,
        ' so the content, not just the name, has to match.
        If pDruck Then DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF_DOKUMENTE (ID_RECH_KOPF, RECH_DOKUMENT, RECH_DOKUMENT_FILE) VALUES (1, N'RE-1.pdf', @F)",
                                                  {DorlaVex.C_Data.ParBindVarBinary("@F", Text.Encoding.ASCII.GetBytes("%PDF-1.4 Rechnung RE-1"))})
        Dim failures As New List(Of Exception)
        InInvoice(failures,
            Sub(f)
                ' The mail dialog's timer is armed first, and bbiEmail then opens the dialog
                ' modally inside the invoice form's loop. The send button is clicked without
                ' changing anything.
                Using tm = OnDialog(Of Global.CalneRio.F_MailNew)(Sub(w) CType(M(w, "bSend"), Button).PerformClick(), failures)
                    Click(f, "bbiEmail")
                End Using
            End Sub)
        ' The receiver is still open here; the caller's Using disposes it after the checks.
        Return smtp
    End Function

    <Fact>
    Public Sub F_Rech_Email_TheMailHoldsTheInvoicesPrint()
        Using smtp = Mail(True)
            ' Each recorded mail pairs its recipient with the raw message text. Assert.Single
            ' requires exactly one mail.
            Dim sent = Assert.Single(smtp.Mails)
            Assert.Equal("saege@holz.example", sent.Key)
            ' The raw text is parsed with MimeKit, so the test can inspect the attachment.
            Dim msg = MimeKit.MimeMessage.Load(New IO.MemoryStream(Text.Encoding.UTF8.GetBytes(sent.Value)))
            Dim att = DirectCast(Assert.Single(msg.Attachments), MimeKit.MimePart)
            Assert.Equal("RE-1.pdf", att.FileName)
            Using s As New IO.MemoryStream
                ' DecodeTo undoes the transfer encoding, which gives back the bytes stored for
                ' RE-1.
                att.Content.DecodeTo(s)
                Assert.Equal("%PDF-1.4 Rechnung RE-1", Text.Encoding.ASCII.GetString(s.ToArray()))
            End Using
        End Using
        ' The invoice is marked mailed.
        Assert.False(IsDBNull(DorlaVex.C_Data.Table("SELECT DATUM_EMAIL FROM RECH_KOPF WHERE ID = 1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub F_Rech_Email_WithoutPrint_IsRefusedWithItsMessage()
        Using smtp = Mail(False)
            ' Without a stored print, the mail item refuses before any dialog opens, so the armed
            ' timer never finds a form.
            Assert.Contains("FE-RE-08", Messages())
            ' The receiver got no mail.
            Assert.Empty(smtp.Mails)
        End Using
    End Sub

End Class
