' Acts as the static service layer of the messenger. It turns rows from C_MessageNGData into chat,
' message, popup, group, contact and ACL items for the interface, and it carries out the matching
' writes. Every query and write is scoped to C_SharedData.ID_User, the current user. Each
' multi-step write runs between C_Data.BeginTransaction and Commit, with Rollback in the catch
' block. Failures come back as False or 0 with a text in the ByRef pErrText instead of an
' exception. Private helpers hold the shared rules: GetOrCreateDirectChat and
' GetOrCreateAufgabeChat, which expect to run inside a caller's open transaction, ReadFiles plus
' InsertMessageWithFiles for attachments, SetBlocks for author grouping, and a lock-guarded cache
' of localized texts.
Imports System.IO
Imports LanviVo
Imports MidetorLocCore
Imports DorlaVex

''' <summary>
''' Has no instance state. The only shared mutable state is the localized-text cache, which is
''' guarded by _locLock, so the methods can be called from any caller without setup.
''' </summary>
Public Class C_MessageNG

    ''' <summary>
    ''' The message length limit, applied after trimming in SendMessage and PrepareRund.
    ''' AttachmentText also shortens its fallback text to this length.
    ''' </summary>
    Public Const TEXT_MAX = 4000 'Max Länge
    Public Const REFRESH_SECONDS = 10 'Intervall automatisches Nachladen

    ''' <summary>
    ''' SetBlocks compares the gap with a strict greater-than. A gap of exactly 10 minutes therefore
    ''' still counts as the same block.
    ''' </summary>
    Private Const BLOCK_GAP_MINUTES = 10 'Nachrichten eines Users in diesem Abstand = ein Block

    Public Const REPLY_MAX_MESSAGES = 5
    Public Const GROUP_NAME_MAX = 250

    ''' <summary>
    ''' Maps loc IDs to texts for every caller of LocStringId and LocPreload. Entries are only ever
    ''' added. IDs that the loader does not return are never stored, so they are requested again on
    ''' each call.
    ''' </summary>
    Private Shared ReadOnly _locCache As New Dictionary(Of Integer, String)
    Private Shared ReadOnly _locLock As Object = New Object

    Public Shared ReadOnly Property IsNG As Boolean
        Get
            ' The messenger counts as enabled only when the option value is exactly 1. Any other
            ' number, including 0, disables it.
            Return C_Optionen.GetNumber("DEMO_MESSANGER") = 1
        End Get
    End Property


    ' --- Direktchats ---

    'Laden
    Public Shared Function LoadDirectChats() As List(Of MessageNGChatItem)

        ' Loads only chat rows that already exist for me. The list itself is driven by the user
        ' list further down.
        Dim dt_chats = C_MessageNGData.LoadChats(C_SharedData.ID_User, MessageNGChatTyp.Direkt)

        'Direktchat = genau 1 Partner, also Chat->Partner 1:1
        Dim chats = dt_chats.AsEnumerable.Where(Function(x) x.Field(Of Byte)("TYP") = 1).GroupBy(Function(x) x.Field(Of Integer)("ID_PARTNER")).ToDictionary(Function(g) g.Key, Function(g) g.First)

        Dim l As New List(Of MessageNGChatItem)
        ' Every user returned by LoadUsers gets an entry, whether or not a chat exists with them.
        ' Users without a chat keep ChatId 0, which makes SendMessage create the direct chat on
        ' the first send.
        For Each r As DataRow In C_MessageNGData.LoadUsers(C_SharedData.ID_User).Rows
            Dim id_partner = r.Field(Of Integer)("ID")

            'Item anlegen und Stammdaten setzen
            Dim item As New MessageNGChatItem With {
                .Typ = MessageNGChatTyp.Direkt,
                .PartnerUserId = id_partner,
                .Name = UserName(r.Field(Of String)("KURZ"), r.Field(Of String)("LANG")),
                .MemberCount = 2
            }
            item.Avatar = C_MessageNGAvatar.GetUserFoto(id_partner, r.Field(Of Boolean)("HAS_FOTO"))
            item.AvatarColor = C_MessageNGAvatar.GetColor(id_partner)
            item.IsOnline = C_Lock.IsUserInDB(id_partner)
            item.LastLogin = r.Field(Of Date?)("DATUM_LETZTEANMELDUNG")

            'Chat ergänzen, wenn bereits vorhanden
            Dim row_chat As DataRow = Nothing
            ' FillChat overwrites MemberCount with the stored value and fills ChatId, LastDatum
            ' and UnreadCount. Without a match those fields keep their defaults.
            If chats.TryGetValue(id_partner, row_chat) = True Then
                FillChat(item, row_chat)
            End If

            l.Add(item)
        Next

        ' SortChats puts chats with activity first, so contacts without a chat end up after them,
        ' sorted alphabetically.
        Return SortChats(l)
    End Function

    'Kontaktdaten laden (für den Popup-Kontakttyp)
    Public Shared Function LoadContact(pChat As MessageNGChatItem) As MessageNGContactItem

        ' Only a direct chat with a known partner can be shown as a contact. Group and task chats
        ' get Nothing.
        If pChat Is Nothing OrElse pChat.Typ <> MessageNGChatTyp.Direkt OrElse pChat.PartnerUserId = 0 Then Return Nothing

        Dim dt = C_MessageNGData.LoadUserInfo(pChat.PartnerUserId)
        If dt.Rows.Count = 0 Then Return Nothing

        ' The three phone labels come from the loc texts with the keys 994, 99 and 995. Each key
        ' is used below for exactly one phone column.
        Dim locs = C_Loc.LoadColString(2, "994,99,995", "")
        Dim row = dt.Rows(0)

        'Stammdaten vom Partner setzen
        Dim item As New MessageNGContactItem With {.UserId = pChat.PartnerUserId}
        ' A null NAME column falls back to the chat's display name. The subtitle, avatar and
        ' colour are copied from the chat item and are not reloaded.
        item.Name = If(row.Field(Of String)("NAME"), pChat.Name).Trim
        item.SubTitle = pChat.SubTitle
        item.Email = If(row.Field(Of String)("EMAIL"), "").Trim
        item.Avatar = pChat.Avatar
        item.AvatarColor = pChat.AvatarColor

        'Nur vorhandene Telefone aufnehmen, Mobil zuerst
        AddPhone(item, locs("99"), row.Field(Of String)("MOBIL"))
        AddPhone(item, locs("995"), row.Field(Of String)("MOBIL_GESCH"))
        AddPhone(item, locs("994"), row.Field(Of String)("MOBIL_PRIVAT"))

        Return item
    End Function

    'Telefon eintragen, wenn vorhanden und noch nicht vorhanden
    Private Shared Sub AddPhone(pItem As MessageNGContactItem, pLabel As String, pNumber As String)

        ' Null or blank numbers are dropped. A number made only of spaces trims to "" and is
        ' ignored.
        Dim number = If(pNumber, "").Trim
        If number = "" Then Return

        Dim item As MessageNGContactPhone = New MessageNGContactPhone With {.Label = pLabel, .Number = number}
        ' Duplicates are detected by comparing TelUri and not the raw text.
        If pItem.Phones.Any(Function(x) x.TelUri = item.TelUri) = False Then pItem.Phones.Add(item)
    End Sub

    'Löschen
    Public Shared Function DeleteDirectChat(pChat As MessageNGChatItem, ByRef pErrText As String) As Boolean

        pErrText = ""

        ' A direct chat that was never created (ChatId 0) cannot be deleted, and False comes back
        ' with an empty error text.
        If pChat Is Nothing OrElse pChat.Typ <> MessageNGChatTyp.Direkt OrElse pChat.ChatId = 0 Then Return False

        C_Data.BeginTransaction()
        Try
            'Nur als Mitglied löschen
            If C_MessageNGData.IsChatMember(pChat.ChatId, C_SharedData.ID_User, CType(1, MessageNGChatTyp)) = True Then
                C_MessageNGData.DeleteChat(pChat.ChatId)
            End If
            C_Data.Commit()

        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        Return True
    End Function

    ' --- Gruppenchats ---

    'Laden
    Public Shared Function LoadGroupChats() As List(Of MessageNGChatItem)

        ' Only rows with TYP 2 become group items. The name comes from the row, and FillChat adds
        ' ID, member count, last date and unread count.
        Return SortChats(C_MessageNGData.LoadChats(C_SharedData.ID_User, MessageNGChatTyp.Gruppe).AsEnumerable.Where(Function(x) x.Field(Of Byte)("TYP") = 2).Select(Function(x)
                                                                                                                                                                      Dim item As New MessageNGChatItem With {
                                                                                                                                                                          .Typ = MessageNGChatTyp.Gruppe,
                                                                                                                                                                          .Name = x.Field(Of String)("NAME")
                                                                                                                                                                      }
                                                                                                                                                                      FillChat(item, x)
                                                                                                                                                                      ' The colour is derived from ChatId + 3 and not from
                                                                                                                                                                      ' a user ID. LoadReply builds group items with the
                                                                                                                                                                      ' same input.
                                                                                                                                                                      item.AvatarColor = C_MessageNGAvatar.GetColor(item.ChatId + 3)
                                                                                                                                                                      Return item
                                                                                                                                                                  End Function).ToList)
    End Function

    ' --- allgemein Chats ---


    Private Shared Sub FillChat(pItem As MessageNGChatItem, pRow As DataRow)
        ' Every chat query consumed here must supply ID, MEMBER_COUNT, LAST_DATUM and
        ' UNREAD_COUNT. Only LAST_DATUM may be null.
        pItem.ChatId = pRow.Field(Of Integer)("ID")
        pItem.MemberCount = pRow.Field(Of Integer)("MEMBER_COUNT")
        pItem.LastDatum = pRow.Field(Of Date?)("LAST_DATUM")
        pItem.UnreadCount = pRow.Field(Of Integer)("UNREAD_COUNT")
    End Sub

    Private Shared Function SortChats(pList As List(Of MessageNGChatItem)) As List(Of MessageNGChatItem)
        ' Dated chats come first (HasValue True sorts before False), newest date first, and then
        ' by name. Example: chats dated 09:00 and 11:00 plus an undated "Anna" sort as 11:00,
        ' 09:00, Anna.
        Return pList.OrderByDescending(Function(x) x.LastDatum.HasValue).ThenByDescending(Function(x) x.LastDatum).ThenBy(Function(x) x.Name).ToList
    End Function

    ' --- Nachrichten im Chat ---

    'laden, älteste zuerst
    Public Shared Function LoadMessages(pChat As MessageNGChatItem) As List(Of MessageNGItem)

        Dim l As New List(Of MessageNGItem)
        ' An unsaved chat (ChatId 0), for example a new direct chat, has no messages, so an empty
        ' list is returned without a query.
        If pChat Is Nothing OrElse pChat.ChatId = 0 Then Return l

        For Each r As DataRow In C_MessageNGData.LoadMessages(pChat.ChatId).Rows
            l.Add(MapMessage(r, pChat))
        Next

        If l.Count > 0 Then
            'Anhänge in einem Rutsch nachladen
            Dim lookup = l.ToDictionary(Function(x) x.Id)
            For Each r As DataRow In C_MessageNGData.LoadChatAttachments(pChat.ChatId).Rows
                Dim item As MessageNGItem = Nothing
                If lookup.TryGetValue(r.Field(Of Integer)("ID_MESSAGE"), item) = True Then
                    item.Attachments.Add(New MessageNGAttachmentItem With {
                        .Id = r.Field(Of Integer)("ID"),
                        .MessageId = item.Id,
                        .Name = r.Field(Of String)("DOKUMENT"),
                        .Size = r.Field(Of Long)("FILE_SIZE")
                    })
                End If
            Next
        End If

        ' The block flags are computed after loading because they depend on the order of
        ' neighbouring messages, which comes from the query.
        SetBlocks(l)

        Return l
    End Function

    Private Shared Function MapMessage(pRow As DataRow, pChat As MessageNGChatItem) As MessageNGItem

        Dim id_user = pRow.Field(Of Integer)("ID_USERS")

        ' Builds one display message from a message row. IsOwn compares with the current user,
        ' IsGroup comes from the chat and not from the row, and the read counts are passed through
        ' for the read-status display.
        Return New MessageNGItem With {
           .Id = pRow.Field(Of Integer)("ID"),
           .ChatId = pChat.ChatId,
           .UserId = id_user,
           .UserName = UserName(pRow.Field(Of String)("KURZ"), pRow.Field(Of String)("LANG")),
           .Datum = pRow.Field(Of Date)("DATUM"),
           .Text = pRow.Field(Of String)("TEXT"),
           .IsOwn = (id_user = C_SharedData.ID_User),
           .IsGroup = (pChat.Typ = MessageNGChatTyp.Gruppe),
           .RecipientCount = pRow.Field(Of Integer)("RECIPIENT_COUNT"),
           .ReadCount = pRow.Field(Of Integer)("READ_COUNT"),
           .Avatar = C_MessageNGAvatar.GetUserFoto(id_user, pRow.Field(Of Boolean)("HAS_FOTO")),
           .AvatarColor = C_MessageNGAvatar.GetColor(id_user)
        }
    End Function

    Public Shared Function GetAttachmentFile(pAttachment As MessageNGAttachmentItem) As Byte()

        If pAttachment Is Nothing Then Return Nothing

        ' The current user's ID is passed along with the attachment ID, so the data layer decides
        ' access. A null attachment returns Nothing without a query.
        Return C_MessageNGData.LoadAttachmentFile(pAttachment.Id, C_SharedData.ID_User)
    End Function

    'Autorblöcke markieren
    Public Shared Sub SetBlocks(pList As List(Of MessageNGItem))

        ' Expects the list in chronological order. Example with the same user at 10:00, 10:08 and
        ' 10:19, then another user: first, not first (8 minutes), first (11 minutes), first (new
        ' author).
        Dim liste_prev As MessageNGItem = Nothing
        For Each m In pList
            'neuer Block bei erster Nachricht, neuem Autor oder größerem Abstand
            m.IsFirstOfBlock = (liste_prev Is Nothing OrElse liste_prev.UserId <> m.UserId OrElse (m.Datum - liste_prev.Datum).TotalMinutes > BLOCK_GAP_MINUTES)
            liste_prev = m
        Next
    End Sub

    'löschen
    Public Shared Function DeleteMessage(pMessage As MessageNGItem, ByRef pErrText As String) As Boolean

        pErrText = ""

        ' Only the IsOwn flag set when the item was mapped is checked here. The data layer also
        ' receives the user ID.
        If pMessage Is Nothing Then Return False
        If pMessage.IsOwn = False Then
            pErrText = "Nur eigene Nachrichten können gelöscht werden$"
            Return False
        End If

        ' The delete runs in its own transaction. On failure the exception message becomes the
        ' error text.
        C_Data.BeginTransaction()
        Try
            C_MessageNGData.DeleteMessage(pMessage.Id, C_SharedData.ID_User)
            C_Data.Commit()

        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        Return True
    End Function

    'Anzahl ungelesener Nachrichten
    Public Shared Function GetUnreadCount() As Integer
        Return C_MessageNGData.LoadUnreadCount(C_SharedData.ID_User)
    End Function

    ' --- Nachrichtenchat ---

    'Versions-Stempel: ändert sich, sobald sich in einem Chat, in dem ich Mitglied bin, etwas ändert.
    'Einfache "Ist etwas Neues da?" - Prüfung
    Public Shared Function GetChangeStamp() As String
        ' Callers compare this text with the previous one. Any difference in any column of the
        ' stamp row means something changed.
        Return StampText(C_MessageNGData.LoadChangeStamp(C_SharedData.ID_User))
    End Function

    'Stempel aus oberster Zeile zusammensetzen = alle Werte getrennt durch einen Trennstrich
    Private Shared Function StampText(pTable As DataTable) As String

        If pTable.Rows.Count = 0 Then Return ""

        ' Joins every column of the first row, with DBNull turned into an empty part. Example:
        ' values 3, DBNull, 7 give "3||7". An empty table gives "".
        Return String.Join("|", pTable.Rows(0).ItemArray.Select(Function(x) If(IsDBNull(x), "", x.ToString)))
    End Function

    'als gelesen markieren, lokalen Stand 0 setzen
    Public Shared Sub MarkChatRead(pChat As MessageNGChatItem)

        ' The database call is skipped when the local unread count is already 0, so the method
        ' relies on that count being current.
        If pChat Is Nothing OrElse pChat.ChatId = 0 OrElse pChat.UnreadCount = 0 Then Return

        C_MessageNGData.MarkChatRead(pChat.ChatId, C_SharedData.ID_User)

        pChat.UnreadCount = 0
    End Sub

    'senden, Rückgabe erfolgreich, bei Fehler per Referenz den Fehlertext von außen abholen
    Public Shared Function SendMessage(pChat As MessageNGChatItem, pText As String, pFiles As IList(Of MessageNGPendingFile), ByRef pErrText As String, Optional pIdReply As Integer = 0) As Boolean

        pErrText = ""

        ' A Nothing file list is treated as empty so that Count, ReadFiles and
        ' InsertMessageWithFiles can use it without null checks.
        Dim files = If(pFiles, New List(Of MessageNGPendingFile))
        Dim text = If(pText, "").Trim

        'leerer Text bei Anhängen: Dateinamen zeigen
        If text = "" AndAlso files.Count > 0 Then text = AttachmentText(files)
        ' A missing chat or a message with neither text nor files fails silently, with pErrText
        ' left empty.
        If pChat Is Nothing OrElse text = "" Then Return False

        If text.Length > TEXT_MAX Then
            pErrText = String.Format("Nachricht ist zu lang (max. {0} Zeichen)$", TEXT_MAX)
            Return False
        End If

        'alle Dateien vor dem Transaktionsstart lesen, Fehler = alles abbrechen
        Dim contents As List(Of Byte()) = Nothing
        ' All files are read before the transaction starts, so an unreadable file stops the send
        ' before anything is written.
        If ReadFiles(files, contents, pErrText) = False Then Return False

        Dim id_user = C_SharedData.ID_User
        Dim id_chat = pChat.ChatId
        Dim id_aufgabe = If(pChat.Typ = MessageNGChatTyp.Aufgabe, pChat.AufgabeId, 0)

        'Zugriff zum Zeitpunkt des Schreibens erneut prüfen
        '   AUFGABE: ich bin Aufgabenteilnehmer, sonst: ich bin Chatmitglied
        pErrText = GetWriteError(pChat, id_user, pIdReply)
        If pErrText <> "" Then Return False

        C_Data.BeginTransaction()
        Try
            ' A chat without an ID is created here inside the transaction: a direct chat by
            ' partner, a task chat by task. Other types have no creation path.
            If id_chat = 0 Then
                Select Case pChat.Typ
                    Case MessageNGChatTyp.Direkt
                        id_chat = GetOrCreateDirectChat(id_user, pChat.PartnerUserId)
                    Case MessageNGChatTyp.Aufgabe
                        id_chat = GetOrCreateAufgabeChat(id_aufgabe, id_user)
                End Select
            End If
            ' Reaching this point without an ID, for example a group item with ChatId 0, throws.
            ' The catch block turns that into a rollback and the error text "Chat not found".
            If id_chat = 0 Then Throw New InvalidOperationException("Chat not found")

            InsertMessageWithFiles(id_chat, id_user, text, files, contents, pIdReply)
            C_Data.Commit()

        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        ' The item is updated only after a successful commit, so the caller can keep using it.
        ' LastDatum takes the local clock and not the stored message time.
        pChat.ChatId = id_chat
        pChat.LastDatum = Now
        Return True
    End Function

    'Schreibzugriff ermitteln
    'AUFGABE: ich bin Aufgabenteilnehmer, sonst: ich bin Chatmitglied
    Private Shared Function GetWriteError(pChat As MessageNGChatItem, pIdUser As Integer, pIdReply As Integer) As String

        ' Task chats are checked by task participation, whatever their ChatId.
        If pChat.Typ = MessageNGChatTyp.Aufgabe Then
            If C_MessageNGData.IsAufgabeParticipant(pChat.AufgabeId, pIdUser) = False Then
                Return "Sie haben keinen Zugriff mehr auf diese Aufgabe$"
            End If
        ElseIf pChat.ChatId <> 0 Then
            ' Chats with an ID are checked by membership. A direct chat that does not exist yet
            ' (ChatId 0) skips this check, because SendMessage creates it with both users as
            ' members.
            If C_MessageNGData.IsChatMember(pChat.ChatId, pIdUser) = False Then
                Return "Sie sind nicht mehr Mitglied dieses Chats$"
            End If
        End If

        ' A reply to a message deleted in the meantime is refused. pIdReply 0 or less means the
        ' message is not a reply.
        If pIdReply > 0 AndAlso Not C_MessageNGData.MessageExists(pIdReply) Then
            Return "Die ursprüngliche Nachricht wurde inzwischen gelöscht$"
        End If

        Return ""
    End Function

    'einzelne Nachrichten als gelesen markieren
    Public Shared Sub MarkMessagesRead(pIdMessages As IEnumerable(Of Integer))
        ' Duplicate IDs are removed before the list goes to the data layer.
        C_MessageNGData.MarkMessagesRead(pIdMessages.Distinct.ToList, C_SharedData.ID_User)
    End Sub

    ' --- Zuordnung alter Nachrichten zu neuen Chats ---

    'sucht passenden Chat, legt ihn ggf. an und verknüpft die Nachricht damit
    Public Shared Sub AssignLegacyMessage(pIdMessage As Integer)

        Try
            Dim dt = C_MessageNGData.LoadLegacyMessage(pIdMessage)
            If dt.Rows.Count = 0 Then Return

            'Systemnachrichten und bereits zugeordnete Nachrichten überspringen
            Dim row = dt.Rows(0)
            ' Returns early for system messages and for messages that already have a chat, so
            ' calling this again for the same message does nothing.
            If row.Field(Of Boolean)("IST_SYSTEM") OrElse row.Field(Of Integer?)("ID_MESSAGE_CHAT").HasValue Then Return

            'Aufgabe->Aufgabenchat, Antwort->Chat des Originals, Einzelempfänger->Direkt-Chat
            Dim id_sender = row.Field(Of Integer)("ID_USERS")
            Dim id_aufgabe = row.Field(Of Integer?)("ID_AUFGABE")
            Dim id_recipient = row.Field(Of Integer)("ID_RECIPIENT")

            'gesamte Aktion in einer Transaktion
            C_Data.BeginTransaction()
            Try
                ' The rules apply in order of precedence. A task link wins over a reply link, and
                ' a reply wins over a single recipient. If none applies, id_chat stays 0 and the
                ' message stays unassigned, while the empty transaction is still committed.
                Dim id_chat = 0
                If id_aufgabe.HasValue Then
                    id_chat = GetOrCreateAufgabeChat(id_aufgabe.Value, id_sender)
                ElseIf row.Field(Of Integer?)("ID_ORIGINAL").HasValue Then
                    ' A reply follows the chat of its original message. If the original has no
                    ' chat yet, this yields 0 and the message is left unassigned.
                    id_chat = row.Field(Of Integer?)("ID_ORIGINAL_CHAT").GetValueOrDefault
                ElseIf row.Field(Of Integer)("RECIPIENT_COUNT") = 1 AndAlso id_recipient <> id_sender Then
                    id_chat = GetOrCreateDirectChat(id_sender, id_recipient)
                End If

                ' The chat is only linked when one was found or created. A new chat and its link
                ' are committed together or rolled back together.
                If id_chat <> 0 Then
                    C_MessageNGData.SetMessageChat(pIdMessage, id_chat)
                End If
                C_Data.Commit()

            Catch
                C_Data.Rollback()
                Throw
            End Try

        Catch ex As Exception
            'scheitert die Zuordnung, wird sie beim nächsten Anlauf erneut versucht
        End Try
    End Sub

    Private Shared Function GetOrCreateDirectChat(pIdUser As Integer, pIdPartner As Integer) As Integer

        ' Looks for an existing direct chat between the two users, so repeated calls do not create
        ' duplicates as long as they do not overlap.
        Dim id = C_MessageNGData.FindDirectChat(pIdUser, pIdPartner)
        If id <> 0 Then Return id

        ' Creates the chat with pIdUser as creator and both users as members. This must run inside
        ' the caller's transaction, because all three inserts belong together.
        id = C_MessageNGData.InsertChat(MessageNGChatTyp.Direkt, Nothing, pIdUser)
        C_MessageNGData.InsertChatUser(id, pIdUser)
        C_MessageNGData.InsertChatUser(id, pIdPartner)
        Return id
    End Function


    ' --- Aufgaben-Chats laden ---------------------------------------------

    'einen Aufgabenchat laden - Rückgabe Nothing, wenn kein Aufgabenchat für mich feststellbar
    Public Shared Function LoadAufgabeChat(pIdAufgabe As Integer) As MessageNGChatItem

        ' Task 0 means no task, and Nothing is returned without a query.
        If pIdAufgabe = 0 Then Return Nothing

        Dim dt = C_MessageNGData.LoadAufgabeChat(pIdAufgabe, C_SharedData.ID_User)
        If dt.Rows.Count = 0 Then Return Nothing

        Return MapAufgabeChat(dt.Rows(0))
    End Function

    'Alle Aufgaben-Chats laden, in denen ich beteiligt bin
    Public Shared Function LoadAufgabeChats() As List(Of MessageNGChatItem)

        Dim dt = C_MessageNGData.LoadAufgabeChats(C_SharedData.ID_User)
        Return SortChats(dt.AsEnumerable.Select(Function(x) MapAufgabeChat(x)).Where(Function(x) x IsNot Nothing).ToList)
    End Function

    'legt den Chat-Datensatz mit den Daten für die Anzeige an - Nothing, wenn ich nicht am Chat beteiligt bin
    Private Shared Function MapAufgabeChat(pRow As DataRow) As MessageNGChatItem

        Dim id_me = C_SharedData.ID_User
        Dim id_sender = pRow.Field(Of Integer)("ID_USERS")
        Dim id_assigned = pRow.Field(Of Integer?)("ID_USERS_AUFGABE").GetValueOrDefault
        If id_sender = id_assigned OrElse (id_me <> id_sender AndAlso id_me <> id_assigned) Then Return Nothing
        Dim id_partner = pRow.Field(Of Integer?)("ID_PARTNER")
        ' Without a partner ID the chat has no other party to show, so the row is skipped.
        If Not id_partner.HasValue Then Return Nothing

        Dim locs = C_Loc.LoadColString(2, "4560", "")
        Dim id_aufgabe = pRow.Field(Of Integer)("ID_AUFGABE")
        Dim titel = pRow.Field(Of String)("TITEL")

        ' Tasks without a title are named after loc text 4560 plus "#" and the task ID, for
        ' example "… #42" for task 42. IsCompleted is derived from DATUM_FINISH having a value.
        Return New MessageNGChatItem With {
            .Typ = MessageNGChatTyp.Aufgabe,
            .AufgabeId = id_aufgabe,
            .ChatId = pRow.Field(Of Integer)("ID_CHAT"),
            .Name = If(String.IsNullOrWhiteSpace(titel), locs("4560") & " #" & id_aufgabe, titel.Trim),
            .PartnerUserId = id_partner.Value,
            .PartnerName = UserName(pRow.Field(Of String)("KURZ"), pRow.Field(Of String)("LANG")),
            .StatusName = pRow.Field(Of String)("STATUS_NAME"),
            .IsCompleted = pRow.Field(Of Date?)("DATUM_FINISH").HasValue,
            .MemberCount = 2,
            .LastDatum = pRow.Field(Of Date?)("LAST_DATUM"),
            .UnreadCount = pRow.Field(Of Integer)("UNREAD_COUNT"),
            .Avatar = C_MessageNGAvatar.GetUserFoto(id_partner.Value, pRow.Field(Of Boolean)("HAS_FOTO")),
            .AvatarColor = C_MessageNGAvatar.GetColor(id_partner.Value),
            .IsOnline = C_Lock.IsUserInDB(id_partner.Value)
        }
    End Function

    'Stempel nur für den Aufgabenchat, an dem ich beteiligt bin
    Public Shared Function GetAufgabeChangeStamp(pIdAufgabe As Integer) As String
        Return StampText(C_MessageNGData.LoadAufgabeChangeStamp(pIdAufgabe, C_SharedData.ID_User))
    End Function

    ' --- Aufgabenvorgang ---

    'Chat bei Löschung der Aufgabe entfernen
    Public Shared Sub DeleteAufgabeChat(pIdAufgabe As Integer)
        ' Deletes nothing when no chat exists for the task. No transaction is opened here.
        Dim id = C_MessageNGData.FindAufgabeChat(pIdAufgabe)
        If id <> 0 Then C_MessageNGData.DeleteChat(id)
    End Sub

    'Zur Aufgabe kopieren, legt den Chat bei Bedarf an
    Public Shared Sub CopyMessageToAufgabe(pIdMessage As Integer, pIdAufgabe As Integer)

        Dim id_me = C_SharedData.ID_User
        ' Creates the task chat if needed with me as creator, then copies the message into it.
        Dim id_chat = GetOrCreateAufgabeChat(pIdAufgabe, id_me)

        C_MessageNGData.CopyMessageToAufgabeChat(pIdMessage, id_chat, id_me)
    End Sub

    'Findet oder legt den Aufgabenchat an
    Private Shared Function GetOrCreateAufgabeChat(pIdAufgabe As Integer, pIdUser As Integer) As Integer

        Dim id = C_MessageNGData.FindAufgabeChat(pIdAufgabe)
        If id <> 0 Then Return id

        ' Only reached when no chat exists yet. The data layer creates the task chat and returns
        ' its new ID.
        Return C_MessageNGData.InsertAufgabeChat(pIdAufgabe, pIdUser)
    End Function

    'laden, Original + letzte Antworten
    Public Shared Function LoadReply(pIdMessage As Integer) As MessageNGReplyItem

        Dim id_me = C_SharedData.ID_User
        ' No row means the message does not exist or cannot be resolved for me, and Nothing is
        ' returned.
        Dim dt = C_MessageNGData.LoadMessageChat(pIdMessage, id_me)
        If dt.Rows.Count = 0 Then Return Nothing

        Dim row = dt.Rows(0)
        Dim result As New MessageNGReplyItem With {
            .MessageId = pIdMessage
        }

        'abhängig vom Chat-Typ ermitteln
        Dim typ = CInt(row("TYP"))
        ' TYP 0 counts as a direct message. It is resolved through FindDirectChat and always
        ' counts as accessible if a partner exists. Every other type apart from 2 and 4 uses
        ' ID_CHAT and IS_MEMBER.
        Dim is_direct = (typ = 0)

        'Chat und Zugriff
        If typ = 4 Then
            'Chat = selbe Chatzeile wie in der Nachrichtenliste
            result.Chat = LoadAufgabeChat(row.Field(Of Integer?)("ID_AUFGABE").GetValueOrDefault)
            ' Access to a task chat equals being able to load it, so the same participation rules
            ' as MapAufgabeChat apply.
            result.HasAccess = (result.Chat IsNot Nothing)
        ElseIf typ = 2 Then
            'Mitgliedschaft bestimmt den Zugriff
            Dim id_chat = row.Field(Of Integer)("ID_CHAT")
            result.Chat = New MessageNGChatItem With {
                .Typ = MessageNGChatTyp.Gruppe,
                .ChatId = id_chat,
                .Name = row.Field(Of String)("NAME"),
                .MemberCount = row.Field(Of Integer)("MEMBER_COUNT"),
                .AvatarColor = C_MessageNGAvatar.GetColor(id_chat + 3)
            }
            ' For groups, access comes only from the membership flag of the row.
            result.HasAccess = row.Field(Of Boolean)("IS_MEMBER")
        Else
            'als Direktchat darstellen
            Dim id_partner = row.Field(Of Integer?)("ID_PARTNER").GetValueOrDefault
            ' All remaining types are shown as a direct chat with the partner from the row. For
            ' TYP 0 the ChatId may be 0 if no direct chat exists yet.
            result.Chat = New MessageNGChatItem With {
                .Typ = MessageNGChatTyp.Direkt,
                .ChatId = If(is_direct, C_MessageNGData.FindDirectChat(id_me, id_partner), row.Field(Of Integer)("ID_CHAT")),
                .PartnerUserId = id_partner,
                .Name = UserName(row.Field(Of String)("KURZ"), row.Field(Of String)("LANG")),
                .MemberCount = 2
            }
            result.Chat.Avatar = C_MessageNGAvatar.GetUserFoto(id_partner, row.Field(Of Boolean)("HAS_FOTO"))
            result.Chat.AvatarColor = C_MessageNGAvatar.GetColor(id_partner)
            result.Chat.IsOnline = C_Lock.IsUserInDB(id_partner)
            ' Access needs a resolved partner. Beyond that, TYP 0 is always accessible, while
            ' other types need IS_MEMBER.
            result.HasAccess = (id_partner <> 0 AndAlso (is_direct OrElse row.Field(Of Boolean)("IS_MEMBER")))
        End If

        'Nachrichten zusammenstellen, Original immer dabei
        Dim chat = If(result.Chat, New MessageNGChatItem With {
            .Typ = MessageNGChatTyp.Direkt
        })
        Dim liste_messages = New List(Of MessageNGItem)

        ' Unread chat messages are loaded only with access, outside TYP 0, and when the chat
        ' exists. In every other case the list starts empty and holds only the original.
        If result.HasAccess AndAlso Not is_direct AndAlso chat.ChatId <> 0 Then liste_messages = C_MessageNGData.LoadUnreadMessages(chat.ChatId, id_me).AsEnumerable.Select(Function(x) MapMessage(x, chat)).ToList
        'Original nicht dabei = Original nachladen
        If liste_messages.Any(Function(x) x.Id = pIdMessage) = False Then
            Dim dt_original = C_MessageNGData.LoadMessage(pIdMessage)
            If dt_original.Rows.Count = 0 Then Return Nothing

            liste_messages.Add(MapMessage(dt_original.Rows(0), chat))
            ' The original is merged in chronological order, with the ID as tie-breaker, so the
            ' list stays sorted by date after adding it.
            liste_messages = liste_messages.OrderBy(Function(x) x.Datum).ThenBy(Function(x) x.Id).ToList
        End If

        'die letzten 5 Nachrichten anzeigen
        Dim list_show As List(Of MessageNGItem) = liste_messages.Skip(Math.Max(0, liste_messages.Count - 5)).ToList
        'Original nicht dabei = Original an Position 1 statt des ältesten Eintrags
        If Not list_show.Any(Function(x) x.Id = pIdMessage) Then
            ' If the original fell outside the last five, it replaces the oldest one shown.
            ' Example: eight messages with the original second oldest show the original plus the
            ' four newest, and MoreCount becomes 8 - 5 = 3.
            list_show.RemoveAt(0)
            list_show.Insert(0, liste_messages.First(Function(x) x.Id = pIdMessage))
        End If

        ' Block flags are recomputed on the shown subset, because the neighbours there differ from
        ' those in the full chat.
        SetBlocks(list_show)
        result.Messages = list_show

        'Anzahl der nicht angezeigten Nachrichten
        result.MoreCount = liste_messages.Count - list_show.Count

        Return result
    End Function

    'Stempel für die Popups
    Public Shared Function GetPopupStamp() As String
        Return StampText(C_MessageNGData.LoadPopupStamp(C_SharedData.ID_User))
    End Function

    'Popups laden, eine Zeile je Chat bzw. je Systemnachricht, älteste zuerst
    Public Shared Function LoadPopups() As List(Of MessageNGPopupItem)

        Dim l As New List(Of MessageNGPopupItem)
        Dim lookup As New Dictionary(Of String, MessageNGPopupItem)

        ' Rows are expected oldest first. Each later row overwrites the Last* fields, so every
        ' popup ends up showing its newest message.
        For Each r As DataRow In C_MessageNGData.LoadPopupMessages(C_SharedData.ID_User).Rows
            Dim id_message = r.Field(Of Integer)("ID")
            Dim is_system = r.Field(Of Boolean)("IST_SYSTEM")
            Dim chat As MessageNGChatItem = If(is_system, Nothing, PopupChat(r))
            ' System messages get their own key ("S" plus the message ID) and therefore a popup
            ' each. All other messages are merged per chat key.
            Dim key = If(chat Is Nothing, "S" & id_message, chat.Key)

            Dim item As MessageNGPopupItem = Nothing
            ' The first row of a key creates the popup and fixes its chat and context text. Later
            ' rows only add message IDs and update the Last* fields.
            If lookup.TryGetValue(key, item) = False Then
                item = New MessageNGPopupItem With {
                    .Key = key,
                    .IsNotification = is_system,
                    .Chat = chat,
                    .ContextName = PopupContext(r)
                }
                lookup.Add(key, item)
                l.Add(item)
            End If

            item.MessageIds.Add(id_message)
            item.HasAttachments = item.HasAttachments OrElse r.Field(Of Boolean)("HAS_ATTACH")
            ' Overwritten for every row, so these values come from the last row of the key in
            ' query order.
            item.LastMessageId = id_message
            item.LastUserId = r.Field(Of Integer)("ID_USERS")
            item.LastUserName = UserName(r.Field(Of String)("KURZ"), r.Field(Of String)("LANG"))
            item.LastDatum = r.Field(Of Date)("DATUM")
            item.LastText = r.Field(Of String)("TEXT")
        Next

        ' Sorted by the time of each popup's latest message, oldest first.
        Return l.OrderBy(Function(x) x.LastDatum).ToList
    End Function

    'Chat zu einer Popupzeile
    Private Shared Function PopupChat(pRow As DataRow) As MessageNGChatItem

        ' The same type codes as LoadReply: 2 is a group, 4 is a task, everything else is shown as
        ' a direct chat.
        Dim typ = CInt(pRow("TYP"))
        Dim item As New MessageNGChatItem With {.ChatId = pRow.Field(Of Integer)("ID_CHAT")}

        Select Case typ
            Case 2
                item.Typ = MessageNGChatTyp.Gruppe
            Case 4
                item.Typ = MessageNGChatTyp.Aufgabe
                item.AufgabeId = pRow.Field(Of Integer?)("ID_AUFGABE").GetValueOrDefault
            Case Else
                item.Typ = MessageNGChatTyp.Direkt
                ' For direct popups the partner is the sender of the row, so the reply goes back
                ' to that user.
                item.PartnerUserId = pRow.Field(Of Integer)("ID_USERS")
        End Select

        Return item
    End Function

    'Kontexttext einer Popupzeile: Gruppenname bzw. Aufgabe
    Private Shared Function PopupContext(pRow As DataRow) As String

        Select Case CInt(pRow("TYP"))
            Case 2
                Return If(pRow.Field(Of String)("NAME"), "")
            Case 4
                Dim titel = If(pRow.Field(Of String)("TITEL"), "").Trim
                ' Example: task 42 titled "Review" gives "#42  ·  Review". Without a title the
                ' result is just "#42".
                Return "#" & pRow.Field(Of Integer?)("ID_AUFGABE").GetValueOrDefault & If(titel = "", "", "  ·  " & titel)
            Case Else
                Return ""
        End Select
    End Function

    'gelesen markieren, nur meine, mit Commit oder Rollback
    Public Shared Function MarkPopupRead(pItem As MessageNGPopupItem, ByRef pErrText As String) As Boolean

        pErrText = ""

        Dim id_me = C_SharedData.ID_User
        ' A read confirmation goes out only for chat messages whose last sender is someone else.
        ' System notifications and my own messages produce none.
        Dim send_notification = (pItem.IsNotification = False AndAlso pItem.LastUserId <> id_me)
        'Lesebestätigung mit den ersten 50 Zeichen
        Dim text = If(send_notification, C_Loc.MeldungText("IN-G1-16{" & Left(If(pItem.LastText, ""), 50) & " ...}"), "")

        C_Data.BeginTransaction()
        Try
            ' Every merged message ID of the popup is marked, and the optional confirmation is
            ' written in the same transaction.
            C_MessageNGData.MarkMessagesRead(pItem.MessageIds, id_me)
            If send_notification Then C_MessageNGData.InsertNotification(id_me, pItem.LastUserId, text)
            C_Data.Commit()

        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        Return True
    End Function

    ' --- Gruppen verwalten ------------------------------------------------

    'anlegen - Rückgabe ID_CHAT bei Erfolg, 0 bei Fehler(Fehlertext per Referenz)
    Public Shared Function CreateGroup(pName As String, pMemberIds As IEnumerable(Of Integer), ByRef pErrText As String) As Integer

        pErrText = ""

        Dim name = If(pName, "").Trim
        Dim id_me = C_SharedData.ID_User
        Dim members = pMemberIds.Where(Function(x) x <> id_me).Distinct.ToList
        ' Covers an empty name, a name longer than GROUP_NAME_MAX (250) and no other members. All
        ' three get the same error text.
        If name = "" OrElse name.Length > GROUP_NAME_MAX OrElse members.Count = 0 Then
            pErrText = "Name und mindestens ein Mitglied erforderlich$"
            Return 0
        End If

        Dim id_chat As Integer
        C_Data.BeginTransaction()
        Try
            ' The creator is inserted as a member first, then each other member. A failed insert
            ' rolls back the whole group.
            id_chat = C_MessageNGData.InsertChat(MessageNGChatTyp.Gruppe, name, id_me)
            C_MessageNGData.InsertChatUser(id_chat, id_me)
            For Each id In members
                C_MessageNGData.InsertChatUser(id_chat, id)
            Next
            C_Data.Commit()

        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return 0
        End Try

        Return id_chat
    End Function

    'Gruppe laden für Verwalten, Nothing wenn die Gruppe nicht (mehr) existiert oder ich kein Chatmitglied bin
    Public Shared Function LoadGroup(pIdChat As Integer) As MessageNGGroupItem

        ' Nothing is returned if the group row does not exist.
        Dim dt = C_MessageNGData.LoadGroup(pIdChat)
        If dt.Rows.Count = 0 Then Return Nothing

        Dim dt_members = C_MessageNGData.LoadChatMembers(pIdChat)
        Dim result As New MessageNGGroupItem With {
            .ChatId = pIdChat,
            .Name = dt.Rows(0).Field(Of String)("NAME"),
            .CreatorId = dt.Rows(0).Field(Of Integer)("ID_USERS"),
            .Members = dt_members,
            .MemberIds = New HashSet(Of Integer)(dt_members.AsEnumerable.Select(Function(x) x.Field(Of Integer)("ID")))
        }
        ' Members are loaded first, because the membership check needs them. A non-member gets
        ' Nothing even if the group exists.
        If result.MemberIds.Contains(C_SharedData.ID_User) = False Then Return Nothing

        Return result
    End Function

    'Userliste zum Verwalten einer Gruppe mit aktuellem Mitgliederstand
    Public Shared Function LoadGroupUserItems(pGroup As MessageNGGroupItem) As List(Of MessageNGUserItem)

        Dim l = LoadUserItems()
        ' Collects the IDs already listed, so members missing from the general user list are added
        ' once below.
        Dim lookupuser = New HashSet(Of Integer)(l.Select(Function(x) x.UserId))

        'Gruppenmitglied hinzufügen, wenn noch nicht auf der Liste
        For Each r As DataRow In pGroup.Members.Rows
            Dim id_user = r.Field(Of Integer)("ID")
            If id_user = C_SharedData.ID_User OrElse lookupuser.Contains(id_user) Then Continue For

            l.Add(New MessageNGUserItem With {
                .UserId = id_user,
                .Name = UserName(r.Field(Of String)("KURZ"), r.Field(Of String)("LANG")),
                .Avatar = C_MessageNGAvatar.GetUserFoto(id_user, r.Field(Of Boolean)("HAS_FOTO")),
                .AvatarColor = C_MessageNGAvatar.GetColor(id_user)
            })
        Next

        'Gesperrt: der Ersteller immer, Mitglieder, wenn ich nicht der Ersteller bin
        For Each item In l
            Dim is_member = pGroup.MemberIds.Contains(item.UserId)
            item.IsSelected = is_member
            ' The creator can never be unticked. For a non-creator every current member is locked,
            ' so they can only add members.
            item.IsLocked = (item.UserId = pGroup.CreatorId OrElse (is_member AndAlso pGroup.IsCreator = False))
        Next

        'Mitglieder zuerst, dann nach Name
        Return l.OrderByDescending(Function(x) x.IsSelected).ThenBy(Function(x) x.Name).ToList
    End Function

    'umbenennen und Mitglieder angleichen
    Public Shared Function UpdateGroup(pGroup As MessageNGGroupItem, pName As String, pMemberIds As IEnumerable(Of Integer), ByRef pErrText As String) As Boolean

        pErrText = ""

        Dim name = If(pName, "").Trim
        If name = "" OrElse name.Length > GROUP_NAME_MAX Then
            pErrText = "Name erforderlich$"
            Return False
        End If

        'Ersteller und ich immer dabei
        Dim id_me = C_SharedData.ID_User
        ' Me and the creator are always part of the target set, whatever the caller passes.
        Dim members As New HashSet(Of Integer)(pMemberIds)
        members.Add(id_me)
        members.Add(pGroup.CreatorId)
        ' The differences against the stored members give the inserts and deletes. Example with
        ' members {1,2,3}, creator 1, me 2 and a selection of {3,4}: the target is {1,2,3,4}, so 4
        ' is added and nobody is removed.
        Dim liste_add = members.Where(Function(x) pGroup.MemberIds.Contains(x) = False).ToList
        Dim liste_remove = pGroup.MemberIds.Where(Function(x) members.Contains(x) = False).ToList
        ' Checked before the transaction. Example: a non-creator selecting only {4} would remove 3
        ' and is refused.
        If liste_remove.Count > 0 AndAlso pGroup.IsCreator = False Then
            pErrText = "Mitglieder kann nur der Ersteller der Gruppe entfernen$"
            Return False
        End If

        C_Data.BeginTransaction()
        Try
            'UPDATE nur wenn sich der Name wirklich geändert hat
            If name <> pGroup.Name Then
                ' The name is written only when it differs from the loaded name.
                C_MessageNGData.UpdateChatName(pGroup.ChatId, name)
            End If

            For Each id In liste_add
                C_MessageNGData.InsertChatUser(pGroup.ChatId, id)
            Next
            For Each id In liste_remove
                C_MessageNGData.DeleteChatUser(pGroup.ChatId, id)
            Next
            C_Data.Commit()

        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        Return True
    End Function

    'verlassen, als Ersteller nicht möglich
    Public Shared Function LeaveGroup(pGroup As MessageNGGroupItem, ByRef pErrText As String) As Boolean

        pErrText = ""

        ' The creator is refused. Creator status comes from the loaded group item, not from a
        ' fresh query.
        If pGroup.IsCreator = True Then
            pErrText = "Der Ersteller kann die Gruppe nicht verlassen, nur löschen$"
            Return False
        End If

        C_Data.BeginTransaction()
        Try
            C_MessageNGData.DeleteChatUser(pGroup.ChatId, C_SharedData.ID_User)
            C_Data.Commit()

        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        Return True
    End Function

    'löschen, nur der Ersteller darf das
    Public Shared Function DeleteGroup(pGroup As MessageNGGroupItem, ByRef pErrText As String) As Boolean

        pErrText = ""

        ' Only the creator may delete. The check uses the loaded group item, and DeleteChat then
        ' runs in its own transaction.
        If pGroup.IsCreator = False Then
            pErrText = "Die Gruppe kann nur der Ersteller löschen$"
            Return False
        End If

        C_Data.BeginTransaction()
        Try
            C_MessageNGData.DeleteChat(pGroup.ChatId)
            C_Data.Commit()

        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        Return True
    End Function

    'Einheitlicher Key für eine Gruppe
    Public Shared Function GroupKey(pIdChat As Integer) As String

        ' Example: chat 17 gives "C17".
        Return "C" & pIdChat
    End Function

    ' --- Userliste ---

    'Meldungsfähige User zur Empfängerliste, alphabetisch nach Name
    Public Shared Function LoadUserItems() As List(Of MessageNGUserItem)

        ' The same user source as LoadDirectChats. Each row becomes a selectable item, sorted by
        ' display name.
        Return C_MessageNGData.LoadUsers(C_SharedData.ID_User).AsEnumerable.Select(Function(x)
                                                                                        Dim id_user = x.Field(Of Integer)("ID")
                                                                                        Return New MessageNGUserItem With {
                                                                                            .UserId = id_user,
                                                                                            .Name = UserName(x.Field(Of String)("KURZ"), x.Field(Of String)("LANG")),
                                                                                            .Avatar = C_MessageNGAvatar.GetUserFoto(id_user, x.Field(Of Boolean)("HAS_FOTO")),
                                                                                            .AvatarColor = C_MessageNGAvatar.GetColor(id_user)
                                                                                        }
                                                                                    End Function).OrderBy(Function(x) x.Name).ToList
    End Function

    ' --- Rundnachricht --------

    'bestehende ACL laden, flache Liste
    Public Shared Function LoadAclItems() As List(Of MessageNGAclItem)

        Dim result As New List(Of MessageNGAclItem)

        ' Without an assignment row for the current user the result is empty.
        Dim dt = C_MessageNGData.LoadZentraleAcl(C_SharedData.ID_User)
        If dt.Rows.Count = 0 Then Return result

        'benutzte Hierarchiestufe finden: die unterste belegte, und Stellen pro Stufe
        Dim lastacl As Integer = -1
        ' Scans from level 4 down to 0 and stops at the deepest filled level. If no level is
        ' filled, lastacl stays -1 and the result is empty.
        For i = 4 To 0 Step -1
            If Not IsDBNull(dt.Rows(0)("ID_ACL_" & i)) Then
                lastacl = i
                Exit For
            End If
        Next
        If lastacl < 0 Then Return result

        ' Two characters per level. Example: lastacl 1 gives rstellen 4.
        Dim rstellen As Integer = (lastacl + 1) * 2

        'ACL-Baum ab der gefundenen Stufe laden
        For Each r As DataRow In C_MessageNGData.LoadAclTree(lastacl, CInt(dt.Rows(0)("ID_ACL_" & lastacl))).Rows
            Dim id_acl = r.Field(Of Integer)("ID")
            Dim prefix = If(r.Field(Of String)("ACL"), "")
            ' Keeps only the last rstellen characters of the ACL prefix. Example with rstellen 4:
            ' prefix "010203" and KURZ "XY" give "0203-XY". Shorter prefixes are kept whole.
            Dim code = If(prefix.Length > rstellen, prefix.Substring(prefix.Length - rstellen), prefix) & "-" & r.Field(Of String)("KURZ")
            result.Add(New MessageNGAclItem With {
                .Id = id_acl,
                .ParentId = FindAclParent(r, id_acl),
                .Code = code,
                .Name = r.Field(Of String)("LANG")
            })
        Next

        'Parent nur übernehmen, wenn er auch in der Liste ist
        Dim liste_rowid = New HashSet(Of Integer)(result.Select(Function(x) x.Id))
        For Each item In result
            ' A parent outside the loaded subtree is reset to 0, which makes that item a root in
            ' the flat list.
            If liste_rowid.Contains(item.ParentId) = False Then item.ParentId = 0
        Next

        Return result
    End Function

    'Vorfahre eines ACL-Satzes aus den Spalten ID_ACL_0 bis ID_ACL_4
    Private Shared Function FindAclParent(pRow As DataRow, pId As Integer) As Integer

        ' Scans from level 4 downward and returns the deepest filled ID other than the row's own.
        ' Returns 0 when there is none.
        For i = 4 To 0 Step -1
            ' Field(Of Integer?) returns Nothing for a DBNull column, so empty levels are skipped.
            Dim id_parent = pRow.Field(Of Integer?)("ID_ACL_" & i)
            If id_parent.HasValue AndAlso id_parent.Value <> pId Then Return id_parent.Value
        Next

        Return 0
    End Function

    'User zu den gewählten ACL
    Public Shared Function GetAclUserIds(pAclIds As IEnumerable(Of Integer)) As HashSet(Of Integer)

        Dim liste = pAclIds.Distinct.ToList
        ' No ACL selected means no users, and no query is made.
        If liste.Count = 0 Then Return New HashSet(Of Integer)

        ' The HashSet removes users reached through more than one ACL.
        Return New HashSet(Of Integer)(C_MessageNGData.LoadAclUsers(liste).AsEnumerable.Select(Function(x) x.Field(Of Integer)("ID_USERS")))
    End Function

    'Empfänger zu den gewählten ACL, ohne den eigenen User
    Public Shared Function LoadRundRecipients(pAclIds As IEnumerable(Of Integer)) As List(Of MessageNGUserItem)

        Dim liste = pAclIds.Distinct.ToList
        If liste.Count = 0 Then Return New List(Of MessageNGUserItem)

        ' The sender is removed from the recipients. Sorting by display name also sets the order
        ' in which SendRundnachricht writes the messages.
        Return C_MessageNGData.LoadAclUsers(liste).AsEnumerable.Where(Function(x) x.Field(Of Integer)("ID_USERS") <> C_SharedData.ID_User).Select(Function(x)
                                                                                                                                                     Dim id_user = x.Field(Of Integer)("ID_USERS")
                                                                                                                                                     Return New MessageNGUserItem With {
                                                                                                                                                         .UserId = id_user,
                                                                                                                                                         .Name = UserName(x.Field(Of String)("KURZ"), x.Field(Of String)("LANG")),
                                                                                                                                                         .Avatar = C_MessageNGAvatar.GetUserFoto(id_user, x.Field(Of Boolean)("HAS_FOTO")),
                                                                                                                                                         .AvatarColor = C_MessageNGAvatar.GetColor(id_user)
                                                                                                                                                     }
                                                                                                                                                 End Function).OrderBy(Function(x) x.Name).ToList
    End Function

    'Vorschlag Name für "Rundnachricht als Gruppe anlegen"
    Public Shared Function RundGroupName() As String

        ' Uses the local time when called, in the form day.month.year hours:minutes.
        Return "Rundnachricht " & Now.ToString("dd.MM.yyyy HH:mm")
    End Function

    'je Empfänger einen Direktchat finden/anlegen und dort senden
    Public Shared Function SendRundnachricht(pAclIds As IEnumerable(Of Integer), pText As String, pFiles As IList(Of MessageNGPendingFile), ByRef pErrText As String) As Integer

        Dim liste_recipient As List(Of Integer) = Nothing
        Dim liste_textout As String = Nothing
        Dim liste_contents As List(Of Byte()) = Nothing
        ' PrepareRund checks recipients, text and length, and reads the files before any write.
        ' Empty text without files returns 0 with an empty error text.
        If PrepareRund(pAclIds, pText, pFiles, liste_recipient, liste_textout, liste_contents, pErrText) = False Then Return 0

        Dim id_me = C_SharedData.ID_User
        C_Data.BeginTransaction()
        Try
            ' One direct chat per recipient, found or created, each with its own copy of the
            ' message and files. The file bytes are read once and reused for every recipient.
            For Each id In liste_recipient
                InsertMessageWithFiles(GetOrCreateDirectChat(id_me, id), id_me, liste_textout, pFiles, liste_contents)
            Next
            C_Data.Commit()

        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return 0
        End Try

        ' Everything runs in one transaction, so either all recipients get the message or none do.
        ' The return value is the number of recipients, and 0 means failure.
        Return liste_recipient.Count
    End Function

    'Alternative: ein Gruppenchat für alle Empfänger mit einem gemeinsamen Gesprächsverlauf
    Public Shared Function SendRundnachrichtAsGroup(pAclIds As IEnumerable(Of Integer), pText As String, pFiles As IList(Of MessageNGPendingFile), ByRef pIdChat As Integer, ByRef pErrText As String) As Integer

        pIdChat = 0

        Dim liste_recipient As List(Of Integer) = Nothing
        Dim liste_textout As String = Nothing
        Dim liste_contents As List(Of Byte()) = Nothing
        ' Runs the same checks as SendRundnachricht. pIdChat stays 0 on any failure.
        If PrepareRund(pAclIds, pText, pFiles, liste_recipient, liste_textout, liste_contents, pErrText) = False Then Return 0

        Dim id_me = C_SharedData.ID_User
        Dim id_chat As Integer
        C_Data.BeginTransaction()
        Try
            id_chat = C_MessageNGData.InsertChat(MessageNGChatTyp.Gruppe, RundGroupName, id_me)
            C_MessageNGData.InsertChatUser(id_chat, id_me)
            For Each id In liste_recipient
                C_MessageNGData.InsertChatUser(id_chat, id)
            Next
            InsertMessageWithFiles(id_chat, id_me, liste_textout, pFiles, liste_contents)
            C_Data.Commit()

        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return 0
        End Try

        ' Set only after a successful commit, so the caller can open the new group.
        pIdChat = id_chat
        Return liste_recipient.Count
    End Function

    'prüft Empfänger und Text und liest die Anlagen
    Private Shared Function PrepareRund(pAclIds As IEnumerable(Of Integer), pText As String, pFiles As IList(Of MessageNGPendingFile), ByRef pRecipients As List(Of Integer), ByRef pTextOut As String, ByRef pContents As List(Of Byte()), ByRef pErrText As String) As Boolean

        pErrText = ""

        ' Recipients are checked first, so "no recipients" is reported before any text problem.
        pRecipients = LoadRundRecipients(pAclIds).Select(Function(x) x.UserId).ToList
        If pRecipients.Count = 0 Then
            pErrText = "Keine Empfänger in den gewählten ACL$"
            Return False
        End If

        Dim files = If(pFiles, New List(Of MessageNGPendingFile))
        pTextOut = If(pText, "").Trim
        If pTextOut = "" AndAlso files.Count > 0 Then pTextOut = AttachmentText(files)
        ' No text and no files fails without an error text, the same as in SendMessage.
        If pTextOut = "" Then Return False

        If pTextOut.Length > TEXT_MAX Then
            pErrText = String.Format("Nachricht ist zu lang (max. {0} Zeichen)$", TEXT_MAX)
            Return False
        End If

        'gelesene Dateien werden an alle Empfänger gesendet
        Return ReadFiles(files, pContents, pErrText)
    End Function

    ' --- Anhänge ----------------------------------------------------------

    'Dateien aus Pfaden lesen, Fehler = Datei nicht lesbar
    Private Shared Function ReadFiles(pFiles As IList(Of MessageNGPendingFile), ByRef pContents As List(Of Byte()), ByRef pErrText As String) As Boolean

        ' Bytes are added in file order, which keeps pContents aligned by index with pFiles for
        ' InsertMessageWithFiles.
        pContents = New List(Of Byte())
        For Each f In pFiles
            Try
                pContents.Add(IO.File.ReadAllBytes(f.FilePath))
            Catch ex As Exception
                ' Stops at the first unreadable file and reports its name with the system error
                ' text. Files read before it are discarded by the caller.
                pErrText = f.Name & ": " & ex.Message
                Return False
            End Try
        Next

        Return True
    End Function

    'Nachricht + Anlagen einfügen
    Private Shared Sub InsertMessageWithFiles(pIdChat As Integer, pIdUser As Integer, pText As String, pFiles As IList(Of MessageNGPendingFile), pContents As List(Of Byte()), Optional pIdReply As Integer = 0)

        ' The message is inserted first because attachments need its ID. With a Nothing file list
        ' only the text is stored.
        Dim id_message = C_MessageNGData.InsertMessage(pIdChat, pIdUser, pText, pIdReply)
        If pFiles Is Nothing Then Return

        ' Relies on pContents having the same length and order as pFiles, as ReadFiles produces
        ' them.
        For i = 0 To pFiles.Count - 1
            C_MessageNGData.InsertAttachment(id_message, pFiles(i).Name, pContents(i))
        Next
    End Sub

    ' --- Helpers ----------------------------------------------------------

    'Mehrere Locs im Block nachladen
    Friend Shared Sub LocPreload(ParamArray pIds As Integer())

        Dim liste As List(Of Integer)
        ' Only missing IDs are fetched. The lock covers both the check and the fill, so parallel
        ' callers do not request the same IDs twice. Leaving the block with Return also releases
        ' the lock.
        SyncLock _locLock
            liste = pIds.Distinct.Where(Function(id) _locCache.ContainsKey(id) = False).ToList
            ' Nothing to load: every requested ID is already cached.
            If liste.Count = 0 Then Return

            For Each kvp In C_Loc.LoadColDictionaryString(1, String.Join(",", liste), "")
                _locCache(CInt(kvp.Key)) = kvp.Value
            Next
        End SyncLock
    End Sub

    'Loc-Text zu einer ID, aus dem Cache oder nachgeladen
    Friend Shared Function LocStringId(pId As Integer) As String

        Dim result As String = Nothing
        SyncLock _locLock
            ' Fast path: a cached text is returned under the lock without a load.
            If _locCache.TryGetValue(pId, result) = True Then Return result
        End SyncLock

        ' The lock is released before this call because LocPreload takes it again itself. Another
        ' caller may fill the entry in between, which the second lookup handles.
        LocPreload(pId)

        SyncLock _locLock
            ' If the loader did not provide the ID, a visible "ID=… is NOT DEFINED" text comes
            ' back instead of Nothing.
            Return If(_locCache.TryGetValue(pId, result), result, $"ID={pId} is NOT DEFINED")
        End SyncLock
    End Function

    'Anzeigename: Langname, sonst Kurzname
    Friend Shared Function UserName(pKurz As String, pLang As String) As String

        ' A non-blank long name wins and is trimmed. Otherwise the short name is returned as
        ' stored, or "" for Nothing.
        If Not String.IsNullOrWhiteSpace(pLang) Then Return pLang.Trim
        Return If(pKurz, "")
    End Function

    'Ersatztext aus den Dateinamen, wenn kein Text vorhanden ist, auf TEXT_MAX gekürzt
    Private Shared Function AttachmentText(pFiles As IEnumerable(Of MessageNGPendingFile)) As String

        Dim result = "📎 " & String.Join(", ", pFiles.Select(Function(x) x.Name))
        ' Longer texts keep 3999 characters plus the ellipsis, so the result is exactly TEXT_MAX
        ' (4000) characters long and passes the length check.
        Return If(result.Length <= TEXT_MAX, result, result.Substring(0, 3999) & "…")
    End Function

    'Anzeigetext der Datengröße
    Public Shared Function FormatSize(pBytes As Long) As String

        If pBytes < 1024 Then Return pBytes & " B"
        ' Rounds to whole kilobytes. Math.Round rounds halves to even by default, so 1536 bytes
        ' (1.5) gives "2 KB" and 2560 bytes (2.5) gives "2 KB".
        If pBytes < 1024 * 1024 Then Return Math.Round(pBytes / 1024).ToString("0") & " KB"
        ' One decimal place with the current culture's separator. Example: 1572864 bytes give 1.5
        ' MB.
        Return (pBytes / 1024 / 1024).ToString("0.0") & " MB"
    End Function

    'Listenzeitpunkt, heute nur Uhrzeit
    Public Shared Function FormatDatumLong(pDatum As DateTime) As String

        ' Compares the date part with the local date, so a time from today shows only as "HH:mm".
        If pDatum.Date = Today Then Return pDatum.ToString("HH:mm")

        Return pDatum.ToString("dd.MM.yyyy HH:mm")
    End Function

End Class
