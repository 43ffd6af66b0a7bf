' Shows an Excel workbook stored as binary in the DOKUMENTE_OFFICE table inside a DevExpress
' spreadsheet control, lets the user edit it, and writes it back to the table. Run stores the
' record id and read-only flag. It then swaps the control's command factory for a wrapper whose
' FileSave command only raises an event, which is routed to SaveData. Finally it loads the content
' and shows the form modally. SaveData first creates the row if the workbook is new, then saves
' the workbook through a temp file into the blob and reloads it. Run returns whether any save
' happened.
Imports System.IO
Imports DevExpress.XtraBars.Ribbon.Drawing
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet.Services
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio
Partial Public Class F_DokumenteSpreadSheet
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents scData As DevExpress.XtraSpreadsheet.SpreadsheetControl
    Friend WithEvents FormulaCalculationRibbonPageGroup1 As DevExpress.XtraSpreadsheet.UI.FormulaCalculationRibbonPageGroup
    Friend WithEvents DataRibbonPage1 As DevExpress.XtraSpreadsheet.UI.DataRibbonPage
    Friend WithEvents SortAndFilterRibbonPageGroup1 As DevExpress.XtraSpreadsheet.UI.SortAndFilterRibbonPageGroup
    Friend WithEvents DataToolsRibbonPageGroup1 As DevExpress.XtraSpreadsheet.UI.DataToolsRibbonPageGroup
    Friend WithEvents OutlineRibbonPageGroup1 As DevExpress.XtraSpreadsheet.UI.OutlineRibbonPageGroup
    Friend WithEvents ViewRibbonPage1 As DevExpress.XtraSpreadsheet.UI.ViewRibbonPage
    Friend WithEvents ShowRibbonPageGroup1 As DevExpress.XtraSpreadsheet.UI.ShowRibbonPageGroup
    Friend WithEvents ZoomRibbonPageGroup1 As DevExpress.XtraSpreadsheet.UI.ZoomRibbonPageGroup
    Friend WithEvents WindowRibbonPageGroup1 As DevExpress.XtraSpreadsheet.UI.WindowRibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SpreadsheetBarController1 As DevExpress.XtraSpreadsheet.UI.SpreadsheetBarController
    Friend WithEvents SpreadsheetCommandBarButtonItem145 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem146 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem147 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem148 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem149 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem150 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem151 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem152 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem153 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem154 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents FileRibbonPage1 As DevExpress.XtraSpreadsheet.UI.FileRibbonPage
    Friend WithEvents CommonRibbonPageGroup1 As DevExpress.XtraSpreadsheet.UI.CommonRibbonPageGroup
    Friend WithEvents InfoRibbonPageGroup1 As DevExpress.XtraSpreadsheet.UI.InfoRibbonPageGroup
    Private WithEvents badcDocDx As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Set after a successful blob update; Run returns it so the caller knows the stored document
    ''' changed.
    ''' </summary>
    Private bolChange As Boolean
    ''' <summary>
    ''' When True, SaveData exits at once, so the ribbon's Save does nothing and bolChange stays
    ''' False.
    ''' </summary>
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' Zero means a new workbook with no table row yet; SaveData replaces it with the inserted
    ''' row's ID.
    ''' </summary>
    Private IdItem As Integer
    ''' <summary>
    ''' Stored file name including extension; its extension also decides the load and save format.
    ''' </summary>
    Private Caption As String

    Public ReadOnly Property DocumentCaption As String
        Get
            ' With no stored name, a timestamped .xlsx name is built on every read, so two reads a
            ' second apart return different names until Caption is set.
            If Caption <> "" Then
                Return Caption
            End If

            Return "NewSheet_" & Now().ToString("yyyyMMdd_HHmmss") & ".xlsx"
        End Get
    End Property

    Public Function Run(pId As Integer, Optional pReadOnly As Boolean = False) As Boolean
        bolReadOnly = pReadOnly
        IdItem = pId

        ' The replacement must be in place before ShowDialog, so that the ribbon's Save button
        ' gets the custom command; the original service is wrapped so all other commands keep
        ' working.
        Dim fis As ISpreadsheetCommandFactoryService = TryCast(scData.GetService(GetType(ISpreadsheetCommandFactoryService)), ISpreadsheetCommandFactoryService)
        ' IdItem is passed as a lambda so the value is read when a command is created, which picks
        ' up an ID assigned later by SaveData.
        Dim custom = New CustSpreadsheetCommandFactoryServise(fis, scData, Function() IdItem)
        AddHandler custom.OnSavingData, AddressOf SaveData
        scData.ReplaceService(Of ISpreadsheetCommandFactoryService)(custom)
        C_Loc.LoadFormStrings(Me, True)
        ' Set here for new workbooks; LoadData sets it again once a stored name is known.
        Me.Text = DocumentCaption

        Dim A = New C_FormAction(Me)
        A.InitCustomActionMenu()
        LoadData()

        LanviVo.C_Position.LoadFormDX(Me)
        ' Blocks until the form closes, so bolChange below reflects every save made in the
        ' session.
        ShowDialog()
        Run = bolChange
    End Function

    Private Sub LoadData()
        Dim Cont() As Byte = {}
        If IdItem <> 0 Then
            ' The id is appended after a literal 0, so id 42 gives ID=042, which SQL Server reads
            ' as 42. A row with a NULL file returns no rows, leaving the control and Caption
            ' unchanged.
            Dim tbData = C_DATA.Table("SELECT DOKUMENT_FILE, DOKUMENT FROM DOKUMENTE_OFFICE WHERE DOKUMENT_FILE IS NOT NULL AND ID=0" & IdItem)
            If tbData.Rows.Count > 0 Then
                Cont = CType(tbData.Rows(0)("DOKUMENT_FILE"), Byte())
                Caption = tbData.Rows(0)("DOKUMENT").ToString
                ' The format is taken from the stored name's extension; see
                ' GetSpreadsheetDocumentFormatByExtension.
                scData.Document.LoadDocument(Cont, GetSpreadsheetDocumentFormatByExtension(tbData.Rows(0)("DOKUMENT").ToString))
            End If
            tbData = Nothing
        Else
            scData.Document.LoadDocument(Cont, DevExpress.Spreadsheet.DocumentFormat.Xlsx)
        End If
        ' Refreshes the title because Caption may have been filled from the row.
        Me.Text = DocumentCaption
    End Sub

    Private Sub SaveData()
        If bolReadOnly Then Exit Sub
        ' First save of a new workbook: ask for a name, insert the row to obtain an ID, then
        ' continue with the shared blob update below.
        If IdItem = 0 Then
            Dim fDlg = New F_InputBox
            Dim dCol = C_Loc.LoadColString(0, "3530,3531", "")
            ' The suggested name is the current caption without its extension.
            Dim strName As String = System.IO.Path.GetFileNameWithoutExtension(DocumentCaption)
            If fDlg.Run(CStr(dCol("3530")), CStr(dCol("3531")), strName, "FILENAME") = True Then
                fDlg.Dispose()
                ' A blank answer falls back to the generated timestamped name.
                If Trim(strName) = "" Then strName = DocumentCaption
                Dim strExt As String = System.IO.Path.GetExtension(strName).ToLower
                ' Names without .xls or .xlsx get .xlsx appended, e.g. "Budget" becomes
                ' "Budget.xlsx" and "Report.csv" becomes "Report.csv.xlsx", so the later format
                ' lookup yields Xls or Xlsx.
                If strExt <> ".xlsx" AndAlso strExt <> ".xls" Then strName = strName & ".xlsx"
                ' Caption is set before the INSERT so the chosen name is stored with single quotes
                ' doubled. OUTPUT INSERTED.ID returns the new key, which becomes IdItem.
                Caption = strName
                'Neues Dokument (noch kein IdItem vorhanden)
                IdItem = CInt(C_DATA.Table(String.Format("INSERT INTO DOKUMENTE_OFFICE( ID_USERS, ID_USERS_ANDERUNG, ID_ACL,DOKUMENT, DOKUMENT_TYP)  OUTPUT INSERTED.ID  VALUES ({0},{0},{1},{2},'EXCEL') ", C_SharedData.ID_User, C_SharedData.ID_ACL, "'" & Replace(DocumentCaption, "'", "''") & "'")).Rows(0).Item("ID"))
            Else
                ' Cancelling the name dialog abandons the save: no row is created and IdItem stays
                ' 0.
                fDlg.Dispose()
                Exit Sub
            End If
        End If

        ' The workbook is round-tripped through a temp file named after the caption to get its
        ' bytes; FileMode.Create overwrites any earlier file of that name.
        Dim DateiPfad As String = IO.Path.Combine(C_SharedData.WindowsTempPath, Me.DocumentCaption)
        With Me.scData.Document
            Using stream As New FileStream(DateiPfad, FileMode.Create, FileAccess.ReadWrite)
                ' Uses the same extension-based format that LoadData will use when reading it
                ' back.
                .SaveDocument(stream, GetSpreadsheetDocumentFormatByExtension(DocumentCaption))
            End Using
        End With
        Dim FS = New System.IO.FileStream(DateiPfad, IO.FileMode.Open, IO.FileAccess.Read)
        ' VB array bounds are inclusive, so an upper bound of length minus 1 gives exactly the
        ' file's size.
        Dim ByteData(CInt(FS.Length) - 1) As Byte
        ' Throws if the stream ends before the full length is read.
        FS.ReadExactly(ByteData, 0, CInt(FS.Length))
        FS.Close()

        ' The content goes in as a varbinary parameter, while the id is concatenated as in
        ' LoadData; the row is also stamped with the change date and user.
        C_DATA.ExecuteSQL("UPDATE DOKUMENTE_OFFICE SET DATUM_ANDERUNG =GETDATE() , ID_USERS_ANDERUNG =" & C_SharedData.ID_User & " ,DOKUMENT_FILE=@DOKUMENT_FILE WHERE ID=0" & IdItem, C_DATA.ParBindVarBinary("@DOKUMENT_FILE", ByteData.ToArray))
        bolChange = True
        ' Reloads from the table so the control, Caption and title match what was actually stored.
        LoadData()

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub


    ''' <summary>
    ''' Compares the extension case-insensitively. Anything other than .xls or .xlsx, including no
    ''' extension, maps to OpenXml.
    ''' </summary>
    Private Function GetSpreadsheetDocumentFormatByExtension(fileName As String) As DevExpress.Spreadsheet.DocumentFormat
        Dim fileExtension As String = System.IO.Path.GetExtension(fileName).ToLower()
        Select Case fileExtension
            Case ".xls"
                Return DevExpress.Spreadsheet.DocumentFormat.Xls
            Case ".xlsx"
                Return DevExpress.Spreadsheet.DocumentFormat.Xlsx
            Case Else
                Return DevExpress.Spreadsheet.DocumentFormat.OpenXml
        End Select
    End Function

    Private Sub F_DokumenteSpreadSheet_FormClosing(sender As Object, e As FormClosingEventArgs)
        ' Stores the window layout that LoadFormDX restores in Run.
        C_Position.SaveFormDX(Me)
    End Sub


    ''' <summary>
    ''' Wraps the control's original command factory and passes every command id other than FileSave
    ''' through unchanged.
    ''' </summary>
    Protected Class CustSpreadsheetCommandFactoryServise
        Inherits SpreadsheetCommandFactoryServiceWrapper
        Public Delegate Sub OnSavingDataEventHandler()
        Public Event OnSavingData As OnSavingDataEventHandler
        Private Property Control As DevExpress.XtraSpreadsheet.SpreadsheetControl
        Private ReadOnly GetDocumentID As Func(Of Integer)

        Public Sub New(ByVal pService As ISpreadsheetCommandFactoryService, pControl As DevExpress.XtraSpreadsheet.SpreadsheetControl, pFunctionGetId As Func(Of Integer))
            MyBase.New(pService)
            Me.Control = pControl
            Me.GetDocumentID = pFunctionGetId
        End Sub

        Public Overrides Function CreateCommand(pId As SpreadsheetCommandId) As SpreadsheetCommand
            ' The base command is built for every id, but for FileSave it is discarded in favour
            ' of the custom one.
            Dim originalCommand As SpreadsheetCommand = MyBase.CreateCommand(pId)
            If pId = SpreadsheetCommandId.FileSave Then
                ' The custom save command's click is relayed as OnSavingData, which Run attaches
                ' to SaveData, so the control's own file saving is replaced by the database save.
                Dim customCommand = New CustSpreadsheetSaveCommand(Me.Control, Me.GetDocumentID())
                AddHandler customCommand.OnCommandSaveClick, Sub()
                                                                 RaiseEvent OnSavingData()
                                                             End Sub
                Return customCommand
            End If

            Return originalCommand
        End Function

    End Class

    ''' <summary>
    ''' A save command whose Execute only raises OnCommandSaveClick. It never calls the base
    ''' implementation, so the control shows no file dialog and writes no file itself.
    ''' </summary>
    Protected Class CustSpreadsheetSaveCommand
        Inherits SaveDocumentCommand


        Public Sub New(pControl As DevExpress.XtraSpreadsheet.ISpreadsheetControl, pDocumentID As Integer)
            MyBase.New(pControl)
        End Sub


        Public Delegate Sub OnCommandSaveClickEventHandler()

        Public Event OnCommandSaveClick As OnCommandSaveClickEventHandler
        Public Overrides Sub Execute()
            RaiseEvent OnCommandSaveClick()
        End Sub
    End Class

End Class
