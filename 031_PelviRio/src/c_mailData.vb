' Holds one outgoing message: addresses, subject, plain body, an optional HTML body as an
' AlternateView, attachment paths, an optional eml file path, and ID and Tag values for the
' caller. Attachments are added through AddAttachemnt, which keeps only files that exist;
' ValidData then checks addresses with CheckEmailAddres and re-checks the files, collecting
' messages in C_ValidData. CopyValues builds a separate copy, rebuilding the HTML view instead of
' sharing it.
Imports System.Net.Mail
Imports System.Text

Public Class C_MailData
  Inherits C_ValidData
  Dim _id As String
  Dim _tag As String

  Dim _Subject As String
  Dim _To As String
  Dim _From As String
  Dim _Bcc As String
  Dim _Cc As String
  Dim _Body As String
  Dim _BodyHTML As String
  Dim _MailEmlFilePath As String 'optional
  Dim _Attachments As New List(Of String)
  ''' <summary>
  ''' Nothing means the message has no HTML view; IsBodyView reports this.
  ''' </summary>
  Dim _BodyView As AlternateView = Nothing

  Public Sub New(pAdrMailTo As String)

    _To = pAdrMailTo

  End Sub

  Public Delegate Function BeforeSendvalidation(data As C_MailData) As Boolean
  Public Property MailSubject As String
    Get
      Return _Subject
    End Get
    Set(ByVal value As String)
      _Subject = value
    End Set
  End Property

  Public Property MailCC As String
    Get
      Return _Cc
    End Get
    Set(ByVal value As String)
      _Cc = value
    End Set
  End Property
  Public Property MailTo As String
    Get
      Return _To
    End Get
    Set(ByVal value As String)
      _To = value
    End Set
  End Property

  Public Property MailBCC As String
    Get
      Return _Bcc
    End Get
    Set(ByVal value As String)
      _Bcc = value
    End Set
  End Property
  Public Property MailFrom As String
    Get
      Return _From
    End Get
    Set(ByVal value As String)
      _From = value
    End Set
  End Property
  Public Property MailBodyView As AlternateView
    Get
      Return _BodyView
    End Get
    Set(ByVal value As AlternateView)
      _BodyView = value
    End Set
  End Property

  Public Property ID As String
    Get
      Return _id
    End Get
    Set(ByVal value As String)
      _id = value
    End Set
  End Property
  Public Property Tag As String
    Get
      Return _tag
    End Get
    Set(ByVal value As String)
      _tag = value
    End Set
  End Property


  ''' <summary>
  ''' Replaces any earlier view. The HTML is not kept as text here, so CopyValues can only rebuild
  ''' it from what SetBodyHTML stored, or else from MailBody.
  ''' </summary>
  Public Sub ConvertBodyToView(pContentHTML As String)
    _BodyView = AlternateView.CreateAlternateViewFromString(pContentHTML, Encoding.UTF8, "text/html")
  End Sub
  Public Property MailBody As String
    Get
      Return _Body
    End Get
    Set(value As String)
      _Body = value
    End Set
  End Property

  Public Property MailAttachment As List(Of String)
    Get
      Return _Attachments
    End Get
    Set(value As List(Of String))
      _Attachments = value
    End Set
  End Property

  Public Property MailEmlFilePath As String
    Get
      Return _MailEmlFilePath
    End Get
    Set(value As String)
      _MailEmlFilePath = value
    End Set
  End Property

  ''' <summary>
  ''' Splits on semicolons and adds each path that exists right now; missing paths are dropped
  ''' silently and duplicates are kept, e.g. "a.pdf;gone.txt" adds only a.pdf when gone.txt does not
  ''' exist.
  ''' </summary>
  Public Sub AddAttachemnt(pFilePath As String)
    If pFilePath <> "" Then
      Dim lstFiles() As String = Split(pFilePath, ";")
      For i = 0 To lstFiles.Count - 1
        If System.IO.File.Exists(lstFiles(i)) = True Then _Attachments.Add(lstFiles(i))
      Next
    End If

  End Sub
  Public ReadOnly Property IsBodyView As Boolean
    Get
      Return _BodyView IsNot Nothing
    End Get
  End Property

  Public Function CopyValues() As C_MailData
    Dim data As New C_MailData(MailTo)
    data.MailSubject = MailSubject
    data.MailFrom = MailFrom
    data.MailBCC = MailBCC
    data.MailCC = MailCC
    data.MailBody = MailBody
    data.ID = ID
    data.Tag = Tag
    ' A fresh view is built for the copy instead of sharing the AlternateView object.
    If IsBodyView = True Then

      If _BodyHTML <> "" Then
        data.SetBodyHTML(_BodyHTML)
        data.ConvertBodyToView(_BodyHTML)
      Else
        ' Without stored HTML, the plain MailBody becomes the HTML content of the copy's view.
        data.ConvertBodyToView(MailBody)
      End If
    End If
    ' Going through AddAttachemnt means files removed since they were added are left out of the
    ' copy.
    For i = 0 To MailAttachment.Count - 1
      data.AddAttachemnt(MailAttachment(i))
    Next
    data.MailEmlFilePath = MailEmlFilePath
    Return data
  End Function
  ''' <summary>
  ''' Only stores the text; ConvertBodyToView must still be called to build the view the message
  ''' uses.
  ''' </summary>
  Public Sub SetBodyHTML(strXMLValue As String)
    _BodyHTML = strXMLValue
  End Sub

  ''' <summary>
  ''' MailTo is required; CC, BCC and From are checked only when set, since Nothing or "" skips
  ''' them.
  ''' </summary>
  Public Overrides Function ValidData() As Boolean
    If MailTo = "" Then
      MyBase.AddErrorMsg("E-Mail-Empfänger ist nicht vorhanden.")
    Else
      Dim pMsg As String = ""
      If Not CheckEmailAddres(MailTo, pMsg) Then MyBase.AddErrorMsg("E-Mail-Empfänger ist ungültig. [" & pMsg & "]")
    End If

    If MailBCC <> "" Then
      Dim pMsg As String = ""
      If Not CheckEmailAddres(MailBCC, pMsg) Then MyBase.AddErrorMsg("MailAddressBcc ist ungültig. [" & pMsg & "]")
    End If

    If MailCC <> "" Then
      Dim pMsg As String = ""
      If Not CheckEmailAddres(MailCC, pMsg) Then MyBase.AddErrorMsg("MailAddressCc ist ungültig. [" & pMsg & "]")
    End If

    If MailFrom <> "" Then
      Dim pMsg As String = ""
      If Not CheckEmailAddres(MailFrom, pMsg) Then MyBase.AddErrorMsg("MailAddressFrom ist ungültig. [" & pMsg & "]")
    End If
    ' Files are checked again because one can be deleted after AddAttachemnt accepted it, or the
    ' list can be replaced through MailAttachment.
    For i = 0 To MailAttachment.Count - 1
      If Not System.IO.File.Exists(MailAttachment(i)) Then
        MyBase.AddErrorMsg("Anhangdatei wurde nicht gefunden. [" & MailAttachment(i) & "]")
      End If
    Next
    Return MyBase.IsValid
  End Function
End Class
