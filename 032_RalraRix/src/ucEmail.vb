' Edits and sends one email held by a C_MailClient. run fills the sender, recipient, subject, body
' and attachment fields from the client's EmailData, builds an address table shared by the To, CC
' and BCC boxes, and wires each box's label click and a lone Ctrl press to a checklist popup of
' addresses. The popup offers the addresses each box held when run was called, and its OK button
' rewrites that box. On send, a new C_MailData is built from the fields and the attachment grid,
' and the rich text is exported as an HTML view whose images travel as cid-linked resources. The
' client then validates and sends it, so run must come first because the other members use
' cl_mailClient.
Imports DevExpress.XtraRichEdit
Imports DevExpress.Office.Utils
Imports System.Net.Mail
Imports System.Text
Imports System.IO
Imports DevExpress.XtraRichEdit.Export
Imports DevExpress.Office.Services
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Imports MidetorCommGl
Public Class ucEmail
    ''' <summary>
    ''' Shared data source of the three recipient boxes. run adds the ID and MAIL columns only when
    ''' the table has none, and fills it only when it has no rows, so a filled table set through
    ''' dtMailAddres before run is used as it is.
    ''' </summary>
    Dim dtMails As New DataTable
    Property dtMailAddres As DataTable
        Get
            Return dtMails
        End Get
        Set(ByVal value As DataTable)
            dtMails = value
        End Set
    End Property
    ''' <summary>
    ''' cl_mailClient is stored first because RefreshAttachemnet reads its attachment list. The grid
    ''' stays editable while its second column cannot be edited.
    ''' </summary>
    Sub run(pCl_MailClient As C_MailClient)
        cl_mailClient = pCl_MailClient
        gvAttachment.OptionsBehavior.Editable = True
        gvAttachment.Columns(1).OptionsColumn.AllowEdit = False
        RefreshAttachemnet()
        ' The tab order runs To, CC, BCC, subject, body, and the send button comes last at 9000.
        ' The attachment grid is left out of the tab order.
        lcTo.TabIndex = 1
        lcCc.TabIndex = 2
        lcBcc.TabIndex = 3
        lcSubject.TabIndex = 4
        recEmail.TabIndex = 5
        gcAttachment.TabStop = False
        sbSend.TabIndex = 9000

        lcTo.Focus()
        lcTo.Select()

        If dtMails.Columns.Count = 0 Then
            dtMails.Columns.Add("ID")
            dtMails.Columns.Add("MAIL")
        End If
        ' The SMTP sender is only a default; a non-empty MailFrom from the email data replaces it
        ' below.
        teFrom.Text = cl_mailClient.SmtpSettings.SmtpFrom

        With cl_mailClient.EmailData
            teSubject.Text = .MailSubject
            ' The body is set as plain text first. When IsBodyView is set, it is reloaded from its
            ' UTF-8 bytes as HTML, and if that load throws, the exception is swallowed and the
            ' plain text stays.
            recEmail.Text = .MailBody

            If (.IsBodyView) Then
                Try
                    Dim utf8 = New System.Text.UTF8Encoding()
                    Dim content = utf8.GetBytes(.MailBody)

                    Dim msContent = New MemoryStream(content)
                    recEmail.Document.LoadDocument(msContent, DocumentFormat.Html)
                Catch s As Exception

                End Try
            End If
            teBcc.Text = .MailBCC
            teCC.Text = .MailCC
            teTo.Text = .MailTo
            If .MailFrom <> "" Then
                teFrom.Text = .MailFrom
            End If

        End With
        ' This runs after the address boxes are filled, because FillMailListDatasource reads their
        ' text.
        If dtMails.Rows.Count = 0 Then
            FillMailListDatasource()
        End If
        ' Also runs after the boxes are filled, because the label tags capture their current text.
        InitMailListPopup()

        teTo.DataSource = dtMails
        teTo.DisplayMember = "MAIL"
        teCC.DataSource = dtMails
        teCC.DisplayMember = "MAIL"
        teBcc.DataSource = dtMails
        teBcc.DisplayMember = "MAIL"

    End Sub

    ''' <summary>
    ''' Turns the editor content into an HTML view for a MailMessage. As IUriProvider, it is asked
    ''' for a URI for each image during GetHtmlText, and it collects those images so they can be
    ''' linked to the view. imageId is not reset between exports.
    ''' </summary>
    Public Class RichEditMailMessageExporter
        Implements IUriProvider

        Dim attachments As List(Of AttachementInfo)
        Dim imageId As Integer
        Dim control As RichEditControl
        Dim message As Net.Mail.MailMessage

        Public Sub New(ByVal control As RichEditControl)
            DevExpress.Utils.Guard.ArgumentNotNull(control, "control")
            Me.control = control
        End Sub
        Public Sub New(ByVal control As RichEditControl, ByVal message As Net.Mail.MailMessage)
            DevExpress.Utils.Guard.ArgumentNotNull(control, "control")
            DevExpress.Utils.Guard.ArgumentNotNull(message, "message")
            Me.control = control
            Me.message = message
        End Sub

        ''' <summary>
        ''' Returns the view without touching a message. Export instead adds it to the message given
        ''' to the second constructor and marks that message as HTML.
        ''' </summary>
        Public Function ExportView() As Net.Mail.AlternateView
            attachments = New List(Of AttachementInfo)()
            Dim alternateView As Net.Mail.AlternateView = CreateHtmlView()
            Return alternateView

        End Function

        Public Overridable Sub [Export]()
            attachments = New List(Of AttachementInfo)()
            Dim htmlView As Net.Mail.AlternateView = CreateHtmlView()
            message.AlternateViews.Add(htmlView)
            message.IsBodyHtml = True
        End Sub

        ''' <summary>
        ''' The handler is attached only around GetHtmlText, so UTF-8 encoding is forced for this
        ''' export alone. The attachment list is filled by CreateImageUri during that call, so the
        ''' loop has to come after it.
        ''' </summary>
        Protected Friend Overridable Function CreateHtmlView() As Net.Mail.AlternateView
            AddHandler control.BeforeExport, AddressOf OnBeforeExport
            Dim htmlText As String = control.Document.GetHtmlText(control.Document.Range, Me)

            Dim html = Net.Mail.AlternateView.CreateAlternateViewFromString(htmlText, System.Text.Encoding.UTF8, "text/html")
            RemoveHandler control.BeforeExport, AddressOf OnBeforeExport


            ' Each collected image becomes a LinkedResource whose ContentId matches the cid: URI
            ' written into the HTML.
            For i As Integer = 0 To attachments.Count - 1
                Dim attachement As AttachementInfo = attachments(i)
                Dim resource = New Net.Mail.LinkedResource(attachement.Stream, attachement.MimeType)
                resource.ContentId = attachement.ContentId
                html.LinkedResources.Add(resource)
            Next

            Return html
        End Function

        Private Sub OnBeforeExport(ByVal sender As Object, ByVal e As BeforeExportEventArgs)
            Dim htmlDocumentExporterOptions As HtmlDocumentExporterOptions = TryCast(e.Options, HtmlDocumentExporterOptions)
            If htmlDocumentExporterOptions IsNot Nothing Then
                htmlDocumentExporterOptions.Encoding = System.Text.Encoding.UTF8
            End If
        End Sub

        ''' <summary>
        ''' Style sheets get no URI, so no CSS resource is linked to the view.
        ''' </summary>
        Public Function CreateCssUri(ByVal pRootUri As String, ByVal pStyleText As String, ByVal pRelativeUri As String) As String Implements IUriProvider.CreateCssUri
            Return String.Empty
        End Function

        ''' <summary>
        ''' Example: the first image gets contentId "image0", and the HTML refers to it as
        ''' "cid:image0". The next one gets "image1".
        ''' </summary>
        Public Function CreateImageUri(ByVal pRootUri As String, ByVal pImage As OfficeImage, ByVal pRelativeUri As String) As String Implements IUriProvider.CreateImageUri
            Dim contentId As String = String.Format("image{0}", imageId)
            imageId += 1


            Dim imageFormat As OfficeImageFormat = GetActualImageFormat(pImage.RawFormat)

            Dim imageStream As IO.Stream = New MemoryStream(pImage.GetImageBytes(imageFormat))

            Dim mimeType As String = OfficeImage.GetContentType(imageFormat)

            Dim attachment As New AttachementInfo(imageStream, mimeType, contentId)
            attachments.Add(attachment)

            Return "cid:" & contentId
        End Function

        ''' <summary>
        ''' Exif and MemoryBmp images are exported as PNG. The bytes and the MIME type both come
        ''' from the mapped format, so the two always agree.
        ''' </summary>
        Private Function GetActualImageFormat(ByVal pOfficeImageFormat As OfficeImageFormat) As OfficeImageFormat
            If pOfficeImageFormat = OfficeImageFormat.Exif OrElse pOfficeImageFormat = OfficeImageFormat.MemoryBmp Then
                Return OfficeImageFormat.Png
            End If

            Return pOfficeImageFormat
        End Function
    End Class

    ''' <summary>
    ''' Holds one image stream with the MIME type and content id it is linked under. None of the
    ''' three can change after construction.
    ''' </summary>
    Public Class AttachementInfo

        Private ReadOnly stream_Renamed As IO.Stream

        Private ReadOnly mimeType_Renamed As String

        Private ReadOnly contentId_Renamed As String

        Public Sub New(ByVal pStream As IO.Stream, ByVal pMimeType As String, ByVal pContentId As String)
            stream_Renamed = pStream
            mimeType_Renamed = pMimeType
            contentId_Renamed = pContentId
        End Sub

        Public ReadOnly Property Stream() As IO.Stream
            Get
                Return stream_Renamed
            End Get
        End Property

        Public ReadOnly Property MimeType() As String
            Get
                Return mimeType_Renamed
            End Get
        End Property

        Public ReadOnly Property ContentId() As String
            Get
                Return contentId_Renamed
            End Get
        End Property
    End Class


    ''' <summary>
    ''' One flag shared by all three boxes. KeyDown sets it when a key other than Ctrl is pressed
    ''' with Ctrl held, and sets it back to False when Ctrl itself goes down. So releasing Ctrl
    ''' opens the popup only if Ctrl was pressed alone: Ctrl+C does not open it.
    ''' </summary>
    Dim bolpressCtrl As Boolean

    Private cl_mailClient As C_MailClient
    Private Sub FillMailListDatasource()
        ' The joined text can contain empty entries, for example from the ";;", and empty results
        ' are skipped below. ID is the position in the split list, so gaps are possible: a split
        ' of "a", "", "b" gives IDs 1 and 3.
        Dim teString As String = teTo.Text + ";" + teBcc.Text + ";;" + teCC.Text + ";" + teFrom.Text


        Dim aa = ""

        Dim schecked = MidetorCommGl.C_MailChecking.ValidEmailAddress(teString, aa)
        Dim itms() As String
        itms = Split(schecked, ";")
        For i = 0 To itms.Count - 1
            If itms(i) <> "" Then
                Dim nr As DataRow = dtMails.NewRow
                nr("ID") = i + 1
                nr("MAIL") = itms(i)
                dtMails.Rows.Add(nr)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Each label's Tag keeps the text its box had at this moment, and that text is the address set
    ''' the popup offers. A label is underlined and gets its handlers only when that text is
    ''' non-empty.
    ''' </summary>
    Private Sub InitMailListPopup()

        lcTo.Tag = teTo.Text
        lcCc.Tag = teCC.Text
        lcBcc.Tag = teBcc.Text

        Dim flist As New ArrayList
        flist.Add(New Object() {lcTo, teTo})
        flist.Add(New Object() {lcCc, teCC})
        flist.Add(New Object() {lcBcc, teBcc})
        For i = 0 To flist.Count - 1


            Dim lbl As LabelControl = CType(flist(i)(0), LabelControl)
            Dim teControl As TEPopUp.TextEditPopUp = CType(flist(i)(1), TEPopUp.TextEditPopUp)

            lbl.Font = New System.Drawing.Font(lbl.Font.FontFamily, lbl.Font.Size, If(lbl.Tag = "", System.Drawing.FontStyle.Regular, System.Drawing.FontStyle.Underline))
            If lbl.Tag.ToString <> "" Then

                AddHandler lbl.Click, Sub() ShowEmailPopup(lbl, teControl)
                AddHandler teControl.KeyDown, Sub(s, e)
                                                  bolpressCtrl = Not e.KeyCode = Keys.ControlKey AndAlso e.Modifiers = Keys.Control
                                              End Sub
                AddHandler teControl.KeyUp, Sub(s, e)
                                                If e.KeyCode = Keys.ControlKey AndAlso Not bolpressCtrl Then
                                                    ShowEmailPopup(lbl, teControl)
                                                End If
                                            End Sub
            End If

        Next
    End Sub


    ''' <summary>
    ''' Offers the addresses from the label's stored text, each checked when the box currently
    ''' contains it. The method exits without showing anything when the stored text yields no
    ''' address. The OK button's Tag remembers which box to rewrite.
    ''' </summary>
    Private Sub ShowEmailPopup(pLblControl As LabelControl, pTbControl As TEPopUp.TextEditPopUp)
        pccMail.HidePopup()
        Dim teString As String = pLblControl.Tag
        Dim teStringEmpty As String = ""


        Dim schecked = MidetorCommGl.C_MailChecking.ValidEmailAddress(teString, teStringEmpty)
        Dim tbString As String = pTbControl.Text

        teStringEmpty = ""
        Dim tbchecked = MidetorCommGl.C_MailChecking.ValidEmailAddress(tbString, teStringEmpty)

        If schecked = "" Then Exit Sub
        Dim itms As List(Of String)
        Dim tbitms As List(Of String)

        itms = Split(schecked, ";").ToList
        tbitms = Split(tbchecked, ";").ToList

        checkMailList.Items.Clear()

        For i = 0 To itms.Count - 1
            If itms(i) <> "" Then
                Dim bolchecked As Boolean = tbitms.Contains(itms(i))
                checkMailList.Items.Add(New DevExpress.XtraEditors.Controls.CheckedListBoxItem(itms(i), bolchecked))
            End If


        Next
        sbMailAuswahlOK.Tag = pTbControl


        If checkMailList.Items.Count > 0 Then


            ' The mouse position is the fallback. Normally the popup opens just under the box, at
            ' its screen location plus its height plus 1.
            Dim popUpLocation = MousePosition

            Try
                popUpLocation = pTbControl.Parent.PointToScreen(pTbControl.Location)
                popUpLocation.Y = popUpLocation.Y + pTbControl.Height + 1

            Catch ex As Exception
            End Try
            pccMail.ShowPopup(bmMail, popUpLocation)

        End If


    End Sub

    Private Sub sbMailAuswahlOK_Click(sender As Object, e As EventArgs) Handles sbMailAuswahlOK.Click
        If Not sbMailAuswahlOK.Tag Is Nothing Then
            Dim pTbControl As TEPopUp.TextEditPopUp
            pTbControl = DirectCast(sbMailAuswahlOK.Tag, TEPopUp.TextEditPopUp)
            ' Checked addresses are appended, possibly again, and unchecked ones are removed as
            ' whole entries. Other addresses that contain the unchecked text stay untouched.
            Dim crText As String = pTbControl.Text
            ' Example: the box holds "a;b", and the list has a checked and b unchecked. The text
            ' becomes "a;b;a" and then "a;a", so a checked address can end up listed twice.
            For i = 0 To checkMailList.Items.Count - 1

                If checkMailList.Items(i).CheckState = CheckState.Checked Then
                    crText = crText + ";" + CType(checkMailList.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Value.ToString

                Else
                    Dim sUnchecked As String = CType(checkMailList.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Value.ToString
                    crText = String.Join(";", Split(MidetorCommGl.C_MailChecking.ValidEmailAddress(crText, ""), ";").Where(Function(s) s <> sUnchecked))
                End If
            Next

            ' The joined string can hold empty entries from the appends. ValidEmailAddress
            ' rebuilds it before it is written back.
            pTbControl.Text = MidetorCommGl.C_MailChecking.ValidEmailAddress(crText, "")
            pTbControl.SelectionStart = pTbControl.Text.Length
        End If
        pccMail.HidePopup()
    End Sub

    Private Sub sbMailAuswahlCancel_Click(sender As Object, e As EventArgs) Handles sbMailAuswahlCancel.Click
        pccMail.HidePopup()
    End Sub


    ''' <summary>
    ''' The grid row shows the part after the last backslash as its name. The path is also added to
    ''' EmailData.MailAttachment. sbSend reads only the grid, and the grid's DataSource must already
    ''' be set by RefreshAttachemnet.
    ''' </summary>
    Public Sub AddAttachment()
        ofdAttachment.FileName = ""
        If ofdAttachment.ShowDialog() = DialogResult.OK Then

            If ofdAttachment.FileName <> "" Then
                gcAttachment.Visible = True
                Dim dtAttachment As DataTable
                dtAttachment = gcAttachment.DataSource

                dtAttachment.Rows.Add(ofdAttachment.FileName.Substring(ofdAttachment.FileName.LastIndexOf("\") + 1), ofdAttachment.FileName)

                cl_mailClient.EmailData.MailAttachment.Add(ofdAttachment.FileName)

            End If

        End If


    End Sub


    ''' <summary>
    ''' Rebuilds the grid from the client's attachment list as FILE (the file name) and PATH (the
    ''' full path), and hides the grid when the list is empty.
    ''' </summary>
    Private Sub RefreshAttachemnet()

        Dim dt As New DataTable

        dt.Columns.Add("FILE")
        dt.Columns.Add("PATH")
        For i = 0 To cl_mailClient.EmailData.MailAttachment.Count - 1

            Dim fi As New IO.FileInfo(cl_mailClient.EmailData.MailAttachment(i))

            dt.Rows.Add(fi.Name, cl_mailClient.EmailData.MailAttachment(i))
        Next
        gcAttachment.DataSource = dt

        If dt.Rows.Count = 0 Then gcAttachment.Visible = False
    End Sub

    ''' <summary>
    ''' Replaces the client's EmailData with a new C_MailData built from the fields. Addresses are
    ''' normalized through ValidEmailAddress, and the EML path is carried over from the old data.
    ''' The body goes in three forms: plain text, HTML text, and the exported view.
    ''' </summary>
    Private Sub sbSend_Click(sender As Object, e As EventArgs) Handles sbSend.Click

        Dim ePGMail As New C_MailData(teTo.Text)
        ePGMail.MailSubject = teSubject.Text

        ePGMail.MailFrom = MidetorCommGl.C_MailChecking.ValidEmailAddress(teFrom.Text, "")
        ePGMail.MailBCC = MidetorCommGl.C_MailChecking.ValidEmailAddress(teBcc.Text, "")
        ePGMail.MailCC = MidetorCommGl.C_MailChecking.ValidEmailAddress(teCC.Text, "")
        ePGMail.MailTo = MidetorCommGl.C_MailChecking.ValidEmailAddress(teTo.Text, "")

        ePGMail.MailBody = recEmail.Text


        ePGMail.SetBodyHTML(recEmail.HtmlText)

        ePGMail.MailEmlFilePath = cl_mailClient.EmailData.MailEmlFilePath
        Dim al As New List(Of String)
        ' Attachments come from the grid rows, so rows removed with riDelete are not sent even
        ' though they stay in the old data's list.
        For i = 0 To gvAttachment.DataRowCount - 1
            al.Add(gvAttachment.GetDataRow(i)("PATH").ToString)
        Next

        ePGMail.MailAttachment = al

        Dim exporter As New RichEditMailMessageExporter(recEmail)
        ePGMail.MailBodyView = exporter.ExportView()
        ' ValidData and SendEmail run after the new data is assigned, and either failure goes to
        ' the client's ShowError.
        cl_mailClient.EmailData = ePGMail
        If cl_mailClient.ValidData Then

            If Not cl_mailClient.SendEmail Then
                cl_mailClient.ShowError()
            End If
        Else
            cl_mailClient.ShowError()
        End If


    End Sub

    Public Sub SetFocusTO()

        teTo.Focus()
    End Sub

    ''' <summary>
    ''' Opens an existing attachment file through the shell. Any exception is shown in a message
    ''' box.
    ''' </summary>
    Private Sub gvAttachment_DoubleClick(sender As Object, e As EventArgs) Handles gvAttachment.DoubleClick


        If gvAttachment.FocusedRowHandle >= 0 Then
            Try
                Dim sPath As String = gvAttachment.GetDataRow(gvAttachment.FocusedRowHandle)("PATH").ToString
                If sPath <> "" AndAlso File.Exists(sPath) Then
                    System.Diagnostics.Process.Start(sPath)

                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Removes only the grid row; the client's attachment list is not changed. The grid is hidden
    ''' once no rows remain.
    ''' </summary>
    Private Sub riDelete_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles riDelete.ButtonPressed
        If gvAttachment.FocusedRowHandle < 0 Then Exit Sub
        gvAttachment.DeleteRow(gvAttachment.FocusedRowHandle)
        If gvAttachment.DataRowCount = 0 Then gcAttachment.Visible = False
    End Sub

    ''' <summary>
    ''' Tab on the last control in the tab order moves focus to the body editor.
    ''' </summary>
    Private Sub sbSend_KeyUp(sender As Object, e As KeyEventArgs) Handles sbSend.KeyUp
        If e.KeyCode = Keys.Tab Then
            recEmail.Select()
        End If
    End Sub
End Class
