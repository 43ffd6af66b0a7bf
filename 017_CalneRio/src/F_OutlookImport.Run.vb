' Prepares and shows a modal dialog for importing Outlook mail. Run loads localized strings and
' the action menu, reads the user's stored day count into ucnTage (default 5), fills the grid,
' builds the Outlook folder tree, restores the layout and then blocks in ShowDialog. InitTreeview
' starts Outlook through COM and places the inbox and sent-mail folders under one root node,
' appending each folder's tag and folder object to alNode and alOutlook at matching positions.
Imports MidetorNGgen
Imports DorlaVex
Imports LanviVo
Imports CalbeTra
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports ObraBex
Imports MidetorLocCore
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraSplashScreen

Partial Public Class F_OutlookImport
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcOImportDx As DevExpress.XtraBars.BarAndDockingController

    Public Sub Run(ByVal pIdAdr As String)
        C_Loc.LoadFormStrings(Me, True)
        Dim actionMenu As New C_FormAction(Me)
        actionMenu.InitCustomActionMenu()

        IdAdr = pIdAdr
        ' The leading 0 keeps the query valid when the user id is empty, and the query then
        ' matches ID 0.
        Dim tblpIdAdr As DataTable = C_Data.Table("SELECT USERS.EMAILIMPORT_TAGE FROM USERS WHERE USERS.ID =0" & C_SharedData.ID_User)
        If tblpIdAdr.Rows.Count > 0 Then
            ucnTage.Value = tblpIdAdr.Rows(0)("EMAILIMPORT_TAGE").ToString
        End If
        tblpIdAdr = Nothing

        ' No user row or an empty stored value falls back to 5 days.
        If ucnTage.Value = "" Then
            ucnTage.Value = 5
        End If

        RefreshGrid(Nothing)
        InitTreeview()
        If IdAdr = "" Then
            uccOhnePrufung.ValueLock = True
        End If

        C_Position.LoadFormDX(Me, New GridControl() {gcEmail})
        ' ShowDialog comes last, so the form is fully prepared before it appears, and Run returns
        ' only after it closes.
        ShowDialog()
    End Sub

    Private Sub InitTreeview()
        Dim app As Outlook.Application

        Dim nodeStage As TreeListNode

        Try
            app = New Outlook.ApplicationClass
        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            ' A missing ProgID means Outlook is not registered; any other start failure reports
            ' the exception text instead.
            If Type.GetTypeFromProgID("Outlook.Application") Is Nothing Then
                C_MssgBox.Meldung("FE-GL-17", ucMssgBoxTyp.Highpriority, "", "")
            Else
                C_MssgBox.Meldung("FE-G1-35{" & ex.ToString & "}", ucMssgBoxTyp.Highpriority, "", "")
            End If
            Exit Sub
        End Try

        tlOutlook.Nodes.Clear()
        Dim nodeMidetor, nodeActSubFolder As TreeListNode
        Dim nsp As Outlook.NameSpace


        Dim fld As Outlook.MAPIFolder
        nodeMidetor = Nothing
        nodeActSubFolder = Nothing
        nodeStage = Nothing
        nodeMidetor = tlOutlook.AppendNode(New Object() {colString.Item("1100")}, nodeMidetor)
        nodeMidetor.HasChildren = True
        nodeMidetor.Tag = "OUTLOOK"
        nodeMidetor.ExpandAll()

        nsp = app.GetNamespace("mapi")

        '-- Posteingang
        fld = nsp.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
        nodeActSubFolder = tlOutlook.AppendNode(New Object() {fld.Name}, nodeMidetor)
        nodeActSubFolder.Tag = "INBOX"
        ' Both lists grow in step, so an index into alNode also finds the folder in alOutlook.
        alNode.Add(nodeActSubFolder.Tag)
        alOutlook.Add(fld)
        GetSubFolder(fld, nodeActSubFolder, nodeActSubFolder.Tag)
        nodeActSubFolder.ExpandAll()
        nodeActSubFolder.Selected = True

        '-- Gesendete Objekte
        fld = nsp.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderSentMail)
        nodeActSubFolder = tlOutlook.AppendNode(New Object() {fld.Name}, nodeMidetor)
        nodeActSubFolder.Tag = "SEND"
        alNode.Add(nodeActSubFolder.Tag)
        alOutlook.Add(fld)
        GetSubFolder(fld, nodeActSubFolder, nodeActSubFolder.Tag)

        ' The folder objects are already stored in alOutlook before the session is ended here.
        nsp.Logoff()
        app = Nothing
        nsp = Nothing
    End Sub

    Private Sub tlOutlook_CompareNodeValues(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.CompareNodeValuesEventArgs) Handles tlOutlook.CompareNodeValues
        ' Treating any pair with a level-1 node as equal stops sorting from reordering the inbox
        ' and sent-mail nodes.
        If e.Node1.Level = 1 Or e.Node2.Level = 1 Then e.Result = 0
    End Sub
End Class
