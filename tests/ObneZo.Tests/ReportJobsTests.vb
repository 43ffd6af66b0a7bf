Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Issue 26, the reports' rest: a custom report as a ribbon add-on, the report converter through its node, opened as
''' the main window opens them (user 1 of organisation 1) on a fresh stand-in database.
''' </summary>
Public Class ReportJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("obnezo-reports-")
    End Sub

    Private Shared Function Field(Of T)(o As Object, n As String) As T
        Return HabJobsTests.Field(Of T)(o, n)
    End Function

    <Fact>
    Public Sub CustomReportAddOn_ItsRibbonItemOnTheCustomersNode_PrintsTheSelectedAddressesFields()
        For Each q In {"INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1), (N'HUBER', N'Huber', N'Ulm', 1), (N'MAIER', N'Maier', N'Graz', 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, LDNR) VALUES (N'KU', N'Kunden', N'KU', 1)",
                       "INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1), (2, 1)",
                       "INSERT INTO STRINGS (ID, STRING_FIX_DE) VALUES (990001, N'Adressliste')",
                       "INSERT INTO CONTROLS (ID, FORM_NAME, CONTROL, ID_STRINGS) VALUES (990001, N'F_Main_Ribb', N'bbiAdressliste', 990001)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The add-on: a report layout (its query reads the add-on's selected records) on the customers' node.
        Dim layout = Path.Combine(_dir, "Adressliste.repx")
        File.WriteAllText(layout, "<?xml version=""1.0""?><Control Type=""R_CustAddon"" Name=""CUST_ADDON_Vorlage"" DataMember=""Adressen"">" &
                          "<Query Name=""Adressen"" Sql=""SELECT ADR.NAME, ADR.ORT FROM ADR INNER JOIN ADDON_SELECTED_IDS S ON S.ID_SELECTED = ADR.ID WHERE S.ID_ADDON = @ADDON AND S.ID_USERS = @USERS ORDER BY ADR.NAME"">" &
                          "<Parameter Name=""ADDON"" Expression=""?pID_ADDON"" /><Parameter Name=""USERS"" Expression=""?pID_USER"" /></Query>" &
                          "<Control Type=""PageHeaderBand"" Name=""Kopf""><Control Type=""XRLabel"" Name=""lblTitel"" Text=""Kundenliste"" /></Control>" &
                          "<Control Type=""DetailBand"" Name=""Detail""><Control Type=""XRLabel"" Name=""lblName""><ExpressionBinding PropertyName=""Text"" Expression=""[NAME]"" /></Control>" &
                          "<Control Type=""XRLabel"" Name=""lblOrt""><ExpressionBinding PropertyName=""Text"" Expression=""[ORT]"" /></Control></Control></Control>")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CUSTOM_RIBBON_ADDONS (ID_CONTROLS, NODE_TAG, TEXT, GROUP_NAME, IST_BUTTON, IST_CONTEXT_MENU, IST_REPORT, COMMAND) VALUES (990001, N'ADR_KU', N'Adressliste', N'Berichte', 1, 0, 1, @P)",
                                   {DorlaVex.C_Data.ParBindNVarCh("P", 255, layout)})
        Dim printed As New List(Of String), item As String = ""
        Dim preview As New Timer With {.Interval = 200}
        AddHandler preview.Tick, Sub()
                                     Dim p = Application.OpenForms.OfType(Of CylaRa.F_R_PrintRibb)().FirstOrDefault(Function(x) x.Visible)
                                     If p Is Nothing Then Exit Sub
                                     preview.Stop()
                                     printed.AddRange(p.Report.DocumentLines)
                                     p.Close()
                                 End Sub
        Dim failures As List(Of String)
        Try
            failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "ADR_KU")
                                        Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                                        gv.FocusedRowHandle = 0
                                        gv.SelectAll()
                                        Dim group = Field(Of DevExpress.XtraBars.Ribbon.RibbonControl)(f, "rcMain").Pages(0).Groups.Cast(Of DevExpress.XtraBars.Ribbon.RibbonPageGroup).Single(Function(g) g.Name.StartsWith("rpgCustGroup"))
                                        Dim btn = group.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Single().Item
                                        item = group.Text & "/" & btn.Caption
                                        preview.Start()
                                        btn.PerformClick()
                                        Return New List(Of String)
                                    End Function)
        Finally
            preview.Dispose()
        End Try
        Assert.Empty(failures)
        Assert.Equal("Berichte/Adressliste", item)
        Assert.Equal({"Kundenliste", "Huber", "Ulm", "Müller", "Bonn"}, printed) ' Maier, no customer, not listed
    End Sub

    Private Declare Function XOpenDisplay Lib "libX11" (n As IntPtr) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11" (d As IntPtr) As Integer
    Private Declare Function XDefaultRootWindow Lib "libX11" (d As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11" (d As IntPtr, w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef n As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11" (d As IntPtr, w As IntPtr, ByRef name As IntPtr) As Integer
    Private Declare Function XGetWindowAttributes Lib "libX11" (d As IntPtr, w As IntPtr, a As Long()) As Integer
    Private Declare Function XSendEvent Lib "libX11" (d As IntPtr, w As IntPtr, propagate As Boolean, mask As IntPtr, e As Long()) As Integer
    Private Declare Function XInternAtom Lib "libX11" (d As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    Private Declare Function XFlush Lib "libX11" (d As IntPtr) As Integer

    ''' <summary>The user at the report program's windows, in its own process, through the X server (events as the mouse
    ''' and a window's close box send them): Bearbeiten, the ribbon's last item, on the first listed template; Speichern in
    ''' the designer; both windows closed.</summary>
    Private Shared Sub AtTheConverter(ByVal pSteps As List(Of String))
        Dim d = XOpenDisplay(IntPtr.Zero), root = XDefaultRootWindow(d)
        Dim kids = Function(w As IntPtr) As IntPtr()
                       Dim r, p, c As IntPtr, n As Integer
                       XQueryTree(d, w, r, p, c, n)
                       Return Enumerable.Range(0, n).Select(Function(i) Marshal.ReadIntPtr(c, i * IntPtr.Size)).ToArray()
                   End Function
        Dim attr = Function(w As IntPtr) As Long()
                       Dim a(16) As Long ' XWindowAttributes: x|y, width|height, ..., map_state in the upper half of a(11)
                       XGetWindowAttributes(d, w, a)
                       Return a
                   End Function
        Dim find As Func(Of IntPtr, String, IntPtr) = Nothing
        find = Function(w, name)
                   Dim s As IntPtr
                   If attr(w)(11) >> 32 <> 2 Then Return IntPtr.Zero ' not shown
                   If XFetchName(d, w, s) <> 0 AndAlso Marshal.PtrToStringAnsi(s) = name Then Return w
                   Return kids(w).Select(Function(k) find(k, name)).FirstOrDefault(Function(k) k <> IntPtr.Zero)
               End Function
        Dim waitFor = Function(name As String) As IntPtr
                          For i = 1 To 300
                              Dim w = find(root, name)
                              If w <> IntPtr.Zero Then Return w
                              Threading.Thread.Sleep(200)
                          Next
                          Return IntPtr.Zero
                      End Function
        Dim send = Sub(w As IntPtr, e As Long())
                       e(4) = w.ToInt64()
                       XSendEvent(d, w, False, IntPtr.Zero, e)
                       XFlush(d)
                   End Sub
        Dim click = Sub(w As IntPtr, x As Integer, y As Integer)
                        For Each t In {6, 4, 5} ' moved there, left button pressed, released
                            Dim e(23) As Long
                            e(0) = t : e(5) = root.ToInt64() : e(8) = x Or (CLng(y) << 32) : e(9) = e(8) : e(11) = 1
                            e(10) = If(t = 5, 256L, 0L) Or (If(t = 6, 0L, 1L) << 32)
                            send(w, e)
                        Next
                    End Sub
        Dim close = Sub(w As IntPtr)
                        Dim r, p, c As IntPtr, n As Integer
                        Do While XQueryTree(d, w, r, p, c, n) <> 0 AndAlso p <> r
                            w = p
                        Loop
                        Dim e(23) As Long
                        e(0) = 33 : e(5) = XInternAtom(d, "WM_PROTOCOLS", False).ToInt64() : e(6) = 32 : e(7) = XInternAtom(d, "WM_DELETE_WINDOW", False).ToInt64()
                        send(w, e)
                    End Sub
        Try
            Dim selection = waitFor("Auswahl")
            If selection = IntPtr.Zero Then pSteps.Add("no selection window") : Return
            Dim ribbon = kids(kids(selection)(0)).First(Function(w) attr(w)(0) >> 32 = 0 AndAlso attr(w)(1) >> 32 > 20)
            Dim size = attr(ribbon)(1)
            Dim save As IntPtr
            For x = CInt(size And &HFFFFFFFFL) - 5 To 1 Step -10
                click(kids(ribbon)(0), x, CInt(size >> 33))
                Threading.Thread.Sleep(500)
                save = find(root, "Speichern")
                If save <> IntPtr.Zero Then Exit For
            Next
            If save = IntPtr.Zero Then pSteps.Add("no designer") : close(selection) : Return
            Threading.Thread.Sleep(500)
            click(kids(save)(0), 5, 5)
            pSteps.Add("saved")
            Threading.Thread.Sleep(1000)
            close(save)
            Threading.Thread.Sleep(1000)
            close(selection)
        Finally
            XCloseDisplay(d)
        End Try
    End Sub

    <Fact>
    Public Sub ReportConverter_FromItsNode_TheReportProgramSavesAnOldTemplateInXmlWithItsBackup()
        ' The report program and its templates' folder, as the options name them; an old template (code form) in it.
        LanviVo.C_Optionen.SetText("PFAD_OLD_DX_REPORT_EXE", GetType(ObneZo_Reports.AppMgr).Assembly.Location)
        LanviVo.C_Optionen.SetText("PFAD_TEMPLATES", _dir)
        Dim old = Path.Combine(_dir, "HAB_ALT.repx")
        File.WriteAllText(old, "namespace XtraReportSerialization { }")
        Dim steps As New List(Of String)
        Dim user As New Threading.Thread(Sub()
                                   Try
                                       AtTheConverter(steps)
                                   Catch ex As Exception
                                       steps.Add(ex.ToString)
                                   End Try
                               End Sub)
        user.Start()
        Dim main As Form = New DevExpress.XtraBars.Ribbon.RibbonForm()
        Try
            Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(main, "REPORT_CONVERT_EXE", False) ' returns when the program ends
        Finally
            main.Dispose()
            user.Join(TimeSpan.FromSeconds(60))
        End Try
        Assert.Equal({"saved"}, steps)
        Assert.True(CylaRa.C_Reports.IsNewXmlTemplate(old))
        Assert.Equal("namespace XtraReportSerialization { }", File.ReadAllText(Path.ChangeExtension(old, ".BAK")))
    End Sub

End Class
