' Drives the main window through its custom-report features and checks what lands on screen, in
' files and in the database. Each test seeds rows with DorlaVex.C_Data.ExecuteSQL and then runs
' its UI steps inside InMainWindow, whose callback returns a list of failures that is asserted
' empty afterwards. Forms that open during a click, such as the print preview, the report designer
' and its save dialog, are reached by a WinForms Timer started just before that click. Its Tick
' polls Application.OpenForms, acts on the form it finds and stops itself; each timer is disposed
' in a Finally.
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Reports: a custom report as a ribbon add-on, opened as the main window opens it (user 1 of
''' organisation 1) on a fresh stand-in database.
''' </summary>
Public Class ReportJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("obnezo-reports-")
    End Sub

    <Fact>
    Public Sub CustomReportAddOn_ItsRibbonItemOnTheCustomersNode_PrintsTheSelectedAddressesFields()
        ' Only MUELLER and HUBER (IDs 1 and 2 on the empty table) are put in category KU, so MAIER
        ' never reaches the customers' grid. CONTROLS 990001 points at STRINGS 990001 and is the
        ' control the add-on row below refers to.
        For Each q In {"INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1), (N'HUBER', N'Huber', N'Ulm', 1), (N'MAIER', N'Maier', N'Graz', 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, LDNR) VALUES (N'KU', N'Kunden', N'KU', 1)",
                       "INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1), (2, 1)",
                       "INSERT INTO STRINGS (ID, STRING_FIX_DE) VALUES (990001, N'Adressliste')",
                       "INSERT INTO CONTROLS (ID, FORM_NAME, CONTROL, ID_STRINGS) VALUES (990001, N'F_Main_Ribb', N'bbiAdressliste', 990001)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The add-on: a report layout (its query reads the add-on's selected records) on the customers' node.
        Dim layout = Path.Combine(_dir, "Adressliste.repx")
        ' The query reads only the rows of ADDON_SELECTED_IDS for this add-on and user, which are
        ' bound through ?pID_ADDON and ?pID_USER. ORDER BY NAME puts Huber before Müller. The
        ' header band prints Kundenliste once, and the detail band prints NAME, then ORT, for each
        ' row.
        File.WriteAllText(layout, "<?xml version=""1.0""?><Control Type=""R_CustAddon"" Name=""CUST_ADDON_Vorlage"" DataMember=""Adressen"">" &
                          "<Query Name=""Adressen"" Sql=""SELECT ADR.NAME, ADR.ORT FROM ADR INNER JOIN ADDON_SELECTED_IDS S ON S.ID_SELECTED = ADR.ID WHERE S.ID_ADDON = @ADDON AND S.ID_USERS = @USERS ORDER BY ADR.NAME"">" &
                          "<Parameter Name=""ADDON"" Expression=""?pID_ADDON"" /><Parameter Name=""USERS"" Expression=""?pID_USER"" /></Query>" &
                          "<Control Type=""PageHeaderBand"" Name=""Kopf""><Control Type=""XRLabel"" Name=""lblTitel"" Text=""Kundenliste"" /></Control>" &
                          "<Control Type=""DetailBand"" Name=""Detail""><Control Type=""XRLabel"" Name=""lblName""><ExpressionBinding PropertyName=""Text"" Expression=""[NAME]"" /></Control>" &
                          "<Control Type=""XRLabel"" Name=""lblOrt""><ExpressionBinding PropertyName=""Text"" Expression=""[ORT]"" /></Control></Control></Control>")
        ' Hangs the add-on on node ADR_KU as a report button (IST_BUTTON 1, IST_REPORT 1, no
        ' context menu) in group Berichte. COMMAND holds the layout file's path, bound as an
        ' NVARCHAR(255) parameter.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CUSTOM_RIBBON_ADDONS (ID_CONTROLS, NODE_TAG, TEXT, GROUP_NAME, IST_BUTTON, IST_CONTEXT_MENU, IST_REPORT, COMMAND) VALUES (990001, N'ADR_KU', N'Adressliste', N'Berichte', 1, 0, 1, @P)",
                                   {DorlaVex.C_Data.ParBindNVarCh("P", 255, layout)})
        Dim printed As New List(Of String), item As String = ""
        ' The preview opens from inside btn.PerformClick, so the test cannot reach it after that
        ' call. The Tick runs on the UI message loop every 200 ms while the click is still
        ' pending.
        Dim preview As New Timer With {.Interval = 200}
        AddHandler preview.Tick, Sub()
                                     Dim p = Application.OpenForms.OfType(Of CylaRa.F_R_PrintRibb)().FirstOrDefault(Function(x) x.Visible)
                                     If p Is Nothing Then Exit Sub
                                     ' Stops first so a later tick cannot read the same preview
                                     ' again and add its lines twice while Close runs.
                                     preview.Stop()
                                     printed.AddRange(p.Report.DocumentLines)
                                     p.Close()
                                 End Sub
        Dim failures As List(Of String)
        Try
            failures = InMainWindow(Function(f)
                                        ' Focusing ADR_KU fills gvMain with the category's
                                        ' customers, which are Huber and Müller.
                                        ImportJobsTests.FocusNode(f, "ADR_KU")
                                        Dim gv = HabJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                                        gv.FocusedRowHandle = 0
                                        ' Selecting all rows makes both customers the add-on's
                                        ' selected records, which the layout's query then reads.
                                        gv.SelectAll()
                                        ' Single fails unless the first ribbon page has exactly
                                        ' one custom group, and the next line fails unless that
                                        ' group holds exactly one link.
                                        Dim group = HabJobsTests.Field(Of DevExpress.XtraBars.Ribbon.RibbonControl)(f, "rcMain").Pages(0).Groups.Cast(Of DevExpress.XtraBars.Ribbon.RibbonPageGroup).Single(Function(g) g.Name.StartsWith("rpgCustGroup"))
                                        Dim btn = group.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Single().Item
                                        item = group.Text & "/" & btn.Caption
                                        ' Started only now, so the only visible preview it can
                                        ' find is the one this click opens.
                                        preview.Start()
                                        btn.PerformClick()
                                        Return New List(Of String)
                                    End Function)
        Finally
            preview.Dispose()
        End Try
        Assert.Empty(failures)
        Assert.Equal("Berichte/Adressliste", item)
        ' The title comes first, then NAME and ORT per selected row in name order. Maier was never
        ' put in ADR_KAT, so he is neither shown nor selected.
        Assert.Equal({"Kundenliste", "Huber", "Ulm", "Müller", "Bonn"}, printed) ' Maier, no customer, not listed
    End Sub

    ''' <summary>
    ''' C_Gen reads the option once per process, so inserting the row alone would not switch it
    ''' here. The static field is set through reflection and restored in the Finally, so later tests
    ''' in the same process see its earlier value.
    ''' </summary>
    <Fact>
    Public Sub CustomReports_TheNodeWithTheNewGenerator_ListsTheReportsFileName()
        ' 027's generators (DEMO_GENERATOR_USE 1; C_Gen reads it once per process: the field takes this database's value).
        Dim useNew = GetType(WfpNGgen.C_Gen).GetField("_useNewGenerator", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim before As Object = useNew.GetValue(Nothing)
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'DEMO_GENERATOR_USE', 1)")
        useNew.SetValue(Nothing, True)
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CUSTOM_RIBBON_ADDONS (NODE_TAG, TEXT, IST_BUTTON, IST_CONTEXT_MENU, IST_REPORT, COMMAND) VALUES (N'ADR_KU', N'Adressliste', 1, 0, 1, N'C:\Berichte\Adressliste.repx')")
        Dim listed As String = "", shown As String = ""
        Dim failures As List(Of String)
        Try
            failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "REPORT_CUSTOM")
                                        ' Taken right after focusing the node; it must stay empty,
                                        ' meaning loading the node showed no message.
                                        shown = Messages()
                                        Dim gv = HabJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                                        ' Joins row 0's visible cells with "|". The expected text
                                        ' and file name show that the node lists only the file
                                        ' name of the full COMMAND path.
                                        listed = String.Join("|", gv.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).Where(Function(c) c.Visible).Select(Function(c) gv.GetRowCellValue(0, c).ToString))
                                        Return New List(Of String)
                                    End Function)
        Finally
            useNew.SetValue(Nothing, before)
        End Try
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.True(shown = "", shown)
        Assert.Equal("Adressliste|Adressliste.repx", listed)
    End Sub

    ''' <summary>
    ''' The timer works as a small state machine. With stage empty, it clicks Speichern on the
    ''' designer; when the save dialog shows, it is answered with target and stage becomes "saved".
    ''' On the next tick it finds the designer with stage set, then stops and closes it. If no
    ''' dialog ever comes, stage stays "design" and the assertion below fails.
    ''' </summary>
    <Fact>
    Public Sub CustomReports_Neu_OpensAnEmptyDesignerWhoseSpeichernWritesTheLayoutToTheFileNamed()
        Dim target = Path.Combine(_dir, "Holzliste.repx")
        Dim stage As String = ""
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' The dialog is checked before the designer because both are
                               ' visible at once; otherwise the designer branch would close the
                               ' designer under the open save dialog.
                               Dim d = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(w) w.Visible AndAlso w.GetType().Name = "DialogForm")
                               If d IsNot Nothing Then ' the save dialog, answered with the test's file as its Save button leaves it
                                   If FreshDatabaseTest.AnswerFileDialog(d, target) Then stage = "saved"
                                   Exit Sub
                               End If
                               Dim designer = Application.OpenForms.OfType(Of DevExpress.XtraReports.UserDesigner.XRDesignRibbonForm)().FirstOrDefault(Function(w) w.Visible)
                               If designer Is Nothing Then Exit Sub
                               If stage = "" Then
                                   stage = "design"
                                   Dim save = designer.Controls.OfType(Of Button).First(Function(b) b.Text = "Speichern")
                                   ' BeginInvoke lets this Tick return before the click runs, so
                                   ' the save dialog does not block inside the handler and later
                                   ' ticks can reach it.
                                   designer.BeginInvoke(New Action(Sub() save.PerformClick()))
                               Else ' saved, or no dialog came
                                   t.Stop()
                                   designer.Close()
                               End If
                           End Sub
        Dim failures As List(Of String)
        Try
            failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "REPORT_CUSTOM")
                                        t.Start()
                                        ' Neu on the REPORT_CUSTOM node opens the empty designer
                                        ' that the timer is waiting for.
                                        LogistikJobsTests.Click(f, "bbiNeu")
                                        Return New List(Of String)
                                    End Function)
        Finally
            t.Dispose()
        End Try
        Assert.Empty(failures)
        Assert.Equal("saved", stage)
        Assert.True(File.Exists(target))
        ' The written file must also pass C_Reports.IsNewXmlTemplate, not just exist.
        Assert.True(CylaRa.C_Reports.IsNewXmlTemplate(target))
    End Sub

End Class
