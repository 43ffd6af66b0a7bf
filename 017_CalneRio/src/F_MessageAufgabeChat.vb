' Shows the messages linked to one Aufgabe as a chat transcript, in a modal dialog built from an
' HTML template control. Run stores the Aufgabe id, loads the form's localized strings and action
' menu, then calls RefreshData. RefreshData queries the messages and builds the chat markup and
' CSS. The saved position is restored and the dialog shown only when that query returned rows.
' Closing the form saves its position again.
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports LanviVo
Imports DorlaVex

Public Class F_MessageAufgabeChat
  Dim ColString As Collection
  Dim bolOk As Boolean = False
  ''' <summary>
  ''' Set by Run and read in RefreshData's WHERE clause, so it must be assigned before RefreshData
  ''' runs.
  ''' </summary>
  Dim IdAufgabe As Integer = 0

  ''' <summary>
  ''' Pairs with the LoadFormDX call in Run, so the next opening restores the size and position
  ''' saved here.
  ''' </summary>
  Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    LanviVo.C_Position.SaveFormDX(Me)
  End Sub

  ''' <summary>
  ''' Returns False without ever showing the form when the Aufgabe has no messages; otherwise it
  ''' returns bolOk after the modal dialog closes.
  ''' </summary>
  Public Function Run(ByVal pIdAufgabe As Integer) As Boolean
    bolOk = False
    IdAufgabe = pIdAufgabe

    MidetorLocCore.C_Loc.LoadFormStrings(Me)
    Dim ActionMenuCls As New C_FormAction(Me)
    ActionMenuCls.InitCustomActionMenu()

    ' An Aufgabe with zero linked messages makes RefreshData return False, so the position is not
    ' loaded and no empty dialog appears.
    If Not RefreshData() Then
      Return False
    End If

    C_Position.LoadFormDX(Me)
    Me.ShowDialog()
    Return bolOk
  End Function

  Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
    Me.Close()
  End Sub

  Private Function RefreshData() As Boolean
    Dim pCount As Integer = 0
    Dim sbChat As New System.Text.StringBuilder
    ' Gives one row per AUFGABE_MESSAGE link, oldest message first. MESSAGE_USERS is joined only
    ' for the current user's row. DATUM_READ ignores the author's own row. The user and Aufgabe
    ' ids are inserted straight into the SQL text.
    Dim messages As DataTable = C_Data.Table($"SELECT 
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
                            AND MU.ID_USERS = {C_SharedData.ID_User}  
                        LEFT JOIN USERS U ON M.ID_USERS = U.ID  
                        LEFT JOIN USERS UM ON UM.ID =  MU.ID_USERS
                        WHERE AM.ID_AUFGABE = {IdAufgabe}
                        ORDER BY M.DATUM ")
    ' Kept as the return value, so a non-zero count is what lets Run show the dialog.
    pCount = messages.Rows.Count

    For Each row As DataRow In messages.Rows
      ' Messages written by the logged-in user are drawn as outgoing bubbles on the right, all
      ' others as incoming.
      Dim isSent = CInt(row("USERS_CREATE_ID")) = C_SharedData.ID_User
      ' The author name comes from a LEFT JOIN and can be null, so a generic label is used
      ' instead.
      Dim userName = If(IsDBNull(row("USERS_CREATE_NAME")), "Benutzer", row("USERS_CREATE_NAME").ToString())
      Dim messageText = If(IsDBNull(row("TEXT")), "", row("TEXT").ToString())
      ' Day, month and year with 24-hour time; the read status below shows only hours and minutes.
      Dim sentDate = CDate(row("DATUM_MESSAGE")).ToString("dd.MM.yyyy HH:mm")
      ' The read date is the earliest one among the recipients' MESSAGE_USERS rows. No recipient
      ' read date gives no read-status line.
      Dim isRead = Not IsDBNull(row("DATUM_READ"))

      ' Escape HTML characters in message text to prevent XSS
      messageText = System.Web.HttpUtility.HtmlEncode(messageText)

      ' Outgoing bubbles show the current user's short name from shared data, not the queried
      ' author name.
      If isSent Then
        sbChat.AppendLine($"
        <div class='message-out'>
            <div class='name'>{C_SharedData.User_Kurz}</div>
            <div class='sent'>{sentDate}</div>
            <div class='text'>{messageText}</div>")

        If isRead Then
          Dim readDate = CDate(row("DATUM_READ")).ToString("HH:mm")
          sbChat.AppendLine($"    <div class='read-status'>✓ Prečítané {readDate}</div>")
        End If

        ' Closed only after the optional read-status line, so that line stays inside the outgoing
        ' message block.
        sbChat.AppendLine("</div>")
      Else
        ' Incoming bubbles get an extra container div and never show a read status.
        sbChat.AppendLine($"
        <div class='message-in'>
            <div class='container'>
                <div class='name'>{userName}</div>
                <div class='sent'>{sentDate}</div>
                <div class='text'>{messageText}</div>
            </div>
        </div>")
      End If
    Next

    ' Add CSS styles for chat bubbles
    Dim cssStyles = "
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

    ' Set both template and styles
    htmlControl.HtmlTemplate.Template = sbChat.ToString()
    ' The class names in this CSS must match those written into the template above, or the bubbles
    ' render unstyled.
    htmlControl.HtmlTemplate.Styles = cssStyles

    ' Zero rows still set an empty template, but the False result keeps Run from showing it.
    Return pCount <> 0
  End Function 'RefreshData


End Class
