' Tests WinForms and DevExpress controls of the ValvaLia library: the database picker fed from a
' temporary config file, the grid filtering panel, two PDF type converters, the PDF password
' control, the column chooser and the mail editor's address popups. Controls are reached by name
' through Controls.Find or a form's Controls collection. User input is played by PerformClick, by
' setting grid focus, or by invoking protected handlers such as OnClick and OnDragDrop through
' reflection. ValvaLiaTests writes three entries under one name into the config and points the
' shared C_ConnStr at it; Dispose puts ConnectionIndex back to 0 because that setting outlives the
' instance. ValvaLiaMailTests captures the mail data in the client's OnBeforeEmailSending handler
' and checks what the editor handed over.
Imports System.IO
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DorlaVex
Imports ValvaLia
Imports Xunit

''' <summary>
''' F_DB_Auswahl, the database picker shown when the ini holds several connections, over C_ConnStr.
''' </summary>
Public Class ValvaLiaTests
    Implements IDisposable

    ''' <summary>
    ''' A unique path per instance, since xUnit makes a new instance for every test.
    ''' </summary>
    Private ReadOnly _ini As String = Path.Combine(Path.GetTempPath(), "valvalia-" & Guid.NewGuid().ToString("N") & ".config")

    Public Sub New()
        ' All three entries share the name ConnectionMSSQL, so only their position tells them
        ' apart; the second uses a user ID instead of Windows authentication.
        File.WriteAllText(_ini,
            "<configuration><connectionStrings>" &
            "<add name=""ConnectionMSSQL"" providerName=""System.Data.SqlClient"" connectionString=""Data Source=S1;Initial Catalog=Forst;Integrated Security=True"" />" &
            "<add name=""ConnectionMSSQL"" providerName=""System.Data.SqlClient"" connectionString=""Data Source=S2;Initial Catalog=Holz;User ID=hans;Password=x"" />" &
            "<add name=""ConnectionMSSQL"" providerName=""System.Data.SqlClient"" connectionString=""Data Source=S3;Initial Catalog=Wald;Integrated Security=True"" />" &
            "</connectionStrings></configuration>")
        ' IniFilePath is shared state of C_ConnStr, so every later read of it goes to this file.
        C_ConnStr.IniFilePath = _ini
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ConnectionIndex is shared; resetting it keeps the index one test chose from reaching the
        ' next.
        C_ConnStr.ConnectionIndex = 0
        File.Delete(_ini)
    End Sub

    ''' <summary>One row a connection of the ini, as the main program lists them.</summary>
    Private Function ConnectionTable() As DataTable
        ' Column names match the connection-string keys the picker captions; ID is the entry's
        ' position, starting at 0.
        Dim tab As New DataTable
        tab.Columns.Add("ID", GetType(Integer))
        tab.Columns.Add("Data Source", GetType(String))
        tab.Columns.Add("Initial Catalog", GetType(String))
        tab.Columns.Add("Integrated Security", GetType(Boolean))
        tab.Columns.Add("User ID", GetType(String))
        ' Takes every add element in document order, so row i is the i-th connection.
        Dim conns = XDocument.Load(_ini).Descendants("add").ToList()
        For i As Integer = 0 To conns.Count - 1
            ' DbConnectionStringBuilder splits the string into keys, which are looked up without
            ' regard to case.
            Dim b As New Common.DbConnectionStringBuilder With {.ConnectionString = conns(i).@connectionString}
            ' An absent key yields an empty string, as User ID does for the Windows-authentication
            ' entries.
            Dim v = Function(k As String) If(b.ContainsKey(k), CStr(b(k)), "")
            ' The builder keeps values as typed, so "True" is compared as text to fill the Boolean
            ' column.
            tab.Rows.Add(i, v("Data Source"), v("Initial Catalog"), v("Integrated Security") = "True", v("User ID"))
        Next
        Return tab
    End Function

    ''' <summary>Shows the picker; pick chooses a row (or -1: cancel) once the form is up.</summary>
    Private Function RunPicker(pick As Integer, language As String, ByRef selId As String, ByRef view As GridView) As Boolean
        ' The dialog is driven from its own Shown event, which fires once the form is on screen
        ' during Run.
        Dim dlg As New F_DB_Auswahl
        Dim seen As GridView = Nothing
        AddHandler dlg.Shown, Sub()
                                  ' The grid gcHelp is a direct child of the dialog; its MainView
                                  ' is captured for the test's later checks.
                                  seen = DirectCast(DirectCast(dlg.Controls("gcHelp"), GridControl).MainView, GridView)
                                  ' A negative pick means the user's Cancel; otherwise the row
                                  ' handle is focused and OK is clicked.
                                  If pick < 0 Then
                                      DirectCast(dlg.CancelButton, Button).PerformClick()
                                  Else
                                      ' With no sorting, row handles follow the table order, so
                                      ' pick 2 focuses the third connection.
                                      seen.FocusedRowHandle = pick
                                      DirectCast(dlg.AcceptButton, Button).PerformClick()
                                  End If
                              End Sub
        ' Run fills selId; the result is True only when the dialog was accepted, as the two tests
        ' expect.
        Dim ok = dlg.Run(ConnectionTable(), selId, language)
        ' Copied out after Run, because the handler sets seen only once the dialog is shown.
        view = seen
        ' The form is disposed here; the view handed back is only read afterwards.
        dlg.Dispose()
        Return ok
    End Function

    <Fact>
    Public Sub Picker_ListsTheIniConnections_AndC_ConnStrUsesTheChosenOne()
        Dim selId As String = Nothing
        Dim view As GridView = Nothing
        ' Picks row handle 2 with English captions.
        Assert.True(RunPicker(2, "GB", selId, view))
        ' selId carries the ID column of the chosen row as text.
        Assert.Equal("2", selId)
        ' All three config entries are listed.
        Assert.Equal(3, view.RowCount)
        ' The ID column is hidden; the known fields carry captions in the chosen language.
        Assert.False(view.Columns("ID").Visible)
        Assert.Equal("Server name", view.Columns("Data Source").Caption)
        Assert.Equal("User ID", view.Columns("User ID").Caption)

        ' The chosen ID becomes the index of the connection C_ConnStr reads.
        C_ConnStr.ConnectionIndex = CInt(selId)
        ' The third entry comes back with MultipleActiveResultSets and Encrypt=false appended.
        Assert.Equal("Data Source=S3;Initial Catalog=Wald;Integrated Security=True;MultipleActiveResultSets=true;Encrypt=false", C_ConnStr.ConnStr(False))
    End Sub

    <Fact>
    Public Sub Picker_Cancel_ReturnsFalseAndEmptyId_GermanCaptions()
        ' Preset to a non-empty value to show that Cancel clears it.
        Dim selId As String = "x"
        Dim view As GridView = Nothing
        Assert.False(RunPicker(-1, "DE", selId, view))
        Assert.Equal("", selId)
        ' The same column shows its German caption when the language is DE.
        Assert.Equal("Datenbank", view.Columns("Initial Catalog").Caption)
    End Sub
    <Fact>
    Public Sub FilteringPanel_ShowsTheGridFields_ButID()
        ' An ID column plus two text columns, bound through a GridView.
        Dim tab As New DataTable
        tab.Columns.Add("ID", GetType(Integer))
        tab.Columns.Add("NAME", GetType(String))
        tab.Columns.Add("ORT", GetType(String))
        Dim grid As New GridControl
        Dim view As New GridView(grid)
        grid.DataSource = tab
        Using uc As New ucGridFilteringContext
            ' Init builds the accordion panel acFilter from the view's columns.
            Assert.True(uc.Init(view))
            Dim panel = DirectCast(uc.Controls("acFilter"), DevExpress.XtraBars.Navigation.AccordionControl)
            ' One element per column in column order, with ID left out.
            Assert.Equal({"NAME", "ORT"}, panel.Elements.Select(Function(el) el.Text).ToArray())
            ' Nothing as long as no filter has been applied.
            Assert.Null(uc.getPrevFilterCriteria())
        End Using
    End Sub
    <Fact>
    Public Sub PdfConverters_ShowRectanglesTruncated_AndColoursInTheGridCulture()
        Dim rect As New DevExpress.Pdf.PdfRectangle(12.9, -3.7, 100.2, 50)
        ' Coordinates are truncated toward zero, not rounded: 12.9 gives 12 and -3.7 gives -3.
        Assert.Equal("Left=12, Bottom=-3, Right=100, Top=50", New PdfRectangleTypeConverter().ConvertTo(Nothing, Nothing, rect, GetType(String)))
        Dim color As New DevExpress.Pdf.PdfRGBColor(0.5, 1, 0)
        ' The culture passed in sets the decimal comma, and each component gets three decimals:
        ' 0.5 becomes 0,500.
        Assert.Equal("R=0,500, G=1,000, B=0,000", New PdfRGBColorTypeConverter().ConvertTo(Nothing, Globalization.CultureInfo.GetCultureInfo("de-DE"), color, GetType(String)))
    End Sub
    <Fact>
    Public Sub PdfPassword_DefaultsRestrictNothing_AndTheChoicesGoIntoTheEncryption()
        Using uc As New ucPDF_Password
            ' Controls.Find with True searches nested containers; the first match is taken.
            uc.Controls.Find("teOwnerPassword", True)(0).Text = "owner"
            uc.Controls.Find("teUserPassword", True)(0).Text = "user"
            ' encrypt reflects the controls' current state at each read, as the second read after
            ' the change shows.
            Dim enc = uc.encrypt
            Assert.Equal("owner", enc.OwnerPasswordString)
            Assert.Equal("user", enc.UserPasswordString)
            ' Left untouched, the control asks for AES-128 with full printing and all
            ' interactivity.
            Assert.Equal(DevExpress.Pdf.PdfEncryptionAlgorithm.Aes128, enc.Algorithm)
            Assert.Equal(DevExpress.Pdf.PdfDocumentPrintingPermissions.FullPrinting, enc.PrintingPermissions)
            Assert.Equal(DevExpress.Pdf.PdfDocumentInteractivityPermissions.All, enc.InteractivityPermissions)

            ' The first item of the printing choice maps to no printing permission.
            DirectCast(uc.Controls.Find("cbPrinting", True)(0), DevExpress.XtraEditors.ImageComboBoxEdit).SelectedIndex = 0
            Assert.Equal(DevExpress.Pdf.PdfDocumentPrintingPermissions.None, uc.encrypt.PrintingPermissions)
        End Using
    End Sub
    <Fact>
    Public Sub ColumnSelect_AppendsAfterTheSelectedColumn_MovesByDrop_AndOkReturnsTheIdsInOrder()
        ' Three columns in two groups, with Holz holding two of them.
        Dim cfg As New CalbeTra.ModuleConfig
        For Each c In {New CalbeTra.ModuleConfigColumn(1, "Baumart") With {.Group = "Holz"}, New CalbeTra.ModuleConfigColumn(2, "Menge") With {.Group = "Holz"}, New CalbeTra.ModuleConfigColumn(3, "Preis") With {.Group = "Geld"}}
            cfg.AddColumn(c)
        Next
        ' The control sits in a form that is shown before Run is called.
        Using frm As New Form, uc As New ucColumnSelect
            frm.Controls.Add(uc)
            frm.Show()
            uc.ShowGroupSuffix = True
            ' Pairs of an id as text and a caption; ids 1 and 3 show these captions in the second
            ' cell in place of their names.
            uc.Column1 = New ArrayList From {New Object() {"1", "Art des Holzes"}, New Object() {"3", "Preis je fm"}}
            ' Column 2 is preselected, so it is the only chosen column at the start.
            uc.Run(New ArrayList From {2}, cfg)
            ' Two groups in order of appearance, leaves sorted by caption; the preselected id is chosen.
            Assert.Equal({"Holz", "Geld"}, uc.tlFields.Nodes.Select(Function(n) CStr(n(0))).ToArray())
            Assert.Equal({"Baumart", "Menge"}, uc.tlFields.Nodes(0).Nodes.Select(Function(n) CStr(n(0))).ToArray())
            Assert.Equal("Art des Holzes", uc.tlFields.Nodes(0).Nodes(0)(1))

            uc.tlFields.Selection.Clear()
            ' Baumart (id 1) and Preis (id 3) are selected in the list of all columns.
            uc.tlFields.Selection.Add(uc.tlFields.Nodes(0).Nodes(0))
            uc.tlFields.Selection.Add(uc.tlFields.Nodes(1).Nodes(0))
            ' The selection is appended after Menge, the only chosen column, giving 2, 1, 3.
            DirectCast(uc.Controls.Find("bAppendSelected", True)(0), Button).PerformClick()
            ' OK returns the chosen ids in their display order.
            Assert.Equal({2, 1, 3}, uc.OK().Cast(Of Integer).ToArray())

            ' Dropping "Preis" on the first chosen column puts it right after that column.
            Dim tl = uc.tlChoosenFields
            ' The drop point lies just inside the left edge, halfway down the first chosen node,
            ' and is turned into screen coordinates, as drag events carry them.
            Dim b = DirectCast(tl, TreeView).Nodes(0).Bounds
            Dim pt = tl.PointToScreen(New Drawing.Point(b.X + 2, b.Y + b.Height \ 2))
            ' The dragged object is the third chosen node, Preis.
            Dim drop As New DragEventArgs(New DataObject(tl.Nodes(2)), 0, pt.X, pt.Y, DragDropEffects.Move, DragDropEffects.Move)
            ' OnDragDrop is protected, so it is invoked by reflection the way a real drop would
            ' raise it.
            GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tl, {drop})
            ' Preis now sits right after Menge, giving 2, 3, 1.
            Assert.Equal({2, 3, 1}, uc.OK().Cast(Of Integer).ToArray())
            ' The moved node keeps its custom caption.
            Assert.Equal("Preis je fm", tl.Nodes(1)(1))

            tl.Selection.Clear()
            tl.Selection.Add(tl.Nodes(0))
            ' Menge, the first chosen node, is removed, leaving 3, 1.
            DirectCast(uc.Controls.Find("bRemoveSelected", True)(0), Button).PerformClick()
            Assert.Equal({3, 1}, uc.OK().Cast(Of Integer).ToArray())
            ' The removed column is marked in the list of all columns.
            Assert.True(uc.tlFields.Nodes(0).Nodes(1).Selected)
        End Using
    End Sub
End Class

''' <summary>
''' ucEmail, the mail editor: the address popup removes and adds addresses, Send hands the edited mail to the client.
''' </summary>
Public Class ValvaLiaMailTests
    ''' <summary>
    ''' Returns the first control of that name in any nested container, cast to T; an absent name
    ''' throws on the index.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(uc As Control, name As String) As T
        Return DirectCast(uc.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Picks from the popup of an address field: its label opens it, OK takes the ticks.</summary>
    Private Shared Sub Pick(uc As ValvaLia.ucEmail, label As String, ticks As Boolean())
        Dim lbl = Find(Of Control)(uc, label)
        ' OnClick is protected; invoking it on the label plays the user's click that opens the
        ' popup.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lbl, {EventArgs.Empty})
        Dim list = Find(Of DevExpress.XtraEditors.CheckedListBoxControl)(uc, "checkMailList")
        ' The popup offers one item per known address, so the tick array must match its length.
        Assert.Equal(ticks.Length, list.Items.Count)
        For i As Integer = 0 To ticks.Length - 1
            DirectCast(list.Items(i), DevExpress.XtraEditors.Controls.CheckedListBoxItem).CheckState = If(ticks(i), CheckState.Checked, CheckState.Unchecked)
        Next
        ' OK moves the ticks into the address field.
        Find(Of Button)(uc, "sbMailAuswahlOK").PerformClick()
    End Sub

    <Fact>
    Public Sub AddressesPickedInThePopupAreTheMailSent()
        ' Server and port are passed as strings; SmtpFrom becomes the sender of the mail.
        Dim cfg As New CalbeTra.C_MailConfigaration("smtp.example.de", "25") With {.SmtpUserName = "user@example.de", .SmtpFrom = "office@example.de"}
        ' Two To addresses separated by a semicolon, plus one Cc address.
        Dim client As New CalbeTra.C_MailClient(cfg, New CalbeTra.C_MailData("anna@example.de;bert@example.de") With {
            .MailCC = "carl@example.de", .MailSubject = "Angebot", .MailBody = "Guten Tag"})
        Dim sent As CalbeTra.C_MailData = Nothing
        ' The handler captures the data handed to it and sets allow to False.
        AddHandler client.OnBeforeEmailSending, Sub(data As CalbeTra.C_MailData, ByRef allow As Boolean)
                                                    sent = data
                                                    allow = False
                                                End Sub
        Using form As New Form, uc As New ValvaLia.ucEmail
            form.Controls.Add(uc)
            form.Show()
            ' Loads the client's mail into the editor.
            uc.run(client)
            Dim teCC = Find(Of ValvaLia.TEPopUp.TextEditPopUp)(uc, "teCC")
            ' Cc is cleared before picking, so the Cc address comes back only through the popup.
            teCC.Text = ""
            Pick(uc, "lcTo", {True, False})   ' bert is taken out of To
            Pick(uc, "lcCc", {True})          ' carl, offered from the start, is added back to Cc
            Assert.Equal({"anna@example.de"}, Find(Of ValvaLia.TEPopUp.TextEditPopUp)(uc, "teTo").Items)
            Find(Of Button)(uc, "sbSend").PerformClick()
        End Using
        Assert.NotNull(sent)
        ' The editor writes into the client's own EmailData object rather than into a separate
        ' one.
        Assert.Same(sent, client.EmailData)
        Assert.Equal("anna@example.de", sent.MailTo)
        Assert.Equal("carl@example.de", sent.MailCC)
        ' The sender comes from the configuration's SmtpFrom.
        Assert.Equal("office@example.de", sent.MailFrom)
        Assert.Equal("Angebot", sent.MailSubject)
        Assert.Equal("Guten Tag", sent.MailBody)
    End Sub

    <Fact>
    Public Sub UntickingAnAddress_KeepsAnAddressThatEndsWithIt()
        Dim cfg As New CalbeTra.C_MailConfigaration("smtp.example.de", "25") With {.SmtpUserName = "user@example.de", .SmtpFrom = "office@example.de"}
        ' The second address ends with the text of the third.
        Dim client As New CalbeTra.C_MailClient(cfg, New CalbeTra.C_MailData("anna@example.de;hubert@example.de;bert@example.de"))
        Using form As New Form, uc As New ValvaLia.ucEmail
            form.Controls.Add(uc)
            form.Show()
            uc.run(client)
            Pick(uc, "lcTo", {True, True, False})   ' bert is taken out of To, hubert stays
            ' Unticking the third address removes only that one; the second, which ends with its
            ' text, is kept.
            Assert.Equal({"anna@example.de", "hubert@example.de"}, Find(Of ValvaLia.TEPopUp.TextEditPopUp)(uc, "teTo").Items)
        End Using
    End Sub
End Class
