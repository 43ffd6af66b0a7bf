' Opens a modal search list of Lieferschein rows and returns the chosen ID. Run resets the flags
' and stores the incoming ID, then fills the gcLFS grid and applies its saved layout. It focuses a
' starting row and blocks in ShowDialog. Afterwards, bolAuswahl decides whether the ByRef ID
' receives IdLieferschein or 0.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports MidetorLocCore.C_Loc
Imports LanviVo.C_Position
Imports CalneRio
Imports WfpLocCore.C_Loc

Partial Public Class F_BRIRIVO_Lieferschein_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController

    Public Function Run(ByRef pIdLieferscheinByRef As Integer, pFindNummer As String) As Boolean
        bolAuswahl = False
        bolReadOnly = False
        IdLieferschein = pIdLieferscheinByRef
        LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()


        gvLFS.OptionsDetail.DetailMode = DetailMode.Default
        gvLFS.OptionsDetail.ShowDetailTabs = False

        RefreshData()
        LoadFormDX(Me, {gcLFS})

        ExpandedDetail(False)

        ' A non-empty search number takes precedence. The ID is used only when no number is given
        ' and it is above zero.
        If pFindNummer <> "" Then
            Dim RowHandle As Integer
            ' RowHandle is still 0 here, so the search starts at the first row. If nothing
            ' matches, the focus stays where it was.
            RowHandle = gvLFS.LocateByDisplayText(RowHandle, gvLFS.Columns("NUMMER"), pFindNummer)
            If RowHandle <> GridControl.InvalidRowHandle Then gvLFS.FocusedRowHandle = RowHandle
        Else
            If IdLieferschein > 0 Then
                Dim RowHandle As Integer
                RowHandle = gvLFS.LocateByDisplayText(RowHandle, gvLFS.Columns("ID"), IdLieferschein)
                If RowHandle <> GridControl.InvalidRowHandle Then gvLFS.FocusedRowHandle = RowHandle
            End If
        End If

        ShowDialog()
        If bolAuswahl = True Then
            pIdLieferscheinByRef = IdLieferschein
        Else
            ' Without a selection the caller always gets 0, even if it passed in a valid ID.
            pIdLieferscheinByRef = 0
        End If
        Return bolAuswahl
    End Function

    ' Schliessen, Events
    Private Sub F_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every way of closing, so grid layout changes are stored through SaveFormDX.
        SaveFormDX(Me, {gcLFS})
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        '
        ' Schliessen
        '
        Close()
    End Sub

    Private Sub bbiDetail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDetailShow.ItemClick
        '
        ' Detail modus Umstellung
        '
        ExpandedDetail(bbiDetailShow.Tag)
    End Sub

End Class
