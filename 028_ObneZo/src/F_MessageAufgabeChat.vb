' Shows the messages linked to one task as a read-only chat in a DevExpress HTML control. Run
' stores the task id, applies localized strings, builds the action menu and then calls
' RefreshData. RefreshData queries the linked messages and renders them as HTML with matching
' styles. The dialog opens only when that query returns at least one row. Its saved size and
' position are restored before it is shown and saved again when it closes.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Public Class F_MessageAufgabeChat

    Private ColString As Collection
    ''' <summary>
    ''' Result flag returned by Run; reset to False at the start of each call.
    ''' </summary>
    Private bolOk As Boolean = False
    ''' <summary>
    ''' Task whose messages are listed; Run assigns it before RefreshData builds its query, which
    ''' filters on it.
    ''' </summary>
    Private IdAufgabe As Integer = 0

    ''' <summary>
    ''' Stores the form layout so that the next Run can restore it through LoadFormDX.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(CType(Me, XtraForm))
    End Sub

    ''' <summary>
    ''' Returns False without showing anything when the task has no linked messages; otherwise
    ''' blocks in ShowDialog and returns the flag once the dialog closes.
    ''' </summary>
    Public Function Run(pIdAufgabe As Integer) As Boolean

        bolOk = False
        IdAufgabe = pIdAufgabe

        ' Localized captions are applied before the data is loaded and the form is shown.
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim myFormAction As New CalneRio.C_FormAction(Me)
        myFormAction.InitCustomActionMenu()

        If RefreshData() Then

            ' Position is restored only on the path that actually shows the dialog.
            LanviVo.C_Position.LoadFormDX(CType(Me, XtraForm))

            Me.ShowDialog()

            Return bolOk

        Else
            Return False
        End If

    End Function

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the whole template anew on each call rather than appending to it, so the control
    ''' shows exactly the rows of the latest query.
    ''' </summary>
    Private Function RefreshData() As Boolean

        Dim sbHTML As New Text.StringBuilder()
        Dim rowCount As Integer = 0

        ' The MESSAGE_USERS join is limited to the current user, so USERS_MESSAGE_ID describes
        ' only that user's record. DATUM_READ is the earliest read date among the recipients.
        ' Ordering by message date lists the thread oldest first.
        Dim myDaTa As DataTable = DorlaVex.C_Data.Table(String.Format("SELECT 
                            AM.ID,
                            AM.ID_AUFGABE,
                            AM.ID_MESSAGE,
                            AM.IST_COMMUNICATION,
                            AM.DATUM AS DATUM_PREPOJENIA,
                            M.ID_USERS AS USERS_CREATE_ID,
                            U.KURZ AS USERS_CREATE_NAME,  
                            M.TEXT,
                            M.DATUM AS DATUM_MESSAGE,
                            M.ID_MESSAGE_REPLY,
                            (SELECT MIN(MR.DATUM_READ) FROM MESSAGE_USERS MR
                                WHERE MR.ID_MESSAGE = M.ID AND MR.ID_USERS <> M.ID_USERS) AS DATUM_READ,
                            MU.ID_USERS AS USERS_MESSAGE_ID,
        	                UM.KURZ AS USERS_MESSAGE_NAME 
                        FROM AUFGABE_MESSAGE AM
                        INNER JOIN MESSAGE M ON AM.ID_MESSAGE = M.ID
                        LEFT JOIN MESSAGE_USERS MU ON M.ID = MU.ID_MESSAGE 
                            AND MU.ID_USERS = {0}  
                        LEFT JOIN USERS U ON M.ID_USERS = U.ID  
                        LEFT JOIN USERS UM ON UM.ID =  MU.ID_USERS
                        WHERE AM.ID_AUFGABE = {1}
                        ORDER BY M.DATUM ", LanviVo.C_SharedData.ID_User, IdAufgabe))

        ' Kept for the return value: for example, 3 rows give True, while 0 rows give False and
        ' make Run skip the dialog.
        rowCount = myDaTa.Rows.Count

        ' Generovanie HTML obsahu
        For Each row As DataRow In myDaTa.Rows

            ' Decides the bubble side: messages written by the logged-in user become message-out
            ' blocks aligned right, and all others become message-in blocks aligned left.
            Dim isCurrentUser As Boolean = (CInt(row("USERS_CREATE_ID")) = LanviVo.C_SharedData.ID_User)
            ' The creator name comes from a left join, so a message whose creator has no USERS row
            ' falls back to the fixed label.
            Dim senderName As String = If(IsDBNull(row("USERS_CREATE_NAME")), "Benutzer", row("USERS_CREATE_NAME").ToString())
            Dim messageText As String = If(IsDBNull(row("TEXT")), "", row("TEXT").ToString())
            ' The fixed pattern gives day, month, four-digit year and 24-hour time, independent of
            ' how the column value is stored.
            Dim sentDate As String = CDate(row("DATUM_MESSAGE")).ToString("dd.MM.yyyy HH:mm")
            ' A message counts as read once a recipient has a read date.
            Dim isRead As Boolean = Not IsDBNull(row("DATUM_READ"))

            ' Escape HTML v texte správy
            messageText = System.Web.HttpUtility.HtmlEncode(messageText)

            ' Read status is rendered only for the user's own messages; incoming messages never
            ' show one.
            If isCurrentUser Then
                ' Správy aktuálneho používateľa, používanie HTML triedy message-out
                sbHTML.AppendLine($"
        <div class='message-out'>
            <div class='name'>{LanviVo.C_SharedData.User_Kurz}</div>
            <div class='sent'>{sentDate}</div>
            <div class='text'>{messageText}</div>")

                ' Status prečítania
                If isRead Then
                    ' Shows only the hour and minute of the earliest recipient read, without the
                    ' day.
                    Dim readTime As String = CDate(row("DATUM_READ")).ToString("HH:mm")
                    sbHTML.AppendLine($"    <div class='read-status'>✓ Prečítané {readTime}</div>")
                End If

                sbHTML.AppendLine("</div>")
            Else
                ' Správy iného používateľa, používanie HTML triedy message-in
                sbHTML.AppendLine($"
        <div class='message-in'>
            <div class='container'>
                <div class='name'>{senderName}</div>
                <div class='sent'>{sentDate}</div>
                <div class='text'>{messageText}</div>
            </div>
        </div>")
            End If
        Next

        ' Definovanie CSS štýlov pre chat
        Dim cssStyles As String = "
        .message-in {
            font-size: 14px;
            line-height: 21px;
            display: flex;
            flex-direction: row;
            align-items: flex-start;
            padding: 4px 16px;
            margin-bottom: 8px;
        }
        .message-in .container {
            display: flex;
            flex-grow: 1;
            flex-direction: column;
            align-items: flex-start;
        }
        .message-in .name {
            font-weight: bold;
            color: #999999;
            margin-bottom: 2px;
        }
        .message-in .sent {
            color: #999999;
            font-size: 12px;
            line-height: 18px;
            margin-bottom: 2px;
        }
        .message-in .text {
            background-color: #F0F0F0;
            padding: 12px 16px;
            border-radius: 0px 8px 8px 8px;
            border-bottom: solid 1px rgba(0,0,0,0.1);
            overflow-wrap: anywhere;
        }

        .message-out {
            font-size: 14px;
            line-height: 21px;
            display: flex;
            flex-direction: column;
            align-items: flex-end;
            padding: 4px 32px;
            margin-left: 96px;
            margin-bottom: 8px;
        }
        .message-out .name {
            font-weight: bold;
            color: #999999;
            margin-bottom: 2px;
        }
        .message-out .sent {
            color: #999999;
            font-size: 12px;
            line-height: 18px;
            margin-bottom: 2px;
        }
        .message-out .text {
            background-color: #DCF8C6;
            padding: 12px 16px;
            border-radius: 8px 0px 8px 8px;
            overflow-wrap: anywhere;
        }"

        ' Nastavenie obsahu a štýlov do HtmlContentControl
        htmlControl.HtmlTemplate.Template = sbHTML.ToString()
        ' The class names in cssStyles must match those emitted above (message-in with its
        ' container, message-out), or the bubbles lose their layout and colors.
        htmlControl.HtmlTemplate.Styles = cssStyles

        Return rowCount <> 0

    End Function

End Class
