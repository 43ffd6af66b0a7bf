' Toggles collapse/expand of the plan data from a ribbon button and connects a week-plan board's
' note and appointment events to this form's handlers.
Imports System.Reflection.PortableExecutable
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraRichEdit.Commands
Imports ValvaLia

Partial Public Class F_Terminplan
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiCollapseExpand_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCollapseExpand.ItemClick
        ' A missing Tag counts as collapsed, so the first click passes False to CollapseExpandData
        ' and stores False for the next click.
        Dim collapsedState As Boolean = If(bbiCollapseExpand.Tag Is Nothing, True, CBool(bbiCollapseExpand.Tag))
        WaitCursor.Show(Me)

        manager.CollapseExpandData(Not collapsedState)

        bbiCollapseExpand.Tag = Not collapsedState

        WaitCursor.Close()
    End Sub

    ''' <summary>
    ''' Each call adds new subscriptions, so attaching the same board twice runs every handler
    ''' twice.
    ''' </summary>
    Private Sub AttachBoardHandlers(board As ucTerminWeekPlan)
        AddHandler board.OnClickDayBemerkung, AddressOf HandleClickDayBemerkung
        AddHandler board.OnTerminPlanAdd, AddressOf HandleTerminPlanAdd
        AddHandler board.OnTerminPlanChanged, AddressOf HandleTerminPlanChanged
        AddHandler board.OnTerminPlanDel, AddressOf HandleTerminPlanDel
    End Sub

End Class
