' Drives the program's mail, import and print jobs end to end from the main window, then checks
' what reached a loopback SMTP receiver, the database and the program's messages. SmtpReceiver
' listens from construction and queues each received message with its recipients. A test points an
' account row at the receiver's port, seeds rows, arms a timer for the dialog the job will open,
' then calls RunInNode. RunInNode focuses a node, clicks a ribbon item and pumps messages until
' the job's windows close, which lets the timers act inside modal dialogs. Errors raised in a
' dialog are parked in _failure and rethrown once the main window returns.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' An SMTP server on this machine (loopback) that takes every mail and records, per mail, the recipients and the message.
''' </summary>
Public Class SmtpReceiver
    Implements IDisposable

    ''' <summary>
    ''' Port 0 lets the OS pick a free port; the real number is known only after Start, which is
    ''' what Port reads.
    ''' </summary>
    Private ReadOnly _listener As New TcpListener(IPAddress.Loopback, 0)
    ''' <summary>
    ''' Key is the RCPT TO addresses joined with ";" in arrival order; value is the DATA text with
    ''' dot-stuffing removed. It is concurrent because Serve fills it on a pool thread while the
    ''' test thread reads it.
    ''' </summary>
    Public ReadOnly Mails As New Concurrent.ConcurrentQueue(Of KeyValuePair(Of String, String))

    Public Sub New()
        ' Starting here binds the port before the constructor returns, so Port is valid at once.
        _listener.Start()
        ' Serve runs on a pool thread and handles one connection at a time, in sequence.
        Threading.Tasks.Task.Run(AddressOf Serve)
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(_listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Private Sub Serve()
        Do
            Dim client As TcpClient
            Try
                ' Blocks until a client connects; after Dispose stops the listener this throws,
                ' and that ends Serve.
                client = _listener.AcceptTcpClient()
            Catch
                Exit Sub
            End Try
            ' Disposing closes the connection after QUIT or a hang-up, and the outer loop then
            ' accepts the next client.
            Using tcp As TcpClient = client, stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Text.Encoding.ASCII)
                ' AutoFlush sends each reply at once, because the client waits for it before its
                ' next command; SMTP lines end in CRLF.
                Dim writer As New StreamWriter(stream, Text.Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
                writer.WriteLine("220 localhost ESMTP")
                ' rcpt holds the current message's recipients; data is Nothing outside DATA and
                ' buffers the body inside it.
                Dim rcpt As New List(Of String), data As Text.StringBuilder = Nothing
                Do
                    Dim line As String = reader.ReadLine()
                    ' The client closed without QUIT; a message still inside DATA is dropped, not
                    ' queued.
                    If line Is Nothing Then Exit Do
                    If data IsNot Nothing Then
                        ' Inside DATA every line but a lone "." is body. A leading ".." is
                        ' unstuffed, so "..x" is stored as ".x". AppendLine ends lines with
                        ' Environment.NewLine.
                        If line <> "." Then data.AppendLine(If(line.StartsWith(".."), line.Substring(1), line)) : Continue Do
                        ' The lone "." ends the message, which is queued with the recipients
                        ' gathered since the last one.
                        Mails.Enqueue(New KeyValuePair(Of String, String)(String.Join(";", rcpt), data.ToString))
                        ' Resetting lets a second message on the same connection start with no
                        ' recipients.
                        data = Nothing : rcpt = New List(Of String)
                        writer.WriteLine("250 OK")
                    ElseIf line.StartsWith("EHLO", StringComparison.OrdinalIgnoreCase) Then
                        ' The two-line EHLO reply ("250-" then "250 ") offers AUTH PLAIN, so the
                        ' client authenticates with the account's user name.
                        writer.WriteLine("250-localhost") : writer.WriteLine("250 AUTH PLAIN")
                    ElseIf line.StartsWith("AUTH", StringComparison.OrdinalIgnoreCase) Then
                        ' "AUTH PLAIN <credentials>" has three tokens and is accepted at once.
                        ' "AUTH PLAIN" alone gets a 334 prompt, and the next line, the
                        ' credentials, is read and ignored. Any credentials pass.
                        If line.Trim.Split(" "c).Length < 3 Then writer.WriteLine("334 ") : reader.ReadLine()
                        writer.WriteLine("235 OK")
                    ElseIf line.StartsWith("RCPT TO:", StringComparison.OrdinalIgnoreCase) Then
                        ' Substring(8) drops "RCPT TO:", and the trim turns "RCPT TO:<a@b>" into
                        ' "a@b".
                        rcpt.Add(line.Substring(8).Trim("<"c, ">"c, " "c)) : writer.WriteLine("250 OK")
                    ElseIf line.StartsWith("DATA", StringComparison.OrdinalIgnoreCase) Then
                        data = New Text.StringBuilder : writer.WriteLine("354 go on")
                    ElseIf line.StartsWith("QUIT", StringComparison.OrdinalIgnoreCase) Then
                        writer.WriteLine("221 Bye") : Exit Do
                    Else
                        ' MAIL FROM, RSET, NOOP and any other command are acknowledged but not
                        ' recorded, so tests check the sender through the From header inside the
                        ' message.
                        writer.WriteLine("250 OK")
                    End If
                Loop
            End Using
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the listener makes the pending AcceptTcpClient throw, and Serve returns; a
        ' connection already open is not closed here.
        _listener.Stop()
    End Sub

End Class

''' <summary>
''' The jobs that talk to a server, each opened from the main window as it joins them, against servers on this machine
''' that the program finds through its own settings.
''' </summary>
Public Class NetJobsTests
    Inherits MainWindowTest

    ''' <summary>
    ''' Each test instance has its own receiver, so Mails holds only that test's messages.
    ''' </summary>
    Private ReadOnly _smtp As New SmtpReceiver

    Public Sub New()
        MyBase.New("obnezo-net-")
    End Sub

    Public Overrides Sub Dispose()
        ' The receiver stops before the base cleanup runs.
        _smtp.Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>The mail account of pProperty (USER, VERSANDMODUL, ...) points at the local SMTP receiver, loaded as the start loads it.</summary>
    Private Sub MailAccount(ByVal pProperty As String)
        ' The port is bound as text, taken from this test's receiver.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_EMAIL (PROPERTY_NAME, HOST, PORT, MAIL_FROM, USERNAME, USE_OUTLOOK) VALUES (@P, N'127.0.0.1', @PORT, N'buero@forst.example', N'buero@forst.example', 0)",
                                   {DorlaVex.C_Data.ParBindNVarCh("P", 40, pProperty), DorlaVex.C_Data.ParBindNVarCh("PORT", 10, _smtp.Port.ToString)})
        ' Runs after the insert so the new account is part of the loaded settings; calling
        ' MailAccount twice reloads after each insert.
        LanreTo.C_AppSettings.LoadSettings(False)
    End Sub

    ''' <summary>
    ''' Walks the type chain level by level with DeclaredOnly, so private members declared on a base
    ''' form are found too; a property wins over a field at the same level.
    ''' </summary>
    Private Shared Function Member(ByVal pObj As Object, ByVal pName As String) As Object
        Dim t As Type = pObj.GetType
        Do
            Dim p = t.GetProperty(pName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(pObj)
            Dim f = t.GetField(pName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(pObj)
            ' When the name exists nowhere, t becomes Nothing and the next GetProperty call throws
            ' NullReferenceException.
            t = t.BaseType
        Loop
    End Function

    ''' <summary>Runs pAct once on the first shown form named pName (the dialogs a job opens modally).</summary>
    Private Shared Function OnForm(ByVal pName As String, ByVal pAct As Action(Of Form)) As Timer
        ' A Windows Forms timer ticks on the UI thread only while messages are pumped, by a modal
        ' dialog's loop or by RunInNode's DoEvents, so pAct can touch controls directly.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' Matches by type name and visibility, so a form that is not yet
                               ' shown is left for a later tick.
                               Dim w = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(x) x.GetType.Name = pName AndAlso x.Visible)
                               If w Is Nothing Then Exit Sub
                               ' Stopping before pAct keeps it to one call, even when pAct pumps
                               ' messages (message boxes, PerformClick) while another tick comes
                               ' due.
                               t.Stop()
                               pAct(w)
                           End Sub
        t.Start()
        ' Callers dispose it with Using, which also ends it if the form never appeared.
        Return t
    End Function

    ''' <summary>Focuses the node pTag of the navigation, selects every row of its grid and clicks the ribbon item pItem.</summary>
    Friend Shared Sub ClickInNode(ByVal f As Global.ObneZo.F_Main_Ribb, ByVal pTag As String, ByVal pItem As String)
        Dim nbc = DirectCast(Member(f, "nbc"), DevExpress.XtraNavBar.NavBarControl)
        For Each g As DevExpress.XtraNavBar.NavBarGroup In nbc.Groups
            ' Groups with no container control are skipped; the tree is taken as the container's
            ' first control, and TryCast gives Nothing for anything else.
            If g.ControlContainer Is Nothing OrElse g.ControlContainer.Controls.Count = 0 Then Continue For
            Dim tl = TryCast(g.ControlContainer.Controls(0), DevExpress.XtraTreeList.TreeList)
            ' pTag.Equals(x.Tag) is False for untagged nodes; the first match is used.
            Dim n = tl?.FindNodes(Function(x) pTag.Equals(x.Tag)).FirstOrDefault()
            If n Is Nothing Then Continue For
            nbc.ActiveGroup = g
            tl.FocusedNode = n
            ' Pumps pending messages so the node change is processed before the grid is read.
            Application.DoEvents()
            DirectCast(Member(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SelectAll()
            DirectCast(Member(f, pItem), DevExpress.XtraBars.BarButtonItem).PerformClick()
            Exit Sub
        Next
        ' Reached only when no group's tree holds a node with that tag.
        Throw New Exception("no node " & pTag)
    End Sub

    ''' <summary>The mail dialog (F_MailNew), once shown, gets pSubject (and pTo and pBody, unless Nothing) and is sent.</summary>
    Private Function MailDialog(ByVal pTo As String, ByVal pSubject As String, Optional ByVal pBody As String = Nothing) As Timer
        Return OnForm("F_MailNew", Sub(w)
                                       Try
                                           ' Nothing leaves the field as the dialog filled it; an
                                           ' empty string would clear it.
                                           If pTo IsNot Nothing Then DirectCast(Member(w, "txtTo"), TextBox).Text = pTo
                                           DirectCast(Member(w, "txtSubject"), TextBox).Text = pSubject
                                           If pBody IsNot Nothing Then DirectCast(Member(w, "txtBody"), TextBox).Text = pBody
                                           DirectCast(Member(w, "bSend"), Button).PerformClick()
                                       Catch ex As Exception
                                           ' RunInNode rethrows this once the main window returns.
                                           _failure = ex
                                           ' Closing ends the dialog's modal wait, so the job can
                                           ' return instead of hanging.
                                           w.Close()
                                       End Try
                                   End Sub)
    End Function

    ''' <summary>
    ''' Set by timer callbacks on the UI thread and read after InMainWindow returns; each test
    ''' instance starts with Nothing.
    ''' </summary>
    Private _failure As Exception

    ''' <summary>Opens the main window, clicks pItem in the node pTag on all its rows; what failed is thrown.</summary>
    Private Sub RunInNode(ByVal pTag As String, ByVal pItem As String)
        Dim failures = InMainWindow(Function(f)
                                        ClickInNode(f, pTag, pItem)
                                        ' Until the windows the job opened (the dispatch window sends in the background) are closed.
                                        Dim until As Date = Now.AddSeconds(120)
                                        ' Waits at most 120 seconds while any visible form other
                                        ' than the main window remains.
                                        While Now < until AndAlso Application.OpenForms.OfType(Of Form)().Any(Function(w) w IsNot f AndAlso w.Visible)
                                            ' DoEvents lets the timers and the job's own events
                                            ' run; the Sleep keeps the loop from spinning.
                                            Application.DoEvents()
                                            Threading.Thread.Sleep(20)
                                        End While
                                        ' This lambda reports no failures itself; any entries in
                                        ' the list come from InMainWindow.
                                        Return New List(Of String)
                                    End Function)
        ' Checked before the failure list, so a dialog error surfaces with its cause as the inner
        ' exception.
        If _failure IsNot Nothing Then Throw New Exception("in the form", _failure)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
    End Sub

    <Fact>
    Public Sub OutlookImport_FromTheAddressQuickView_ItsJournalShowsTheMail()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, EMAIL) VALUES (N'HUBER', N'Huber', N'huber@wald.de')")
        Dim store = Path.Combine(_dir, "outlook")
        Directory.CreateDirectory(Path.Combine(store, "Inbox"))
        ' A minimal message file: a From header matching the address's mail, a subject, a Date
        ' header one hour back in MimeKit's header format, a blank line and the body.
        File.WriteAllText(Path.Combine(store, "Inbox", "huber.eml"), "From: huber@wald.de" & vbCrLf & "Subject: Holzliste" & vbCrLf & "Date: " & MimeKit.Utils.DateUtils.FormatDate(Now.AddHours(-1)) & vbCrLf & vbCrLf & "Anbei." & vbCrLf)
        ' Hands the folder to the program through the environment; it is reset in the Finally
        ' below.
        Environment.SetEnvironmentVariable("OBNEZO_OUTLOOK_DIR", store)
        ' -1 marks "not read", so the final assert fails plainly if the lambda never reaches the
        ' count.
        Dim rows As Integer = -1
        ' The quick view's import item; in the import dialog the inbox is chosen and the address's mails imported.
        Using OnForm("F_OutlookImport", Sub(w)
                                            Try
                                                Dim tl = CType(w.Controls.Find("tlOutlook", True).Single(), DevExpress.XtraTreeList.TreeList)
                                                ' Single throws unless exactly one node is tagged
                                                ' "INBOX".
                                                tl.FocusedNode = tl.FindNodes(Function(n) "INBOX".Equals(n.Tag)).Single()
                                                ' Clears the checkbox nested inside uccOhnePrufung
                                                ' before the import.
                                                CType(w.Controls.Find("uccOhnePrufung", True).Single().Controls.Find("cbValue", True).Single(), CheckBox).Checked = False
                                                AdrEditOfficeCalendarJobsTests.Click(w, "bbiImport")
                                            Catch ex As Exception
                                                _failure = ex
                                            End Try
                                            ' Closes whether the import succeeded or threw, so the
                                            ' quick view's wait ends; the error waits in _failure.
                                            w.Close()
                                        End Sub)
            Try
                Assert.Empty(InMainWindow(Function(f)
                                 ClickInNode(f, "ADR_ALL", "bbiBearbeitenQuick")
                                 ' Exactly one address quick view must be open after the click.
                                 Dim dm = Application.OpenForms.OfType(Of CalneRio.F_AdresseDM)().Single()
                                 AdrEditOfficeCalendarJobsTests.Click(dm, "bbiEmailImport")
                                 Dim journal = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraBars.Docking2010.Views.Widget.Document)(dm, "docJournal").Control
                                 ' Counts the rows bound to the journal's vertical grid after the
                                 ' import.
                                 rows = DirectCast(AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraVerticalGrid.VGridControl)(journal, "vgc").DataSource, DataTable).Rows.Count
                                 dm.Close()
                                 Return New List(Of String)
                             End Function))
            Finally
                ' Cleared in Finally so the folder cannot leak into later tests in the same
                ' process.
                Environment.SetEnvironmentVariable("OBNEZO_OUTLOOK_DIR", Nothing)
            End Try
        End Using
        If _failure IsNot Nothing Then Throw New Exception("in the import dialog", _failure)
        Assert.Equal(1, rows)
    End Sub

    <Fact>
    Public Sub MailToTheSelectedAddresses_GoesThroughTheSmtpAccountOfTheSettings()
        MailAccount("USER")
        ' Three addresses, the middle one with an empty mail address; ClickInNode selects every
        ' row.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, KURZBEZEICHNUNG, NAME, EMAIL) VALUES (N'HUBER', N'Huber', N'Huber', N'huber@wald.example'), (N'OHNE', N'Ohne', N'Ohne', N''), (N'MAIER', N'Maier', N'Maier', N'maier@holz.example')")
        ' Nothing keeps the recipients the dialog got from the selection.
        Using MailDialog(Nothing, "Holzmarkt 2027")
            RunInNode("ADR_ALL", "bbiEmailErzeugen")
        End Using
        ' The address without a mail address was skipped (asked once, Yes); the others got the one mail.
        Assert.Contains("SI-AD-06", Messages())
        Dim mail = Assert.Single(_smtp.Mails)
        ' One SMTP message carried both recipients in RCPT TO order; the empty address added none.
        Assert.Equal("huber@wald.example;maier@holz.example", mail.Key)
        Assert.Contains("Subject: Holzmarkt 2027", mail.Value)
        Assert.Contains("From: buero@forst.example", mail.Value)
        ' Each selected address's journal holds the mail.
        Assert.Equal(3, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM ADR_JOURNAL WHERE BETREFF = N'Holzmarkt 2027'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub MailWithAnApostropheInItsSubject_IsJournaledAsTyped()
        MailAccount("USER")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, KURZBEZEICHNUNG, NAME, EMAIL) VALUES (N'HUBER', N'Huber', N'Huber', N'huber@wald.example')")
        Using MailDialog(Nothing, "Holz für's Sägewerk")
            RunInNode("ADR_ALL", "bbiEmailErzeugen")
        End Using
        ' The whole column must equal this single value, so an altered or doubled entry fails.
        Assert.Equal({"Holz für's Sägewerk"}, DorlaVex.C_Data.Table("SELECT BETREFF FROM ADR_JOURNAL").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
    End Sub

    ''' <summary>The user may write the node pTag (its rights).</summary>
    Private Shared Sub WriteRight(ByVal pTag As String)
        ' Grants read and write on the node both for the node itself and, in the next insert, for
        ' user 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (@T, 1, 1)", {DorlaVex.C_Data.ParBindNVarCh("T", 100, pTag)})
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, @T, 1, 1)", {DorlaVex.C_Data.ParBindNVarCh("T", 100, pTag)})
    End Sub

    <Fact>
    Public Sub QueuedMails_SentInTheBackgroundThroughTheDispatchAccount()
        ' The dispatch window checks the logistics account before it starts; the mails go through the dispatch account.
        MailAccount("LOGISTIK_JALVEVIA")
        ' Both accounts are loaded, because each MailAccount call reloads the settings.
        MailAccount("VERSANDMODUL")
        WriteRight("VERSAND_MAIL_NO")
        Dim doc As String = Path.Combine(_dir, "Rechnung_R-1.pdf")
        ' The file carries the document row's name; its text is not a full PDF.
        File.WriteAllText(doc, "%PDF-1.4 Rechnung R-1")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MAILVERSAND (MODUL, AN, VON, BETREFF, INHALT_TEXT, IST_EMAIL, IST_BEARBEITUNG, ID_USERS, ID_ACL) VALUES " &
                                   "(N'F_Rech', N'huber@wald.example', N'buero@forst.example', N'Rechnung R-1', N'Anbei die Rechnung.', 1, 0, 1, 1), " &
                                   "(N'F_BM', N'maier@holz.example', N'buero@forst.example', N'Bereitstellung B-2', N'Das Holz liegt bereit.', 1, 0, 1, 1)")
        ' ID 1 relies on the first queued row taking ID 1 on the fresh database. The path column
        ' holds the folder and the name column holds the file.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MAILVERSAND_DOKUMENTE (ID_MAILVERSAND, DOKUMENT, DOKUMENT_FILE_PATH) VALUES (1, N'Rechnung_R-1.pdf', @P)", {DorlaVex.C_Data.ParBindNVarCh("P", 500, _dir)})
        RunInNode("VERSAND_MAIL_NO", "bbiVersandMailAddBckg")
        Assert.Contains("IN-EM-01", Messages())
        ' ToDictionary throws on a duplicate key, so the two jobs must arrive as separate messages
        ' with one recipient each.
        Dim mails = _smtp.Mails.ToDictionary(Function(m) m.Key, Function(m) MimeKit.MimeMessage.Load(New MemoryStream(Text.Encoding.UTF8.GetBytes(m.Value))))
        ' Ordering makes the check independent of which job was sent first.
        Assert.Equal({"huber@wald.example", "maier@holz.example"}, mails.Keys.OrderBy(Function(k) k))
        Assert.Equal("Rechnung R-1", mails("huber@wald.example").Subject)
        Assert.Equal("Rechnung_R-1.pdf", DirectCast(Assert.Single(mails("huber@wald.example").Attachments), MimeKit.MimePart).FileName)
        ' Only the job with a document row gets an attachment.
        Assert.Empty(mails("maier@holz.example").Attachments)
        ' Both are logged as sent and free again.
        Assert.Equal(2, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM MAILVERSAND WHERE DATUM_ERFOLGREICH_VERSANDT IS NOT NULL AND IST_BEARBEITUNG = 0").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub QueuedMailShownInTheMailDialog_TheTextTypedThereIsSent()
        ' Only the dispatch account is needed here.
        MailAccount("VERSANDMODUL")
        WriteRight("VERSAND_MAIL_NO")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MAILVERSAND (MODUL, AN, VON, BETREFF, INHALT_TEXT, IST_EMAIL, IST_BEARBEITUNG, ID_USERS, ID_ACL) VALUES " &
                                   "(N'F_Rech', N'huber@wald.example', N'buero@forst.example', N'Rechnung R-1', N'Anbei die Rechnung.', 1, 0, 1, 1)")
        ' The queue's Email/Druck shows the mail in the dialog. Sent with the recipient cleared, it is refused; the user types
        ' the recipient back, writes a text of his own and sends it.
        Dim refused As String = Nothing
        Using OnForm("F_MailNew", Sub(w)
                                      DirectCast(Member(w, "txtTo"), TextBox).Text = ""
                                      ' The first send has an empty To; the messages shown after
                                      ' it are captured before the retry.
                                      DirectCast(Member(w, "bSend"), Button).PerformClick()
                                      refused = Messages()
                                      DirectCast(Member(w, "txtTo"), TextBox).Text = "huber@wald.example"
                                      DirectCast(Member(w, "txtBody"), TextBox).Text = "Bitte bis Freitag zahlen."
                                      DirectCast(Member(w, "bSend"), Button).PerformClick()
                                      ' Closes the dialog only if the second send left it open, so
                                      ' the job's wait ends either way.
                                      If w.Visible Then w.Close()
                                  End Sub)
            RunInNode("VERSAND_MAIL_NO", "bbiVersandMailAdd")
        End Using
        Assert.Contains("E-Mail-Empfänger ist nicht vorhanden.", refused)
        Dim mail = Assert.Single(_smtp.Mails)
        ' MimeKit parses the raw DATA text, and the typed text is looked for in the HTML body.
        Dim body As String = MimeKit.MimeMessage.Load(New MemoryStream(Text.Encoding.UTF8.GetBytes(mail.Value))).HtmlBody
        Assert.Contains("Bitte bis Freitag zahlen.", body)
        Assert.DoesNotContain("Anbei die Rechnung.", body)
        ' Exactly one queue row carries a sent date.
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM MAILVERSAND WHERE DATUM_ERFOLGREICH_VERSANDT IS NOT NULL").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub AnInvoiceQueuedFromItsNode_SentThroughTheDispatchModuleToItsCustomer()
        MailAccount("LOGISTIK_JALVEVIA")
        MailAccount("VERSANDMODUL")
        WriteRight("RECHFA_KUNDE")
        ' The category's standard invoice template: the document the mail carries, rendered to PDF.
        Dim template As String = Path.Combine(_dir, "RECH_Kunde.repx")
        ' The template holds only an empty namespace; the test still expects a PDF whose bytes
        ' start with %PDF.
        File.WriteAllText(template, "namespace XtraReportSerialization { }")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG, TEMPLATE_PATH_STANDART) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 0, 1, @T)", {DorlaVex.C_Data.ParBindNVarCh("T", 500, template)})
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZ, NAME, EMAIL) VALUES (N'300', N'SAEGE', N'Saegewerk Huber', N'huber@wald.example')")
        ' The 1s point to the category and address inserted just above on the fresh database.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, RE_NUMMER, IST_NETTO, IST_ABSCHLAGSZAHLUNG) VALUES (1, 1, 1, N'RE-1', 1, 0)")
        RunInNode("RECHFA_KUNDE", "bbiVersandMailAddBckg")
        ' Queued for the invoice's customer from the dispatch account, and sent in the background.
        Dim mail = Assert.Single(_smtp.Mails)
        Assert.Equal("huber@wald.example", mail.Key)
        Assert.Contains("From: buero@forst.example", mail.Value)
        Dim pdf = DirectCast(Assert.Single(MimeKit.MimeMessage.Load(New MemoryStream(Text.Encoding.UTF8.GetBytes(mail.Value))).Attachments), MimeKit.MimePart)
        ' The expected name matches the queue row's MODUL and ID_KOPF that are asserted below.
        Assert.Equal("RECHFA_KUNDE_1.pdf", pdf.FileName)
        Using ms As New MemoryStream
            ' DecodeTo undoes the transfer encoding, so the raw PDF bytes are checked.
            pdf.Content.DecodeTo(ms)
            Assert.StartsWith("%PDF", Text.Encoding.ASCII.GetString(ms.ToArray()))
        End Using
        Dim queued = DorlaVex.C_Data.Table("SELECT MODUL, ID_KOPF, IST_EMAIL, IST_BEARBEITUNG FROM MAILVERSAND WHERE DATUM_ERFOLGREICH_VERSANDT IS NOT NULL").Rows.Cast(Of DataRow).Single()
        ' Booleans join as True and False, so the sent row must be a mail job that is no longer
        ' marked in progress.
        Assert.Equal("RECHFA_KUNDE|1|True|False", String.Join("|", queued.ItemArray))
    End Sub

    <Fact>
    Public Sub PrintJobs_ShownForPrinting_AndMarkedPrinted()
        ' Only the right is granted, with no mail account, because this job prints.
        WriteRight("VERSAND_DRUCK_NO")
        Dim doc As String = Path.Combine(_dir, "Lieferschein_L-3.pdf")
        File.WriteAllText(doc, "%PDF-1.4 Lieferschein L-3")
        ' IST_EMAIL 0 makes the row a print job, with no recipient or sender.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MAILVERSAND (MODUL, BETREFF, IST_EMAIL, IST_BEARBEITUNG, ID_USERS, ID_ACL) VALUES (N'F_BM', N'Lieferschein L-3', 0, 0, 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MAILVERSAND_DOKUMENTE (ID_MAILVERSAND, DOKUMENT, DOKUMENT_FILE_PATH) VALUES (1, N'Lieferschein_L-3.pdf', @P)", {DorlaVex.C_Data.ParBindNVarCh("P", 500, _dir)})
        Dim printed As String = Nothing
        Using OnForm("F_ViewerPdf", Sub(w)
                                        ' The viewer's title is captured, then the viewer is
                                        ' closed so the job can go on.
                                        printed = w.Text
                                        w.Close()
                                    End Sub)
            RunInNode("VERSAND_DRUCK_NO", "bbiVersandMailDruck")
        End Using
        ' The jobs' documents, joined into one PDF, were shown for printing; asked, the user marked them printed.
        Assert.StartsWith("Mailversand_", printed)
        Assert.Contains("gedruckt markiert", Messages())
        ' The print job got a sent date and was released again.
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM MAILVERSAND WHERE DATUM_ERFOLGREICH_VERSANDT IS NOT NULL AND IST_BEARBEITUNG = 0").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub ContractXmlMailed_TheAttachedFileHoldsTheContract()
        MailAccount("USER")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER, IST_RECHNUNG) VALUES (N'KAUF', N'Kauf', N'KAUF', 0, 1)")
        ' The address has no mail address, so the test types the recipient in the dialog.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, KURZBEZEICHNUNG, NAME) VALUES (N'SAEGE', N'Saegewerk Huber', N'Huber')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF (NUMMER, ID_T_KAT_ADRESS, ID_ADR_KU, BEMERKUNG_EXTERN) VALUES (N'V-7', 1, 1, N'Fichte frei Waldstrasse')")
        Using MailDialog("saege@holz.example", "Vertrag V-7")
            RunInNode("HOLZVERTRAGE_KAUF", "bbiVertrageMail")
        End Using
        Dim mail = Assert.Single(_smtp.Mails)
        Assert.Equal("saege@holz.example", mail.Key)
        Dim msg = MimeKit.MimeMessage.Load(New MemoryStream(Text.Encoding.UTF8.GetBytes(mail.Value)))
        Dim att = DirectCast(Assert.Single(msg.Attachments), MimeKit.MimePart)
        ' Only the prefix is fixed; the rest of the file name is not checked.
        Assert.StartsWith("Vertrag_V-7_", att.FileName)
        Dim xml As New Xml.XmlDocument
        Using s As New MemoryStream
            att.Content.DecodeTo(s)
            ' Rewinds after DecodeTo; otherwise XmlDocument.Load would start reading at the end of
            ' the stream.
            s.Position = 0
            xml.Load(s)
        End Using
        Dim kopf = xml.SelectSingleNode("/Daten/Vertrag/VERTRAG_KOPF")
        Assert.Equal("V-7", kopf.SelectSingleNode("NUMMER").InnerText)
        ' KUNDE carries the address's KURZBEZEICHNUNG, not its NAME.
        Assert.Equal("Saegewerk Huber", kopf.SelectSingleNode("KUNDE").InnerText)
        Assert.Equal("Fichte frei Waldstrasse", kopf.SelectSingleNode("BEMERKUNG_EXTERN").InnerText)
    End Sub

End Class
