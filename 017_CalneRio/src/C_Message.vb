''' <summary>
''' Reads and writes user messages in the MESSAGE table, records each recipient and read time in
''' MESSAGE_USERS, and links messages to tasks through AUFGABE_MESSAGE. Every write goes through
''' InsertMessage, which stores the text with the current user as sender and returns the new ID. The
''' callers then add recipient rows and, where needed, task links using that ID. Reading is filtered
''' by the current user's unread recipient rows, and MarkAsRead closes such a row by setting its
''' read time. Results come back as MessageItem objects, and two DevExpress HTML templates supply
''' the popup layouts, with captions taken from the shared localized string collection.
''' </summary>
Public Class C_Message
    ''' <summary>
    ''' Loaded once for the class and shared by every call; the message template reads keys 4503,
    ''' 4511 and 4512 from it, so a key used there must also appear in this list.
    ''' </summary>
    Private Shared ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "4518,4503,4511,4512", "")

    ''' <summary>
    ''' Keeps only digits and commas so the result can go straight into an SQL IN list, e.g. "12,
    ''' 5;x" becomes "12,5"; Nothing or a string with no digits gives "".
    ''' </summary>
    Private Shared Function SafeIdList(pIds As String) As String
        If pIds Is Nothing Then Return ""
        Return New String(pIds.Where(Function(ch) (ch >= "0"c AndAlso ch <= "9"c) OrElse ch = ","c).ToArray())
    End Function

    Public Shared Sub MarkAsRead(pIdMessage As Integer, pWithConfirm As Boolean)
        ' The leading 0 in front of each number leaves its value unchanged (042 is read as 42).
        ' Only the current user's recipient row is stamped, so other recipients still see the
        ' message as unread.
        DorlaVex.C_Data.ExecuteSQL($"UPDATE MESSAGE_USERS SET DATUM_READ = GETDATE() WHERE ID_USERS=0{LanviVo.C_SharedData.ID_User} AND ID_MESSAGE=0{pIdMessage}")

        ' With confirmation, the first 50 characters of the original text are wrapped into a
        ' localized notice. That notice is stored as a system message and addressed to the
        ' original message's sender.
        If pWithConfirm Then
            ' If the ID is not found, GetMessage returns an empty item, and the notice is built
            ' from its unset Text.
            Dim mMes = GetMessage(pIdMessage)
            Dim msgID = InsertNotification(MidetorLocCore.C_Loc.MeldungText("IN-G1-16{" & Left(mMes.Text, 50) & " ...}"))
            ' Selecting from MESSAGE by ID yields exactly one recipient row, the original sender,
            ' or none if the message no longer exists.
            DorlaVex.C_Data.ExecuteSQL($"INSERT INTO MESSAGE_USERS (ID_USERS,ID_MESSAGE) 
                                SELECT M.ID_USERS, {msgID}
                                    from MESSAGE M
                                    WHERE M.ID = {pIdMessage} ")
        End If
    End Sub
    ''' <summary>
    ''' Returns the current user's unread messages, oldest first, by keeping only messages whose
    ''' MESSAGE_USERS row for this user has no read time. Messages the user sent but did not receive
    ''' are not included.
    ''' </summary>
    Public Shared Function LoadAllMessage() As List(Of MessageItem)
        Dim colItemsNew As New List(Of MessageItem)
        Dim mTable = DorlaVex.C_Data.Table("SELECT M.ID, M.ID_USERS, USERS.KURZ USERS_KURZ , M.DATUM  , M.TEXT, M.IST_SYSTEM
            FROM MESSAGE M
            LEFT JOIN USERS ON M.ID_USERS = USERS.ID
            LEFT JOIN MESSAGE_USERS R ON R.ID_MESSAGE = M.ID
             WHERE r.DATUM_READ IS NULL AND R.ID_USERS = 0" & LanviVo.C_SharedData.ID_User & " ORDER BY M.DATUM ")
        For i = 0 To mTable.Rows.Count - 1
            ' Typ is derived by a bitwise And of Notification (1) with the Boolean IST_SYSTEM:
            ' True converts to -1, and 1 And -1 gives 1, i.e. Notification. False gives 0, i.e.
            ' Message.
            colItemsNew.Add(New MessageItem With {.ID = mTable.Rows(i)("ID"), .Text = mTable.Rows(i)("TEXT").ToString, .Datum = mTable.Rows(i)("DATUM"), .UserName = mTable.Rows(i)("USERS_KURZ").ToString, .Typ = MessageItem.FileItemType.Notification And CBool(mTable.Rows(i)("IST_SYSTEM"))})
        Next

        Return colItemsNew
    End Function

    ''' <summary>
    ''' Runs the same filter as LoadAllMessage but only counts the rows, so the count matches the
    ''' length of that list for the same user.
    ''' </summary>
    Public Shared Function GetUnreadMessageCount() As Integer

        Dim mTable = DorlaVex.C_Data.Table("SELECT M.ID
            FROM MESSAGE M
            LEFT JOIN USERS ON M.ID_USERS = USERS.ID
            LEFT JOIN MESSAGE_USERS R ON R.ID_MESSAGE = M.ID
             WHERE r.DATUM_READ IS NULL AND R.ID_USERS = 0" & LanviVo.C_SharedData.ID_User & " ORDER BY M.DATUM ")

        Return mTable.Rows.Count

    End Function

    ''' <summary>
    ''' Looks up a single message by ID regardless of recipient or read state.
    ''' </summary>
    Public Shared Function GetMessage(pID As Integer) As MessageItem
        Dim mTable = DorlaVex.C_Data.Table($"SELECT M.ID, M.ID_USERS, USERS.KURZ USERS_KURZ , M.DATUM  , M.TEXT, M.IST_SYSTEM
            FROM MESSAGE M
            LEFT JOIN USERS ON M.ID_USERS = USERS.ID
            WHERE M.ID =0{pID}
            ORDER BY M.DATUM ")
        If mTable.Rows.Count > 0 Then
            Return New MessageItem With {.ID = mTable.Rows(0)("ID"), .Text = mTable.Rows(0)("TEXT").ToString(), .Datum = mTable.Rows(0)("DATUM"), .UserName = mTable.Rows(0)("USERS_KURZ").ToString(), .Typ = (MessageItem.FileItemType.Notification And CBool(mTable.Rows(0)("IST_SYSTEM")))}
        Else
            ' When no row matches, an empty item is returned instead of Nothing, with ID 0, Text
            ' Nothing and Typ Message, so callers must check the ID.
            Return New MessageItem
        End If
    End Function

    ''' <summary>
    ''' Asks the user first and returns False on No. After Yes, it deletes in dependency order: task
    ''' links, then reply references from other messages (set to NULL so replies survive), then
    ''' recipient rows, and the message itself last.
    ''' </summary>
    Public Shared Function DeleteMessage(pIdMessage As Integer) As Boolean
        If LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
            Try
                DorlaVex.C_Data.ExecuteSQL("DELETE FROM AUFGABE_MESSAGE WHERE ID_MESSAGE =0" & pIdMessage)
                DorlaVex.C_Data.ExecuteSQL("UPDATE MESSAGE  SET ID_MESSAGE_REPLY = NULL WHERE ID_MESSAGE_REPLY =0" & pIdMessage)
                DorlaVex.C_Data.ExecuteSQL("DELETE FROM MESSAGE_USERS WHERE ID_MESSAGE=0" & pIdMessage)
                DorlaVex.C_Data.ExecuteSQL("DELETE FROM MESSAGE WHERE ID=0" & pIdMessage)
                Return True
            Catch ex As Exception
                ' Any database error is shown to the user with its text and reported as False
                ' rather than thrown.
                LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Ordinary user message, stored with IST_SYSTEM 0.
    ''' </summary>
    Public Shared Function InsertMessage(message As String) As Integer
        Return InsertMessage(message, False)
    End Function

    ''' <summary>
    ''' System notice, stored with IST_SYSTEM 1, which LoadAllMessage and GetMessage map to Typ
    ''' Notification.
    ''' </summary>
    Public Shared Function InsertNotification(message As String) As Integer
        Return InsertMessage(message, True)
    End Function

    ''' <summary>
    ''' The current user is always the sender. OUTPUT INSERTED.ID makes the INSERT return a one-row
    ''' table, and its first cell is the new message ID used by every caller to attach recipients.
    ''' The text goes through ToSQL before being placed in the statement.
    ''' </summary>
    Public Shared Function InsertMessage(message As String, isSystem As Boolean) As Integer
        Return DorlaVex.C_Data.Table($"INSERT INTO MESSAGE (ID_USERS, TEXT , IST_SYSTEM) OUTPUT INSERTED.ID VALUES ({LanviVo.C_SharedData.ID_User},{CalbeTra.CommExtensions.ExtensionsSQL.ToSQL(message)}, {If(isSystem, 1, 0)})").Rows(0)(0)
    End Function

    ''' <summary>
    ''' Creates a reply with the same three steps used elsewhere. It stores the text, points
    ''' ID_MESSAGE_REPLY at the original, then addresses it to the original's sender.
    ''' </summary>
    Public Shared Function ReplayMessage(message As String, origMessageID As Integer) As Integer
        Dim mID = InsertMessage(message)
        DorlaVex.C_Data.ExecuteSQL($"UPDATE MESSAGE SET ID_MESSAGE_REPLY = {origMessageID} WHERE ID={mID}")
        DorlaVex.C_Data.ExecuteSQL($"INSERT INTO MESSAGE_USERS (ID_USERS,ID_MESSAGE) 
                                SELECT M.ID_USERS, {mID}
                                    from MESSAGE M
                                    WHERE M.ID = {origMessageID} ")
        ' Copies every task link of the original onto the reply with IST_COMMUNICATION 1. If the
        ' original belongs to two tasks, the reply gets two links; with none, it gets none.
        DorlaVex.C_Data.ExecuteSQL($"INSERT INTO AUFGABE_MESSAGE (ID_AUFGABE, ID_MESSAGE, IST_COMMUNICATION)
          SELECT ID_AUFGABE,{mID}, 1
          FROM AUFGABE_MESSAGE
          WHERE ID_MESSAGE = {origMessageID}")
        Return mID
    End Function

    ''' <summary>
    ''' Sends a task comment to the other party of the task, then links the message to the task as
    ''' communication (IST_COMMUNICATION 1).
    ''' </summary>
    Public Shared Function AddAufgabeMessage(message As String, aufgabeID As Integer) As Integer

        Dim idUsersAufgabe As Integer = 0
        Dim idUsersAufgabeId As Integer = 0

        Dim t As DataTable = DorlaVex.C_Data.Table("SELECT ID_USERS, ID_USERS_AUFGABE FROM AUFGABE WHERE ID = " & aufgabeID)

        ' If the task does not exist, both IDs stay 0.
        If t.Rows.Count > 0 Then
            idUsersAufgabe = t.Rows(0)("ID_USERS")
            idUsersAufgabeId = t.Rows(0)("ID_USERS_AUFGABE")
        End If
        t = Nothing

        ' Recipient is whichever side the current user is not. With creator 5 and assignee 9, user
        ' 9 sends to 5, and any other user, including 5, sends to 9. For a missing task this
        ' resolves to 0.
        Dim aufgabeUserID As Integer = If(LanviVo.C_SharedData.ID_User = idUsersAufgabeId, idUsersAufgabe, idUsersAufgabeId)

        Dim mID As Integer = InsertMessage(message)
        DorlaVex.C_Data.ExecuteSQL($"INSERT INTO MESSAGE_USERS (ID_USERS,ID_MESSAGE) VALUES ({aufgabeUserID},{mID})")
        DorlaVex.C_Data.ExecuteSQL($"INSERT INTO AUFGABE_MESSAGE (ID_AUFGABE,ID_MESSAGE ,IST_COMMUNICATION )  VALUES ( {aufgabeID},{mID} , 1 ) ")
        Return mID
    End Function

    ''' <summary>
    ''' Addresses a new message to the listed users. The IN list starts with 0, so "3,7" becomes IN
    ''' (03,7) and an empty list becomes IN (0). Users flagged UNZULASSIG, the sender and unknown
    ''' IDs receive no row.
    ''' </summary>
    Public Shared Function SaveMessage(message As String, userIds As String) As Integer
        Dim mID = InsertMessage(message)
        DorlaVex.C_Data.ExecuteSQL($"INSERT INTO MESSAGE_USERS (ID_USERS,ID_MESSAGE) 
                                SELECT  USERS.ID, {mID} MESSAGE_ID  
                                FROM USERS 
                                WHERE USERS.UNZULASSIG =0 AND USERS.ID <> {LanviVo.C_SharedData.ID_User} AND USERS.ID IN (0{SafeIdList(userIds)})")

        Return mID
    End Function

    ''' <summary>
    ''' Sends the message as in SaveMessage and also creates one task per recipient. The same USERS
    ''' filter is used, so tasks and recipient rows cover the same users.
    ''' </summary>
    Public Shared Function SaveMessageAsTask(message As String, userIds As String) As Integer
        Dim mID = SaveMessage(message, userIds)
        ' The task is created by the current user and assigned to each recipient. Its title is
        ' built from the sender's short name, and its description is the message text. OUTPUT
        ' returns one row per created task.
        Dim mTableAufgabe = DorlaVex.C_Data.Table($"INSERT INTO AUFGABE (ID_USERS, ID_USERS_AUFGABE, TITEL, BESCHREIBUNG ) 
                                OUTPUT INSERTED.ID
                                SELECT {LanviVo.C_SharedData.ID_User},  USERS.ID, {CalbeTra.CommExtensions.ExtensionsSQL.ToSQL("Neu Aufgabe von " & LanviVo.C_SharedData.User_Kurz)}, {CalbeTra.CommExtensions.ExtensionsSQL.ToSQL(message)}  
                                FROM USERS 
                                WHERE USERS.UNZULASSIG =0 AND USERS.ID <> {LanviVo.C_SharedData.ID_User} AND USERS.ID IN (0{SafeIdList(userIds)})")

        ' Each new task is linked to the single shared message with IST_COMMUNICATION 0, unlike
        ' replies and task comments, which use 1.
        For ZI = 0 To mTableAufgabe.Rows.Count - 1
            DorlaVex.C_Data.ExecuteSQL($"INSERT INTO AUFGABE_MESSAGE (ID_AUFGABE,ID_MESSAGE ,IST_COMMUNICATION ) 
                                VALUES ( {mTableAufgabe.Rows(ZI)("ID")},{mID} , 0 ) ")
        Next

        Return mID
    End Function

    Public Shared Function GetHtmlTemlateMessage() As DevExpress.Utils.Html.HtmlTemplate
        Return New DevExpress.Utils.Html.HtmlTemplate With {.Template = "<div class=""container"">
                        <div class=""popup"">
    	                    <div class=""header"">
    		                    <div class=""header-caption"">
    			                    <img src=""message_icon"" class=""header-caption-icon"" />
    			                    <div class=""header-caption-text"">" & ColString("4503") & "</div>
    		                    </div>
    		                    <div class=""header-buttons"">
    			                    <div id=""closeButton"" class=""header-button"">
    				                    <img src=""message_close"" class=""close-button"" />
    			                    </div>
    		                    </div>
    	                    </div>
    	                    <div class=""message"">
    		                    <div class=""message-text-container"">
    			                    <div Class=""message-caption"">${Caption}</div>
    			                    <div class=""message-text"">${Text}</div>
    		                    </div>
    	                    </div>
    	                    <div class=""buttons"">
    		                    <div id=""replyButton"" class=""button"">" & ColString("4511") & "</div>
    		                    <div id=""readButton"" class=""button"">" & ColString("4512") & "</div>
    	                    </div>
	                    </div>
                    </div>",
            .Styles = ".container{
                            padding: 6px 14px 20px 14px;
                        } 
                        .popup{
	                        width: 362px;
	                        height: auto;
	                        padding: 4px;
	                        border-radius: 4px;
                            box-shadow: 0px 8px 16px rgba(0,0,0,0.25);
                            border: 1px solid @WindowText/0.2;
                            display: flex;
                            flex-direction: column;
                            font-family: ""Segoe UI"";
                            text-align: center;
                            justify-content: space-around;
                            background-color: @Control;
	                        color: @ControlText;
	                        font-size: 10pt;
                        }
                        .header{
	                        display: flex;
	                        flex-direction: row;
	                        justify-content: space-between;
	                        font-family: 'Segoe UI Semibold';
                        }
                        .header-caption{
	                        padding: 10px 10px 0px 10px;
	                        display: flex;
	                        flex-direction: row;
                        }
                        .header-caption-icon{
	                        width: 18px;
	                        height: 18px;
                        }
                        .header-caption-text{
	                        padding-left: 10px;
                        }
                        .header-buttons{
	                        display: flex;
	                        flex-direction: row;
	                        padding: 5px 2px 0px 0px;
                        }
                        .header-button{
	                        padding: 5px;
	                        border-radius: 2px;
	                        align-self: center;
                        }
                        .header-button:hover{
	                        background-color: @HotTrackedColor/0.9;
                        }
                        .header-button:active{
	                        background-color: @HotTrackedColor/0.6;
                        }
                        .close-button{
	                        width: 18px;
	                        height: 18px;
                        }
                        .message{
	                        display: flex;
	                        flex-direction: row;
                        }
                        .message-text-container{
	                        text-align: left;
	                        padding: 10px;
                        }
                        .message-image-container{
	                        align-self: center;
	                        padding: 9px;
                        }
                        .message-image{
	                        width: 54px;
	                        height: 54px;
                        }
                        .message-caption{
	                        font-size: 10.5pt;
	                        font-family: 'Segoe UI Semibold';
                        }
                        .message-text{
                        }
                        .buttons{
	                        display: flex;
	                        flex-direction: row;
	                        justify-content: space-between;
                        }
                        .button{
	                        margin: 9px;
	                        padding: 8px;
	                        width: 100%;
	                        border-radius: 4px;
	                        box-shadow: 1px 1px 1px rgba(0,0,0,0.25);
                            background-color: @Window;
                            color: @WindowText;
                            font-size: 10.5pt;
                            font-family: 'Segoe UI Semibold';
                            border: 1px solid @WindowText/0.1;
    
                        }
                        .button:hover{
	                        background-color: @HotTrackedColor/0.9;
	                        color: @HotTrackedForeColor;
	                        border: 1px solid @HotTrackedForeColor/0.2;
                        }
                        .button:active{
	                        background-color: @HotTrackedColor/0.6;
                        }"}
    End Function
    ''' <summary>
    ''' Smaller DevExpress popup for notices: an icon, the same ${Caption} and ${Text} placeholders,
    ''' and only a close element. It has no reply or read buttons and no localized strings.
    ''' </summary>
    Public Shared Function GetHtmlTemlateNotification() As DevExpress.Utils.Html.HtmlTemplate
        Return New DevExpress.Utils.Html.HtmlTemplate With {.Template = "<div class=""container"">
                    <div class=""popup"">        	
    	                <div class=""stripe""></div>
    	                <div class=""content"">
    		                <div class=""icon-container"">
        		                <img class=""icon"" src=""message_check"">
    		                </div>
        	                <div class=""message"">
            	                <div class=""caption"">${Caption}</div>
            	                <div class=""text"">${Text}</div>
        	                </div>
    		                <div id=""closeButton"" class=""close-button"">
        		                <img class=""close-icon"" src=""message_close"">
    		                </div>
    	                </div>
                    </div>
                </div>",
            .Styles = ".container{
	                            width: 378px;
	                            height: auto;
	                            padding: 7px 12px 12px 7px;
                            }
                            .popup{
	                            background-color: @Window/0.95;
	                            border-radius: 6px;
	                            border-style: solid;
	                            border-width: 1px 1px 1px 0px;
	                            box-shadow: 2px 2px 12px @Black/0.2;
	                            border-color: @Black/0.3;
	                            display: flex;
	                            flex-direction: row;
                            }
                            .content{
	                            width: 100%;
	                            display: flex;
	                            flex-direction: row;
	                            align-items: center;
	                            background-color: @Black/0.015;
                            }
                            .stripe{
	                            width: 3px;
	                            background-color: @Black/0.8;
	                            height: 100%;
	                            border-radius: 6px 0px 0px 6px;
                            }
                            .message{
	                            display: flex;
	                            flex-direction: column;
	                            padding: 8px;
	                            font-family: 'Segoe UI';
	                            color: @WindowText;
                            }
                            .icon-container{
	                            padding: 8px;
                            }
                            .icon{
	                            width: 22px;
	                            height: 22px;
                            }
                            .caption{
	                            font-size: 11pt;
	                            font-weight: bold;
	                            padding: 6px;
                            }
                            .text{
	                            font-size: 10.5pt;
	                            padding: 0px 6px 6px 6px;
                            }
                            .close-button{
	                            padding: 8px;
	                            border-radius: 4px 0px 0px 4px;
                            }
                            .close-button:hover{
	                            background-color: @Black/0.1;
                            }
                            .close-button:active{
	                            background-color: @Black/0.2;
                            }
                            .close-icon{
	                            width: 22px;
	                            height: 22px;
                            }"}
    End Function

End Class

''' <summary>
''' Data holder for one message as shown in lists and popups, with a formatted header line.
''' </summary>
Public Class MessageItem
    ''' <summary>
    ''' Loaded per instance; only key 4518 is used, as the Header format string.
    ''' </summary>
    Private colString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "4518", "")

    Public Property ID As Integer
    Public Property Text As String
    Public Property Datum As Date
    Public Property UserName As String
    ''' <summary>
    ''' Defaults to Message, which is what items built without an explicit Typ carry.
    ''' </summary>
    Public Property Typ As FileItemType = FileItemType.Message
    Public ReadOnly Property Header As String
        Get
            ' The localized format receives {0} as UserName and {1} as Datum in day.month.year
            ' hour:minute form. It is recomputed on each read, so it follows later changes to
            ' either property.
            Return String.Format(colString("4518"), UserName, Datum.ToString("dd.MM.yyyy HH:mm"))
        End Get
    End Property

    ''' <summary>
    ''' Message is 0 and Notification is 1; LoadAllMessage and GetMessage rely on these values when
    ''' combining Notification with IST_SYSTEM.
    ''' </summary>
    Public Enum FileItemType
        Message
        Notification
    End Enum

    ''' <summary>
    ''' Copies the five settable properties into a new MessageItem. Called on a MessageAufgabeItem,
    ''' it still returns a plain MessageItem, so ID_Aufgabe is not carried over.
    ''' </summary>
    Public Function Clone() As MessageItem
        Return New MessageItem With {
            .ID = ID,
            .Text = Text,
            .Datum = Datum,
            .UserName = UserName,
            .Typ = Typ
        }

    End Function
End Class

''' <summary>
''' MessageItem that also carries the ID of the task it belongs to.
''' </summary>
Public Class MessageAufgabeItem
    Inherits MessageItem
    Public Property ID_Aufgabe As Integer

End Class
