' Drives address editing, office documents, the calendar and address tabs from the main window,
' and holds the reflection and dialog helpers that other test classes call. Field finds a property
' or field by name on a type or its base types; Click and ClickHeaderButton press buttons through
' it. WithSteps with StepOn runs a list of actions, each on the first visible form of its type
' with one timer per step, because the forms here are shown modally and block the code that opened
' them. QuickEdit and InTab wrap a whole visit to an editor around a step and return the messages
' it produced. Tests compare those messages with the rows read back through DorlaVex.C_Data.Table.
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Address jobs from the main window, behind the licence check as the main window is opened, on a fresh
''' stand-in database.
''' </summary>
Public Class AdrEditOfficeCalendarJobsTests
    Inherits MainWindowTest

    ''' <summary>
    ''' Each test starts with nation 1 and address 1, which refers to it; the tests reach this
    ''' address by ID 1.
    ''' </summary>
    Public Sub New()
        MyBase.New("obnezo-adrjobs3-")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_NATIONEN (KURZ_NATIO, LANG, STANDART, UNZULASSIG) VALUES ('D', 'Deutschland', 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, VORNAME, ID_T_NATIONEN) VALUES (N'1001', N'FI', N'Fichte', N'Anna', 1)")
    End Sub

    ''' <summary>
    ''' Each type in the chain is searched with DeclaredOnly, since a search on a derived type does
    ''' not return private members of its base types; a property wins over a field of the same name.
    ''' When the name exists nowhere, the type becomes Nothing after Object and the next GetProperty
    ''' call throws NullReferenceException. The value found is converted to T with CType.
    ''' </summary>
    Friend Shared Function Field(Of T)(o As Object, n As String) As T
        Dim ty = o.GetType()
        Do
            Dim p = ty.GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return CType(p.GetValue(o), T)
            Dim f = ty.GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return CType(f.GetValue(o), T)
            ty = ty.BaseType
        Loop
    End Function

    ''' <summary>
    ''' Throws when the member found is not a BarButtonItem.
    ''' </summary>
    Friend Shared Sub Click(o As Object, n As String)
        Field(Of DevExpress.XtraBars.BarButtonItem)(o, n).PerformClick()
    End Sub

    ''' <summary>A click on the last button of a widget document's header (its container's top right): maximize, or restore
    ''' while maximized, where the document may not be closed.</summary>
    Friend Shared Sub ClickHeaderButton(ByVal pContainer As Control)
        ' OnMouseClick is protected, so it is called by reflection with a left click 10 pixels in
        ' from the right edge and 10 down from the top, which raises the container's MouseClick
        ' handlers without a real mouse.
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pContainer, {New MouseEventArgs(MouseButtons.Left, 1, pContainer.Width - 10, 10, 0)})
    End Sub

    ''' <summary>The quick edit of the address node's focused address; pStep on its address widget's editor (the widget
    ''' maximized with its header button); what the steps showed is returned.</summary>
    Private Function QuickEdit(ByVal pStep As Action(Of Object)) As String
        ' The quick edit is opened from the ADR_ALL node's bbiBearbeitenQuick button. The widget
        ' is maximized before the step and restored through the maximized control's own container
        ' afterwards, so that the form can be closed.
        Dim shown As String = ""
        Dim failures = InMainWindow(Function(m)
                                        NetJobsTests.ClickInNode(m, "ADR_ALL", "bbiBearbeitenQuick")
                                        Dim f = Application.OpenForms.OfType(Of CalneRio.F_AdresseDM)().Single()
                                        ' Messages shown while opening are read and dropped, so
                                        ' shown holds only what the step brought up.
                                        Messages()
                                        Dim doc = Field(Of DevExpress.XtraBars.Docking2010.Views.Widget.Document)(f, "docAdr1")
                                        ClickHeaderButton(doc.Control.Parent)
                                        ' pStep receives the maximized control, the address editor
                                        ' itself while the widget is maximized.
                                        pStep(doc.MaximizedControl)
                                        shown = Messages()
                                        ClickHeaderButton(doc.MaximizedControl.Parent)
                                        f.Close()
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Return shown
    End Function

    <Fact>
    Public Sub QuickEdit_AddressChangedAndSaved()
        Dim shown = QuickEdit(Sub(uc)
                                  Click(uc, "bbiBearbeiten")
                                  ' The name editor sits on the first control of the selected page
                                  ' of the address tab control; Value is set by late binding on
                                  ' Object.
                                  Field(Of Object)(Field(Of DevExpress.XtraTab.XtraTabControl)(uc, "xtcAdr").SelectedTabPage.Controls(0), "uctName").Value = "Tanne"
                                  Click(uc, "bbiSpeichern")
                              End Sub)
        Assert.True(shown = "", shown)
        ' The saved name is read back from row 1.
        Assert.Equal("Tanne", DorlaVex.C_Data.Table("SELECT NAME FROM ADR WHERE ID = 1").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub QuickEdit_ShortNameEmptied_IsRefused()
        Dim shown = QuickEdit(Sub(uc)
                                  Click(uc, "bbiBearbeiten")
                                  Field(Of Object)(Field(Of DevExpress.XtraTab.XtraTabControl)(uc, "xtcAdr").SelectedTabPage.Controls(0), "uctKurzbezeichnung").Value = ""
                                  Click(uc, "bbiSpeichern")
                                  ' A refused save leaves the editor editing; the cancel ends that
                                  ' so the widget can be restored and the form closed.
                                  Click(uc, "bbiAbbrechen")
                              End Sub)
        Assert.Contains("FE-GL-49", shown)
        ' The refusal kept the short name seeded in the constructor.
        Assert.Equal("FI", DorlaVex.C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = 1").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub NewAddress_FromThePlainAddressNode_KeyedInAndSaved_ItsDebtorAccountReadBackAsTyped()
        ' offered starts as Nothing, so a step that was never reached fails the empty-string
        ' check.
        Dim offered As String = Nothing, shown As String = "", readBack As String = Nothing
        Dim failures = InMainWindow(Function(m)
                                        NetJobsTests.ClickInNode(m, "ADR", "bbiNeu")
                                        Dim f = Application.OpenForms.OfType(Of CalneRio.F_Adresse)().Single()
                                        Try
                                            Dim adr = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain").SelectedTabPage.Controls(0)
                                            Dim xtcAdr = Field(Of DevExpress.XtraTab.XtraTabControl)(adr, "xtcAdr")
                                            Dim uc1 = xtcAdr.SelectedTabPage.Controls(0)
                                            ' Number, short name and name are the fields keyed on
                                            ' the first page before the first save.
                                            Field(Of Object)(uc1, "ucnNummer").Value = 5001
                                            Field(Of Object)(uc1, "uctKurzbezeichnung").Value = "TA"
                                            Field(Of Object)(uc1, "uctName").Value = "Tanne"
                                            Click(adr, "bbiSpeichern")
                                            ' The form goes on to the second page, where the debtor account is keyed in.
                                            Dim uc2 = xtcAdr.SelectedTabPage.Controls(0)
                                            ' The debtor account shown before typing is kept, and
                                            ' the test expects it to be empty.
                                            offered = Field(Of Object)(uc2, "uctFibuDebitorKonto").Value.ToString
                                            Field(Of Object)(uc2, "uctFibuDebitorKonto").Value = "D-10042"
                                            Click(adr, "bbiSpeichern")
                                            shown = Messages()
                                            ' A save that was refused leaves cancel enabled; it is
                                            ' clicked then so the form can close.
                                            If Field(Of DevExpress.XtraBars.BarButtonItem)(adr, "bbiAbbrechen").Enabled Then Click(adr, "bbiAbbrechen")
                                        Finally
                                            f.Close()
                                            f.Dispose()
                                        End Try
                                        ' The node's list refreshed and the saved address opened again from it: its second page.
                                        Click(m, "bbiAktualisieren")
                                        Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(m, "gvMain")
                                        ' Single takes the one row whose ID is not 1, the new
                                        ' address, and throws if the refreshed list has no such
                                        ' row or more than one.
                                        gv.FocusedRowHandle = Enumerable.Range(0, gv.RowCount).Single(Function(i) gv.GetRowCellValue(i, "ID").ToString <> "1")
                                        Click(m, "bbiBearbeiten")
                                        Dim again = Application.OpenForms.OfType(Of CalneRio.F_Adresse)().Single()
                                        Try
                                            Dim adr = Field(Of DevExpress.XtraTab.XtraTabControl)(again, "xtcMain").SelectedTabPage.Controls(0)
                                            Dim xtcAdr = Field(Of DevExpress.XtraTab.XtraTabControl)(adr, "xtcAdr")
                                            ' The second page is selected through its page field
                                            ' before its first control is read.
                                            xtcAdr.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(adr, "xtpAdresse2")
                                            readBack = Field(Of Object)(xtcAdr.SelectedTabPage.Controls(0), "uctFibuDebitorKonto").Value.ToString
                                        Finally
                                            again.Close()
                                            again.Dispose()
                                        End Try
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.True(shown = "", shown)
        Assert.Equal("", offered)
        Assert.Equal("D-10042", readBack)
        ' ItemArray joins NUMMER, NAME and FIBU_DEBITORKONTO with "|", and Single requires exactly
        ' one address besides the seeded one.
        Assert.Equal("5001|Tanne|D-10042", DorlaVex.C_Data.Table("SELECT NUMMER, NAME, FIBU_DEBITORKONTO FROM ADR WHERE ID <> 1").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).Single())
    End Sub

    ''' <summary>Runs pOpen; each step runs once on the first shown form of its type, in their order (a step may open the
    ''' next step's dialog).</summary>
    Friend Shared Sub WithSteps(ByVal pOpen As Action, ParamArray pSteps() As Tuple(Of Type, Action(Of Form)))
        ' failure keeps the first exception thrown by any step, and done counts the steps started;
        ' every step's closure shares both.
        Dim failure As Exception = Nothing, done As Integer = 0
        ' A timer a step: a step's modal dialog runs its own loop, where the next step's timer ticks.
        Dim timers = pSteps.Select(Function(s, n)
                                       Dim t As New Timer With {.Interval = 200}
                                       AddHandler t.Tick, Sub()
                                                              Dim w = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType Is s.Item1 AndAlso x.Visible)
                                                              If done <> n OrElse w Is Nothing Then Exit Sub
                                                              ' The timer stops and done counts up before the step
                                                              ' runs, so a modal loop opened by the step cannot
                                                              ' run this step again, and the next timer already
                                                              ' sees its turn.
                                                              t.Stop()
                                                              done += 1
                                                              Try
                                                                  s.Item2.Invoke(w)
                                                              Catch ex As Exception
                                                                  If failure Is Nothing Then failure = ex
                                                                  ' The failing step's form is closed so the blocked
                                                                  ' pOpen can return and the failure be reported
                                                                  ' instead of the test hanging.
                                                                  w.Close()
                                                              End Try
                                                          End Sub
                                       t.Start()
                                       Return t
                                   End Function).ToList
        ' pOpen blocks while its modal forms are open; the steps run on the timers meanwhile, and
        ' when it returns every step should be done.
        pOpen()
        timers.ForEach(Sub(t) t.Dispose())
        ' A step's exception is thrown first, wrapped; otherwise the count check fails a run where
        ' a step never found its form, naming how many steps ran.
        If failure IsNot Nothing Then Throw New Exception("in a step", failure)
        Assert.True(done = pSteps.Length, "steps run: " & done)
    End Sub

    Friend Shared Function StepOn(Of T As Form)(ByVal pAct As Action(Of T)) As Tuple(Of Type, Action(Of Form))
        ' The cast holds because WithSteps only hands a step a form whose type Is T.
        Return Tuple.Create(GetType(T), New Action(Of Form)(Sub(w) pAct(DirectCast(w, T))))
    End Function

    <Fact>
    Public Sub OfficeDocument_WrittenSavedThenOpenedChangedAndSaved()
        Dim shown As String = ""
        Dim failures = InMainWindow(Function(m)
                                        ' The DOK_OFFICE node opens the office documents list as a
                                        ' form; Single fails unless exactly one is open.
                                        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(m, "DOK_OFFICE", False)
                                        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_DokumenteOffice)().Single()
                                        ' A new document written and saved under a name asked for.
                                        WithSteps(Sub() Click(f, "bbiNeuDoc"),
                                                  StepOn(Of Global.ObneZo.F_DokumenteRichEdit)(Sub(w)
                                                                                                   Field(Of Control)(w, "recData").Text = "Holzliste Revier Nord"
                                                                                                   ' The save and close in the editor are followed by
                                                                                                   ' the name dialog, which the next step answers.
                                                                                                   Click(w, "FileSaveItem1")
                                                                                                   Click(w, "bbiClose")
                                                                                               End Sub),
                                                  StepOn(Of CalneRio.F_InputBox)(Sub(w)
                                                                                     Field(Of Control)(w, "txtEdit").Text = "Holzliste"
                                                                                     Field(Of DevExpress.XtraEditors.SimpleButton)(w, "bOK").PerformClick()
                                                                                 End Sub))
                                        ' Listed, opened from the list, changed and saved again.
                                        Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                                        ' The name given gets ".docx" added: "Holzliste" is listed
                                        ' as "Holzliste.docx".
                                        Assert.Equal("Holzliste.docx", gv.GetRowCellValue(0, "DOKUMENT").ToString)
                                        gv.FocusedRowHandle = 0
                                        WithSteps(Sub() Click(f, "bbiBearbeiten"),
                                                  StepOn(Of Global.ObneZo.F_DokumenteRichEdit)(Sub(w)
                                                                                                   Dim rec = Field(Of Control)(w, "recData")
                                                                                                   ' The text read on reopening is kept in shown and
                                                                                                   ' then extended, so the stored file should hold both
                                                                                                   ' parts.
                                                                                                   shown = rec.Text
                                                                                                   rec.Text = shown & ", Eiche"
                                                                                                   Click(w, "FileSaveItem1")
                                                                                                   Click(w, "bbiClose")
                                                                                               End Sub))
                                        f.Close()
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        ' shown holds the text as it was reopened, before ", Eiche" was added.
        Assert.Equal("Holzliste Revier Nord", shown)
        Dim d = DorlaVex.C_Data.Table("SELECT DOKUMENT, DOKUMENT_TYP, DOKUMENT_FILE FROM DOKUMENTE_OFFICE").Rows.Cast(Of DataRow).Single()
        Assert.Equal("Holzliste.docx|DOC", d("DOKUMENT").ToString & "|" & d("DOKUMENT_TYP").ToString)
        ' The stored bytes are decoded with Encoding.Default, the encoding the text was written in
        ' above.
        Assert.Equal("Holzliste Revier Nord, Eiche", System.Text.Encoding.Default.GetString(DirectCast(d("DOKUMENT_FILE"), Byte())))
    End Sub

    <Fact>
    Public Sub OfficeSpreadsheet_New_SavedUnderTheNameAskedFor()
        Dim failures = InMainWindow(Function(m)
                                        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(m, "DOK_OFFICE", False)
                                        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_DokumenteOffice)().Single()
                                        ' A new spreadsheet is opened, one of its command bar
                                        ' buttons pressed, then closed and named through the same
                                        ' name dialog.
                                        WithSteps(Sub() Click(f, "bbiNeuExcel"),
                                                  StepOn(Of Global.ObneZo.F_DokumenteSpreadSheet)(Sub(w)
                                                                                                      Click(w, "SpreadsheetCommandBarButtonItem146")
                                                                                                      Click(w, "bbiClose")
                                                                                                  End Sub),
                                                  StepOn(Of CalneRio.F_InputBox)(Sub(w)
                                                                                     Field(Of Control)(w, "txtEdit").Text = "Holzmengen"
                                                                                     Field(Of DevExpress.XtraEditors.SimpleButton)(w, "bOK").PerformClick()
                                                                                 End Sub))
                                        f.Close()
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Dim d = DorlaVex.C_Data.Table("SELECT DOKUMENT, DOKUMENT_TYP, DOKUMENT_FILE FROM DOKUMENTE_OFFICE").Rows.Cast(Of DataRow).Single()
        ' The name gets ".xlsx" and the type EXCEL; the file column only has to be filled.
        Assert.Equal("Holzmengen.xlsx|EXCEL", d("DOKUMENT").ToString & "|" & d("DOKUMENT_TYP").ToString)
        Assert.False(IsDBNull(d("DOKUMENT_FILE")))
    End Sub

    <Fact>
    Public Sub OfficeDocument_OpenedReadOnly_IsNotWrittenOnSave()
        ' A text opened read-only, changed and saved: it is not written.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO DOKUMENTE_OFFICE (ID_ACL, DOKUMENT, DOKUMENT_TYP, DOKUMENT_FILE) VALUES (1, N'Holzliste.txt', N'DOC', @F)", DorlaVex.C_Data.ParBindVarBinary("F", System.Text.Encoding.Default.GetBytes("Holzliste Revier Nord")))
        Dim failures = InMainWindow(Function(m)
                                        Using w As New Global.ObneZo.F_DokumenteRichEdit
                                            ' Run(1, True) opens document 1 read-only, and the
                                            ' step acts on the first visible F_DokumenteRichEdit,
                                            ' here w.
                                            WithSteps(Sub() w.Run(1, True),
                                                      StepOn(Of Global.ObneZo.F_DokumenteRichEdit)(Sub(x)
                                                                                                       Field(Of Control)(x, "recData").Text = "Eiche"
                                                                                                       Click(x, "FileSaveItem1")
                                                                                                       Click(x, "bbiClose")
                                                                                                   End Sub))
                                        End Using
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Dim d = DorlaVex.C_Data.Table("SELECT DOKUMENT_FILE, ID_USERS_ANDERUNG FROM DOKUMENTE_OFFICE").Rows(0)
        Assert.Equal("Holzliste Revier Nord", System.Text.Encoding.Default.GetString(DirectCast(d("DOKUMENT_FILE"), Byte())))
        ' Besides the unchanged bytes, ID_USERS_ANDERUNG must still be null.
        Assert.True(IsDBNull(d("ID_USERS_ANDERUNG")))
    End Sub

    <Fact>
    Public Sub Calendar_AppointmentSaved_ShownAgainAfterReopening()
        Dim listed As String = "", saved As String = "", navigated As Date
        Dim failures = InMainWindow(Function(m)
                                        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(m, "CALENDAR", False)
                                        Dim f = Application.OpenForms.OfType(Of CalneRio.F_Scheduler)().Single()
                                        ' The navigator's selected start is read as the calendar
                                        ' opens; it must be today.
                                        navigated = Field(Of MonthCalendar)(f, "DateNavigator1").SelectionStart
                                        ' A new appointment, as a double click on a free time asks for it, saved in the appointment form for tomorrow.
                                        WithSteps(Sub() Field(Of DevExpress.XtraScheduler.SchedulerControl)(f, "SchedulerControl1").CreateNewAppointment(),
                                                  StepOn(Of CalneRio.F_SchedulerNote)(Sub(w)
                                                                                          Field(Of Control)(w, "tbSubject").Text = "Holzverkauf Revier Nord"
                                                                                          ' The start is typed as tomorrow's short date string
                                                                                          ' in the current culture.
                                                                                          Field(Of Control)(w, "edtStartDate").Text = Today.AddDays(1).ToShortDateString()
                                                                                          Field(Of Button)(w, "btnOk").PerformClick()
                                                                                      End Sub))
                                        ' The messages after OK must include IN-AD-09.
                                        saved = Messages()
                                        f.Close()
                                        ' The calendar is closed and opened again, so the
                                        ' appointment has to be loaded anew by a fresh form.
                                        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(m, "CALENDAR", False)
                                        Dim again = Application.OpenForms.OfType(Of CalneRio.F_Scheduler)().Single()
                                        listed = String.Join("|", Field(Of DevExpress.XtraScheduler.SchedulerStorage)(again, "SchedulerStorage1").Appointments.Select(Function(a) a.Subject))
                                        again.Close()
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.Contains("IN-AD-09", saved)
        Assert.Equal("Holzverkauf Revier Nord", listed)
        Assert.Equal(Today, navigated) ' the date navigator on the calendar's day
        ' Only the date part of STARTDATE is compared, against tomorrow.
        Assert.Equal(Today.AddDays(1), CDate(DorlaVex.C_Data.Table("SELECT STARTDATE FROM SCH_APPOINTMENTS").Rows(0)(0)).Date)
    End Sub

    <Fact>
    Public Sub Calendar_AnAppointmentForTheLevelAboveSavedAgain_KeepsItsLevel()
        Dim failures = InMainWindow(Function(m)
                                        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(m, "CALENDAR", False)
                                        Dim f = Application.OpenForms.OfType(Of CalneRio.F_Scheduler)().Single()
                                        WithSteps(Sub() Field(Of DevExpress.XtraScheduler.SchedulerControl)(f, "SchedulerControl1").CreateNewAppointment(),
                                                  StepOn(Of CalneRio.F_SchedulerNote)(Sub(w)
                                                                                          Field(Of Control)(w, "tbSubject").Text = "Holzverkauf Revier Nord"
                                                                                          ' Private is unticked and the level-above box ticked
                                                                                          ' before OK; the appointment is then opened again
                                                                                          ' and saved untouched, and ACL_UP must still be set.
                                                                                          Field(Of CheckBox)(Field(Of Object)(w, "uccPrivate"), "cbValue").Checked = False
                                                                                          Field(Of CheckBox)(Field(Of Object)(w, "uccAclUp"), "cbValue").Checked = True
                                                                                          Field(Of Button)(w, "btnOk").PerformClick()
                                                                                      End Sub))
                                        f.Close()
                                        ' Opened again and saved unchanged.
                                        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(m, "CALENDAR", False)
                                        Dim again = Application.OpenForms.OfType(Of CalneRio.F_Scheduler)().Single()
                                        Dim apt = Field(Of DevExpress.XtraScheduler.SchedulerStorage)(again, "SchedulerStorage1").Appointments.Single()
                                        WithSteps(Sub() Field(Of DevExpress.XtraScheduler.SchedulerControl)(again, "SchedulerControl1").ShowEditAppointmentForm(apt),
                                                  StepOn(Of CalneRio.F_SchedulerNote)(Sub(w) Field(Of Button)(w, "btnOk").PerformClick()))
                                        again.Close()
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.True(CBool(DorlaVex.C_Data.Table("SELECT ACL_UP FROM SCH_APPOINTMENTS").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Calendar_AnAppointmentWithNoUserTicked_IsRefused()
        Dim shown As String = ""
        Dim failures = InMainWindow(Function(m)
                                        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(m, "CALENDAR", False)
                                        Dim f = Application.OpenForms.OfType(Of CalneRio.F_Scheduler)().Single()
                                        Messages()
                                        WithSteps(Sub() Field(Of DevExpress.XtraScheduler.SchedulerControl)(f, "SchedulerControl1").CreateNewAppointment(),
                                                  StepOn(Of CalneRio.F_SchedulerNote)(Sub(w)
                                                                                          Field(Of Control)(w, "tbSubject").Text = "Holzverkauf Revier Nord"
                                                                                          ' A new appointment is private, its creator's alone: unticked first, then every user taken off.
                                                                                          Field(Of CheckBox)(Field(Of Object)(w, "uccPrivate"), "cbValue").Checked = False
                                                                                          Field(Of DevExpress.XtraEditors.SimpleButton)(w, "sbUsersDel").PerformClick()
                                                                                          ' OK with no user must be refused; the messages are
                                                                                          ' read at once, and the step closes the dialog
                                                                                          ' because a refused form stays open.
                                                                                          Field(Of Button)(w, "btnOk").PerformClick()
                                                                                          shown = Messages()
                                                                                          w.Close()
                                                                                      End Sub))
                                        f.Close()
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.True(shown.Contains("FE-AD-24"), shown)
        ' The refusal saved no appointment.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM SCH_APPOINTMENTS").Rows.Count)
    End Sub

    ''' <summary>The address's tab pTab as the main window's tab items open it (C_Adr.RunAdrFormTab); pStep on the tab, then
    ''' the tab closed; what the step showed is returned.</summary>
    Private Function InTab(ByVal pIdAdr As Integer, ByVal pTab As String, ByVal pStep As Action(Of Control), ParamArray pDialogs() As Tuple(Of Type, Action(Of Form))) As String
        ' The first step matches a form whose type is exactly XtraForm and works on its first
        ' control. pDialogs are appended after it for dialogs that the step opens, taken in that
        ' order.
        Dim shown As String = ""
        Dim failures = InMainWindow(Function(m)
                                        WithSteps(Sub() CalneRio.C_Adr.RunAdrFormTab(m, pIdAdr, False, pTab),
                                                  {StepOn(Of DevExpress.XtraEditors.XtraForm)(Sub(w)
                                                                                                   ' Messages are dropped before the step, so shown
                                                                                                   ' holds only the step's.
                                                                                                   Messages()
                                                                                                   Try
                                                                                                       pStep(w.Controls(0))
                                                                                                   Finally
                                                                                                       shown = Messages()
                                                                                                       ' A refused save leaves the tab editing: cancelled, as the user would.
                                                                                                       If Field(Of DevExpress.XtraBars.BarButtonItem)(w.Controls(0), "bbiAbbrechen").Enabled Then Click(w.Controls(0), "bbiAbbrechen")
                                                                                                       w.Close()
                                                                                                   End Try
                                                                                               End Sub)}.Concat(pDialogs).ToArray)
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Return shown
    End Function

    Private Shared Function Grid(o As Object, n As String) As DevExpress.XtraGrid.Views.Grid.GridView
        Return Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(o, n)
    End Function

    <Fact>
    Public Sub AssignedAddressesTab_ListsTheAddressesOfTheContactPerson()
        ' Address 2 gets the contact-person category (TYP ANSPP) and is linked to address 1
        ' through ADR_ANSPRECH, so its assigned-addresses tab should list address 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, VORNAME) VALUES (N'1002', N'KI', N'Kiefer', N'Karl')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP) VALUES (N'AP', N'Ansprechpartner', N'ANSPP')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (2, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_ANSPRECH (ID_ADR, ID_ADR_ANSPP) VALUES (1, 2)")
        Dim listed As String = ""
        InTab(2, CalneRio.C_Adr.TabZuAdr, Sub(uc)
                                              Dim gv = Grid(uc, "gvZuadr")
                                              listed = gv.GetRowCellValue(0, "NAME").ToString & "|" & gv.RowCount & "|" & Field(Of Object)(uc, "uchAdrZuadr").ValueID.ToString
                                          End Sub)
        ' Address 1's name, a single row, and ID 1 in the assignment field.
        Assert.Equal("Fichte|1|1", listed)
    End Sub

    <Fact>
    Public Sub ContributionsTab_ListsTheContributionsWithTheirSum_ThenANewOneSaved()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_BEITRAGTYP (NUMMER, LANG) VALUES (N'FL', N'Flächenbeitrag'), (N'FX', N'Festbeitrag')")
        ' Two contribution types. Address 1 already has one of type 1 with a fixed amount, an area
        ' and an area rate, whose sum the tab must show as 22.00.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_BEITRAEGE (ID_ADR, ID_T_BEITRAGTYP, FIXBEITRAG, FLACHE, FLACHENBEIRTRAG, ANGEFANGENE) VALUES (1, 1, 10, 2.5, 4, 1)")
        Dim listed As String = ""
        Dim shown = InTab(1, CalneRio.C_Adr.TabBeitrag, Sub(uc)
                                                            Dim gv = Grid(uc, "gvBeitrag")
                                                            listed = CDec(gv.GetRowCellValue(0, "SUM_BEITRAG")).ToString("0.00", Globalization.CultureInfo.InvariantCulture) & "|" & Field(Of Object)(uc, "uchBeitragTyp").Value.ToString
                                                            Click(uc, "bbiNeu")
                                                            ' ValueFillByID("2") selects type FX for the new
                                                            ' contribution.
                                                            Field(Of Object)(uc, "uchBeitragTyp").ValueFillByID("2")
                                                            Field(Of Object)(uc, "ucnFixBeitrag").Value = 7D
                                                            Click(uc, "bbiSpeichern")
                                                        End Sub)
        Assert.Equal("22.00|FL", listed)
        Assert.True(shown = "", shown)
        ' The query uses SQLite's || concatenation and printf, so the new row reads back as
        ' "1|7.00".
        Assert.Equal("1|7.00", String.Join(";", DorlaVex.C_Data.Table("SELECT ID_ADR || '|' || printf('%.2f', FIXBEITRAG) FROM ADR_BEITRAEGE WHERE ID_T_BEITRAGTYP = 2").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    ''' <summary>The wage tab of an employee: a wage group from yesterday to pUntil saved in the tab's dialog; what the tab
    ''' shows then and the messages are returned.</summary>
    Private Function WageGroupSaved(ByVal pUntil As Date, ByRef pShown As String) As String
        ' The category with TYP ARBEI is given to address 1, and L3 is the wage function the
        ' dialog chooses by ID 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP) VALUES (N'MA', N'Mitarbeiter', N'ARBEI')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KLR_MITARBEIT_FUNKT (NUMMER, LANG, UNZULASSIG) VALUES (N'L3', N'Lohngruppe 3', 0)")
        Dim read As String = ""
        pShown = InTab(1, CalneRio.C_Adr.TabLohn, Sub(uc)
                                                      ' sbLohnGruppe opens F_Adr_Arb_Lohn_Daten, answered
                                                      ' by the step passed as pDialogs; the tab's group
                                                      ' and cost rate are read after it closes.
                                                      Field(Of DevExpress.XtraEditors.SimpleButton)(uc, "sbLohnGruppe").PerformClick()
                                                      read = Field(Of Object)(uc, "uchLohngruppe").Value.ToString & "|" & Field(Of Object)(uc, "ucnKostenSatz").Value.ToString
                                                  End Sub,
                       StepOn(Of CalneRio.F_Adr_Arb_Lohn_Daten)(Sub(w)
                                                                    Click(w, "bbiNeu")
                                                                    ' The group runs from yesterday to pUntil: 30 days
                                                                    ' ahead gives a valid range, while two days back
                                                                    ' ends before it starts.
                                                                    Field(Of Object)(w, "ucdDatumVonLohnGr").Value = Now.Date.AddDays(-1)
                                                                    Field(Of Object)(w, "ucdDatumBisLohnGr").Value = pUntil
                                                                    Field(Of Object)(w, "uchMitarbeitFunktLohnGr").ValueID = "1"
                                                                    Field(Of Object)(w, "ucnKostenSatz").Value = "42"
                                                                    Click(w, "bbiSpeichern")
                                                                    ' If the save was refused, the save button stays
                                                                    ' enabled, and the edit is cancelled before the
                                                                    ' dialog closes.
                                                                    If Field(Of DevExpress.XtraBars.BarButtonItem)(w, "bbiSpeichern").Enabled Then Click(w, "bbiAbbrechen")
                                                                    w.Close()
                                                                End Sub))
        Return read
    End Function

    <Fact>
    Public Sub WageTab_AWageGroupSavedInItsDialog_IsShownOnTheTab()
        Dim shown As String = ""
        ' The cost rate is read back as "42,00", with a comma decimal separator and two places.
        Assert.Equal("L3|42,00", WageGroupSaved(Now.Date.AddDays(30), shown))
    End Sub

    <Fact>
    Public Sub WageTab_AWageGroupEndingBeforeItStarts_IsRefused()
        Dim shown As String = ""
        WageGroupSaved(Now.Date.AddDays(-2), shown)
        Assert.Contains("FE-GL-43", shown)
        ' The refused group must leave ADR_ARB_LOHN_LOHNGRUPPE empty.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM ADR_ARB_LOHN_LOHNGRUPPE").Rows.Count)
    End Sub

End Class
