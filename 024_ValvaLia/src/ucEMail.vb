' Provides a user control for composing and sending an email. run copies the sender, recipients,
' subject, body and attachments from the passed mail client into the editors. It also builds one
' shared address table that is bound to the To, Cc and Bcc boxes, and it wires label clicks and a
' lone Ctrl press to a checklist popup for picking addresses. On send, the editor values are
' gathered into a new mail data object, and the rich-text body is exported as an HTML view whose
' images travel as linked resources referenced by "cid:" ids; the client then validates and sends
' it. run must be called first, since every other member reads the client it stores.
Imports CalbeTra
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Utils
Imports System.Net.Mime
Imports DevExpress.Pdf
Imports System.Drawing.Imaging
Imports DevExpress.Office.Utils
Imports DevExpress.Office.Services
Imports DevExpress.XtraRichEdit.API
Imports DevExpress.XtraRichEdit.Export
Imports DevExpress.XtraRichEdit.Commands
Imports System.Net.Mail
Imports System.ComponentModel.Design
Public Class ucEmail


#Region "Property values"
    ''' <summary>
    ''' One table instance serves as the data source of all three recipient boxes, so a table
    ''' assigned through dtMailAddres before run replaces the list they offer; if it already has
    ''' rows, run does not refill it.
    ''' </summary>
    Private dtMails As New DataTable
    ''' <summary>
    ''' KeyDown sets this to True only when a key other than Ctrl is pressed while Ctrl is held, so
    ''' releasing Ctrl after a shortcut such as Ctrl+C does not open the popup, while pressing and
    ''' releasing Ctrl alone does.
    ''' </summary>
    Private bolpressCtrl As Boolean

    ''' <summary>
    ''' Set by run; it supplies the settings and the initial data, and it receives the new data on
    ''' send.
    ''' </summary>
    Private _mailClient As C_MailClient

    ''' <summary>
    ''' Hidden from designer serialization so the table is not written into the hosting form's
    ''' designer code.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property dtMailAddres As DataTable
        Get
            Return dtMails
        End Get
        Set(ByVal value As DataTable)
            dtMails = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The grid view stays editable so its in-cell editors work, but the column at index 1 is
    ''' locked; attachments are loaded before anything else reads the grid.
    ''' </summary>
    Public Sub run(ByVal mailClient As C_MailClient)
        _mailClient = mailClient
        Me.gvAttachment.OptionsBehavior.Editable = True
        CType(Me.gvAttachment.Columns(1), DevExpress.XtraGrid.Columns.GridColumn).OptionsColumn.AllowEdit = False
        RefreshAttachemnet()

        ' Tab indexes are assigned to the labels and the body; the send button gets 9000 so it
        ' sorts after them.
        Me.lcTo.TabIndex = 1
        Me.lcCc.TabIndex = 2
        Me.lcBcc.TabIndex = 3
        Me.lcSubject.TabIndex = 4
        Me.recEmail.TabIndex = 5
        Me.gcAttachment.TabStop = False
        Me.sbSend.TabIndex = 9000

        Me.lcTo.Focus()
        Me.lcTo.Select()

        ' Columns are added only to a table without any, so a supplied table keeps its own columns
        ' and must then already have MAIL for the binding below.
        If dtMails.Columns.Count = 0 Then
            Me.dtMails.Columns.Add("ID")
            Me.dtMails.Columns.Add("MAIL")
        End If
        ' The SMTP sender is the default, replaced by the mail data's sender only when that is
        ' non-empty.
        Me.teFrom.Text = _mailClient.SmtpSettings.SmtpFrom
        With _mailClient.EmailData
            Me.teSubject.Text = .MailSubject
            ' The body is first set as plain text; when IsBodyView is set it is reloaded as HTML
            ' from its UTF-8 bytes, and a load failure is ignored, leaving whatever the editor
            ' then holds.
            Me.recEmail.Text = .MailBody
            If .IsBodyView Then
                Try
                    Dim tmpByte() As Byte = (New System.Text.UTF8Encoding).GetBytes(.MailBody)
                    Dim myStream As New MemoryStream(tmpByte)
                    Me.recEmail.Document.LoadDocument(myStream, DocumentFormat.Html)
                Catch ex As Exception

                End Try

            End If
            Me.teBcc.Text = .MailBCC
            Me.teCC.Text = .MailCC
            Me.teTo.Text = .MailTo
            If .MailFrom <> "" Then
                Me.teFrom.Text = .MailFrom
            End If

        End With

        ' This must run after the fields above are filled, because the list and the popup snapshot
        ' read their text.
        If dtMails.Rows.Count = 0 Then
            FillMailListDatasource()
        End If
        InitMailListPopup()

        Me.teTo.DataSource = dtMails
        Me.teTo.DisplayMember = "MAIL"
        Me.teCC.DataSource = dtMails
        Me.teCC.DisplayMember = "MAIL"
        Me.teBcc.DataSource = dtMails
        Me.teBcc.DisplayMember = "MAIL"
    End Sub

    ''' <summary>
    ''' Joins To, Bcc, Cc and From into one ";" string, passes it through ValidEmailAddress and adds
    ''' each non-empty piece as a row; ID is the piece's position plus one, so pieces {"a","","b"}
    ''' give IDs 1 and 3.
    ''' </summary>
    Private Sub FillMailListDatasource()
        Dim tmpStr As String = Me.teTo.Text & ";" & Me.teBcc.Text & ";;" & Me.teCC.Text & ";" & Me.teFrom.Text
        Dim tmpArr() As String
        Dim Msg As String = ""
        tmpArr = Split(C_MailChecking.ValidEmailAddress(tmpStr, Msg), ";")
        For i As Integer = 0 To tmpArr.Length - 1
            If tmpArr(i) <> "" Then
                Dim dr As DataRow = dtMails.NewRow
                dr("ID") = i + 1
                dr("MAIL") = tmpArr(i)
                dtMails.Rows.Add(dr)
            End If
        Next
    End Sub

    Private Sub InitMailListPopup()

        ' Each label's Tag keeps the box's initial text, which becomes the fixed choice list of
        ' that box's popup.
        Me.lcTo.Tag = Me.teTo.Text
        Me.lcCc.Tag = Me.teCC.Text
        Me.lcBcc.Tag = Me.teBcc.Text

        Dim arrAddresControls As New ArrayList
        arrAddresControls.Add(New Object() {lcTo, teTo})
        arrAddresControls.Add(New Object() {lcCc, teCC})
        arrAddresControls.Add(New Object() {lcBcc, teBcc})
        Dim i As Integer
        For i = 0 To arrAddresControls.Count - 1
            Dim lblMailControl As DevExpress.XtraEditors.LabelControl = arrAddresControls(i)(0)
            Dim tbMailControl As TEPopUp.TextEditPopUp = arrAddresControls(i)(1)

            ' Underlined labels mark the fields that have choices; only those get handlers below,
            ' so a field that starts empty never opens a popup.
            lblMailControl.Font = New Font(lblMailControl.Font.FontFamily, lblMailControl.Font.Size, If(lblMailControl.Tag = "", System.Drawing.FontStyle.Regular, System.Drawing.FontStyle.Underline))
            If lblMailControl.Tag.ToString <> "" Then
                ' Both controls are declared inside the loop body, so each lambda captures its own
                ' label and box pair.
                AddHandler lblMailControl.Click, Sub() ShowEmailPopup(lblMailControl, tbMailControl)
                AddHandler tbMailControl.KeyDown, Sub(s, e)

                                                      bolpressCtrl = (e.KeyCode <> Keys.ControlKey AndAlso e.Modifiers = Keys.Control)
                                                  End Sub
                AddHandler tbMailControl.KeyUp, Sub(s, e)
                                                    If e.KeyCode = Keys.ControlKey AndAlso Not bolpressCtrl Then
                                                        ShowEmailPopup(lblMailControl, tbMailControl)
                                                    End If
                                                End Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the checklist from the label's stored list and ticks each address that appears
    ''' exactly in the box's current text: Tag "a@x;b@x" with box "b@x" gives a@x unticked and b@x
    ''' ticked. The OK button's Tag records the target box, and the popup opens only when at least
    ''' one item exists.
    ''' </summary>
    Private Sub ShowEmailPopup(ByVal lblContol As DevExpress.XtraEditors.LabelControl, ByVal tbControl As TEPopUp.TextEditPopUp)

        ' Hiding first closes a popup still open from another field before it is rebuilt.
        pccMail.HidePopup()
        'Auswahlliste übernehmen
        Dim tmpTxta As String = lblContol.Tag

        Dim Msg As String = ""
        Dim tmpTxtaValid As String = C_MailChecking.ValidEmailAddress(tmpTxta, Msg)

        Dim tmpTxt As String = tbControl.Text
        Msg = ""
        Dim tmpTxtValid As String = C_MailChecking.ValidEmailAddress(tmpTxt, Msg)


        If tmpTxtaValid <> "" Then
            Dim lstMailsA As Generic.List(Of String) = Split(tmpTxtaValid, ";").ToList
            Dim lstMails As Generic.List(Of String) = Split(tmpTxtValid, ";").ToList
            checkMailList.Items.Clear()
            For i As Integer = 0 To lstMailsA.Count - 1
                If lstMailsA(i) <> "" Then
                    Dim ck As Boolean = lstMails.Contains(lstMailsA(i))
                    checkMailList.Items.Add(New DevExpress.XtraEditors.Controls.CheckedListBoxItem(lstMailsA(i), ck))
                End If
            Next
            sbMailAuswahlOK.Tag = tbControl
            If checkMailList.Items.Count > 0 Then

                ' The mouse position is the fallback when the box's screen position cannot be
                ' computed; otherwise the popup opens one pixel below the box.
                Dim ptAktLoc As Point = System.Windows.Forms.Control.MousePosition
                Try
                    ptAktLoc = tbControl.Parent.PointToScreen(tbControl.Location)
                    ptAktLoc.Y += tbControl.Height + 1
                Catch ex As Exception
                End Try
                pccMail.ShowPopup(bmMail, ptAktLoc)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The result is passed through ValidEmailAddress and the caret moved to the end; for example,
    ''' box "b" with a ticked and b unticked becomes "b;a", then "a" once b is removed.
    ''' </summary>
    Private Sub sbMailAuswahlOK_Click(sender As System.Object, e As System.EventArgs) Handles sbMailAuswahlOK.Click
        If Not sbMailAuswahlOK.Tag Is Nothing Then
            Dim tbControl As TEPopUp.TextEditPopUp = sbMailAuswahlOK.Tag
            Dim tmpList As String = tbControl.Text
            Dim i As Integer
            For i = 0 To checkMailList.Items.Count - 1
                ' A CheckState of 1 means the item is ticked. Ticked addresses are appended, and
                ' unticked ones are removed wherever a ";"-separated entry matches them exactly.
                If checkMailList.Items(i).CheckState = 1 Then
                    tmpList &= ";" & CType(checkMailList.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Value.ToString
                Else
                    Dim tmpMail As String = CType(checkMailList.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Value.ToString
                    tmpList = String.Join(";", Split(tmpList, ";").Where(Function(m) m.Trim <> tmpMail).ToArray)
                End If
            Next
            Dim Msg As String = ""
            tbControl.Text = C_MailChecking.ValidEmailAddress(tmpList, Msg)
            tbControl.SelectionStart = tbControl.Text.Length
        End If
        ' The popup closes even when no target box was recorded.
        pccMail.HidePopup()
    End Sub

    Private Sub sbMailAuswahlCancel_Click(sender As System.Object, e As System.EventArgs) Handles sbMailAuswahlCancel.Click
        pccMail.HidePopup()
    End Sub
    ''' <summary>
    ''' The grid shows the text after the last backslash as the name and keeps the full path, and
    ''' the same path is added to the client's attachment list.
    ''' </summary>
    Public Sub AddAttachment()

        ofdAttachment.FileName = ""
        If ofdAttachment.ShowDialog = Windows.Forms.DialogResult.OK Then

            If ofdAttachment.FileName <> "" Then
                gcAttachment.Visible = True
                CType(gcAttachment.DataSource, DataTable).Rows.Add({ofdAttachment.FileName.Substring(ofdAttachment.FileName.LastIndexOf("\"c) + 1), ofdAttachment.FileName})
                _mailClient.EmailData.MailAttachment.Add(ofdAttachment.FileName)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the FILE/PATH table from the client's attachment list, and hides the grid when
    ''' there is nothing to show.
    ''' </summary>
    Private Sub RefreshAttachemnet()
        Dim dtAttachment As New DataTable
        dtAttachment.Columns.Add("FILE")
        dtAttachment.Columns.Add("PATH")
        For i As Integer = 0 To _mailClient.EmailData.MailAttachment.Count - 1
            Dim fi As New FileInfo(_mailClient.EmailData.MailAttachment(i))
            dtAttachment.Rows.Add({fi.Name, _mailClient.EmailData.MailAttachment(i)})
        Next
        gcAttachment.DataSource = dtAttachment
        If dtAttachment.Rows.Count = 0 Then
            gcAttachment.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Each address field goes through ValidEmailAddress before it is stored; the body is kept both
    ''' as plain text and as HTML, and the EML path is carried over from the previous data.
    ''' </summary>
    Private Sub sbSend_Click(sender As Object, e As EventArgs) Handles sbSend.Click
        Dim mailData As New C_MailData(teTo.Text) With {
            .MailSubject = teSubject.Text}
        With mailData
            Dim Msg As String = ""
            .MailFrom = C_MailChecking.ValidEmailAddress(teFrom.Text, Msg)
            Msg = ""
            .MailBCC = C_MailChecking.ValidEmailAddress(teBcc.Text, Msg)
            Msg = ""
            .MailCC = C_MailChecking.ValidEmailAddress(teCC.Text, Msg)
            Msg = ""
            .MailTo = C_MailChecking.ValidEmailAddress(teTo.Text, Msg)
            .MailBody = recEmail.Text

            .SetBodyHTML(recEmail.HtmlText)
            .MailEmlFilePath = _mailClient.EmailData.MailEmlFilePath

            Dim tmpAttachment As New List(Of String)
            ' Attachments are read from the grid's rows rather than from the client's list, so
            ' rows deleted in the grid are not sent.
            For i As Integer = 0 To gvAttachment.DataRowCount - 1
                tmpAttachment.Add(gvAttachment.GetDataRow(i)("PATH").ToString)
            Next
            .MailAttachment = tmpAttachment
            'Exporter Code einfügen, um mit den images umgehen zu können
            Dim mailexport As New RichEditMailMessageExporter(recEmail)
            .MailBodyView = mailexport.ExportView()

        End With
        ' The new data replaces the client's data before ValidData runs, so validation checks the
        ' edited values; an error is shown if validation fails or SendEmail returns False.
        _mailClient.EmailData = mailData
        If _mailClient.ValidData Then
            If Not _mailClient.SendEmail Then
                _mailClient.ShowError()
            End If
        Else
            _mailClient.ShowError()
        End If

    End Sub

    Public Sub SetFocusTO()
        teTo.Focus()
    End Sub
    ''' <summary>
    ''' Negative handles are not data rows, so only a real row is opened, and only when its file
    ''' exists; it opens with the shell's associated program, and any exception is shown in a
    ''' message box.
    ''' </summary>
    Private Sub gvAttachment_DoubleClick(sender As Object, e As EventArgs) Handles gvAttachment.DoubleClick
        If gvAttachment.FocusedRowHandle >= 0 Then
            Try
                Dim mangelFileName As String = Me.gvAttachment.GetDataRow(Me.gvAttachment.FocusedRowHandle)("PATH").ToString
                If mangelFileName <> "" _
            AndAlso IO.File.Exists(mangelFileName) Then
                    Dim startInfo As New System.Diagnostics.ProcessStartInfo()
                    startInfo.FileName = mangelFileName
                    startInfo.UseShellExecute = True
                    startInfo.Verb = "open"
                    System.Diagnostics.Process.Start(startInfo)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only the grid row is removed; the client's list keeps the path, but send reads the grid, so
    ''' the file is not attached.
    ''' </summary>
    Private Sub riDelete_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles riDelete.ButtonPressed
        If gvAttachment.FocusedRowHandle >= 0 Then
            gvAttachment.DeleteRow(gvAttachment.FocusedRowHandle)
            If gvAttachment.DataRowCount = 0 Then
                gcAttachment.Visible = False
            End If
        End If
    End Sub

    Private Sub sbSend_KeyUp(sender As Object, e As KeyEventArgs) Handles sbSend.KeyUp
        ' Releasing Tab on the send button returns focus to the body, closing the tab cycle.
        If e.KeyCode = Keys.Tab Then

            Me.recEmail.Select()
        End If
    End Sub


    ''' <summary>
    ''' Acts as the URI provider during HTML export: each image is turned into a "cid:" id plus a
    ''' collected stream, and CreateHtmlView attaches the streams as linked resources with matching
    ''' content ids. The attachment list is reset on every export, but imageId is not, so ids keep
    ''' increasing across exports of one instance.
    ''' </summary>
    Public Class RichEditMailMessageExporter
        Implements IUriProvider
        Private ReadOnly control As RichEditControl
        Private ReadOnly message As System.Net.Mail.MailMessage
        Private attachments As List(Of AttachementInfo)
        Private imageId As Integer

        Public Sub New(ByVal control As RichEditControl)
            DevExpress.Utils.Guard.ArgumentNotNull(control, "control")
            Me.control = control
        End Sub
        Public Sub New(ByVal control As RichEditControl, ByVal message As System.Net.Mail.MailMessage)
            DevExpress.Utils.Guard.ArgumentNotNull(control, "control")
            DevExpress.Utils.Guard.ArgumentNotNull(message, "message")
            Me.control = control
            Me.message = message
        End Sub
        ''' <summary>
        ''' Returns the view without touching any message; Export instead adds it to the message
        ''' given to the two-argument constructor and marks that message as HTML.
        ''' </summary>
        Public Function ExportView() As AlternateView
            attachments = New List(Of AttachementInfo)()
            Dim view As AlternateView = CreateHtmlView()

            Return view

        End Function
        Public Overridable Sub [Export]()
            attachments = New List(Of AttachementInfo)()
            Dim view As AlternateView = CreateHtmlView()
            message.AlternateViews.Add(view)
            message.IsBodyHtml = True
        End Sub
        Protected Friend Overridable Function CreateHtmlView() As AlternateView
            ' The handler is attached only around this one GetHtmlText call, so UTF-8 is forced
            ' for this export alone; passing Me makes CreateImageUri run for each image during the
            ' call, filling attachments before the loop below.
            AddHandler control.BeforeExport, AddressOf OnBeforeExport
            Dim view As AlternateView = AlternateView.CreateAlternateViewFromString(control.Document.GetHtmlText(control.Document.Range, Me), Encoding.UTF8, "text/html")
            RemoveHandler control.BeforeExport, AddressOf OnBeforeExport

            'https://docs.devexpress.com/WindowsForms/15680/controls-and-libraries/rich-text-editor/how-to-export-richedit-content-to-pdf-with-images
            For i As Integer = 0 To attachments.Count - 1
                Dim info As AttachementInfo = attachments(i)
                Dim resource As New LinkedResource(info.Stream, info.MimeType)
                resource.ContentId = info.ContentId
                view.LinkedResources.Add(resource)
            Next i
            Return view
        End Function
        Private Sub OnBeforeExport(ByVal sender As Object, ByVal e As BeforeExportEventArgs)
            Dim options As HtmlDocumentExporterOptions = TryCast(e.Options, HtmlDocumentExporterOptions)
            If options IsNot Nothing Then
                options.Encoding = Encoding.UTF8
            End If
        End Sub

#Region "IUriProvider Members"
        ''' <summary>
        ''' Every stylesheet gets an empty URI, so no CSS resource is attached to the message.
        ''' </summary>
        Public Function CreateCssUri(ByVal rootUri As String, ByVal styleText As String, ByVal relativeUri As String) As String Implements DevExpress.Office.Services.IUriProvider.CreateCssUri
            Return String.Empty
        End Function

        ''' <summary>
        ''' Ids run "image0", "image1" and so on; the returned "cid:image0" matches the ContentId
        ''' later given to the linked resource, which lets mail clients show the image inline.
        ''' </summary>
        Public Function CreateImageUri(ByVal rootUri As String, ByVal image As OfficeImage, ByVal relativeUri As String) As String Implements IUriProvider.CreateImageUri
            Dim id As String = String.Format("image{0}", imageId)
            imageId += 1
            Dim actualImageFormat As OfficeImageFormat = GetActualImageFormat(image.RawFormat)
            Dim imageStream As Stream = New MemoryStream(image.GetImageBytes(actualImageFormat))
            Dim contentType As String = OfficeImage.GetContentType(actualImageFormat)
            Dim info As New AttachementInfo(imageStream, contentType, id)
            attachments.Add(info)
            Return "cid:" & id
        End Function
#End Region
        ''' <summary>
        ''' Exif and MemoryBmp images are re-encoded as PNG; every other format is kept as it is.
        ''' </summary>
        Private Shared Function GetActualImageFormat(ByVal _officeImageFormat As OfficeImageFormat) As OfficeImageFormat
            If _officeImageFormat = OfficeImageFormat.Exif OrElse _officeImageFormat = OfficeImageFormat.MemoryBmp Then
                Return OfficeImageFormat.Png
            End If
            Return _officeImageFormat
        End Function
    End Class

    ''' <summary>
    ''' An immutable holder pairing an image stream with its MIME type and content id between export
    ''' and linked-resource creation.
    ''' </summary>
    Public Class AttachementInfo
        Private ReadOnly stream_Renamed As Stream
        Private ReadOnly mimeType_Renamed As String
        Private ReadOnly contentId_Renamed As String

        Public Sub New(ByVal stream As Stream, ByVal mimeType As String, ByVal contentId As String)
            Me.stream_Renamed = stream
            Me.mimeType_Renamed = mimeType
            Me.contentId_Renamed = contentId
        End Sub

        Public ReadOnly Property Stream() As Stream
            Get
                Return Me.stream_Renamed
            End Get
        End Property

        Public ReadOnly Property MimeType() As String
            Get
                Return Me.mimeType_Renamed
            End Get
        End Property

        Public ReadOnly Property ContentId() As String
            Get
                Return Me.contentId_Renamed
            End Get
        End Property


    End Class
End Class
