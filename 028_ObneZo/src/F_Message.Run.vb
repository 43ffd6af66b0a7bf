' Shows the current user's messages in a modal ribbon form with an inbox grid and an outbox
' master-detail grid, where each sent message expands into one row per recipient. Run loads the
' localized strings, fills both grids, sets the navigation captions, restores or best-fits the
' layout and then blocks in ShowDialog. The new, reply and delete handlers set bolOk whenever they
' change data and refresh the affected grids, so Run's return value tells the caller whether
' anything changed while the form was open.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports LanviVo
Imports MidetorLocCore
Imports DorlaVex
Imports CalneRio

Partial Public Class F_Message
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcColDx As BarAndDockingController
    Private WithEvents colKey As DevExpress.XtraTreeList.Columns.TreeListColumn

    Private Sub F_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the layout on every close, which lets LoadFormDX in Run restore it the next time
        ' the form opens.
        C_Position.SaveFormDX(Me)
    End Sub

    Public Function Run() As Boolean
        ' Reset on each call, so the returned value covers only changes made during this showing
        ' of the form.
        bolOk = False
        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()

        ' ColString has to be loaded before the refreshes below, because they take their column
        ' captions from it.
        ColString = C_Loc.LoadColString(0, "4501,4504,4505,4506,4507,4508,4509,4510,4511,4512,4513,4514,4515", "")
        RefreshInbox()
        RefreshOutbox()

        nbgMain.SelectedLinkIndex = 0
        nbgMain.Caption = ColString("4501")
        nbiInbox.Caption = ColString("4513")
        nbiOutbox.Caption = ColString("4514")

        EnableButtons()
        ' Best-fitting runs only when no saved layout is restored, so a restored layout keeps the
        ' user's column widths.
        If Not C_Position.LoadFormDX(Me) Then
            gvInbox.BestFitColumns()
            gvOutbox.BestFitColumns()
        End If
        ' Blocks until the form closes; bolOk has been set by the handlers by then.
        Me.ShowDialog()
        Return bolOk
    End Function

    Private Sub bbiMessageNew_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMessageNew.ItemClick
        Dim frm As New F_MessageNew
        ' Both grids are refreshed afterwards, whatever the child dialog returned, because a new
        ' message can change either list.
        If frm.Run Then bolOk = True
        frm.Dispose()
        EnableButtons()
        RefreshInbox()
        RefreshOutbox()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' A negative handle means no data row is focused, either because nothing is focused or
        ' because a group row is, so there is no ID to act on.
        If gvOutbox.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.InfoOk, "", "")
            Return
        End If

        ' Prefixing "0" keeps CInt from failing on an empty ID, since DBNull turns into "" and
        ' gives 0; for example, ID 42 becomes "042", which is 42. On success, only the outbox is
        ' reloaded.
        If C_Message.DeleteMessage(CInt("0" & gvOutbox.GetDataRow(gvOutbox.FocusedRowHandle).Item("ID").ToString)) Then
            bolOk = True
            RefreshOutbox()
        End If
    End Sub

    Private Sub bbiReplayMsg_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiReplayMsg.ItemClick
        If gvInbox.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.InfoOk, "", "")
            Return
        End If

        ' If GetMessage returns Nothing, nothing happens: no dialog is shown and nothing is
        ' refreshed.
        Dim Msg As MessageItem = C_Message.GetMessage(CInt("0" & gvInbox.GetDataRow(gvInbox.FocusedRowHandle).Item("ID").ToString))
        If Msg IsNot Nothing Then
            Dim bolResult As Boolean = False
            Dim frm As New F_MessageReplay
            bolResult = frm.Run(Msg)
            frm.Dispose()
            If bolResult Then
                bolOk = True
                RefreshInbox()
            End If
        End If

    End Sub

    Private Sub xtcMain_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcMain.SelectedPageChanged
        EnableButtons()
    End Sub

    ''' <summary>
    ''' A cached bold font shared by all unread rows, so a new Font is not created for every row
    ''' that gets styled.
    ''' </summary>
    Private mFontFett As Font

    Private Sub gvInbox_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gvInbox.RowStyle
        ' Messages the user has not read yet (no DATUM_READ) are shown in bold.
        If e.RowHandle >= 0 AndAlso IsDBNull(gvInbox.GetRowCellValue(e.RowHandle, "DATUM_READ")) Then
            ' The cached font is rebuilt only when the row's base font differs in name or size;
            ' for example, a change from 8.25 to 9 pt creates one new bold font, which is then
            ' reused.
            If mFontFett Is Nothing OrElse e.Appearance.Font.Name <> mFontFett.Name OrElse e.Appearance.Font.Size <> mFontFett.Size Then mFontFett = New Font(e.Appearance.Font, FontStyle.Bold)
            e.Appearance.Font = mFontFett
        End If
    End Sub

    Private Sub gvInbox_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvInbox.CustomDrawCell
        ' A message whose task is finished (DATUM_FINISH set) is shown greyed out.
        If e.RowHandle >= 0 AndAlso Not IsDBNull(gvInbox.GetRowCellValue(e.RowHandle, "DATUM_FINISH")) Then
            ' This works alongside RowStyle, so an unread message whose task is finished appears
            ' both bold and grey.
            e.Appearance.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub EnableButtons()
        ' Each button is visible only on its own tab: delete on the outbox, reply on the inbox.
        ' The tabs are compared by page name.
        bbiLoschen.Visibility = If(xtcMain.SelectedTabPage.Name = xtpOutbox.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiReplayMsg.Visibility = If(xtcMain.SelectedTabPage.Name = xtpInbox.Name, BarItemVisibility.Always, BarItemVisibility.Never)
    End Sub

    'Inbox
    Private Sub RefreshInbox()
        Dim strSql As String
        ' The inner join on MESSAGE_USERS with the current user keeps only messages addressed to
        ' that user. The left join counts only tasks assigned to that same user, so IST_AUFGABE is
        ' 1 only for their own task. System messages are left out, and the newest messages come
        ' first.
        strSql = String.Format("SELECT MESSAGE.ID, MESSAGE.DATUM, USERS.KURZ USERS_KURZ ,MESSAGE.TEXT
            ,CAST ( CASE WHEN  AUFGABE.ID IS NULL THEN 0 ELSE 1 END as bit) IST_AUFGABE
            ,AUFGABE.DATUM_FINISH
            ,MU.DATUM_READ
            FROM MESSAGE
            INNER JOIN MESSAGE_USERS MU ON MU.ID_MESSAGE = MESSAGE.ID AND  MU.ID_USERS = 0{0}
            LEFT JOIN (AUFGABE_MESSAGE INNER JOIN AUFGABE ON  AUFGABE.ID =  AUFGABE_MESSAGE.ID_AUFGABE AND  AUFGABE.ID_USERS_AUFGABE = {1})
                ON AUFGABE_MESSAGE.ID_MESSAGE = MESSAGE.ID
            LEFT JOIN USERS ON USERS.ID = MESSAGE.ID_USERS
            WHERE MESSAGE.IST_SYSTEM = 0
            ORDER BY MESSAGE.DATUM DESC", C_SharedData.ID_User, C_SharedData.ID_User)
        gcInbox.DataSource = C_Data.Table(strSql)
        ' Forces the grid to create its columns from the new table, because the caption loop below
        ' walks those columns.
        gcInbox.ForceInitialize()

        With gvInbox
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "DATUM" : .Columns(i).Caption = ColString("4507")
                    Case "USERS_KURZ" : .Columns(i).Caption = ColString("4505")
                    Case "TEXT" : .Columns(i).Caption = ColString("4504")
                    Case "IST_AUFGABE" : .Columns(i).Caption = "Ist Aufgabe$"
                    Case Else
                        ' Columns not listed here are hidden and left out of the customization
                        ' form. DATUM_READ and DATUM_FINISH are still readable through
                        ' GetRowCellValue for the styling handlers.
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        gvInbox.ClearGrouping()
        gcInbox.ForceInitialize()
        gvInbox.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    'Outbox
    Private Sub RefreshOutbox()
        Dim dtblKopf As DataTable
        Dim dtblDetail As DataTable
        ' Builds the master rows: messages the user sent. The subquery counts task links per
        ' message, so IST_AUFGABE is 1 when at least one task is linked; for example, three linked
        ' tasks give a count of 3 and a value of 1.
        dtblKopf = C_Data.Table(String.Format("SELECT MESSAGE.ID, MESSAGE.DATUM, MESSAGE.TEXT
                    ,CAST ( CASE WHEN  A.CNT > 0 THEN 1 ELSE 0 END as bit) IST_AUFGABE
                    FROM MESSAGE 
                    left join ( select COUNT(AUFGABE_MESSAGE.ID_AUFGABE) CNT, AUFGABE_MESSAGE.ID_MESSAGE 
                            from  AUFGABE_MESSAGE 
                            where AUFGABE_MESSAGE.ID_AUFGABE is not null
                            group by   AUFGABE_MESSAGE.ID_MESSAGE )  A on a.ID_MESSAGE = MESSAGE.ID
                    WHERE MESSAGE.IST_SYSTEM = 0 AND MESSAGE.ID_USERS ={0}
                    ORDER BY MESSAGE.DATUM DESC", C_SharedData.ID_User))
        dtblKopf.TableName = "KOPF"

        ' Builds the detail rows: one row per recipient. Each row carries that recipient's own
        ' reply, found through ID_MESSAGE_REPLY and the sender of the reply, and the task assigned
        ' to that recipient.
        dtblDetail = C_Data.Table(String.Format("SELECT MU.ID, MU.ID_MESSAGE, USERS.KURZ USERS_KURZ, MU.DATUM_READ, R.TEXT as MESSAGE_REPLY 
                , CAST ( CASE WHEN  AUFGABE.ID IS NULL THEN 0 ELSE 1 END as bit) IST_AUFGABE
                ,AUFGABE.DATUM_FINISH
                FROM MESSAGE 
                INNER JOIN MESSAGE_USERS MU ON MU.ID_MESSAGE = MESSAGE.ID
                LEFT JOIN USERS ON USERS.ID = MU.ID_USERS
                LEFT JOIN MESSAGE R ON R.ID_MESSAGE_REPLY =  MESSAGE.ID AND R.ID_USERS = MU.ID_USERS
                LEFT JOIN (AUFGABE_MESSAGE INNER JOIN AUFGABE ON AUFGABE.ID =  AUFGABE_MESSAGE.ID_AUFGABE)
                    ON AUFGABE_MESSAGE.ID_MESSAGE = MESSAGE.ID AND  AUFGABE.ID_USERS_AUFGABE = MU.ID_USERS
                WHERE MESSAGE.IST_SYSTEM = 0 AND MESSAGE.ID_USERS ={0}
                ORDER BY MESSAGE.DATUM DESC", C_SharedData.ID_User))
        dtblDetail.TableName = "DETAIL"

        'Relations herstellen
        Dim dsRelation As New DataSet
        dsRelation.Tables.Add(dtblKopf)
        dsRelation.Tables.Add(dtblDetail)
        ' The relation links KOPF.ID to DETAIL.ID_MESSAGE, and False means no constraints are
        ' created. Only the master table is bound to the grid; it shows the detail rows through
        ' this relation.
        dsRelation.Relations.Add("MU", dtblKopf.Columns("ID"), dtblDetail.Columns("ID_MESSAGE"), False)

        gcOutbox.DataSource = dtblKopf
        gcOutbox.ForceInitialize()
        With gvOutbox
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "DATUM" : .Columns(i).Caption = ColString("4507")
                    Case "TEXT" : .Columns(i).Caption = ColString("4504")
                    Case "IST_AUFGABE" : .Columns(i).Caption = "Ist Aufgabe$"
                    Case "DATUM_FINISH" : .Columns(i).Caption = "Aufgabe erledigt am$"
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
    End Sub

    'SubGrid klappt auf
    Private Sub gcOutbox_ViewRegistered(sender As Object, e As DevExpress.XtraGrid.ViewOperationEventArgs) Handles gcOutbox.ViewRegistered
        ' ViewRegistered also fires for clone views that are created when a master row is
        ' expanded. Only those detail views get the detail column setup.
        Dim gvDetail As DevExpress.XtraGrid.Views.Grid.GridView = CType(e.View, DevExpress.XtraGrid.Views.Grid.GridView)
        If gvDetail.IsDetailView = False Then Exit Sub
        SetOutboxDetailColumns(gvDetail)
    End Sub

    Private Sub SetOutboxDetailColumns(ByVal pGvView As DevExpress.XtraGrid.Views.Grid.GridView)
        With pGvView
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "USERS_KURZ" : .Columns(i).Caption = ColString("4506")
                    Case "DATUM_READ" : .Columns(i).Caption = ColString("4515")
                    Case "MESSAGE_REPLY" : .Columns(i).Caption = ColString("4504")
                    Case "DATUM_FINISH" : .Columns(i).Caption = "Aufgabe erledigt am$"
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        ' Best-fitting runs on each detail view as it is registered, so each expanded recipient
        ' list is sized to its own data.
        pGvView.BestFitColumns()
    End Sub

End Class
