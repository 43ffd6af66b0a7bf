' Carries one outgoing mail: recipients, sender, subject, a plain body and an optional HTML
' AlternateView, plus attachment file paths. The address properties hold semicolon-separated
' lists, which ValidData checks with C_MailChecking. Attachments are checked on disk both when
' they are added and when the mail is validated. CopyValues builds a new instance and rebuilds the
' HTML view instead of sharing the AlternateView object.
Imports System.Net.Mail

Partial Public Class C_MailData
    Inherits C_ValidData
    ''' <summary>
    ''' The only constructor, so every instance starts with a recipient list; an empty string is
    ''' accepted here and reported later by ValidData.
    ''' </summary>
    Public Sub New(pAdrMailTo As String)
        Me.MailTo = pAdrMailTo
    End Sub

    Private _id As String
    Private _tag As String
    Private _Subject As String
    Private _To As String
    Private _From As String
    Private _Bcc As String
    Private _Cc As String
    Private _Body As String
    ''' <summary>
    ''' HTML source kept by SetBodyHTML; CopyValues uses it in preference to MailBody when it
    ''' rebuilds the view.
    ''' </summary>
    Private _BodyHTML As String
    Private _IsUrgent As Boolean
    Private _MailEmlFilePath As String
    ''' <summary>
    ''' Starts empty so that AddAttachemnt can append without a null check.
    ''' </summary>
    Private _Attachments As New List(Of String)
    ''' <summary>
    ''' Nothing means there is no HTML view; IsBodyView reports whether one was created.
    ''' </summary>
    Private _BodyView As AlternateView = Nothing

    Property MailSubject As String
        Get
            Return _Subject
        End Get
        Set(value As String)
            _Subject = value
        End Set
    End Property

    Public Property MailCC As String
        Get
            Dim strReturn As String = _Cc
            Return strReturn
        End Get
        Set(pvalue As String)
            _Cc = pvalue
        End Set
    End Property
    Public Property MailTo As String
        Get
            Dim strReturn As String = _To
            Return strReturn
        End Get
        Set(pvalue As String)
            _To = pvalue
        End Set
    End Property

    Public Property MailBCC As String
        Get
            Dim strReturn As String = _Bcc
            Return strReturn
        End Get
        Set(pvalue As String)
            _Bcc = pvalue
        End Set
    End Property
    Public Property MailFrom As String
        Get
            Dim strReturn As String = _From
            Return strReturn
        End Get
        Set(pvalue As String)
            _From = pvalue
        End Set
    End Property
    Public Property MailBodyView As AlternateView
        Get
            Return _BodyView
        End Get
        Set(pValue As AlternateView)
            _BodyView = pValue
        End Set
    End Property
    Public Property IsUrgent As Boolean
        Get
            Return _IsUrgent
        End Get
        Set(pValue As Boolean)
            _IsUrgent = pValue
        End Set
    End Property

    Public Property ID As String   'ID to identify mail worker in mailing thread
        Get
            Return _id
        End Get
        Set(pValue As String)
            _id = pValue
        End Set
    End Property
    Public Property Tag As String 'Text to identify mail sender
        Get
            Return _tag
        End Get
        Set(pValue As String)
            _tag = pValue
        End Set
    End Property

    ''' <summary>
    ''' Replaces any existing view with a UTF-8 text/html view built from the string; MailBody and
    ''' the stored HTML source are left unchanged.
    ''' </summary>
    Public Sub ConvertBodyToView(pContentHTML As String)
        _BodyView = AlternateView.CreateAlternateViewFromString(pContentHTML, System.Text.Encoding.UTF8, Net.Mime.MediaTypeNames.Text.Html)
    End Sub
    Public Property MailBody As String
        Get
            Return _Body
        End Get
        Set(pvalue As String)
            _Body = pvalue
        End Set
    End Property
    Public Property MailAttachment As List(Of String)
        Get
            Return _Attachments
        End Get
        Set(pvalue As List(Of String))
            _Attachments = pvalue
        End Set
    End Property
    Property MailEmlFilePath As String
        Get
            Return _MailEmlFilePath
        End Get
        Set(pValue As String)
            _MailEmlFilePath = pValue
        End Set
    End Property
    ''' <summary>
    ''' Splits on semicolons and keeps only paths that exist at this moment; missing ones are
    ''' dropped without an error, e.g. "a.pdf;gone.pdf" adds just a.pdf when only that file exists.
    ''' An empty argument does nothing.
    ''' </summary>
    Public Sub AddAttachemnt(pFilePath As String)
        If pFilePath <> "" Then
            Dim aryFiles() As String = Split(pFilePath, ";")
            For i As Integer = 0 To aryFiles.Length - 1
                If IO.File.Exists(aryFiles(i)) Then _Attachments.Add(aryFiles(i))
            Next
        End If
    End Sub
    Public ReadOnly Property IsBodyView As Boolean
        Get
            Return _BodyView IsNot Nothing
        End Get
    End Property
    ''' <summary>
    ''' Builds the copy through the constructor and the public setters; attachments go through
    ''' AddAttachemnt, so files deleted since they were added are not carried over.
    ''' </summary>
    Public Function CopyValues() As C_MailData
        Dim NewItem As New C_MailData(Me.MailTo)
        NewItem.MailSubject = Me.MailSubject
        NewItem.MailFrom = Me.MailFrom
        NewItem.MailBCC = Me.MailBCC
        NewItem.MailCC = Me.MailCC
        NewItem.MailBody = Me.MailBody
        NewItem.ID = Me.ID
        NewItem.Tag = Me.Tag
        If Me.IsBodyView Then
            ' The copy's view is rebuilt from the stored HTML source if one was set, otherwise
            ' from MailBody. The content of the original view object is not read, so a view made
            ' by ConvertBodyToView alone is recreated from MailBody.
            If _BodyHTML <> "" Then
                NewItem.SetBodyHTML(_BodyHTML)
                NewItem.ConvertBodyToView(_BodyHTML)
            Else
                NewItem.ConvertBodyToView(Me.MailBody)
            End If
        End If
        For ii As Integer = 0 To Me.MailAttachment.Count - 1
            NewItem.AddAttachemnt(Me.MailAttachment(ii))
        Next
        NewItem.MailEmlFilePath = MailEmlFilePath
        Return NewItem
    End Function

    Public Sub SetBodyHTML(strXMLValue As String)
        _BodyHTML = strXMLValue
    End Sub
    Delegate Function BeforeSendvalidation(data As C_MailData) As Boolean

    Public Overrides Function ValidData() As Boolean
        If Me.MailTo = "" Then
            AddErrorMsg("E-Mail-Empfänger ist nicht vorhanden.")
        Else
            Dim strInvMails As String = ""
            If Not C_MailChecking.CheckEmailAddres(Me.MailTo, strInvMails) Then AddErrorMsg("E-Mail-Empfänger ist ungültig. [" & strInvMails & "]")
        End If
        If Me.MailBCC <> "" Then
            Dim strInvMails As String = ""
            If Not C_MailChecking.CheckEmailAddres(Me.MailBCC, strInvMails) Then AddErrorMsg("MailAddressBcc ist ungültig. [" & strInvMails & "]")
        End If
        If Me.MailCC <> "" Then
            Dim strInvMails As String = ""
            If Not C_MailChecking.CheckEmailAddres(Me.MailCC, strInvMails) Then AddErrorMsg("MailAddressCc ist ungültig. [" & strInvMails & "]")
        End If
        If Me.MailFrom <> "" Then
            Dim strInvMails As String = ""
            If Not C_MailChecking.CheckEmailAddres(Me.MailFrom, strInvMails) Then AddErrorMsg("MailAddressFrom ist ungültig. [" & strInvMails & "]")
        End If
        ' Attachments are checked again because a file accepted by AddAttachemnt may have been
        ' removed since, or the list may have been replaced through MailAttachment.
        For ii As Integer = 0 To Me.MailAttachment.Count - 1
            If IO.File.Exists(Me.MailAttachment(ii)) = False Then AddErrorMsg("Anhangdatei wurde nicht gefunden. [" & Me.MailAttachment(ii) & "]")
        Next

        Return Me.IsValid
    End Function

End Class
