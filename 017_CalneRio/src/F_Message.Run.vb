' Shows the current user's messages as a modal dialog with two grids: an inbox, and an outbox
' whose rows expand into per-recipient detail. Run loads localized strings, fills both grids, sets
' the ribbon buttons for the active tab, restores the saved layout and then blocks in ShowDialog.
' The new, reply and delete handlers open other forms or call C_Message, set the shared bolOk flag
' on success and refresh the affected grid. ColString is also shared state, and it must be loaded
' before either Refresh method runs because their column captions come from it.
Imports DevExpress.XtraBars
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Partial Public Class F_Message
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcColDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents colKey As DevExpress.XtraTreeList.Columns.TreeListColumn

    Private Sub F_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Persists the layout that LoadFormDX restores in Run, so it runs on every close, whether
        ' from the Close button or the window frame.
        C_Position.SaveFormDX(Me)
    End Sub

    Public Function Run() As Boolean
        ' Reset so that the return value reflects only changes made during this showing of the
        ' dialog.
        bolOk = False
        'get lang
        C_Loc.LoadFormStrings(Me)
        Dim ClsFormAction As New C_FormAction(Me)
        ClsFormAction.InitCustomActionMenu()

        ' The result is indexed by these id strings; both Refresh calls below read captions from
        ' it, so this line must come first.
        ColString = C_Loc.LoadColString(0, "4501,4504,4505,4506,4507,4508,4509,4510,4511,4512,4513,4514,4515", "")
        RefreshInbox()
        RefreshOutbox()
        nbgMain.SelectedLinkIndex = 0
        nbgMain.Caption = ColString("4501")
        nbiInbox.Caption = ColString("4513")
        nbiOutbox.Caption = ColString("4514")

        EnableButtons()

        ' A False result means no saved layout was applied, so best-fitting gives default column
        ' widths instead.
        If C_Position.LoadFormDX(Me) = False Then
            gvInbox.BestFitColumns()
            gvOutbox.BestFitColumns()
        End If

        ' Blocks until the form closes; the handlers may set bolOk to True meanwhile.
        Me.ShowDialog()

        Return bolOk
    End Function

    Private Sub bbiMessageNew_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMessageNew.ItemClick
        Dim Fo As New F_MessageNew
        ' bolOk is set only when the new-message form reports a change, but both grids are
        ' reloaded either way.
        If Fo.Run() Then
            bolOk = True
        End If
        Fo.Dispose()
        EnableButtons()
        RefreshInbox()
        RefreshOutbox()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' A negative handle means no data row is focused, for example when the grid is empty, so
        ' the user gets an error instead of a lookup.
        If gvOutbox.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return
        End If

        ' The "0" prefix turns an empty ID value into "0" rather than an empty string; ID 42
        ' becomes "042". Only the outbox is reloaded, and only when the delete succeeds.
        If C_Message.DeleteMessage("0" & gvOutbox.GetDataRow(gvOutbox.FocusedRowHandle)("ID").ToString) Then
            bolOk = True
            RefreshOutbox()
        End If


    End Sub

    Private Sub bbiReplayMsg_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiReplayMsg.ItemClick
        If gvInbox.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return
        End If

        ' GetMessage may return Nothing, in which case nothing happens; the ID gets the same "0"
        ' prefix as in the delete handler.
        Dim classMessage As MessageItem = C_Message.GetMessage("0" & gvInbox.GetDataRow(gvInbox.FocusedRowHandle)("ID").ToString)
        If classMessage IsNot Nothing Then
            Dim bolChange As Boolean = False
            Dim Fo As New F_MessageReplay
            bolChange = Fo.Run(classMessage)
            Fo.Dispose()
            If bolChange Then
                bolOk = True
                ' A reply only changes inbox data, so the outbox is left as it is.
                RefreshInbox()
            End If

        End If

    End Sub

    Private Sub EnableButtons()
        ' Compares tab page names, so Delete is offered only on the outbox tab and Reply only on
        ' the inbox tab; the method is rerun on every tab change.
        bbiLoschen.Visibility = If(xtcMain.SelectedTabPage.Name = xtpOutbox.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiReplayMsg.Visibility = If(xtcMain.SelectedTabPage.Name = xtpInbox.Name, BarItemVisibility.Always, BarItemVisibility.Never)


    End Sub

    Private Sub xtcMain_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcMain.SelectedPageChanged
        EnableButtons()
    End Sub

#Region "Inbox"
    Private Sub RefreshInbox()
        ' Selects non-system messages addressed to the current user through MESSAGE_USERS, newest
        ' first. IST_AUFGABE is 1 when a task linked to the message is assigned to this user. The
        ' "0{0}" pattern prefixes the user ID, so 7 becomes 07.
        Dim strSql As String = String.Format(
            "SELECT MESSAGE.ID, MESSAGE.DATUM, USERS.KURZ USERS_KURZ ,MESSAGE.TEXT
            ,CAST ( CASE WHEN  AUFGABE.ID IS NULL THEN 0 ELSE 1 END as bit) IST_AUFGABE
            ,AUFGABE.DATUM_FINISH
            ,MU.DATUM_READ
            FROM MESSAGE
            INNER JOIN MESSAGE_USERS MU ON MU.ID_MESSAGE = MESSAGE.ID AND  MU.ID_USERS = 0{0}
            LEFT JOIN (AUFGABE_MESSAGE INNER JOIN AUFGABE ON  AUFGABE.ID =  AUFGABE_MESSAGE.ID_AUFGABE AND  AUFGABE.ID_USERS_AUFGABE = {1})
                ON AUFGABE_MESSAGE.ID_MESSAGE = MESSAGE.ID
            LEFT JOIN USERS ON USERS.ID = MESSAGE.ID_USERS
            WHERE MESSAGE.IST_SYSTEM = 0
            ORDER BY MESSAGE.DATUM DESC",
             C_SharedData.ID_User, C_SharedData.ID_User)

        gcInbox.DataSource = C_Data.Table(strSql)
        gcInbox.ForceInitialize()
        With gvInbox
            ' Only the four named fields get captions. All others, such as ID and DATUM_READ, are
            ' hidden and also removed from the customization form, so users cannot show them
            ' again.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "DATUM"
                        .Columns(i).Caption = ColString("4507")
                    Case "USERS_KURZ"
                        .Columns(i).Caption = ColString("4505")
                    Case "TEXT"
                        .Columns(i).Caption = ColString("4504")
                    Case "IST_AUFGABE"
                        .Columns(i).Caption = "Ist Aufgabe$"
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        ' Drops any grouping so the inbox always appears as a flat list ordered by the query.
        gvInbox.ClearGrouping()

        gcInbox.ForceInitialize()

        gvInbox.OptionsSelection.EnableAppearanceFocusedCell = False

    End Sub

#End Region

#Region "Outbox"
    Private Sub RefreshOutbox()
        ' Header rows are the user's own sent, non-system messages. Tasks are counted in a grouped
        ' subquery, so each message yields one row and IST_AUFGABE is 1 when at least one task is
        ' linked.
        Dim strSql As String = String.Format(
                    "SELECT MESSAGE.ID, MESSAGE.DATUM, MESSAGE.TEXT
                    ,CAST ( CASE WHEN  A.CNT > 0 THEN 1 ELSE 0 END as bit) IST_AUFGABE
                    FROM MESSAGE 
                    left join ( select COUNT(AUFGABE_MESSAGE.ID_AUFGABE) CNT, AUFGABE_MESSAGE.ID_MESSAGE 
                            from  AUFGABE_MESSAGE 
                            where AUFGABE_MESSAGE.ID_AUFGABE is not null
                            group by   AUFGABE_MESSAGE.ID_MESSAGE )  A on a.ID_MESSAGE = MESSAGE.ID
                    WHERE MESSAGE.IST_SYSTEM = 0 AND MESSAGE.ID_USERS ={0}
                    ORDER BY MESSAGE.DATUM DESC", C_SharedData.ID_User)

        Dim dtKopf As DataTable = C_Data.Table(strSql)
        dtKopf.TableName = "KOPF"

        ' Detail rows give one line per recipient. The reply is the message whose ID_MESSAGE_REPLY
        ' points back and whose author is that recipient, and the task is the one assigned to that
        ' recipient.
        Dim strDetailSql As String = String.Format(
                    "SELECT MU.ID, MU.ID_MESSAGE, USERS.KURZ USERS_KURZ, MU.DATUM_READ, R.TEXT as MESSAGE_REPLY 
                , CAST ( CASE WHEN  AUFGABE.ID IS NULL THEN 0 ELSE 1 END as bit) IST_AUFGABE
                ,AUFGABE.DATUM_FINISH
                FROM MESSAGE 
                INNER JOIN MESSAGE_USERS MU ON MU.ID_MESSAGE = MESSAGE.ID
                LEFT JOIN USERS ON USERS.ID = MU.ID_USERS
                LEFT JOIN MESSAGE R ON R.ID_MESSAGE_REPLY =  MESSAGE.ID AND R.ID_USERS = MU.ID_USERS
                LEFT JOIN (AUFGABE_MESSAGE INNER JOIN AUFGABE ON AUFGABE.ID =  AUFGABE_MESSAGE.ID_AUFGABE)
                    ON AUFGABE_MESSAGE.ID_MESSAGE = MESSAGE.ID AND  AUFGABE.ID_USERS_AUFGABE = MU.ID_USERS
                WHERE MESSAGE.IST_SYSTEM = 0 AND MESSAGE.ID_USERS ={0}
                ORDER BY MESSAGE.DATUM DESC", C_SharedData.ID_User)

        Dim dtDetail As DataTable = C_Data.Table(strDetailSql)
        dtDetail.TableName = "DETAIL"

        Dim ds As New DataSet
        ds.Tables.Add(dtKopf)
        ds.Tables.Add(dtDetail)

        ' Links header ID to detail ID_MESSAGE. False creates no constraints, so detail rows
        ' lacking a header cause no error. Binding the header table, whose DataSet holds this
        ' relation, lets the grid expand each row into its recipients.
        ds.Relations.Add("MU", dtKopf.Columns("ID"), dtDetail.Columns("ID_MESSAGE"), False)
        gcOutbox.DataSource = dtKopf
        gcOutbox.ForceInitialize()

        With gvOutbox
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "DATUM"
                        .Columns(i).Caption = ColString("4507")
                    Case "TEXT"
                        .Columns(i).Caption = ColString("4504")
                    Case "IST_AUFGABE"
                        .Columns(i).Caption = "Ist Aufgabe$"
                    Case "DATUM_FINISH"
                        .Columns(i).Caption = "Aufgabe erledigt am$"

                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

    End Sub

    ''' <summary>
    ''' Detail views are created when a master row is expanded, so captions are applied here each
    ''' time one is registered rather than once in RefreshOutbox.
    ''' </summary>
    Private Sub gcOutbox_ViewRegistered(sender As Object, e As DevExpress.XtraGrid.ViewOperationEventArgs) Handles gcOutbox.ViewRegistered
        Dim Gv As DevExpress.XtraGrid.Views.Grid.GridView = e.View
        If Gv.IsDetailView Then
            SetOutboxDetailColumns(Gv)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same caption-or-hide rule as the master grid, then best-fits the view to the
    ''' captions just set.
    ''' </summary>
    Private Sub SetOutboxDetailColumns(pGvView As DevExpress.XtraGrid.Views.Grid.GridView)
        With pGvView
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "USERS_KURZ"
                        .Columns(i).Caption = ColString("4506")
                    Case "DATUM_READ"
                        .Columns(i).Caption = ColString("4515")
                    Case "MESSAGE_REPLY"
                        .Columns(i).Caption = ColString("4504")
                    Case "DATUM_FINISH"
                        .Columns(i).Caption = "Aufgabe erledigt am$"
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        pGvView.BestFitColumns()

    End Sub

#End Region

End Class
