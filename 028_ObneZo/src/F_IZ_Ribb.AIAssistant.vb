' Handles the ribbon button that opens the AI chat assistant. It checks the user's rights, asks
' for the disclaimer to be confirmed, stores this form's type and name in C_AI_ContextProvider and
' then starts the assistant through c_mdiRun. A nested tree-list operation walks nodes and
' collects the level and tag of expanded parent nodes.
Imports MidetorAI      ' C_AI
Imports LanviVo
Imports ValvaLia  ' ucGridFilteringContext
Imports ObraBex  ' uc*-Steuerelemente
Imports CalbeTra
Imports JalviVia.C_FileDownloadMgr
Imports JalviVia.C_FileHTTPMgr
Imports GalleZa
Imports LanreTo

Imports CalneRio
Imports DevExpress.XtraNavBar
Imports ZenroRa
Imports GMap.NET.WindowsForms
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports DevExpress.XtraScheduler
Imports System.Drawing.Printing
Imports DevExpress.XtraTreeList
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Nodes.Operations
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.AIIntegration
Imports DevExpress.AIIntegration.WinForms
Imports Azure.AI.OpenAI
Imports DevExpress.XtraPrinting.Native.Toc
Imports DevExpress.Charts.Native
Imports DevExpress.XtraEditors


Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "AI"

    Private Sub bbiAIAssistant_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAIAssistant.ItemClick
        ' Read-only access to the "HIZ_AI" node stops the handler with a warning before the
        ' disclaimer is ever shown.
        If C_Rights.IsNodeReadOnly("HIZ_AI") Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Warnung, "", "")
            Exit Sub
        End If
        If C_AI.ShowDisclaimerMesagebox() Then
            'Chat assistant
            C_AI_ContextProvider.CurrentNodeTag = Me.TypIZ
            C_AI_ContextProvider.CurrentFormName = Name
            c_mdiRun.RunF_AIAssistant(Me)
        End If

    End Sub

#End Region


End Class

' **************************************************
' ****  Classes from script: FindExapandedTreeListOperation
' **************************************************
'
Partial Public Class F_IZ_Ribb
    Private Class FindExapandedTreeListOperation
        Inherits TreeListOperation

        ''' <summary>
        ''' Each entry is a two-element array {Level, Tag}. Nodes whose tag is Nothing or an empty
        ''' string are skipped.
        ''' </summary>
        Public lTags As New ArrayList
        Public IsAllExpand As Boolean = True
        Public Overrides Sub Execute(ByVal node As TreeListNode)
            If node.HasChildren Then
                ' Every node with children overwrites this flag, so after a traversal it holds the
                ' state of the last such node visited. Leaf nodes leave it unchanged.
                IsAllExpand = node.Expanded
                If IsAllExpand Then
                    If node.Tag IsNot Nothing AndAlso node.Tag.ToString <> "" Then
                        lTags.Add(New Object() {node.Level, node.Tag})
                    End If
                End If

            End If
        End Sub
    End Class

End Class
