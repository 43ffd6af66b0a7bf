' Shows a modal rich text editor for one row of DOKUMENTE_OFFICE, loading its stored file bytes
' into the control and writing edited bytes back. Run swaps the control's command factory service
' for a wrapper, so the ribbon's FileSave command raises an event handled by SaveData instead of
' the built-in save. SaveData creates the row first when the id is 0, then serializes the document
' through a temporary file, stores the bytes, and reloads them from the database. The extension in
' the caption chooses the document format for both loading and saving. Run returns True once any
' save has succeeded.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.Services
Imports System.ComponentModel
Imports System.IO
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Partial Public Class F_DokumenteRichEdit
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents recData As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents ReferencesRibbonPage1 As DevExpress.XtraRichEdit.UI.ReferencesRibbonPage
    Friend WithEvents TableOfContentsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableOfContentsRibbonPageGroup
    Friend WithEvents CaptionsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.CaptionsRibbonPageGroup
    Friend WithEvents NotesRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.NotesRibbonPageGroup
    Friend WithEvents ViewRibbonPage1 As DevExpress.XtraRichEdit.UI.ViewRibbonPage
    Friend WithEvents DocumentViewsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.DocumentViewsRibbonPageGroup
    Friend WithEvents ShowRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.ShowRibbonPageGroup
    Friend WithEvents ZoomRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.ZoomRibbonPageGroup
    Private WithEvents badcDocDx As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents RichEditBarController1 As DevExpress.XtraRichEdit.UI.RichEditBarController
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolChange As Boolean
    Private bolReadOnly As Boolean
    Private IdItem As Integer
    Private Caption As String
    Public ReadOnly Property DocumentCaption As String
        Get
            ' An empty caption yields a name built from the current time in the form
            ' Document_yyyyMMdd_HHmmss.docx, so each read can return a different value until
            ' Caption is set.
            If Caption <> "" Then Return Caption
            Return "Document_" & Now.ToString("yyyyMMdd_HHmmss") & ".docx"
        End Get
    End Property

    Public Function Run(pId As Integer, pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        IdItem = pId

        Dim service As IRichEditCommandFactoryService = recData.GetService(GetType(IRichEditCommandFactoryService))
        ' The lambda reads IdItem each time a command is created, so it sees the id assigned by
        ' SaveData after a first insert.
        Dim patchedService As New CustSpreadsheetCommandFactoryServise(service, recData, Function() IdItem)
        AddHandler patchedService.OnSavingData, AddressOf SaveData
        recData.ReplaceService(Of IRichEditCommandFactoryService)(patchedService)

        C_Loc.LoadFormStrings(Me, True)
        Text = DocumentCaption
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
        LoadData()

        ' ShowDialog blocks until the form closes, so the bolChange returned below covers every
        ' save made during the session.
        Call C_Position.LoadFormDX(Me)

        Call ShowDialog()

        Return bolChange
    End Function

    Private Sub LoadData()
        ' The empty array is only loaded as the starting content of a new document when IdItem is
        ' 0.
        Dim dokument() As Byte = Array.Empty(Of Byte)
        If IdItem <> 0 Then
            ' Prefixing 0 to the id keeps the SQL numeric, for example IdItem 42 gives ID=042.
            ' When no row has a stored file, the control and Caption stay as they were.
            Dim dt As DataTable = C_Data.Table("SELECT DOKUMENT_FILE, DOKUMENT FROM DOKUMENTE_OFFICE WHERE DOKUMENT_FILE IS NOT NULL AND ID=0" & IdItem)
            If dt.Rows.Count > 0 Then
                dokument = dt.Rows(0)("DOKUMENT_FILE")
                Caption = dt.Rows(0)("DOKUMENT").ToString

                ' An extension outside the four known ones maps to Undefined.
                recData.Document.LoadDocument(dokument, GetRichEditDocumentFormatByExtension(dt.Rows(0)("DOKUMENT").ToString))
            End If
            dt = Nothing
        Else
            recData.Document.LoadDocument(dokument, DevExpress.XtraRichEdit.DocumentFormat.OpenXml)
        End If
        Text = DocumentCaption
    End Sub

    Private Sub SaveData()
        ' In read-only mode a save request does nothing and bolChange stays False.
        If bolReadOnly Then Exit Sub
        ' A new document first gets a name from the user and an inserted row, whose OUTPUT
        ' INSERTED.ID becomes IdItem, so later saves update that row.
        If IdItem = 0 Then 'new file insert
            'determination file name
            Dim x As New CalneRio.F_InputBox
            ' Fetches two localized texts by key for the input box's prompt.
            Dim cColl As Collection = C_Loc.LoadColString(0, "3530,3531", "")
            Dim strDokumentName As String = System.IO.Path.GetFileNameWithoutExtension(DocumentCaption)
            If x.Run(cColl.Item("3530"), cColl.Item("3531"), strDokumentName, "FILENAME") Then
                x.Dispose()
                ' A blank entry falls back to the current caption, that is, the time-based default
                ' name.
                If Trim(strDokumentName) = "" Then strDokumentName = DocumentCaption

                'extension
                Dim strExt As String = IO.Path.GetExtension(strDokumentName).ToLower
                ' Names without a supported extension get .docx appended, for example "notes"
                ' becomes "notes.docx" and "plan.pdf" becomes "plan.pdf.docx", so the save format
                ' is never Undefined for a new row.
                If strExt <> ".rtf" AndAlso strExt <> ".doc" AndAlso strExt <> ".docx" AndAlso strExt <> ".txt" Then
                    strDokumentName = strDokumentName & ".docx"
                End If
                'write to caption
                Caption = strDokumentName

                'sql data
                IdItem = C_Data.Table(String.Format("INSERT INTO DOKUMENTE_OFFICE( ID_USERS, ID_USERS_ANDERUNG, ID_ACL,DOKUMENT, DOKUMENT_TYP) " &
                                                        " OUTPUT INSERTED.ID " &
                                                        " VALUES ({0},{0},{1},{2},'DOC') ", C_SharedData.ID_User, C_SharedData.ID_ACL, "'" & Replace(DocumentCaption, "'", "''") & "'")).Rows(0)("ID")
            Else
                ' When the input box is cancelled, nothing is inserted or written.
                x.Dispose()
                Exit Sub
            End If
        End If


        ' FileMode.Create overwrites any earlier temp file with the same caption.
        Dim strPath As String = IO.Path.Combine(C_SharedData.WindowsTempPath, DocumentCaption)
        'saving to path
        Using stream As New FileStream(strPath, FileMode.Create, FileAccess.ReadWrite)
            recData.SaveDocument(stream, GetRichEditDocumentFormatByExtension(DocumentCaption))
        End Using
        'transfere to sql
        Dim fs As New FileStream(strPath, FileMode.Open, FileAccess.Read)
        Dim b(CInt(fs.Length) - 1) As Byte
        fs.ReadExactly(b, 0, fs.Length)
        fs.Close()

        C_Data.ExecuteSQL("UPDATE DOKUMENTE_OFFICE SET DATUM_ANDERUNG =GETDATE() , ID_USERS_ANDERUNG =" & C_SharedData.ID_User & " ,DOKUMENT_FILE=@DOKUMENT_FILE WHERE ID=0" & IdItem, C_Data.ParBindVarBinary("@DOKUMENT_FILE", b.ToArray))
        ' Reloading from the database makes the control show exactly the bytes that were stored.
        bolChange = True
        'reload data from server
        LoadData()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
    ''' <summary>
    ''' Maps a file name's extension to a format without regard to case, for example "Memo.DOCX"
    ''' gives OpenXml.
    ''' </summary>
    Private Function GetRichEditDocumentFormatByExtension(ByVal pFileName As String) As DevExpress.XtraRichEdit.DocumentFormat
        Select Case IO.Path.GetExtension(pFileName).ToLower
            Case ".rtf"
                Return DevExpress.XtraRichEdit.DocumentFormat.Rtf
            Case ".doc"
                Return DevExpress.XtraRichEdit.DocumentFormat.Doc
            Case ".docx"
                Return DevExpress.XtraRichEdit.DocumentFormat.OpenXml
            Case ".txt"
                Return DevExpress.XtraRichEdit.DocumentFormat.PlainText

            Case Else
                Return DevExpress.XtraRichEdit.DocumentFormat.Undefined
        End Select
    End Function

    ''' <summary>
    ''' Stores the window position, the counterpart of C_Position.LoadFormDX in Run.
    ''' </summary>
    Private Sub F_DokumenteSpreadSheet_FormClosing(sender As Object, e As FormClosingEventArgs)
        Call C_Position.SaveFormDX(Me)
    End Sub

    ''' <summary>
    ''' Wraps the control's original command factory and hands every command id back from it
    ''' unchanged, except FileSave.
    ''' </summary>
    Protected Class CustSpreadsheetCommandFactoryServise
        Implements IRichEditCommandFactoryService

        Private Property Control() As RichEditControl

        Private ReadOnly privateService As IRichEditCommandFactoryService
        Private ReadOnly GetDocumentID As Func(Of Integer)

        Public Sub New(pService As IRichEditCommandFactoryService, pControl As RichEditControl, pFunctionGetId As Func(Of Integer))
            privateService = pService
            Me.Control = pControl
            GetDocumentID = pFunctionGetId
        End Sub

        Public Function CreateCommand(ByVal id As RichEditCommandId) As RichEditCommand Implements IRichEditCommandFactoryService.CreateCommand
            Dim command As RichEditCommand = privateService.CreateCommand(id)
            ' Each FileSave request gets a fresh save command whose click is forwarded as
            ' OnSavingData, which Run routes to SaveData.
            If id = RichEditCommandId.FileSave Then
                Dim patchedCommand As New CustSpreadsheetSaveCommand(Control, GetDocumentID())
                AddHandler patchedCommand.OnCommandSaveClick, Sub()
                                                                  RaiseEvent OnSavingData()
                                                              End Sub
                Return patchedCommand
            End If
            Return command
        End Function

        Public Event OnSavingData()
    End Class
    ''' <summary>
    ''' A save command that replaces the base save behaviour with a single event, leaving the
    ''' writing to the form.
    ''' </summary>
    Protected Class CustSpreadsheetSaveCommand
        Inherits SaveDocumentCommand

        Public Event OnCommandSaveClick()

        Public Sub New(ByVal pControl As IRichEditControl, ByVal pDocumentID As Integer)
            MyBase.New(pControl)

        End Sub
        ''' <summary>
        ''' The base Execute is not called, so the control's own save-to-file logic never runs.
        ''' </summary>
        Public Overrides Sub Execute()
            RaiseEvent OnCommandSaveClick()
        End Sub
    End Class
End Class
