Imports LanviVo
Imports CalbeTra
'''<summary>
''' Item für Chat-Liste (Direktchat oder Aufgabenchat)
'''</summary>
Public Class MessageNGChatItem
    Public Property ChatId As Integer
    Public Property Typ As MessageNGChatTyp
    Public Property Name As String
    Public Property PartnerUserId As Integer
    Public Property AufgabeId As Integer
    Public Property PartnerName As String
    Public Property StatusName As String
    Public Property IsCompleted As Boolean
    Public Property MemberCount As Integer
    Public Property LastDatum As Date?
    Public Property UnreadCount As Integer
    ''' <summary>
    ''' Defaults to online, so a direct chat whose presence was never set shows "Online" rather than
    ''' a last-login text.
    ''' </summary>
    Public Property IsOnline As Boolean = True
    Public Property LastLogin As Date?
    Public Property Avatar As Image
    Public Property AvatarColor As String
    '''<summary>Eindeutiger Key für die Chat-Liste (Dictionary-Index)</summary>
    Public ReadOnly Property Key As String
        Get
            ' Direct chats are keyed by partner and task chats by task id, so their keys do not
            ' depend on ChatId and stay the same even while ChatId is still 0.
            Select Case Typ
                Case MessageNGChatTyp.Direkt
                    Return "D" & PartnerUserId
                Case MessageNGChatTyp.Aufgabe
                    Return "A" & AufgabeId
                Case Else
                    Return "C" & ChatId
            End Select
        End Get
    End Property
    Public ReadOnly Property Initials As String
        Get
            ' Task chats take their initials from the partner name, not the chat name.
            Return C_MessageNGAvatar.Initials(If(Typ = MessageNGChatTyp.Aufgabe, PartnerName, Name))
        End Get
    End Property
    '''<summary>Anzeigetext für den Unread-Badge: bis 99, danach 99+</summary>
    Public ReadOnly Property UnreadText As String
        Get
            ' Anything from 100 upward shows "99+"; zero and negative counts are shown as they
            ' are.
            Return If(UnreadCount <= 99, UnreadCount.ToString(), "99+")
        End Get
    End Property
    '''<summary>2. Linie im Chat-Stack (Typ-abhängig)</summary>
    Public ReadOnly Property SubTitle As String
        Get
            Select Case Typ
                Case MessageNGChatTyp.Gruppe
                    Return $"{MemberCount} {C_MessageNG.LocStringId("5447")}"
                Case MessageNGChatTyp.Aufgabe
                    ' Kompakt: "#Id  Partner  Status"
                    Dim parts As New List(Of String) From {
                        "#" & AufgabeId, PartnerName}
                    If Not String.IsNullOrWhiteSpace(StatusName) Then parts.Add(StatusName)
                    ' Example: task 42 with status gives "#42  ·  Partner  ·  Status"; without a
                    ' status the last part is left out.
                    Return String.Join("  ·  ", parts)
                Case Else
                    ' Direkt: "Online" oder letzter Login
                    If IsOnline Then
                        Return C_MessageNG.LocStringId("5460")
                    Else
                        ' When no last login is known, this shows a fallback text, whereas
                        ' PresenceText shows nothing.
                        Return If(LastLogin.HasValue, LastLoginText, C_MessageNG.LocStringId("5461"))
                    End If
            End Select
        End Get
    End Property
    '''<summary>Nur Statuszeile: "Online" oder "Zuletzt online…" (ohne SubTitle-Zusatzinfo)</summary>
    Public ReadOnly Property PresenceText As String
        Get
            If IsOnline Then Return C_MessageNG.LocStringId("5460")
            ' Must stay before LastLoginText, which reads LastLogin.Value.
            If Not LastLogin.HasValue Then Return "" ' nichts anzeigen: kein letzter Login bekannt
            Return LastLoginText
        End Get
    End Property
    Private ReadOnly Property LastLoginText As String
        Get
            ' Callers must check LastLogin.HasValue first; Value throws InvalidOperationException
            ' on an empty Date?.
            Dim ll = LastLogin.Value
            ' Counts calendar days, not elapsed time: yesterday 23:59 gives 1 even a few minutes
            ' later.
            Dim diffDays = (Date.Today - ll.Date).Days
            Dim datumText As String
            ' A last login dated after today also lands here and is shown as today.
            If diffDays <= 0 Then
                datumText = C_MessageNG.LocStringId("5457") & ", " & ll.ToString("HH:mm")
            ElseIf diffDays = 1 Then
                datumText = C_MessageNG.LocStringId("5458") & ", " & ll.ToString("HH:mm")
            ElseIf diffDays < 7 Then
                ' Example: on a Wednesday, a Monday login gives diffDays 2 and shows the weekday
                ' name in the current culture.
                datumText = ll.ToString("dddd, HH:mm")
            Else
                datumText = ll.ToString("dd.MM.yyyy")
            End If
            Return $"{C_MessageNG.LocStringId("5459")}: {datumText}"
        End Get
    End Property
End Class
'''<summary>
''' Item für Einzelnachricht im Thread
'''</summary>
Public Class MessageNGItem
    Public Property Id As Integer
    Public Property ChatId As Integer
    Public Property UserId As Integer
    Public Property UserName As String
    Public Property Datum As Date
    Public Property Text As String
    Public Property IsOwn As Boolean
    Public Property RecipientCount As Integer
    Public Property ReadCount As Integer
    Public Property IsFirstOfBlock As Boolean
    Public Property IsGroup As Boolean
    Public Property Avatar As Image
    Public Property AvatarColor As String
    ''' <summary>
    ''' Starts as an empty list, so it can be read before anything is added.
    ''' </summary>
    Public Property Attachments As New List(Of MessageNGAttachmentItem)
    Public ReadOnly Property Initials As String
        Get
            Return C_MessageNGAvatar.Initials(UserName)
        End Get
    End Property
    Public ReadOnly Property StatusText As String
        Get
            Dim datumText As String = C_MessageNG.FormatDatumLong(Datum)
            ' Received messages, and own messages without recipients, show the date only.
            If Not IsOwn OrElse RecipientCount = 0 Then Return datumText
            If IsGroup Then
                ' Example: 3 of 5 group recipients have read it, giving "… 3/5".
                Return $"{datumText}  ·  {C_MessageNG.LocStringId("5462")} {ReadCount}/{RecipientCount}"
            End If
            ' Two ticks only once every recipient has read the message.
            Return datumText & "  " & If(ReadCount >= RecipientCount, "✓✓", "✓")
        End Get
    End Property
End Class
'''<summary>
''' Item für User-Auswahl (Gruppe/Aufgabe-Member)
'''</summary>
Public Class MessageNGUserItem
    Public Property UserId As Integer
    Public Property Name As String
    Public Property Avatar As Image
    Public Property AvatarColor As String
    Public Property IsSelected As Boolean
    Public Property IsLocked As Boolean
    Public ReadOnly Property Initials As String
        Get
            Return C_MessageNGAvatar.Initials(Name)
        End Get
    End Property
End Class
'''<summary>
''' Item für ACL-Auswahl (Aufgaben-Nachricht)
'''</summary>
Public Class MessageNGAclItem
    Public Property Id As Integer
    Public Property ParentId As Integer
    Public Property Code As String
    Public Property Name As String
    '''<summary>Display-Caption: "Code Name"</summary>
    Public ReadOnly Property Caption As String
        Get
            If Not String.IsNullOrWhiteSpace(Name) Then
                ' A Name that is empty or only whitespace leaves the code alone, with no trailing
                ' spaces.
                Return Code & "   " & Name
            End If
            Return Code
        End Get
    End Property
End Class
'''<summary>
''' Item für Gruppen-Chat Erstellung/Bearbeitung
'''</summary>
Public Class MessageNGGroupItem
    Public Property ChatId As Integer
    Public Property Name As String
    Public Property CreatorId As Integer
    Public Property MemberIds As HashSet(Of Integer)
    Friend Property Members As DataTable
    Public ReadOnly Property IsCreator As Boolean
        Get
            ' Compared with the current user on every read, so the result follows
            ' C_SharedData.ID_User.
            Return CreatorId = C_SharedData.ID_User
        End Get
    End Property
End Class
'''<summary>
''' Item für Anhang-Metadaten
'''</summary>
Public Class MessageNGAttachmentItem
    Public Property Id As Integer
    Public Property MessageId As Integer
    Public Property Name As String
    Public Property Size As Long
    Public ReadOnly Property SizeText As String
        Get
            Return C_MessageNG.FormatSize(Size)
        End Get
    End Property
End Class
'''<summary>
''' Reply-Popup: letzte Nachrichten aus einem Aufgaben-Chat zusammengefasst
'''</summary>
Public Class MessageNGReplyItem
    '''<summary>Antwort-Ziel: Id der Nachricht</summary>
    Public Property MessageId As Integer
    '''<summary>Chat, der die Nachrichten enthält</summary>
    Public Property Chat As MessageNGChatItem
    '''<summary>Ob der User Zugriff auf die Aufgabe hat</summary>
    Public Property HasAccess As Boolean
    '''<summary>Nachrichten aus diesem Chat</summary>
    Public Property Messages As New List(Of MessageNGItem)
    '''<summary>Anzahl weiterer Nachrichten, die nicht angezeigt werden</summary>
    Public Property MoreCount As Integer
End Class
'''<summary>
''' Popup für ungelesene Nachrichten, gruppiert pro Chat
'''</summary>
Public Class MessageNGPopupItem
    '''<summary>Eindeutiger Key über Chats hinweg</summary>
    Public Property Key As String
    '''<summary>True für Benachrichtigungs-Einträge</summary>
    Public Property IsNotification As Boolean
    '''<summary>Chat-Info für Titeldarstellung</summary>
    Public Property Chat As MessageNGChatItem
    '''<summary>Kontext-Name</summary>
    Public Property ContextName As String
    '''<summary>IDs aller Nachrichten in diesem Chat</summary>
    Public Property MessageIds As New List(Of Integer)
    '''<summary>Irgendeine der Nachrichten hat Attachments</summary>
    Public Property HasAttachments As Boolean
    '''<summary>Id der neuesten Nachricht (für Signature)</summary>
    Public Property LastMessageId As Integer
    '''<summary>User-Id der neuesten Nachricht</summary>
    Public Property LastUserId As Integer
    '''<summary>Name des Senders der neuesten Nachricht</summary>
    Public Property LastUserName As String
    '''<summary>Datum der neuesten Nachricht</summary>
    Public Property LastDatum As Date
    '''<summary>Text der neuesten Nachricht</summary>
    Public Property LastText As String
    '''<summary>Anzahl weiterer Nachrichten neben der neuesten</summary>
    Public ReadOnly Property MoreCount As Integer
        Get
            ' Max keeps the count at 0 for an empty list instead of -1.
            Return Math.Max(0, MessageIds.Count - 1)
        End Get
    End Property
    '''<summary>Signatur zur Erkennung von Änderungen (Re-Render beim nächsten Poll)</summary>
    Public ReadOnly Property Signature As String
        Get
            ' Example: "D7|120|3". If the newest id and the count are unchanged, the signature
            ' stays the same even when other fields change.
            Return Key & "|" & LastMessageId & "|" & MessageIds.Count
        End Get
    End Property
End Class
'''<summary>
''' Item für zu sendende Dateien
'''</summary>
Public Class MessageNGPendingFile
    Public Property Name As String
    Public Property FilePath As String

End Class
'''<summary>
''' Kontakt aus der Adressverwaltung (im Flyout-Popup zum Chat-Start)
'''</summary>
Public Class MessageNGContactItem
    Public Property UserId As Integer
    Public Property Name As String
    Public Property SubTitle As String
    Public Property Email As String
    ''' <summary>
    ''' Read-only refers to the list instance; entries are added to it, not assigned.
    ''' </summary>
    Public ReadOnly Property Phones As New List(Of MessageNGContactPhone)
    Public Property Avatar As Image
    Public Property AvatarColor As String
    Public ReadOnly Property Initials As String
        Get
            Return C_MessageNGAvatar.Initials(Name)
        End Get
    End Property
    Public ReadOnly Property HasEmail As Boolean
        Get
            Return Not String.IsNullOrWhiteSpace(Email)
        End Get
    End Property
End Class
