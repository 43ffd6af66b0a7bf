' Two xUnit tests drive logistics features through the main window on rows each test inserts, then
' check the database rows the features leave. The first fills a works' week planning, is refused
' while the slot shares don't total 100 percent, saves once they do, and has the planning
' assistant turn the planned loads into transport orders. The second mails a delivery confirmation
' through an account pointed at a local SMTP receiver, and checks who received it. Each test
' resets the settings it changed in a Finally block, so later tests load the same settings as
' before.
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Logistics: the transport planning by works and a delivery confirmation's exchange mail, run as the
''' main window runs them on rows the tests make, behind the licence check.
''' </summary>
Public Class LogistikWorksPlanJobsTests
    Inherits MainWindowTest

    Public Sub New()
        ' Only passes a fixed prefix string to the shared base test class.
        MyBase.New("logistik-jobs4-")
    End Sub

    ''' <summary>
    ''' Flattens a query into one string per row, with the values joined by "|", so a test can
    ''' compare a whole result with one literal. Decimals use format "0", so a stored 25.000 reads
    ''' as "25". Non-decimal values use ToString, so a DBNull gives an empty field.
    ''' </summary>
    Friend Shared Function Rows(ByVal pSql As String) As String()
        Return DorlaVex.C_Data.Table(pSql).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(o) If(TypeOf o Is Decimal, CDec(o).ToString("0"), o.ToString)))).ToArray()
    End Function

    <Fact>
    Public Sub TransportPlanByWorks_SavesTheWeeksSchedule_ItsAssistantMakesTransportOrders_SharesNotMaking100Refused()
        ' Registers the number format for the TRANSPORT module. The expected order numbers TA-001
        ' to TA-003 follow this TA-XXX pattern.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_NR (MODUL, FORMATNR, MANUELL, STANDART) VALUES (N'TRANSPORT', N'TA-XXX', 0, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, HOLZ) VALUES (N'fm', N'Festmeter', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'10', N'Säge Nord', N'Säge Nord'), (N'20', N'Fuhr AG', N'Fuhr AG')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_NATIONEN (KURZ_INTER, LANG, KURZ_NATIO) VALUES (N'DE', N'Deutschland', N'D')")
        ' The works is a wood sort (1); spruce (1) is of the softwood group (1); a lorry carries 25 fm of it.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSM_HAG_FORD (KURZ, LANG) VALUES (N'NH', N'Nadelholz')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ, LANG, ID_TSM_HAG_FORD) VALUES (N'FI', N'Fichte', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZSORTE (KURZ, LANG) VALUES (N'W1', N'Werk Nord')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_HS_HA (ID_T_HOLZART, ID_T_HOLZSORTE) VALUES (1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_TRANSPORTMITTEL_GR (KURZ, IST_LKW) VALUES (N'LKW', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_TRANSPORTMITTEL (KURZ, LANG, ID_T_TRANSPORTMITTEL_GR, UNZULASSIG) VALUES (N'LKW', N'Lastwagen', 1, 0)")
        ' Sets a lorry's load of spruce to 25 fm. This is the size the 60 fm notice is split into:
        ' 25 + 25 + 10 gives the three orders checked at the end.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_TRANSPORTMITTEL_HOLZART_MENGE (ID_T_TRANSPORTMITTEL, ID_T_HOLZART, ID_T_ME, MENGE) VALUES (1, 1, 1, 25)")
        ' A contract delivering in March and April, and its released wood-ready notice of 60 fm for the works, Fuhr AG to move it.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF (NUMMER, ID_ADR_KU, ID_T_NATIONEN_ES, ID_ACL, ID_ACL_ORG, DATUM_LIEFER_VON, DATUM_LIEFER_BIS) VALUES (N'V-1', 1, 1, 1, 1, '2026-03-01', '2026-04-30')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG (NUMMER, MENGE_GESAMT, ID_T_ME, ID_ADR_KUNDE, ID_ADR_LIEFERANT, ID_ADR_LOGISTIKKOORDINATOR, ID_ADR_LIEFERUNG, ID_ADR_TRANSPORTER, ID_ACL_ORG, IST_VORLAGE, DATUM_FREIGABE, DATUM_VON, DATUM_BIS, ID_VERTRAG_KOPF, ID_T_HOLZART, ID_T_HOLZSORTE, ID_T_TRANSPORTMITTEL) " &
                                   "VALUES (N'BM-001', 60, 1, 1, 1, 1, 1, 2, 1, 0, GETDATE(), '2026-03-02', '2026-03-06', 1, 1, 1, 1)")
        ' The works' operating hours, 6 to 8 in slots of 60 minutes, and the client setting that shows the planning.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO SW_OPTIONEN (PROPERTY_NAME, NUMBER_VALUE) VALUES (N'BETRIEBZEIT_VON_1', 6), (N'BETRIEBZEIT_BIS_1', 8), (N'ZEITFENSTER_1', 60)")
        ' The client option and the settings reload go together. The Finally block undoes both, so
        ' other tests in the same process see the option empty.
        LanviVo.C_Optionen.SetText("NG_CLIENT", "CALLANIX")
        LanreTo.C_AppSettings.LoadSettings(False)
        ' Collects exceptions raised inside the assistant's dialog handler, which the lambda's own
        ' return value does not carry. Only the first is rethrown, as the inner exception.
        Dim failure As New List(Of Exception)
        Try
            Dim failures = InMainWindow(
                Function(f)
                    ImportJobsTests.FocusNode(f, "TRANS_AUF")
                    LogistikJobsTests.Click(f, "bbiTAAssistantAusWerk")
                    ' Single throws if no planning form is open or if two are. This is why the
                    ' Finally below closes and disposes this one even when an assertion fails.
                    Dim p = Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_TA_PlanWerk)().Single()
                    Try
                        ' The week of 2 March 2026, the works chosen: its schedule from the operating hours.
                        CType(LogistikJobsTests.M(p, "beiLieferInterval"), DevExpress.XtraBars.BarEditItem).EditValue = #3/4/2026#
                        ' The works typed into its field and the field left (its check looks the text up).
                        Dim hs = CType(LogistikJobsTests.M(p, "uchHS"), ObraBex.ucHelp)
                        hs.Value = "W1"
                        ' The handler is non-public, so it is invoked by reflection with a null
                        ' sender and a fresh CancelEventArgs. A test never moves focus, so leaving
                        ' the field would not run it otherwise.
                        GetType(ObraBex.ucHelp).GetMethod("txtValue_Validating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(hs, {Nothing, New System.ComponentModel.CancelEventArgs()})
                        Dim percent = CType(LogistikJobsTests.M(p, "gvHarmPercent"), DevExpress.XtraGrid.Views.Grid.GridView)
                        Dim mill = CType(LogistikJobsTests.M(p, "gvMill"), DevExpress.XtraGrid.Views.Grid.GridView)
                        LogistikJobsTests.Click(p, "bbiBearbeiten")
                        ' Half the week's loads in Monday's first slot: the shares don't make 100 percent (FE-G1-39), nothing saved.
                        percent.SetRowCellValue(0, "COL_VALUE_20260302_060000", 50)
                        LogistikJobsTests.Click(p, "bbiCheckAll")
                        LogistikJobsTests.Click(p, "bbiDisponiert")
                        Assert.Contains("FE-G1-39", Messages())
                        ' All on Monday (its two slots 50 each), a target of 500 fm for the works: the notice's 60 fm planned as its loads, the week saved.
                        percent.SetRowCellValue(0, "CALC_SOLL_DAY_0", 100)
                        mill.SetRowCellValue(0, "ZIEL_VORGABE", 500)
                        LogistikJobsTests.Click(p, "bbiDisponiert")
                        ' An empty message text means the save went through without an error being
                        ' shown.
                        Assert.Equal("", Messages())
                        ' The assistant makes the transport orders of the planned loads.
                        Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_BRIRIVO_TA_PlanAssitant)(
                            Sub(a)
                                LogistikJobsTests.Click(a, "bbiSpeichern")
                                Assert.False(a.Visible)
                            End Sub, failure)
                        LogistikJobsTests.Click(p, "bbiTAAssistent")
                        tm.Dispose()
                        Assert.Equal("", Messages())
                    Finally
                        p.Close()
                        p.Dispose()
                    End Try
                    Return New List(Of String)
                End Function)
            ' Failures reported by the main-window run come first; the assistant's stored
            ' exception is checked only after.
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
            If failure.Count > 0 Then Throw New Exception("in the assistant; messages: " & Messages(), failure(0))
        Finally
            LanviVo.C_Optionen.SetText("NG_CLIENT", "")
            LanreTo.C_AppSettings.LoadSettings(False)
        End Try
        ' Week 10 of the chosen day's week, country, wood sort and the sort's group, each 1, with
        ' the target of 500 typed into the mill grid.
        Assert.Equal({"1|1|1|10|2026|500"}, Rows("SELECT ID_T_NATIONEN, ID_T_HOLZSORTE, ID_TSM_HAG_FORD, KW, JAHR, ZIEL_VORGABE FROM SW_MILL_CAPACITY"))
        Assert.Equal({"1|10|2026|6|8|60"}, Rows("SELECT ID_T_HOLZSORTE, KW, JAHR, BETRIEBSZEIT_VON, BETRIEBSZEIT_BIS, ZEITFENSTER FROM SW_HARMONIEGRAMM_KOPF"))
        Assert.Equal({"02.03.2026 06:00|50", "02.03.2026 07:00|50"}, DorlaVex.C_Data.Table("SELECT DATUM_VON, PROZENT FROM SW_HARMONIEGRAMM WHERE PROZENT > 0 ORDER BY DATUM_VON").Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0)).ToString("dd.MM.yyyy HH:mm") & "|" & CDec(r(1)).ToString("0")).ToArray())
        ' Each order carries a lorry load at most: 60 fm becomes 25, 25 and the remaining 10. All
        ' three point to the one notice.
        Assert.Equal({"TA-001|25|1", "TA-002|25|1", "TA-003|10|1"}, Rows("SELECT NUMMER, MENGE, ID_BEREITSMELDUNG FROM TRANSPORTAUFTRAG ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub DeliveryConfirmation_Mailed_ThroughTheLogisticsAccount_ReachesItsSupplier()
        DorlaVex.C_Data.CloseConnection()
        ' Closes and reopens the data connection with MultipleActiveResultSets added to the test
        ' connection string. Every later statement in this test uses this connection.
        DorlaVex.C_Data.Instance(_connStr & ";MultipleActiveResultSets=true") ' as C_ConnStr makes it
        ' The second address is the one with ID 2, the confirmation's supplier. The first address
        ' is its customer. Only the supplier's address is expected to receive the mail.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME, KURZBEZEICHNUNG, TECH_EMAIL) VALUES (N'300', N'Säge Süd', N'Säge Süd', N'saege@holz.example'), (N'400', N'Wald Ost', N'Wald Ost', N'wald@holz.example')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ANLIEFERBESTAETIGUNG (NUMMER, GUID, MENGE, IST_VORLAGE, ID_ADR_KUNDE, ID_ADR_LIEFERANT, ID_ACL_ORG, DATUM_FREIGABE) VALUES (N'DC-001', N'5d0f6c1e-3b7a-4c52-9a4e-2f1d8b6e7c90', 25, 0, 1, 2, 1, GETDATE())")
        Using smtp As New SmtpReceiver
            Try
                ' The account points at the local receiver's port, passed as an NVarChar parameter
                ' of length 10, with USE_OUTLOOK off.
                DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_EMAIL (PROPERTY_NAME, HOST, PORT, MAIL_FROM, USERNAME, USE_OUTLOOK) VALUES (N'LOGISTIK_JALVEVIA', N'127.0.0.1', @PORT, N'logistik@forst.example', N'logistik@forst.example', 0)",
                                           {DorlaVex.C_Data.ParBindNVarCh("PORT", 10, smtp.Port.ToString)})
                LanreTo.C_AppSettings.LoadSettings(False)
                Dim shown As String = ""
                Dim failures = InMainWindow(
                    Function(f)
                        ImportJobsTests.FocusNode(f, "ANLIEFERBESTAETIGUNG")
                        CType(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SelectAll()
                        LogistikJobsTests.Click(f, "bbiLogistikEmail")
                        ' Polls for up to 120 seconds while the send form is still visible and no
                        ' messages.log exists in the test folder. Whichever ends first stops the
                        ' wait, and DoEvents keeps the window's messages flowing meanwhile.
                        Dim until = Now.AddSeconds(120)
                        While Now < until AndAlso Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_EmailSend)().Any(Function(o) o.Visible) AndAlso Not IO.File.Exists(IO.Path.Combine(_dir, "messages.log"))
                            Application.DoEvents()
                            Threading.Thread.Sleep(50)
                        End While
                        ' Captured before the send forms are closed, for the assertion outside the
                        ' lambda.
                        shown = Messages()
                        ' ToList copies the forms first, since closing a form changes
                        ' Application.OpenForms while it would be enumerated.
                        For Each o In Application.OpenForms.OfType(Of Global.ObneZo.F_BRIRIVO_EmailSend)().ToList()
                            o.Close()
                            o.Dispose()
                        Next
                        Return New List(Of String)
                    End Function)
                Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
                ' The shown messages must contain IN-EM-01. On failure the assertion text also
                ' shows the error column of the first mail-queue row.
                Assert.True(shown.Contains("IN-EM-01"), shown & " " & DorlaVex.C_Data.Table("SELECT FEHLER FROM JALVEVIA_MAIL_QUEUE").Rows(0)(0).ToString)
                ' Single asserts exactly one mail arrived. Its Key is the recipient and its Value
                ' the content, which must name the confirmation.
                Dim m = smtp.Mails.Single()
                Assert.Equal("wald@holz.example", m.Key)
                Assert.Contains("DC-001", m.Value)
            Finally
                ' The account's settings put back as they were (none).
                DorlaVex.C_Data.ExecuteSQL("DELETE FROM EINST_EMAIL WHERE PROPERTY_NAME = N'LOGISTIK_JALVEVIA'")
                LanreTo.C_AppSettings.LoadSettings(False)
            End Try
        End Using
        ' The stored mail record links the sent mail to address 2 and its e-mail address.
        Assert.Equal({"2|wald@holz.example"}, Rows("SELECT ID_ADR, MAIL_TO FROM JALVEVIA_MAIL"))
    End Sub

End Class
