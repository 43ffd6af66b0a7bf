' Runs six main-window features end to end: a custom report template, the report converter, the
' internet settings, combined models, full-text search and the preview row. Each test seeds rows,
' sets any shared setting it needs, drives the window and answers its dialogs from a WinForms
' timer, then checks the database, options, files or grid. Answering is the common harness for
' dialogs opened outside InMainWindow. It shows a bare ribbon form, runs the opening action from
' that form's Shown event, and lets a timer hand each newly visible form to the answering
' callback. Tests that change process-wide settings save the old value first and put it back
' afterwards, mostly in a Finally block.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' A custom report template, the report converter, the internet settings, combined models, the full-text search, the preview row, opened as the main window opens them
''' (user 1 of organisation 1) on a fresh stand-in database.
''' </summary>
Public Class SettingsReportSearchJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("obnezo-settings3-")
    End Sub

    ''' <summary>
    ''' Forwards to HabJobsTests.Field, which every test here uses to reach a form's members by
    ''' name, such as gvMain, lcReports or bbiSpeichern.
    ''' </summary>
    Private Shared Function Field(Of T)(o As Object, n As String) As T
        Return HabJobsTests.Field(Of T)(o, n)
    End Function

    ''' <summary>pOpen runs in a main window as its node's action does; the topmost form shown meanwhile goes to pUser
    ''' (a timer, as the user answers it; what opens a dialog is begun with BeginInvoke).</summary>
    Friend Shared Function Answering(ByVal pOpen As Action(Of Form), ByVal pUser As Action(Of Form)) As Exception
        ' failure keeps the first exception seen. busy stops a tick from running while an earlier
        ' tick is still inside pUser, since answering a dialog can pump messages. started marks
        ' the start of the 60-second limit.
        Dim failure As Exception = Nothing, busy As Boolean, started As Date = Now
        Dim main As New DevExpress.XtraBars.Ribbon.RibbonForm()
        Dim t As New Timer With {.Interval = 250}
        AddHandler t.Tick, Sub()
                               If busy Then Exit Sub
                               busy = True
                               ' The most recently opened visible form other than main is taken as
                               ' the topmost one waiting for an answer; when there is none, the
                               ' tick does nothing.
                               Dim d = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x IsNot main AndAlso x.Visible)
                               Try
                                   ' After a failure, or once 60 seconds have passed, any
                                   ' remaining dialog is closed instead of answered, so a stuck
                                   ' modal cannot keep ShowDialog from returning. For example, a
                                   ' dialog still open at second 61 is closed on the next tick.
                                   If d IsNot Nothing AndAlso (failure IsNot Nothing OrElse (Now - started).TotalSeconds > 60) Then d.Close() Else If d IsNot Nothing Then pUser(d)
                               Catch ex As Exception
                                   ' An exception from the answer is stored, and from then on the
                                   ' ticks only close dialogs.
                                   failure = ex
                               End Try
                               busy = False
                           End Sub
        ' pOpen is posted with BeginInvoke from Shown so that main is already visible and its
        ' message loop is running. Any modal dialog that pOpen opens then blocks inside this
        ' callback, while the timer keeps ticking on the same loop and answers it.
        AddHandler main.Shown, Sub() main.BeginInvoke(New Action(
            Sub()
                t.Start()
                Try
                    pOpen(main)
                Catch ex As Exception
                    ' A failure recorded earlier by the answering side is kept in preference to
                    ' the exception it caused in pOpen.
                    If failure Is Nothing Then failure = ex
                End Try
                ' The timer stops before main closes, so no tick answers a form after pOpen has
                ' returned. Closing main ends the ShowDialog call below.
                t.Stop()
                main.Close()
            End Sub))
        ' Blocks until main is closed; the result is Nothing when neither pOpen nor any answer
        ' threw.
        main.ShowDialog()
        t.Dispose()
        Return failure
    End Function

    ''' <summary>
    ''' Posts the click to the dialog's queue so the current tick returns and clears busy first. If
    ''' the click ran directly, the modal form it opens would be nested inside the tick with busy
    ''' still set, and no later tick could answer it.
    ''' </summary>
    Private Shared Sub Later(ByVal d As Form, ByVal pClick As Action)
        d.BeginInvoke(pClick)
    End Sub

    <Fact>
    Public Sub CustomReport_ATemplateInTheTemplatesFolder_IsOfferedOnItsNodeAndPrintedOnTheSelectedAddress()
        ' One address in category KU, linked to it, so node ADR_KU lists it at row 0. The link row
        ' assumes both inserts receive ID 1 in a fresh database.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, LDNR) VALUES (N'KU', N'Kunden', N'KU', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        ' The customer's own address sheet: the templates folder's ADR02_*.repx, a label captioned anew.
        Dim before = LanviVo.C_SharedData.PathPrintTempLates
        ' The templates folder points into the test directory; the previous path is restored in
        ' Finally.
        LanviVo.C_SharedData.PathPrintTempLates = Path.Combine(_dir, "templates")
        Directory.CreateDirectory(LanviVo.C_SharedData.PathPrintTempLates)
        ' The template's only label text, Zahlungsziel, is asserted in the printed lines, which
        ' shows that this file's layout was used rather than a built-in one.
        File.WriteAllText(Path.Combine(LanviVo.C_SharedData.PathPrintTempLates, "ADR02_Kunde.repx"), "<?xml version=""1.0""?><Control Type=""R_Adr02"" Name=""R_Adr02""><Control Type=""XRLabel"" Name=""xrlNettoTage"" Text=""Zahlungsziel"" /></Control>")
        Dim printed As String = "", menu As String = ""
        ' Waits for the visible print preview, copies its document lines into printed and closes
        ' it, so the report click can finish.
        Dim preview As New Timer With {.Interval = 200}
        AddHandler preview.Tick, Sub()
                                     Dim p = Application.OpenForms.OfType(Of CylaRa.F_R_PrintRibb)().FirstOrDefault(Function(x) x.Visible)
                                     If p Is Nothing Then Exit Sub
                                     ' Stopped first, so a later tick does not read the preview a
                                     ' second time while it closes.
                                     preview.Stop()
                                     printed = String.Join(vbLf, p.Report.DocumentLines)
                                     p.Close()
                                 End Sub
        Dim failures As List(Of String)
        Try
            failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "ADR_KU")
                                        Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                                        ' The address is focused and selected, so the report
                                        ' prints on it.
                                        gv.FocusedRowHandle = 0
                                        gv.SelectRow(0)
                                        ' The item names are captured before the click for the
                                        ' menu assertion below.
                                        Dim items = Field(Of DevExpress.XtraBars.PopupMenu)(f, "pmDxReport").ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Select(Function(l) l.Item).ToList()
                                        menu = String.Join("|", items.Select(Function(i) i.Name))
                                        ' Started just before the click, so it only watches for
                                        ' the preview that this click opens.
                                        preview.Start()
                                        items.First(Function(i) i.Name = "ADR02_Kunde.repx").PerformClick()
                                        Return New List(Of String)
                                    End Function)
        Finally
            preview.Dispose()
            LanviVo.C_SharedData.PathPrintTempLates = before
        End Try
        Assert.Empty(failures)
        Assert.Equal("ADR02_Kunde.repx|ADR01", menu) ' in place of the program's own ADR02
        Assert.Contains("Zahlungsziel", printed)
        Assert.Contains("Müller", printed)
    End Sub

    <Fact>
    Public Sub ReportConverter_AnOldTemplate_IsListedAndSavedInXmlWithItsBackup_WithoutTheReportProgramTheNodeRefuses()
        ' The node starts the report program that the options name; there is none: refused.
        Dim refused As String = ""
        ' Messages is read once before the double-click and once after, so refused holds what the
        ' node's refusal produced. Any dialog the node shows is simply closed.
        Dim failure = Answering(Sub(main)
                                    Messages()
                                    Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(main, "REPORT_CONVERT_EXE", False)
                                    refused = Messages()
                                End Sub, Sub(d) d.Close())
        If failure IsNot Nothing Then Throw New Exception("at the node", failure)
        Assert.Contains("FE-GL-25", refused)
        ' The program it starts (report type CONVERTOR) runs its converter: the template in code form is listed, opened and saved.
        Dim before = LanviVo.C_SharedData.PathPrintTempLates
        LanviVo.C_SharedData.PathPrintTempLates = Path.Combine(_dir, "templates")
        Directory.CreateDirectory(LanviVo.C_SharedData.PathPrintTempLates)
        Dim old = Path.Combine(LanviVo.C_SharedData.PathPrintTempLates, "HAB_ALT.repx")
        ' The template is written in code form, not XML. The converter should list it, save it as
        ' XML, and keep the original text as a .BAK file next to it.
        File.WriteAllText(old, "namespace XtraReportSerialization { }")
        Dim stage As String = "", listed As String = "", after As String = ""
        ' Joins the FILE_NAME column of the list's DataTable with "|", so an empty list yields ""
        ' and one template yields its bare file name.
        Dim names = Function(d As Form) String.Join("|", CType(Field(Of DevExpress.XtraEditors.ListBoxControl)(d, "lcReports").DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("FILE_NAME").ToString))
        Try
            failure = Answering(Sub(main)
                                    Dim m As New ObneZo_Reports.F_ReportAuswahl
                                    m.Run()
                                    m.Dispose()
                                End Sub,
                                Sub(d)
                                    ' The stage value moves from "" to design, then saved, then
                                    ' done. This answers each form once and in order, even though
                                    ' the same selection form shows again after the designer
                                    ' closes.
                                    If TypeOf d Is ObneZo_Reports.F_ReportAuswahl AndAlso stage = "" Then
                                        listed = names(d)
                                        Field(Of DevExpress.XtraEditors.ListBoxControl)(d, "lcReports").SelectedIndex = 0
                                        stage = "design"
                                        ' Later is used because bbiBearbeiten opens the designer
                                        ' modally; a direct click would hold the tick open.
                                        Later(d, Sub() Field(Of DevExpress.XtraBars.BarItem)(d, "bbiBearbeiten").PerformClick())
                                    ElseIf TypeOf d Is DevExpress.XtraReports.UserDesigner.XRDesignRibbonForm AndAlso stage = "design" Then
                                        d.Controls.OfType(Of Button).First(Function(b) b.Text = "Speichern").PerformClick()
                                        stage = "saved"
                                        d.Close()
                                    ElseIf TypeOf d Is ObneZo_Reports.F_ReportAuswahl AndAlso stage = "saved" Then
                                        ' Reading the list again after saving shows the converted
                                        ' template has dropped off it.
                                        after = names(d) ' converted: no longer listed
                                        stage = "done"
                                        d.Close()
                                    End If
                                End Sub)
        Finally
            LanviVo.C_SharedData.PathPrintTempLates = before
        End Try
        ' The stage reached and the messages are wrapped into the exception, so a hang shows where
        ' the sequence stopped.
        If failure IsNot Nothing Then Throw New Exception("in the converter, stage " & stage & "; messages: " & Messages(), failure)
        Assert.Equal("HAB_ALT.repx", listed)
        Assert.Equal("", after)
        ' The rewritten file is in the new XML form, and the .BAK keeps the original text byte for
        ' byte.
        Assert.True(CylaRa.C_Reports.IsNewXmlTemplate(old))
        Assert.Equal("namespace XtraReportSerialization { }", File.ReadAllText(Path.ChangeExtension(old, ".BAK")))
    End Sub

    <Fact>
    Public Sub InternetSettings_AProxySavedFromItsNode_IsTheStartsWebProxy_OneWithoutAddressRefused()
        Dim refused As String = "", stage As String = "", saved As String = ""
        ' SetProxy changes the process-wide default proxy, so the previous one is kept and
        ' restored in Finally.
        Dim proxyBefore = Net.WebRequest.DefaultWebProxy
        ' As the login sets them on an installation with a master password (the stored passwords; README).
        LanviVo.C_SharedData.DPAPIEnabled = True
        ' A random master password per run; both settings are reset in Finally.
        LanviVo.C_SharedData.DPAPIMasterPassword = "master-" & Guid.NewGuid().ToString("N")
        Try
            Dim failure = Answering(
                Sub(main) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(main, "INTERNET", False),
                Sub(d)
                    ' Only the first internet form is answered. Setting stage at once makes later
                    ' ticks ignore that form while it stays open.
                    If Not TypeOf d Is CalneRio.F_A_Internet OrElse stage <> "" Then Exit Sub
                    stage = "done"
                    ' Edit mode, then the proxy box is ticked with no address, so the first save
                    ' must be refused with FE-GL-49.
                    Field(Of DevExpress.XtraBars.BarItem)(d, "bbiBearbeiten").PerformClick()
                    Field(Of Object)(d, "uccProxy").ValueChecked = True
                    Messages()
                    Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichern").PerformClick() ' a proxy without its address
                    refused = Messages()
                    Field(Of Object)(d, "uctProxyUrl").Value = "proxy.forst.test"
                    Field(Of Object)(d, "ucnProxyPort").Value = "3128"
                    Field(Of Object)(d, "uctProxyUser").Value = "revier"
                    ' A fresh installation knows no service addresses yet: both are given by hand.
                    Field(Of Object)(d, "uctUriAdressApp").Value = "http://lizenz.forst.test/Service.svc"
                    Field(Of Object)(d, "uctUriAdressNl").Value = "http://logistik.forst.test/Service.svc"
                    Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichern").PerformClick()
                    saved = Messages()
                    ' If the save left the form editing, with Speichern still enabled, editing is
                    ' cancelled so the close is not held up.
                    If Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichern").Enabled Then Field(Of DevExpress.XtraBars.BarItem)(d, "bbiAbbrechen").PerformClick()
                    Field(Of DevExpress.XtraBars.BarItem)(d, "bbiClose").PerformClick()
                End Sub)
            If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
            Assert.Contains("FE-GL-49", refused)
            ' An empty result means the second save produced no message.
            Assert.Equal("", saved)
            ' The options are read back and joined with spaces: PROXY_USE as 1, then the host,
            ' port, user and the second service address typed above.
            Assert.Equal("1 proxy.forst.test 3128 revier http://logistik.forst.test/Service.svc", String.Join(" ", LanviVo.C_Optionen.GetNumber("PROXY_USE"), LanviVo.C_Optionen.GetText("PROXY_URL"), LanviVo.C_Optionen.GetText("PROXY_PORT"), LanviVo.C_Optionen.GetText("PROXY_USERNAME"), LanviVo.C_Optionen.GetText("NETLOGISTIK_SERVICE_STRING")))
            ' The next start sets the stored proxy as its web proxy (AppMgr after the login).
            Net.WebRequest.DefaultWebProxy = Nothing
            ' The default proxy is cleared first, so the next two assertions can only see what
            ' SetProxy built from the stored options.
            Assert.True(CalneRio.C_WebService.SetProxy())
            ' The stored host and port 3128 combine into the proxy URI returned for any target,
            ' ending in a slash.
            Assert.Equal("http://proxy.forst.test:3128/", Net.WebRequest.DefaultWebProxy.GetProxy(New Uri("http://example.org/")).ToString())
            Assert.Equal("revier", CType(Net.WebRequest.DefaultWebProxy.Credentials, Net.NetworkCredential).UserName)
        Finally
            LanviVo.C_SharedData.DPAPIEnabled = False
            LanviVo.C_SharedData.DPAPIMasterPassword = Nothing
            Net.WebRequest.DefaultWebProxy = proxyBefore
        End Try
    End Sub

    <Fact>
    Public Sub CombinedModel_OfTheNodesColumnAndSelectionModels_SavedAndChosenAgain_RefusedWithoutAColumnModel()
        ' Two addresses, in Bonn and in Ulm. The selection model's text names Bonn, so choosing it
        ' narrows the grid from 2 rows to 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1), (N'HUBER', N'Huber', N'Ulm', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Orte', N'12', N'VIEW_ADR', 1, 0), (N'Bonner', N'12|1|Bonn', N'SEL_ADR', 1, 0)")
        Dim refused As String = "", stage As String = "", chosen As String = "", rows As New List(Of Integer)
        ' Answers the save of the combined model. It clicks save-as on the models form, types the
        ' name into the input box, then closes the models form when it returns.
        Dim user As New Timer With {.Interval = 250}
        AddHandler user.Tick, Sub()
                                  ' The main window can be the last visible form too; the type and
                                  ' stage checks make sure only the expected dialog is answered.
                                  Dim d = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible)
                                  If TypeOf d Is CalneRio.F_ModelsDX AndAlso stage = "" Then
                                      stage = "name"
                                      Later(d, Sub() Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichernUnter").PerformClick())
                                  ElseIf TypeOf d Is CalneRio.F_InputBox AndAlso stage = "name" Then
                                      Field(Of Control)(d, "txtEdit").Text = "Bonn kurz"
                                      stage = "named"
                                      Field(Of Button)(d, "bOK").PerformClick()
                                  ElseIf TypeOf d Is CalneRio.F_ModelsDX AndAlso stage = "named" Then
                                      stage = "saved"
                                      Field(Of DevExpress.XtraBars.BarItem)(d, "bbiClose").PerformClick()
                                  End If
                              End Sub
        ' Clicks the item with the given caption in one of the main window's model submenus.
        Dim pick = Sub(f As Form, menu As String, caption As String) Field(Of DevExpress.XtraBars.BarSubItem)(f, menu).ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).First(Function(l) l.Item.Caption = caption).Item.PerformClick()
        Dim failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "ADR")
                                        Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                                        Messages()
                                        ' Neither model has been chosen yet, so the combined model
                                        ' is refused. The code is compared in upper case, so its
                                        ' casing does not matter.
                                        Field(Of DevExpress.XtraBars.BarItem)(f, "bbiKombiModel").PerformClick() ' no column model chosen yet
                                        refused = Messages()
                                        pick(f, "bsiModel_Spalten", "Orte")
                                        pick(f, "bsiModel_Selektion", "Bonner")
                                        ' With both models chosen, only the Bonn address is left:
                                        ' 1 row.
                                        rows.Add(gv.RowCount)
                                        user.Start()
                                        ' The click opens the models form modally. The timer
                                        ' answers it and is stopped once the click returns.
                                        Field(Of DevExpress.XtraBars.BarItem)(f, "bbiKombiModel").PerformClick()
                                        user.Stop()
                                        ' Back to the plain list, then the combined model chosen: both its models again.
                                        Dim kombi = Field(Of DevExpress.XtraBars.BarSubItem)(f, "bsiKombiModell")
                                        ' The first entries of the combined and selection menus
                                        ' lead back to the plain list; the 2 rows expected next
                                        ' show both addresses again.
                                        kombi.ItemLinks(0).Item.PerformClick()
                                        Field(Of DevExpress.XtraBars.BarSubItem)(f, "bsiModel_Selektion").ItemLinks(0).Item.PerformClick()
                                        rows.Add(gv.RowCount)
                                        ' Choosing the saved combination brings back both of its
                                        ' models: 1 row again, with the captions Orte and Bonner.
                                        pick(f, "bsiKombiModell", "Bonn kurz")
                                        rows.Add(gv.RowCount)
                                        chosen = Field(Of DevExpress.XtraBars.BarSubItem)(f, "bsiModel_Spalten").Caption & "|" & Field(Of DevExpress.XtraBars.BarSubItem)(f, "bsiModel_Selektion").Caption
                                        Return New List(Of String)
                                    End Function)
        user.Dispose()
        Assert.Empty(failures)
        Assert.Contains("IN-GL-22", refused.ToUpperInvariant())
        Assert.Equal("saved", stage)
        ' MODELS_KOMBI holds exactly one row, naming the models by IDs 1 and 2, the IDs the two
        ' MODELS inserts receive in a fresh database.
        Assert.Equal("Bonn kurz 1 2", String.Join(" ", DorlaVex.C_Data.Table("SELECT NAME, ID_MODELS_VIEW, ID_MODELS_SEL FROM MODELS_KOMBI").Rows.Cast(Of DataRow).Single().ItemArray))
        Assert.Equal({1, 2, 1}, rows.ToArray)
        Assert.Equal("Orte|Bonner", chosen)
    End Sub

    <Fact>
    Public Sub FullTextSearch_OnTheAddressNode_FindsTheAddressThatHoldsTheTerm()
        ' Only Fichtenhof contains the search term, matched here regardless of case.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, VORNAME, ID_T_NATIONEN) VALUES (N'1001', N'FI', N'Fichtenhof', N'Anna', 1), (N'1002', N'TA', N'Tanne', N'Karl', 1)")
        Dim found As String = ""
        ' Types the term into the first visible input box and confirms it; stopped first, so it
        ' answers only once.
        Dim user As New Timer With {.Interval = 200}
        AddHandler user.Tick, Sub()
                                  Dim d = Application.OpenForms.OfType(Of CalneRio.F_InputBox)().FirstOrDefault(Function(x) x.Visible)
                                  If d Is Nothing Then Exit Sub
                                  user.Stop()
                                  Field(Of Control)(d, "txtEdit").Text = "fichten"
                                  Field(Of Button)(d, "bOK").PerformClick()
                              End Sub
        ' As the start asks the server whether full-text search is installed (AppMgr after the login).
        Dim installedBefore = LanviVo.C_SharedData.isFullTextInstalled
        ' The flag is set from the server's own full-text property, and the old value is put back
        ' after the run.
        LanviVo.C_SharedData.isFullTextInstalled = DorlaVex.C_Data.Table("select fulltextserviceproperty('isfulltextinstalled')").Rows(0)(0).ToString = "1"
        Dim failures = InMainWindow(Function(m)
                                        user.Start()
                                        NetJobsTests.ClickInNode(m, "ADR_ALL", "bbiFullTextSearch")
                                        ' The IDs in the first column of the result table are
                                        ' joined with commas, so any second hit would make the
                                        ' string differ from the single expected ID.
                                        found = String.Join(",", Field(Of DataTable)(m, "dtFullText").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
                                        Return New List(Of String)
                                    End Function)
        user.Dispose()
        LanviVo.C_SharedData.isFullTextInstalled = installedBefore
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.Equal(DorlaVex.C_Data.Table("SELECT ID FROM ADR WHERE NAME = 'Fichtenhof'").Rows(0)(0).ToString, found)
    End Sub

    <Fact>
    Public Sub PreviewRow_TextSavedForTheColumnModel_ShowsUnderTheAddress()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1)")
        ' A column model with a preview-row entry of 12, which shows under each address.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART, MODEL_PREVIEWROW) VALUES (N'Orte', N'12', N'VIEW_ADR', 1, 0, N'12')")
        Dim stage As String = "", shown As String = ""
        Dim user As New Timer With {.Interval = 250}
        AddHandler user.Tick, Sub()
                                  Dim d = Application.OpenForms.OfType(Of CalneRio.F_PreviewRow)().FirstOrDefault(Function(x) x.Visible)
                                  ' The stage guard makes the preview editor answered only once.
                                  If d Is Nothing OrElse stage <> "" Then Exit Sub
                                  stage = "saved"
                                  Field(Of DevExpress.XtraBars.BarItem)(d, "bbiBearbeiten").PerformClick()
                                  Dim rich = Field(Of DevExpress.XtraRichEdit.RichEditControl)(d, "recRich")
                                  ' The suffix is typed at the caret, then saved and the editor
                                  ' closed, all inside this tick.
                                  rich.Document.InsertText(rich.Document.CaretPosition, " (Wohnort)")
                                  Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichern").PerformClick()
                                  Field(Of DevExpress.XtraBars.BarItem)(d, "bbiClose").PerformClick()
                              End Sub
        Dim failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "ADR")
                                        Field(Of DevExpress.XtraBars.BarSubItem)(f, "bsiModel_Spalten").ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).First(Function(l) l.Item.Caption = "Orte").Item.PerformClick()
                                        user.Start()
                                        ' The click opens the preview editor, which the timer
                                        ' answers; the timer is stopped once the click returns.
                                        Field(Of DevExpress.XtraBars.BarItem)(f, "bbiPreviewEdit").PerformClick()
                                        user.Stop()
                                        Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                                        ' The saved format <<v12>> (Wohnort) renders for the
                                        ' single address as its town followed by the suffix,
                                        ' giving "Bonn (Wohnort)".
                                        shown = gv.GetRowPreviewDisplayText(0)
                                        Return New List(Of String)
                                    End Function)
        user.Dispose()
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.Equal("saved", stage)
        Assert.Equal("12|<<v12>> (Wohnort)", String.Join("|", DorlaVex.C_Data.Table("SELECT MODEL_PREVIEWROW, PREVIEWROW_FORMAT FROM MODELS WHERE NAME = 'Orte'").Rows(0).ItemArray))
        Assert.Equal("Bonn (Wohnort)", shown)
    End Sub
End Class
