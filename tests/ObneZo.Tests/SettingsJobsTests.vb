' Drives the main window's ribbon jobs and the settings and master-table forms through their real
' user interface, each test on the fresh database its base class provides. The constructor points
' the shared libraries at that database, writes an empty XML ini file into the test folder, logs
' in user 1 of ACL 1 in master-password mode and plants a licence table by reflection; Dispose
' puts these shared statics back for the next test. InMain and OnForm run a window in its own
' message loop while a 300 ms Windows Forms timer plays the user on whatever dialogs appear. Field
' reaches the forms' private controls by reflection, and Click defers ribbon clicks so a modal
' dialog opens outside the timer tick. Each test ends by checking database rows, written files, or
' the text Messages() returns.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Selections, models, settings and the other jobs of the main window's ribbon, opened as the main window
''' opens them behind the licence check (user 1 of organisation 1, the modules' seats as a valid key gives them).
''' </summary>
Public Class SettingsJobsTests
    Inherits FreshDatabaseTest

    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath
    ''' <summary>
    ''' Kept for Dispose, because the export test points PathPrintTemp at a folder inside the test
    ''' directory.
    ''' </summary>
    Private ReadOnly _printBefore As String = LanviVo.C_SharedData.PathPrintTemp

    Public Sub New()
        ' _connStr and _dir, used from here on, are read only after this base call has run with
        ' the name prefix.
        MyBase.New("obnezo-settings-")
        ' The same connection string goes to all three libraries, so window, logistics and report
        ' code all read and write the one database this test checks.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        SoltaRo.C_LogistikDLL.SetConnectionString = _connStr
        ObtaTro.C_RepSharedData.SetConnectionString = _connStr
        ' The language is fixed before any form is built, so captions and message texts come from
        ' the same language table in every test.
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.IniFilePath = Path.Combine(_dir, "ObneZo_ini.xml")
        ' The root holds an empty appSettings element, so every setting read through the ini
        ' starts out unset.
        File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        ' The file must exist before it is opened, which is why it is written on the line above.
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
        ' User 1 and ACL 1 match the ID_ACL = 1 rows the tests insert and the ID_USERS = 1 that
        ' the unit and news tests assert.
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        LanviVo.C_SharedData.isLayout_2_0 = True
        LanviVo.C_SharedData.WindowsTempPath = _dir & Path.DirectorySeparatorChar
        ' Runs only after the ini is open and the user is set, so the settings it loads come from
        ' the test's ini and database.
        LanreTo.C_AppSettings.LoadSettings(False)
        ' As the login sets them on an installation with a master password (the mail settings' passwords; README).
        LanviVo.C_SharedData.DPAPIEnabled = True
        ' A new 32-hex-digit value ("N" format of a Guid) each run, so no test begins knowing the
        ' master password; the mail-password tests replace it through CreateDPAPIRecord.
        LanviVo.C_SharedData.DPAPIMasterPassword = "master-" & Guid.NewGuid().ToString("N")
        ' Column values are added untyped (strings), so 5 and 0 below are stored as text in this
        ' table.
        Dim seats As New DataTable
        For Each c In {"MODULE", "CAP", "ANZAHL", "MODULE_KEY", "MODULE_ID"}
            seats.Columns.Add(c)
        Next
        ' Five modules, each with 5 seats and the key text "valid"; the modules' nodes and ribbon
        ' items the tests open depend on these rows being present.
        For Each m In {"BASIS", "HAB", "RECHFA", "AUFTRAGS", "HOLZVERTRAGE"}
            seats.Rows.Add(m, m, 5, "valid", 0)
        Next
        ' _LizenzTable is a private shared field, so it is set by reflection; if it were renamed,
        ' GetField would return Nothing and SetValue would throw here, failing every test in the
        ' class.
        GetType(LanviVo.C_SharedData).GetField("_LizenzTable", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, seats)
    End Sub

    ''' <summary>
    ''' Undoes the constructor's shared state before the base cleanup runs, so the next test class
    ''' sees the master password, licence table, ini and print path it had before.
    ''' </summary>
    Public Overrides Sub Dispose()
        LanviVo.C_SharedData.DPAPIEnabled = False
        LanviVo.C_SharedData.DPAPIMasterPassword = Nothing
        ' Setting the planted licence table back to Nothing keeps these five seats from leaking
        ' into other test classes.
        GetType(LanviVo.C_SharedData).GetField("_LizenzTable", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        LanviVo.C_SharedData.PathPrintTemp = _printBefore
        ' The previous ini is reopened only when its file still exists, so a run that started
        ' without one does not try to open a missing file.
        If File.Exists(_iniBefore) Then CyvaTra.C_XML.IniXmlConfigOpen(_iniBefore)
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Looks for an instance property first, then an instance field, public or not, on the object's
    ''' runtime type. Private members declared in a base class are not found this way; a name
    ''' matching neither gives Nothing from GetField and a NullReferenceException on GetValue. With
    ''' T as Object the result is used late-bound, e.g. Field(Of Object)(f,
    ''' "uccTaskActive").ValueChecked = True.
    ''' </summary>
    Private Shared Function Field(Of T)(o As Object, n As String) As T
        Dim ty = o.GetType()
        Dim p = ty.GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If p IsNot Nothing Then Return CType(p.GetValue(o), T)
        Return CType(ty.GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(o), T)
    End Function

    ''' <summary>
    ''' Opens the main window and runs pStep on it once it is shown; every other form shown meanwhile goes to pUser
    ''' (a timer, as the user answers it; what opens a dialog is to be begun with BeginInvoke).
    ''' </summary>
    Private Function InMain(ByVal pStep As Action(Of Global.ObneZo.F_Main_Ribb), ByVal pUser As Action(Of Form)) As Exception
        ' Holds only the first exception from the step or a timer tick, so a follow-up error
        ' cannot hide its cause.
        Dim failure As Exception = Nothing
        Dim f As New Global.ObneZo.F_Main_Ribb()
        Dim started As Date = Now
        ' A Windows Forms timer, so each tick runs on the UI thread, including while a modal
        ' dialog's own message loop is running; that is how pUser reaches dialogs that pStep's
        ' clicks leave open.
        Dim user As New Timer() With {.Interval = 300}
        ' Guards against re-entry: if pUser opens a modal dialog inside a tick, that dialog's loop
        ' keeps ticking the timer, and the nested ticks return at once instead of handling forms
        ' again.
        Dim busy As Boolean = False
        AddHandler user.Tick, Sub()
                                  If busy Then Exit Sub
                                  busy = True
                                  Try
                                      ' A snapshot of OpenForms, because pUser and the deadline
                                      ' close forms, which changes the collection while it is
                                      ' being walked.
                                      For Each d As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          ' The main window itself and hidden forms are never
                                          ' handed to pUser.
                                          If d Is f OrElse Not d.Visible Then Continue For
                                          ' After 60 seconds every visible dialog is closed
                                          ' instead of answered, so a dialog pUser leaves alone
                                          ' cannot keep Application.Run from returning.
                                          If (Now - started).TotalSeconds > 60 Then d.Close() : Continue For
                                          pUser(d)
                                      Next
                                  Catch ex As Exception
                                      If failure Is Nothing Then failure = ex
                                  End Try
                                  ' Reset after the Try rather than in a Finally; the Catch above
                                  ' already swallows every exception, so this line is always
                                  ' reached.
                                  busy = False
                              End Sub
        ' BeginInvoke defers the step until the Shown handler has returned and the window is fully
        ' shown. The timer starts just before pStep, and pStep's own PerformClick calls block
        ' inside modal dialogs while the ticks answer them.
        AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
            Sub()
                Try
                    user.Start()
                    pStep(f)
                Catch ex As Exception
                    If failure Is Nothing Then failure = ex
                End Try
                user.Stop()
                f.Close()
            End Sub))
        ' Cleared because _clicked is shared, so an exception from an earlier test's deferred
        ' click cannot be reported here.
        _clicked = Nothing
        Application.Run(f)
        user.Dispose()
        ' An exception from a deferred ribbon click takes precedence over one from the step or the
        ' ticks (OnForm gives the opposite priority).
        If _clicked IsNot Nothing Then Return _clicked
        Return failure
    End Function

    ''' <summary>Focuses the navigation node pTag, as the user clicks it.</summary>
    Private Shared Sub FocusNode(ByVal f As Global.ObneZo.F_Main_Ribb, ByVal pTag As String)
        ' The navigation bar is private to the main window, so it is reached through Field.
        Dim nbc = Field(Of DevExpress.XtraNavBar.NavBarControl)(f, "nbc")
        ' Every group is made active in turn before its tree is searched, as a user opening it
        ' would do; groups whose container holds no controls, or whose first control is not a tree
        ' list, are skipped.
        For Each g As DevExpress.XtraNavBar.NavBarGroup In nbc.Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup).ToList
            nbc.ActiveGroup = g
            If g.ControlContainer Is Nothing OrElse g.ControlContainer.Controls.Count = 0 Then Continue For
            Dim tl = TryCast(g.ControlContainer.Controls(0), DevExpress.XtraTreeList.TreeList)
            If tl Is Nothing Then Continue For
            Dim all As New List(Of DevExpress.XtraTreeList.Nodes.TreeListNode)
            ' Declared as Nothing first so the lambda can call itself; it walks every level of the
            ' tree depth-first, so nested nodes are found as well as top-level ones.
            Dim add As Action(Of DevExpress.XtraTreeList.Nodes.TreeListNodes) = Nothing
            add = Sub(ns)
                      For Each n As DevExpress.XtraTreeList.Nodes.TreeListNode In ns
                          all.Add(n) : add(n.Nodes)
                      Next
                  End Sub
            add(tl.Nodes)
            ' Tags are compared as strings; the first node in depth-first order with a matching
            ' tag wins.
            Dim node = all.FirstOrDefault(Function(x) CStr(x.Tag) = pTag)
            ' Setting FocusedNode is what a click does; DoEvents then processes the messages the
            ' focus change leaves pending, so the caller reads the list that node fills.
            If node IsNot Nothing Then tl.FocusedNode = node : Application.DoEvents() : Exit Sub
        Next
        ' Reached only when no group's tree holds the tag, and the message names the missing tag.
        Throw New Exception("no node " & pTag)
    End Sub

    ''' <summary>Clicks a ribbon item of form d once the user's timer tick is over (its dialog opens then).</summary>
    Private Shared _clicked As Exception

    ''' <summary>
    ''' The item is looked up at once, so a wrong name fails inside the tick. PerformClick is posted
    ''' with BeginInvoke instead: the tick ends and busy is reset before the clicked item's modal
    ''' dialog starts, otherwise every tick during that dialog would return early and nothing would
    ''' answer it. Errors are kept in _clicked because the posted call runs outside the tick's Try;
    ''' a later failing click overwrites an earlier one.
    ''' </summary>
    Private Shared Sub Click(ByVal d As Form, ByVal pItem As String)
        Dim item = Field(Of DevExpress.XtraBars.BarItem)(d, pItem)
        d.BeginInvoke(New Action(Sub()
                                     Try
                                         item.PerformClick()
                                     Catch ex As Exception
                                         _clicked = ex
                                     End Try
                                 End Sub))
    End Sub

    ''' <summary>In F_Selection: the field "Ort" (the address generator's column 12), "=", "Bonn", inserted as a criterion.</summary>
    Private Shared Sub CriterionOrtBonn(ByVal d As Form)
        ' Steps run in the order a user takes them: field, operator, value, then Einfügen, which
        ' adds the criterion to the list.
        Dim cbe = Field(Of DevExpress.XtraEditors.ComboBoxEdit)(d, "cbeFeldauswahl")
        ' The field's name typed into the list.
        cbe.Text = cbe.Properties.Items.Cast(Of Object)().First(Function(i) CInt(i.ID) = 12).ToString
        ' SelectedIndex is set to the position of the operator item whose ID is 1; items are
        ' searched by index because the combo box is driven by position.
        Dim op = Field(Of DevExpress.XtraEditors.ComboBoxEdit)(d, "cbeOperator")
        op.SelectedIndex = Enumerable.Range(0, op.Properties.Items.Count).First(Function(i) CInt(op.Properties.Items(i).ID) = 1)
        Field(Of Control)(d, "teWert").Text = "Bonn"
        Field(Of DevExpress.XtraBars.BarItem)(d, "bbiEinfugen").PerformClick()
    End Sub

    ''' <summary>
    ''' The stage variable carries the dialog sequence across timer ticks: Selection adds the
    ''' criterion and opens Modelle, Modelle saves under a name, the input box gives "Bonner",
    ''' Modelle closes, Selection confirms with OK, and on the second opening the restored model is
    ''' read and cancelled.
    ''' </summary>
    <Fact>
    Public Sub Selection_SavedAsModel_NarrowsTheAddressList_AndIsRestored()
        ' Two addresses, one in Bonn, so the criterion narrows the list from 2 rows to 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1), (N'HUBER', N'Huber', N'Ulm', 1)")
        Dim rows As New List(Of Integer), restored As String = "", opened As Integer = 0, stage As String = ""
        Dim failure = InMain(Sub(f)
                                 FocusNode(f, "ADR")
                                 Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                                 ' Count taken before the selection; PerformClick on the next line
                                 ' returns only after the modal selection dialog has closed.
                                 rows.Add(gv.RowCount)
                                 Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiSelektion").PerformClick()
                                 rows.Add(gv.RowCount)
                                 Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiSelektion").PerformClick() ' shows the model's criteria
                             End Sub,
                             Sub(d)
                                 If TypeOf d Is CalneRio.F_Selection Then
                                     Dim criteria = Field(Of DevExpress.XtraEditors.ListBoxControl)(d, "lbcCriteria")
                                     If stage = "" Then
                                         CriterionOrtBonn(d)
                                         ' The stage is set before the deferred click is posted,
                                         ' so the next tick already sees "model" and does not
                                         ' insert the criterion a second time.
                                         stage = "model" : Click(d, "bbiModelle")
                                     ElseIf stage = "saved" Then
                                         stage = "ok" : Click(d, "bbiOK")
                                     ElseIf stage = "ok" AndAlso d.Tag Is Nothing Then
                                         restored = Field(Of DevExpress.XtraBars.BarSubItem)(d, "bsiModelle").Caption & ": " & String.Join(" | ", criteria.Items.Cast(Of Object).Select(Function(x) x.ToString))
                                         d.Tag = "seen" : Click(d, "bbiAbbrechen")
                                     End If
                                 ElseIf TypeOf d Is CalneRio.F_ModelsDX Then
                                     ' Both Ifs run in one tick, but after the first one sets
                                     ' "name" the second no longer matches, so Speichern unter and
                                     ' Schließen never fire in the same tick.
                                     If stage = "model" Then stage = "name" : Click(d, "bbiSpeichernUnter")
                                     If stage = "named" Then stage = "saved" : Click(d, "bbiClose")
                                 ElseIf TypeOf d Is CalneRio.F_InputBox AndAlso stage = "name" Then
                                     Field(Of Control)(d, "txtEdit").Text = "Bonner"
                                     stage = "named" : Field(Of Button)(d, "bOK").PerformClick()
                                 End If
                             End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' 2 rows before the selection, 1 after it, as traced through the Bonn criterion above.
        Assert.Equal({2, 1}, rows.ToArray)
        Assert.Equal("Bonner", DorlaVex.C_Data.Table("SELECT NAME FROM MODELS WHERE RELATION = N'SEL_ADR'").Rows.Cast(Of DataRow).Single()(0).ToString)
        ' The model's caption starts the string and the criteria follow it, so a restored model
        ' reads as the name, a colon, then a criterion ending in "= Bonn".
        Assert.Matches("^Bonner: .* = Bonn$", restored)
    End Sub

    ''' <summary>
    ''' Without a selection, Modelle on the address node saves the grid's column layout as a view
    ''' model instead of selection criteria.
    ''' </summary>
    <Fact>
    Public Sub ColumnModel_SavedUnderAName_KeepsTheListsLayout()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1)")
        Dim stage As String = ""
        Dim failure = InMain(Sub(f)
                                 FocusNode(f, "ADR")
                                 Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiModelle").PerformClick()
                             End Sub,
                             Sub(d)
                                 If TypeOf d Is CalneRio.F_ModelsDX AndAlso stage = "" Then
                                     stage = "name" : Click(d, "bbiSpeichernUnter")
                                 ElseIf TypeOf d Is CalneRio.F_ModelsDX AndAlso stage = "named" Then
                                     stage = "saved" : Click(d, "bbiClose")
                                 ElseIf TypeOf d Is CalneRio.F_InputBox AndAlso stage = "name" Then
                                     Field(Of Control)(d, "txtEdit").Text = "Kurz"
                                     stage = "named" : Field(Of Button)(d, "bOK").PerformClick()
                                 End If
                             End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' "saved" is set only in the last step of the dialog chain, so this shows every dialog was
        ' answered in order.
        Assert.Equal("saved", stage)
        Dim saved = DorlaVex.C_Data.Table("SELECT NAME, MODEL_STREAM FROM MODELS WHERE RELATION = N'VIEW_ADR'").Rows.Cast(Of DataRow).Single()
        Assert.Equal("Kurz", saved("NAME").ToString)
        ' The layout is stored as bytes in MODEL_STREAM; the test requires only that it is not
        ' empty.
        Assert.NotEmpty(CType(saved("MODEL_STREAM"), Byte()))
    End Sub

    ''' <summary>
    ''' A selection model named "Bonner" already exists for SEL_ADR, and the same name typed with
    ''' different letter case must be turned down.
    ''' </summary>
    <Fact>
    Public Sub SelectionModel_UnderANameTaken_IsRefused()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Bonner', N'12|1|Ulm', N'SEL_ADR', 1, 0)")
        Dim stage As String = "", shown As String = ""
        Dim failure = InMain(Sub(f)
                                 FocusNode(f, "ADR")
                                 Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiSelektion").PerformClick()
                             End Sub,
                             Sub(d)
                                 If TypeOf d Is CalneRio.F_Selection AndAlso stage = "" Then
                                     CriterionOrtBonn(d)
                                     stage = "model" : Click(d, "bbiModelle")
                                 ElseIf TypeOf d Is CalneRio.F_Selection AndAlso stage = "done" Then
                                     Click(d, "bbiAbbrechen")
                                 ElseIf TypeOf d Is CalneRio.F_ModelsDX AndAlso stage = "model" Then
                                     stage = "name" : Click(d, "bbiSpeichernUnter")
                                 ElseIf TypeOf d Is CalneRio.F_ModelsDX AndAlso stage = "named" Then
                                     ' Read when Modelle is shown again after the name was given,
                                     ' which is when the refusal message has appeared.
                                     shown = Messages()
                                     stage = "done" : Click(d, "bbiClose")
                                 ElseIf TypeOf d Is CalneRio.F_InputBox AndAlso stage = "name" Then
                                     Field(Of Control)(d, "txtEdit").Text = "BONNER" ' the name is taken, in other letters
                                     stage = "named" : Field(Of Button)(d, "bOK").PerformClick()
                                 End If
                             End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-GL-57", shown)
        ' Still only the one model row inserted at the start, so the refused name wrote nothing.
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM MODELS").Rows(0)(0)))
    End Sub

    ''' <summary>
    ''' The first export is tried before the target folder exists and must be refused; then all
    ''' eight items run into the new folder.
    ''' </summary>
    <Fact>
    Public Sub GridExport_EachExportItem_WritesItsFileOfTheNodesList()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1)")
        Dim print As String = Path.Combine(_dir, "print")
        Dim refused As String = "", missing As Boolean = False
        Dim items = {"bbiExportToHTML", "bbiExportToMHT", "bbiExportToPDF", "bbiExportToRTF", "bbiExportToText", "bbiExportToXLS", "bbiExportToXLSX", "bbiExportToCSV"}
        Dim failure = InMain(Sub(f)
                                 FocusNode(f, "ADR")
                                 ' Set inside the step, after the node is focused, so only the
                                 ' export reads this path.
                                 LanviVo.C_SharedData.PathPrintTemp = print ' no such folder yet: refused
                                 Field(Of DevExpress.XtraBars.BarItem)(f, "bbiExportToCSV").PerformClick()
                                 refused = Messages()
                                 ' Shows the refused export did not create the folder itself.
                                 missing = Not Directory.Exists(print)
                                 Directory.CreateDirectory(print)
                                 For Each item In items
                                     Field(Of DevExpress.XtraBars.BarItem)(f, item).PerformClick()
                                 Next
                             End Sub, Sub(d) d.Close())
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-GL-47", refused)
        Assert.True(missing)
        ' Sorted extensions, one per item: eight files, and each item wrote exactly one of them.
        Dim written = Directory.GetFiles(print).Select(Function(x) Path.GetExtension(x)).OrderBy(Function(x) x).ToArray()
        Assert.Equal({".csv", ".html", ".mht", ".pdf", ".rtf", ".txt", ".xls", ".xlsx"}, written)
        ' Single fails the test if the pattern matches no file or more than one.
        Dim exported = Function(ext As String) Directory.GetFiles(print, "*" & ext).Single()
        For Each ext In {".csv", ".html", ".mht", ".txt"}
            ' Text formats must contain the address name; for MHT only the MIME-Version header is
            ' checked.
            Assert.Contains(If(ext = ".mht", "MIME-Version", "Müller"), File.ReadAllText(exported(ext)))
        Next
        Assert.StartsWith("{\rtf", File.ReadAllText(exported(".rtf")))
        Assert.Equal(New Byte() {&HD0, &HCF, &H11, &HE0}, File.ReadAllBytes(exported(".xls")).Take(4).ToArray()) ' a compound file, as XLS is
        ' The workbook's cells and the PDF's page text read back.
        Using x = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Open(exported(".xlsx"), False)
            Dim cells = x.WorkbookPart.WorksheetParts.Single().Worksheet.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Cell)().Select(Function(c) c.InnerText).ToList()
            Assert.Contains("Müller", cells)
            Assert.Contains("Bonn", cells)
        End Using
        ' The PDF's text is read back through PdfText below.
        Assert.Contains("Müller", PdfText(File.ReadAllBytes(exported(".pdf"))))
    End Sub

    ''' <summary>
    ''' Two invoices for two customers; the second row clicked in the list must be the only invoice
    ''' the print form offers.
    ''' </summary>
    <Fact>
    Public Sub Seriendruck_TheInvoiceRowClicked_IsOfferedForPrint()
        ' An invoice-type address category, two addresses, one invoice for each, and read and
        ' write rights on the RECHFA_KUNDE node for the ACL and for user 1, so the node can be
        ' opened.
        For Each q In {"INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 0, 1)",
                       "INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Muster'), (N'301', N'Berger')",
                       "INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, IST_NETTO, DATUM_RECH) VALUES (1, 1, 1, 1, '2026-03-02'), (1, 1, 2, 1, '2026-03-03')",
                       "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_KUNDE', 1, 1)",
                       "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_KUNDE', 1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim offered As String = Nothing, clicked As String = Nothing
        Dim failure = InMain(Sub(f)
                                 FocusNode(f, "RECHFA_KUNDE")
                                 ' The user clicks the list's second row, then Seriendruck.
                                 Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                                 ' Row index 1 is the list's second row, clicked the way a user
                                 ' clicks it.
                                 MainWindowTest.ClickRow(Field(Of DevExpress.XtraGrid.GridControl)(f, "gcLV"), 1)
                                 ' The ID is read after the click, from the same row handle, and
                                 ' is compared with what the form offers.
                                 clicked = gv.GetRowCellValue(1, "ID").ToString
                                 Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSeriendruck").PerformClick()
                             End Sub,
                             Sub(d)
                                 ' Every row ID the opened form lists is joined with commas; every
                                 ' dialog, this one included, is closed afterwards.
                                 If TypeOf d Is Global.ObneZo.F_Rech_AutomAbrech Then
                                     Dim rows = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(d, "gvMain")
                                     offered = String.Join(",", Enumerable.Range(0, rows.RowCount).Select(Function(i) rows.GetRowCellValue(i, "ID").ToString))
                                 End If
                                 d.Close()
                             End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        ' A single ID on both sides, so one invoice exactly and the one clicked.
        Assert.Equal(clicked, offered) ' that invoice alone
    End Sub

    ''' <summary>The words of a PDF file's pages, as a PDF reader finds them, joined by spaces.</summary>
    Friend Shared Function PdfText(pdf As Byte()) As String
        ' PdfPig opens the bytes and splits each page into words, which are joined by single
        ' spaces; a search therefore has to look for text that falls within one word, such as a
        ' single name.
        Using d = UglyToad.PdfPig.PdfDocument.Open(pdf)
            Return String.Join(" ", d.GetPages().SelectMany(Function(p) p.GetWords()).Select(Function(w) w.Text))
        End Using
    End Function

    ''' <summary>Runs pOpen (which shows a form of type T modally, as the main window opens it) and pStep on that form once it is shown; the form is closed after.</summary>
    Private Function OnForm(Of T As Form)(ByVal pOpen As Action(Of Form), ByVal pStep As Action(Of T)) As Exception
        ' A hidden host form owns the modal form that pOpen shows; its Shown handler starts the
        ' timer and calls pOpen, and closing the host ends Application.Run.
        Dim failure As Exception = Nothing
        Using host As New Form() With {.ShowInTaskbar = False}
            Dim user As New Timer() With {.Interval = 300}
            AddHandler user.Tick, Sub()
                                      ' Waits for the first visible form of type T; ticks before
                                      ' it appears do nothing.
                                      Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                      If f Is Nothing Then Exit Sub
                                      ' The timer stops before pStep, so the step runs only once
                                      ' even if it shows dialogs of its own.
                                      user.Stop()
                                      Try
                                          pStep(f)
                                      Catch ex As Exception
                                          failure = ex
                                      End Try
                                      f.Close()
                                  End Sub
            AddHandler host.Shown, Sub() host.BeginInvoke(New Action(
                Sub()
                    Try
                        user.Start()
                        pOpen(host)
                    Catch ex As Exception
                        If failure Is Nothing Then failure = ex
                    End Try
                    host.Close()
                End Sub))
            _clicked = Nothing
            Application.Run(host)
            user.Dispose()
        End Using
        ' Unlike InMain, an exception from the step or from opening comes before one from a
        ' deferred click.
        Return If(failure, _clicked)
    End Function

    <Fact>
    Public Sub GlobalSettings_ASettingSaved_AndModuleKeysNotOfferedWithoutALicenceKey()
        ' Starts at True so that the False asserted later has to come from the form.
        Dim offered As Boolean = True
        Dim failure = OnForm(Of Global.ObneZo.F_Einstellungen)(
            Sub(host) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "GLOB_EINSTEL", False),
            Sub(f)
                Dim tabs = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcSetting")
                tabs.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpAllgemein") ' the general page, as the user picks it
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiBearbeiten").PerformClick()
                ' Late-bound through Field(Of Object), since the control's type is not named here.
                Field(Of Object)(f, "uccTaskActive").ValueChecked = True
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
                tabs.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpLicence")
                offered = Field(Of DevExpress.XtraBars.BarItem)(f, "bbiLizenzModule").Enabled
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' The checked box was saved as the number 1 under MODULE_TASK.
        Assert.Equal(1, LanviVo.C_Optionen.GetNumber("MODULE_TASK"))
        ' The licence modules button stays disabled: the planted table's key text is "valid",
        ' which is not a licence key.
        Assert.False(offered)
        ' The save raised no message at all.
        Assert.Equal("", Messages())
    End Sub

    <Fact>
    Public Sub GlobalSettings_PathsAndExchangeKinds_SavedOnAFreshDatabase()
        ' The general pages (paths, mail, import/export) save only when every procedure of the custom queries page exists.
        Dim editing As Boolean = True
        Dim failure = OnForm(Of Global.ObneZo.F_Einstellungen)(
            Sub(host) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "GLOB_EINSTEL", False),
            Sub(f)
                Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcSetting").SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpPath")
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiBearbeiten").PerformClick()
                ' All five paths point at the test folder, which exists.
                For Each path In {"ucPathAusdruckeTemp", "UcPathAdresseDokumenten", "ucPathTemplates", "ucPathObneZoPortServices", "ucPathSEPA"}
                    Field(Of Object)(f, path).Value = _dir
                Next
                Dim wpv = Field(Of Object)(f, "uchWPV")
                ' ID, value and long text of the exchange kind are all set, so the lookup holds a
                ' complete choice.
                wpv.ValueID = "1" : wpv.Value = "1" : wpv.ValueLong = "Manuell"
                ' Both mail accounts get sender, user and password.
                For Each mail In {"ucEMailVersand", "ucEmailError"}
                    Field(Of Object)(Field(Of Object)(f, mail), "uctMailMailFrom").Value = "versand@forst.example"
                    Field(Of Object)(Field(Of Object)(f, mail), "uctMailUsername").Value = "versand"
                    Field(Of Object)(Field(Of Object)(f, mail), "uctMailPassword").Value = "Ver-Sand2026"
                Next
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
                ' A refused save keeps the form in edit mode, where closing it would save again: the user cancels.
                editing = Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").Enabled
                If editing Then Field(Of DevExpress.XtraBars.BarItem)(f, "bbiAbbrechen").PerformClick()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Equal("", Messages())
        ' The save bar item was no longer enabled, so the save was accepted and the form left edit
        ' mode.
        Assert.False(editing)
        ' The values are read back from the options after the form has closed.
        Assert.Equal(_dir, LanviVo.C_Optionen.GetText("PFAD_SEPA"))
        Assert.Equal("1", LanviVo.C_Optionen.GetText("EXP_IMP_WPV"))
    End Sub

    <Fact>
    Public Sub GlobalSettings_AMailAccountsPasswords_KeptUnderTheMasterPassword_AndShownAgain()
        ' A fresh installation runs in master-password mode: the start stores this machine's record of the master password
        ' (the README's; AppMgr asks for it) and so begins with it.
        Assert.True(LanreTo.C_Password.CreateDPAPIRecord("Forst-Master1"))
        Assert.Equal("Forst-Master1", LanviVo.C_SharedData.DPAPIMasterPassword)
        ' The settings from their node: the logistics mail account (sending with its own credentials, its inbox) saved.
        Dim page = Sub(f As Global.ObneZo.F_Einstellungen)
                       Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcSetting").SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpLogistik")
                       Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcBRIRIVO").SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpBririvoMail")
                   End Sub
        Dim failure = OnForm(Of Global.ObneZo.F_Einstellungen)(
            Sub(host) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "GLOB_EINSTEL", False),
            Sub(f)
                page(f)
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiBearbeiten").PerformClick()
                Dim mail = Field(Of Object)(f, "ucEmailJALVEVIA")
                Field(Of Object)(mail, "uctMailHost").Value = "127.0.0.1"
                Field(Of Object)(mail, "uctMailMailFrom").Value = "logistik@forst.example"
                Field(Of Object)(mail, "uctMailUsername").Value = "logistik"
                Field(Of Object)(mail, "uctMailPassword").Value = "Post-Fach2026"
                ' The inbox password sits on its own control outside the mail account control.
                Field(Of Object)(f, "uctPOP3PasswordJALVEVIA").Value = "Ein-Gang2026"
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Dim stored = DorlaVex.C_Data.Table("SELECT PASSWORD, INBOX_PASSWORD FROM EINST_EMAIL WHERE PROPERTY_NAME = N'LOGISTIK_JALVEVIA'").Rows(0)
        ' Both passwords are stored with an "ENC2:" prefix instead of the typed text.
        Assert.StartsWith("ENC2:", stored("PASSWORD").ToString)
        Assert.StartsWith("ENC2:", stored("INBOX_PASSWORD").ToString)

        Dim shown As String() = Nothing
        ' A fresh opening of the settings, which loads the account from the database again.
        failure = OnForm(Of Global.ObneZo.F_Einstellungen)(
            Sub(host) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "GLOB_EINSTEL", False),
            Sub(f)
                page(f)
                shown = {Field(Of Object)(Field(Of Object)(f, "ucEmailJALVEVIA"), "uctMailPassword").Value, Field(Of Object)(f, "uctPOP3PasswordJALVEVIA").Value}
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' The form shows the stored values turned back into the typed passwords, under the same
        ' master password.
        Assert.Equal({"Post-Fach2026", "Ein-Gang2026"}, shown)
        Assert.Equal("", Messages())
    End Sub

    <Fact>
    Public Sub GlobalSettings_LogisticsMailAccount_SetOnItsTab_WhichEditingOnAnotherTabKeepsClosed()
        Assert.True(LanreTo.C_Password.CreateDPAPIRecord("Forst-Master1"))
        Dim failure = OnForm(Of Global.ObneZo.F_Einstellungen)(
            Sub(host) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "GLOB_EINSTEL", False),
            Sub(f)
                Dim tabs = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcBRIRIVO")
                Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcSetting").SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpLogistik")
                ' Editing begun on the page's first tab locks the others: the mail tab is not chosen.
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiBearbeiten").PerformClick()
                tabs.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpBririvoMail")
                ' The tab switch was refused while editing, so the selection stayed on the page's
                ' first tab.
                Assert.Equal("xtpBRIRIVO_JALVEVIA", tabs.SelectedTabPage.Name)
                ' Cancelled, the mail tab chosen and edited: its fields are open and the account saved.
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiAbbrechen").PerformClick()
                tabs.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpBririvoMail")
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiBearbeiten").PerformClick()
                Dim mail = Field(Of Object)(f, "ucEmailJALVEVIA")
                ' After cancelling and choosing the mail tab, editing there opens its fields.
                Assert.True(Field(Of Control)(mail, "uctMailHost").Enabled)
                Field(Of Object)(mail, "uctMailHost").Value = "127.0.0.1"
                Field(Of Object)(mail, "uctMailPort").Value = "8025"
                Field(Of Object)(mail, "uctMailMailFrom").Value = "logistik@forst.example"
                Field(Of Object)(mail, "uctMailUsername").Value = "logistik"
                Field(Of Object)(mail, "uctMailPassword").Value = "Post-Fach2026"
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Dim stored = DorlaVex.C_Data.Table("SELECT HOST, PORT, MAIL_FROM FROM EINST_EMAIL WHERE PROPERTY_NAME = N'LOGISTIK_JALVEVIA'").Rows(0)
        ' Host, port and sender are joined with "|" in column order and compared as one string.
        Assert.Equal("127.0.0.1|8025|logistik@forst.example", String.Join("|", stored.ItemArray))
        ' The saved account also reads as valid through the application settings.
        Assert.True(LanreTo.C_AppSettings.SmtpConfigEmailJALVEVIA.ValidData)
    End Sub

    <Fact>
    Public Sub GlobalSettings_SyncPathTabWithoutAPath_OffersNoEdit()
        Dim editable As Boolean = True
        Dim failure = OnForm(Of Global.ObneZo.F_Einstellungen)(
            Sub(host) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "GLOB_EINSTEL", False),
            Sub(f)
                ' The address sync paths' tab, chosen by a click: a fresh database holds no path, so none is focused.
                Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcSetting").SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpSyncPathAdr")
                ' The handler is called directly because setting SelectedTabPage in code does not
                ' raise the tab control's Click.
                f.xtcAdr_Click(f, EventArgs.Empty)
                editable = Field(Of DevExpress.XtraBars.BarItem)(f, "bbiBearbeiten").Enabled
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' With no path in the list, nothing is focused and Bearbeiten is not offered.
        Assert.False(editable)
    End Sub

    <Fact>
    Public Sub DatabaseBackup_WritesTheBackupFile_AndStatisticsRun_FromTheirNodes()
        ' Texts for the two confirmation questions the backup and statistics jobs ask, so both
        ' jobs find their messages.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MELDUNGEN (NUMMER, TEXT, TEXT_GB) VALUES (N'SI-G1-01', N'Datenbank sichern?', N'Back up?'), (N'SI-G1-02', N'Statistik aktualisieren?', N'Update statistics?')")
        ' Nothing as host: these jobs are run without any window or message loop, and their
        ' messages are collected instead of shown.
        Dim host As Form = Nothing
        ' Runs before SICHERUNG_DB_PATH is set, so the job stops with FE-G1-23.
        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "DBSICHERN", False) ' no backup folder set: refused
        Assert.Contains("FE-G1-23", Messages())
        Dim backups As String = Path.Combine(_dir, "backup")
        Directory.CreateDirectory(backups)
        LanviVo.C_Optionen.SetText("SICHERUNG_DB_PATH", backups)
        ' The row is written before the backup, so the copy must contain it.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME) VALUES (N'GESICHERT', N'Gesichert')")
        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "DBSICHERN", False)
        Dim shown = Messages()
        Assert.Contains("IN-G1-02", shown)
        Dim bak = Directory.GetFiles(backups, "*.bak").Single()
        ' Decoded as UTF-8 only so that the ASCII header and the stored text can be searched as a
        ' string.
        Dim copy = Text.Encoding.UTF8.GetString(File.ReadAllBytes(bak))
        ' The file starts with the header text of an SQLite database file.
        Assert.StartsWith("SQLite format 3", copy) ' the stand-in database's copy, with the row made before it
        Assert.Contains("GESICHERT", copy)
        ' The maintenance node runs the statistics job without a host as well.
        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "DB_WARTUNG", False)
        Assert.Contains("IN-G1-07", Messages())
    End Sub

    <Fact>
    Public Sub Alert_OnAnAddressRow_SavedFromTheMainWindow_ABackwardPeriodRefused()
        ' One address, filed under the customer category through ADR_KAT so it appears under the
        ' ADR_KU node.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, LDNR) VALUES (N'KU', N'Kunden', N'KU', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        Dim refused As String = "", stage As String = ""
        Dim failure = InMain(Sub(f)
                                 FocusNode(f, "ADR_KU") ' the customers' node
                                 ' Row handle 0 is the only row in the list; the alert is attached
                                 ' to that address.
                                 Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain").FocusedRowHandle = 0
                                 Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiAlert").PerformClick()
                             End Sub,
                             Sub(d)
                                 ' Handles only the first alert dialog; anything else that
                                 ' appears, and later ticks, are left alone.
                                 If TypeOf d IsNot CalneRio.F_Alert OrElse stage <> "" Then Exit Sub
                                 stage = "saved"
                                 Field(Of Object)(d, "ucrText").Value = "Nur gegen Vorkasse"
                                 ' Dates are entered as text in day.month.year order; the end date
                                 ' lies before the start date.
                                 Field(Of Object)(d, "ucdDatumVon").Value = "31.12.2026"
                                 Field(Of Object)(d, "ucdDatumBis").Value = "01.12.2026" ' before the start: refused
                                 Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichern").PerformClick()
                                 refused = Messages()
                                 ' An empty end date drops the end of the period, so the second
                                 ' save is accepted.
                                 Field(Of Object)(d, "ucdDatumBis").Value = ""
                                 ' Deferred like the ribbon clicks, so the save runs after this
                                 ' tick has reset busy.
                                 Click(d, "bbiSpeichern")
                             End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-GL-43", refused)
        ' Exactly one alert row, written for address ID 1.
        Dim alert = DorlaVex.C_Data.Table("SELECT ID_ADR, TEXT FROM ALERT").Rows.Cast(Of DataRow).Single()
        Assert.Equal(1, CInt(alert("ID_ADR")))
        Assert.Contains("Nur gegen Vorkasse", alert("TEXT").ToString)
    End Sub

    <Fact>
    Public Sub MasterTable_TreeSpecies_NewOneSaved_ATakenShortNameRefused()
        ' FI already exists, so "fi" below differs only in letter case.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')")
        Dim refused As String = ""
        Dim failure = OnForm(Of CalneRio.F_A_T_HOLZART)(
            Sub(host) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "T_HOLZART", False),
            Sub(f)
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiNeu").PerformClick()
                Field(Of Object)(f, "ucnID").Value = 2
                ' The taken short name typed in lower case must be refused with FE-GL-05.
                Field(Of Object)(f, "uctKurz").Value = "fi" ' taken, in other letters
                Field(Of Object)(f, "uctLang").Value = "Kiefer"
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
                refused = Messages()
                ' The form stays open after the refusal, so a free short name is entered and saved
                ' in the same record.
                Field(Of Object)(f, "uctKurz").Value = "KI"
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-GL-05", refused)
        ' Exactly one row with KI, holding the long name typed.
        Assert.Equal("Kiefer", DorlaVex.C_Data.Table("SELECT LANG FROM T_HOLZART WHERE KURZ = N'KI'").Rows.Cast(Of DataRow).Single()(0).ToString)
    End Sub

    <Fact>
    Public Sub MasterTable_WoodSort_NewOneSaved_TakesNotTheFlagOfTheFocusedOne()
        ' The only sort has NH_HOLZ set and is focused when Neu is pressed.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZSORTE (NUMMER, KURZ, LANG, NH_HOLZ) VALUES (N'1', N'L', N'Langholz', 1)")
        Dim failure = OnForm(Of CalneRio.F_A_T_HOLZSORTE)(
            Sub(host) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "T_HOLZSORTE", False),
            Sub(f)
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiNeu").PerformClick() ' on the focused sort that holds the flag
                Field(Of Object)(f, "uctNummer").Value = "2"
                Field(Of Object)(f, "uctKurz").Value = "IS"
                Field(Of Object)(f, "uctLang").Value = "Industrieholz"
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        ' Ordered by ID: the original keeps True and the new sort is saved with False, so its flag
        ' was not copied from the focused row.
        Assert.Equal({"L True", "IS False"}, DorlaVex.C_Data.Table("SELECT KURZ, NH_HOLZ FROM T_HOLZSORTE ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CBool(r(1))).ToArray())
    End Sub

    <Fact>
    Public Sub MasterTable_Deduction_OneWithoutAType_Opens()
        ' No type column is given in this insert, and the form must still open on the row.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ABSCHLAG (NUMMER, KURZ, LANG, MWST_WIE_HOLZ, SKONTO, WHEN_0_UNTERDRUCK, ERLOESRELEVANT) VALUES (N'1', N'FR', N'Fracht', 0, 0, 0, 0)")
        Dim shown As String = ""
        Dim failure = OnForm(Of CalneRio.F_A_T_ABSCHLAG)(
            Sub(host) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "T_ABSCHLAG", False),
            Sub(f) shown = Field(Of Object)(f, "uctKurz").Value.ToString)
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Assert.Equal("FR", shown)
    End Sub

    <Fact>
    Public Sub MasterTable_Unit_NewOneSavedFromItsNode_WithItsUser()
        ' The units' form opened from its node; a unit added with Neu and saved.
        Dim shown As String = ""
        ' The unit is saved with no message, and its row carries the user ID set in the
        ' constructor.
        Dim failure = OnForm(Of CalneRio.F_A_T_ME)(
            Sub(host) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "T_ME", False),
            Sub(f)
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiNeu").PerformClick()
                Field(Of Object)(f, "uctNummer").Value = "7"
                Field(Of Object)(f, "uctKurz").Value = "KG"
                Field(Of Object)(f, "uctLang").Value = "KG lang"
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
                shown = Messages()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Equal("", shown)
        ' ID_USERS comes out as 1, the ID_User set in the constructor.
        Assert.Equal("1", DorlaVex.C_Data.Table("SELECT ID_USERS FROM T_ME WHERE KURZ = N'KG'").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub News_WrittenForAnAudience_IsShownAtTheNextLogin_ATextlessOneRefused()
        ' One audience and one default category, so the new item has a target to check and a
        ' category to fall back on.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_NEWS_TARGETS (KURZ, LANG, TYP, LDNR) VALUES (N'ALLE', N'Alle Nutzer', N'all', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_NEWS_KAT (KURZ, LANG, TYP, LDNR, STANDART) VALUES (N'INFO', N'Information', N'INFO', 1, 1)")
        Dim refused As String = "", shown As New List(Of String)
        Dim failure = OnForm(Of Global.ObneZo.F_NewsEdit)(
            Sub(host) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "NEWS_CONFIG", False),
            Sub(f)
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiNeu").PerformClick()
                Field(Of Object)(f, "uctTitel").Value = "Neue Preisliste"
                ' Index 0 is the only target, the one inserted above.
                Field(Of DevExpress.XtraEditors.CheckedListBoxControl)(f, "clbTarget").SetItemChecked(0, True)
                ' Title and target without a text: refused with FE-GL-49.
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick() ' no text: refused
                refused = Messages()
                Field(Of Object)(f, "ucrText").Value = "Ab Januar gilt die neue Preisliste."
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-GL-49", refused)
        ' One target row, written by the second save.
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM NEWS_TARGETS").Rows(0)(0)))
        ' The next login (F_Login after the user's check) shows the unread news; marked read, the one after shows none.
        failure = OnForm(Of Global.ObneZo.F_News)(
            Sub(host) Global.ObneZo.C_News.ShowNewsInfo(True),
            Sub(f)
                ' Titles are taken from the grid's DataTable before the item is marked read.
                shown.AddRange(CType(Field(Of DevExpress.XtraGrid.GridControl)(f, "gcNews").DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("TITEL").ToString))
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiMarkAsRead").PerformClick()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the news", failure)
        Assert.Equal({"Neue Preisliste"}, shown.ToArray)
        ' Called without OnForm: a form shown here would block, so the test getting past this line
        ' shows nothing unread is left.
        Global.ObneZo.C_News.ShowNewsInfo(True) ' nothing unread: no form (a modal one would stay open here)
        ' One read mark for user 1 under APP NG.
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM NEWS_GELESEN WHERE ID_USERS = 1 AND APP = N'NG'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub ScheduledJob_SavedWithItsFirstRunAndInterval_WithoutAFirstRunRefused()
        Dim refused As String = "", listed As String = ""
        Dim failure = OnForm(Of CalneRio.F_A_GEPLANTE_AUFGABEN)(
            Sub(host) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "GEPLANTE", False),
            Sub(f)
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiNeu").PerformClick()
                ' The job's SQL and its interval in minutes are set, but no first run yet.
                Field(Of Object)(f, "ucrSQL").Value = "UPDATE ADR SET ORT = N'Bonn' WHERE ORT IS NULL"
                Field(Of Object)(f, "ucnMinuten").Value = "30"
                ' Refused with the same FE-GL-49 as the textless news item.
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick() ' no first run: refused
                refused = Messages()
                ' Date and time of the first run are set on separate editors, and the stored first
                ' run combines the two.
                Field(Of DevExpress.XtraEditors.DateEdit)(f, "deErste").EditValue = New Date(2026, 12, 31)
                Field(Of DevExpress.XtraEditors.TimeEdit)(f, "teErste").EditValue = New Date(2026, 12, 31, 22, 30, 0)
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
                ' Read from the list's first row after the save, which holds the only job.
                listed = CType(Field(Of DevExpress.XtraGrid.GridControl)(f, "gcGepAufgaben").DataSource, DataTable).Rows(0)("NACHSTE_AUSFUHRUNG").ToString
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-GL-49", refused)
        Dim job = DorlaVex.C_Data.Table("SELECT SQL_COMMAND, ERSTE_AUSFUHRUNG, MINUTES FROM GEPLANTE_AUFGABEN").Rows.Cast(Of DataRow).Single()
        Assert.Equal("UPDATE ADR SET ORT = N'Bonn' WHERE ORT IS NULL", job("SQL_COMMAND").ToString)
        ' The stored first run carries the date from the date editor and the hour and minute from
        ' the time editor.
        Assert.Equal(New Date(2026, 12, 31, 22, 30, 0), CDate(job("ERSTE_AUSFUHRUNG")))
        Assert.Equal(30, CInt(job("MINUTES")))
        Assert.Equal(New Date(2026, 12, 31, 22, 30, 0), CDate(listed)) ' not run yet: the first run is the next
    End Sub

End Class
