''' <summary>
''' Shared-only data access for the messenger. Every member opens its own call through
''' DorlaVex.C_Data, so no state is kept between calls.
''' </summary>
Friend Class C_MessageNGData

    ''' <summary>
    ''' Used only by LoadPopupStamp and LoadPopupMessages, which pass it as the second argument of
    ''' C_Data.Table; the trailing note marks the unit as seconds.
    ''' </summary>
    Private Const POPUP_TIMEOUT As Integer = 5 'sec

    Friend Shared Function LoadUsers(pIdUser As Integer) As DataTable
        Const pSQL_Tx As String = "SELECT U.ID, U.KURZ, U.LANG, U.DATUM_LETZTEANMELDUNG 
                , CAST(CASE WHEN U.FOTO IS NULL THEN 0 ELSE 1 END AS bit) HAS_FOTO
            FROM USERS U
            WHERE U.UNZULASSIG = 0 AND U.ID <> @ID_USERS
                AND U.ID_ACL_ZENTRALE = (SELECT ID_ACL_ZENTRALE FROM USERS WHERE ID = @ID_USERS)
            ORDER BY U.KURZ"

        Return DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser))
    End Function

    ''' <summary>
    ''' Returns one row of display data for a user. Each column falls back when its first choice is
    ''' null: NAME uses LANG, else KURZ. EMAIL uses the user's own address, else the contact
    ''' person's. Each phone column uses the mobile number, else the matching telephone number. The
    ''' LEFT JOIN keeps the row when the user has no ADR_ANSPRECH, and those contact columns then
    ''' come back null.
    ''' </summary>
    Friend Shared Function LoadUserInfo(pIdUser As Integer) As DataTable
        Const pSQL_Tx As String = "select ISNULL(USERS.LANG,USERS.KURZ) NAME
                ,isnull(USERS.EMAIL,ADR_ANSPRECh.EMAIL) EMAIL
                ,USERS.FOTO
                ,isnull(ADR_ANSPRECH.MOBIL, ADR_ANSPRECH.TELEFON) MOBIL 
                ,isnull(ADR_ANSPRECH.MOBIL_GESCH,ADR_ANSPRECH.TELEFON_GESCH) MOBIL_GESCH
                ,isnull(ADR_ANSPRECh.MOBIL_PRIVAT,ADR_ANSPRECH.TELEFON_PRIVAT) MOBIL_PRIVAT
                from USERS
                left join ADR ADR_ANSPRECH On ADR_ANSPRECH.ID = USERS.ID_ADR_ANSPRECH
                where USERS.ID=@ID_USERS"
        Return DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser))
    End Function

    ''' <summary>
    ''' Returns Nothing both when the user id does not exist and when FOTO is null, so callers
    ''' cannot tell these two cases apart.
    ''' </summary>
    Friend Shared Function LoadUserFoto(pIdUser As Integer) As Byte()
        Const pSQL_Tx As String = "SELECT FOTO FROM USERS WHERE ID = @ID"
        Dim pTable As DataTable = DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID", pIdUser))
        If pTable.Rows.Count = 0 OrElse IsDBNull(pTable.Rows(0)("FOTO")) Then
            LoadUserFoto = Nothing
        Else
            LoadUserFoto = DirectCast(pTable.Rows(0)("FOTO"), Byte())
        End If
    End Function

    ''' <summary>
    ''' Returns the ACL row that the user's ID_ACL_ZENTRALE points to, together with its ID_ACL_0 to
    ''' ID_ACL_4 columns. These are the same five levels that LoadAclTree accepts. The result is
    ''' empty when the user does not exist or has no such ACL.
    ''' </summary>
    Friend Shared Function LoadZentraleAcl(pIdUser As Integer) As DataTable
        Const pSQL_Tx As String = "SELECT A.ID, A.ID_ACL_0, A.ID_ACL_1, A.ID_ACL_2, A.ID_ACL_3, A.ID_ACL_4
            FROM ACL A
            WHERE A.ID = (SELECT ID_ACL_ZENTRALE FROM USERS WHERE ID = @ID_USERS)"
        Return DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser))
    End Function

    ''' <summary>
    ''' The level cannot be bound as a parameter because it becomes part of a column name. The range
    ''' check limits the formatted text to ID_ACL_0 through ID_ACL_4, the columns that exist in the
    ''' select list.
    ''' </summary>
    Friend Shared Function LoadAclTree(pLevel As Integer, pIdAclTop As Integer) As DataTable
        If pLevel < 0 OrElse pLevel > 4 Then Throw New ArgumentOutOfRangeException("pLevel")
        Const pSQL_Tx_Fmt As String = "SELECT A.ID, A.ACL, A.KURZ, A.LANG, A.ID_ACL_0, A.ID_ACL_1, A.ID_ACL_2, A.ID_ACL_3, A.ID_ACL_4
            FROM ACL A
            WHERE A.UNZULASSIG = 0 AND A.ID_ACL_{0} = @ID_ACL
            ORDER BY A.ACL"
        ' Example: pLevel 2 and pIdAclTop 15 give the filter "A.ID_ACL_2 = @ID_ACL" with @ID_ACL
        ' bound to 15. The result is the active ACL rows whose level-2 column is 15, ordered by
        ' ACL.
        Return DorlaVex.C_Data.Table(String.Format(pSQL_Tx_Fmt, pLevel), DorlaVex.C_Data.ParBindInt32("@ID_ACL", pIdAclTop))
    End Function

    Friend Shared Function LoadAclUsers(pAclIds As IList(Of Integer)) As DataTable
        Dim pParams As Microsoft.Data.SqlClient.SqlParameter() = pAclIds.Select(Function(id, i) DorlaVex.C_Data.ParBindInt32("@A" & i, id)).ToArray()
        ' Returns the active users linked to any of the given ACLs through TSP_USERS_ACL. The IN
        ' subquery makes a user appear once even when several of the ACLs link to them.
        Const pSQL_Tx_Fmt As String = "SELECT U.ID ID_USERS, U.KURZ, U.LANG
                , CAST(CASE WHEN U.FOTO IS NULL THEN 0 ELSE 1 END AS bit) HAS_FOTO
            FROM USERS U
            WHERE U.UNZULASSIG = 0
                AND U.ID IN (SELECT T.ID_USERS FROM TSP_USERS_ACL T WHERE T.ID_ACL IN ({0}))
            ORDER BY U.KURZ"
        Return DorlaVex.C_Data.Table(String.Format(pSQL_Tx_Fmt, String.Join(",", pParams.Select(Function(p) p.ParameterName))), pParams)
    End Function

    ''' <summary>
    ''' Only MessageNGChatTyp.Gruppe maps to "GRUPPE"; every other enum value is sent as "DIREKT".
    ''' pID_KOPF is 0 because a whole chat list is requested rather than a single item.
    ''' </summary>
    Friend Shared Function LoadChats(pIdUser As Integer, pTyp As MessageNGChatTyp) As DataTable
        Return LoadChatSP(If(pTyp = MessageNGChatTyp.Gruppe, "GRUPPE", "DIREKT"), 0, pIdUser)
    End Function

    ''' <summary>
    ''' Shared by LoadChats and LoadMessageChat. The two calls differ only in the pTYP string and in
    ''' what pIdKopf carries: 0 for a list, a message id for "REPLY".
    ''' </summary>
    Private Shared Function LoadChatSP(pTyp As String, pIdKopf As Integer, pIdUser As Integer) As DataTable
        Return DorlaVex.C_Data.Table("midetor_MESSAGE_CHAT_SEL",
                  DorlaVex.C_Data.ParBindInt32("pID_KOPF", pIdKopf),
                  DorlaVex.C_Data.ParBindInt32("pID_USERS", pIdUser),
                  DorlaVex.C_Data.ParBindNVarCh("pTYP", 50, pTyp))
    End Function

    ''' <summary>
    ''' Requires all three conditions: the chat id, the chat's TYP equal to the enum's integer
    ''' value, and a membership row for the user. COUNT(*) always yields one row, so the Rows.Count
    ''' test is a guard and the CNT value decides. The two-argument overload further down checks
    ''' membership without the type.
    ''' </summary>
    Friend Shared Function IsChatMember(pIdChat As Integer, pIdUser As Integer, pTyp As MessageNGChatTyp) As Boolean
        Const pSQL_Tx As String = "SELECT COUNT(*) CNT FROM MESSAGE_CHAT C
            INNER JOIN MESSAGE_CHAT_USERS CU ON CU.ID_MESSAGE_CHAT = C.ID AND CU.ID_USERS = @ID_USERS
            WHERE C.ID = @ID_CHAT AND C.TYP = @TYP"
        Dim pTable As DataTable = DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_CHAT", pIdChat), DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser), DorlaVex.C_Data.ParBindInt32("@TYP", CInt(pTyp)))
        Return (pTable.Rows.Count > 0) AndAlso (CInt(pTable.Rows(0)("CNT")) > 0)
    End Function

    ''' <summary>
    ''' Finds a TYP 1 chat that has membership rows for both users. When several exist, ORDER BY
    ''' C.ID with TOP 1 picks the lowest id. The result is 0 when none exists, so 0 serves as the
    ''' "not found" value.
    ''' </summary>
    Friend Shared Function FindDirectChat(pIdUser As Integer, pIdPartner As Integer) As Integer
        Const pSQL_Tx As String = "SELECT TOP 1 C.ID FROM MESSAGE_CHAT C
            WHERE C.TYP = 1
                AND EXISTS (SELECT 1 FROM MESSAGE_CHAT_USERS CU WHERE CU.ID_MESSAGE_CHAT = C.ID AND CU.ID_USERS = @ID_USERS)
                AND EXISTS (SELECT 1 FROM MESSAGE_CHAT_USERS CU WHERE CU.ID_MESSAGE_CHAT = C.ID AND CU.ID_USERS = @ID_PARTNER)
            ORDER BY C.ID"
        Dim pTable As DataTable = DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser), DorlaVex.C_Data.ParBindInt32("@ID_PARTNER", pIdPartner))
        If pTable.Rows.Count = 0 Then
            FindDirectChat = 0
        Else
            FindDirectChat = CInt(pTable.Rows(0)("ID"))
        End If
    End Function

    ''' <summary>
    ''' Inserts the chat row and then returns the new id through GetIdentity. These two calls must
    ''' stay in this order with nothing in between, because GetIdentity reads the most recent
    ''' identity value.
    ''' </summary>
    Friend Shared Function InsertChat(pTyp As MessageNGChatTyp, pName As String, pIdUser As Integer) As Integer
        Const pSQL_Tx As String = "INSERT INTO MESSAGE_CHAT (TYP, NAME, ID_USERS) VALUES (@TYP, @NAME, @ID_USERS)"
        Call DorlaVex.C_Data.ExecuteSQL(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@TYP", CInt(pTyp)), DorlaVex.C_Data.ParBindNVarCh("@NAME", 250, pName, True), DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser))
        Return GetIdentity()
    End Function

    ''' <summary>
    ''' Returns a row only when the chat exists and its TYP is 2. An id of any other chat type
    ''' yields an empty table.
    ''' </summary>
    Friend Shared Function LoadGroup(pIdChat As Integer) As DataTable
        Const pSQL_Tx As String = "SELECT C.ID, C.NAME, C.ID_USERS FROM MESSAGE_CHAT C WHERE C.ID = @ID AND C.TYP = 2"
        Return DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID", pIdChat))
    End Function

    ''' <summary>
    ''' Lists every user with a membership row in the chat, without filtering on UNZULASSIG, so
    ''' inactive members are included too. HAS_FOTO is computed the same way as in LoadUsers.
    ''' </summary>
    Friend Shared Function LoadChatMembers(pIdChat As Integer) As DataTable
        Const pSQL_Tx As String = "SELECT U.ID, U.KURZ, U.LANG
                , CAST(CASE WHEN U.FOTO IS NULL THEN 0 ELSE 1 END AS bit) HAS_FOTO
            FROM MESSAGE_CHAT_USERS CU
            INNER JOIN USERS U ON U.ID = CU.ID_USERS
            WHERE CU.ID_MESSAGE_CHAT = @ID_CHAT"
        Return DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_CHAT", pIdChat))
    End Function

    Friend Shared Sub UpdateChatName(pIdChat As Integer, pName As String)
        Const pSQL_Tx As String = "UPDATE MESSAGE_CHAT SET NAME = @NAME WHERE ID = @ID"
        Call DorlaVex.C_Data.ExecuteSQL(pSQL_Tx, DorlaVex.C_Data.ParBindNVarCh("@NAME", 250, pName, True), DorlaVex.C_Data.ParBindInt32("@ID", pIdChat))
    End Sub

    ''' <summary>
    ''' Removes the given user from the chat through the shared delete procedure, with the
    ''' "CHAT_USERS" action and no message id.
    ''' </summary>
    Friend Shared Sub DeleteChatUser(pIdChat As Integer, pIdUser As Integer)
        Call RunDeleteAction(pIdChat, 0, pIdUser, "CHAT_USERS")
    End Sub

    ''' <summary>
    ''' Unlike DeleteChatUser, this does not take a user parameter. It always sends the logged-in
    ''' user from LanviVo.C_SharedData.ID_User to the procedure.
    ''' </summary>
    Friend Shared Sub DeleteChat(pIdChat As Integer)
        Call RunDeleteAction(pIdChat, 0, LanviVo.C_SharedData.ID_User, "CHAT")
    End Sub

    ''' <summary>
    ''' Single entry point for the three delete actions. The caller fills either pIdChat or
    ''' pIdMessage and passes 0 for the other. Example: DeleteMessage(88, 3) sends ID_CHAT=0,
    ''' ID_MESSAGE=88, ID_USERS=3 and pTYP="MESSAGE". The table returned by C_Data.Table is
    ''' discarded.
    ''' </summary>
    Private Shared Sub RunDeleteAction(pIdChat As Integer, pIdMessage As Integer, pIdUser As Integer, pAction As String)
        Const pSPName As String = "midetor_MESSAGE_DEL"
        Call DorlaVex.C_Data.Table(pSPName,
                                     DorlaVex.C_Data.ParBindInt32("ID_CHAT", pIdChat),
                                     DorlaVex.C_Data.ParBindInt32("ID_MESSAGE", pIdMessage),
                                     DorlaVex.C_Data.ParBindInt32("ID_USERS", pIdUser),
                                     DorlaVex.C_Data.ParBindNVarCh("pTYP", 50, pAction))
    End Sub

    ''' <summary>
    ''' Adds a plain membership row with no check here for an existing membership. Callers that must
    ''' avoid duplicates can test first with IsChatMember.
    ''' </summary>
    Friend Shared Sub InsertChatUser(pIdChat As Integer, pIdUser As Integer)
        Const pSQL_Tx As String = "INSERT INTO MESSAGE_CHAT_USERS (ID_MESSAGE_CHAT, ID_USERS) VALUES (@ID_CHAT, @ID_USERS)"
        Call DorlaVex.C_Data.ExecuteSQL(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_CHAT", pIdChat), DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser))
    End Sub


    ''' <summary>
    ''' pTYP "ITEM" together with the task id requests a single task's chat. LoadAufgabeChats calls
    ''' the same procedure with "GRID" and pID_KOPF 0 to get the user's list.
    ''' </summary>
    Friend Shared Function LoadAufgabeChat(pIdAufgabe As Integer, pIdUser As Integer) As DataTable
        Return DorlaVex.C_Data.Table("midetor_AUFGABE_CHAT_SEL",
                  DorlaVex.C_Data.ParBindInt32("pID_KOPF", pIdAufgabe),
                  DorlaVex.C_Data.ParBindInt32("pID_USERS", pIdUser),
                  DorlaVex.C_Data.ParBindNVarCh("pTYP", 50, "ITEM"))
    End Function

    Friend Shared Function LoadAufgabeChats(pIdUser As Integer) As DataTable
        Return DorlaVex.C_Data.Table("midetor_AUFGABE_CHAT_SEL",
                  DorlaVex.C_Data.ParBindInt32("pID_KOPF", 0),
                  DorlaVex.C_Data.ParBindInt32("pID_USERS", pIdUser),
                  DorlaVex.C_Data.ParBindNVarCh("pTYP", 50, "GRID"))
    End Function

    ''' <summary>
    ''' Returns 0 when no chat references the task. If several rows match, the first row returned is
    ''' used; the query has no ORDER BY, so which one that is is not fixed.
    ''' </summary>
    Friend Shared Function FindAufgabeChat(pIdAufgabe As Integer) As Integer
        Const pSQL_Tx As String = "SELECT C.ID FROM MESSAGE_CHAT C WHERE C.ID_AUFGABE = @ID_AUFGABE"
        Dim pTable As DataTable = DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_AUFGABE", pIdAufgabe))
        If pTable.Rows.Count = 0 Then
            FindAufgabeChat = 0
        Else
            FindAufgabeChat = CInt(pTable.Rows(0)("ID"))
        End If
    End Function

    ''' <summary>
    ''' Creates a chat with TYP 4 linked to the task through ID_AUFGABE, leaving NAME unset. As in
    ''' InsertChat, the new id comes from GetIdentity immediately after the insert.
    ''' </summary>
    Friend Shared Function InsertAufgabeChat(pIdAufgabe As Integer, pIdUser As Integer) As Integer
        Const pSQL_Tx As String = "INSERT INTO MESSAGE_CHAT (TYP, ID_USERS, ID_AUFGABE) VALUES (@TYP, @ID_USERS, @ID_AUFGABE)"
        Call DorlaVex.C_Data.ExecuteSQL(pSQL_Tx,
                                          DorlaVex.C_Data.ParBindInt32("@TYP", 4),
                                          DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser),
                                          DorlaVex.C_Data.ParBindInt32("@ID_AUFGABE", pIdAufgabe))
        Return GetIdentity()
    End Function

    ''' <summary>
    ''' Uses the insert procedure with pTYP "COPY". The source message id goes in pID_KOPF and the
    ''' target chat in pID_CHAT, with empty text and no reply id. The returned value is the
    ''' ID_MESSAGE column of the procedure's first result row.
    ''' </summary>
    Friend Shared Function CopyMessageToAufgabeChat(pIdMessage As Integer, pIdChat As Integer, pIdUser As Integer) As Integer
        Return RunInsertSP("COPY", pIdMessage, pIdChat, pIdUser, "", 0)
    End Function

    Friend Shared Function LoadAufgabeChangeStamp(pIdAufgabe As Integer, pIdUser As Integer) As DataTable
        Return LoadStampSP("AUFGABE", pIdAufgabe, pIdUser)
    End Function

    ''' <summary>
    ''' Shared by the task, unread-count and chat stamp loaders. Only pTYP and pIdKopf vary between
    ''' them.
    ''' </summary>
    Private Shared Function LoadStampSP(pTyp As String, pIdKopf As Integer, pIdUser As Integer) As DataTable
        Return DorlaVex.C_Data.Table("midetor_MESSAGE_STAMP_SEL",
                DorlaVex.C_Data.ParBindInt32("pID_KOPF", pIdKopf),
                DorlaVex.C_Data.ParBindInt32("pID_USERS", pIdUser),
                DorlaVex.C_Data.ParBindNVarCh("pTYP", 50, pTyp))
    End Function

    ''' <summary>
    ''' Wraps midetor_MESSAGE_SEL for the "CHAT", "ITEM" and "UNREAD" calls below. The meaning of
    ''' pIdKopf follows pTYP: a chat id for "CHAT" and "UNREAD", a message id for "ITEM".
    ''' </summary>
    Private Shared Function LoadMessagesSP(pTyp As String, pIdKopf As Integer, pIdUser As Integer) As DataTable
        Return DorlaVex.C_Data.Table("midetor_MESSAGE_SEL",
              DorlaVex.C_Data.ParBindInt32("pID_KOPF", pIdKopf),
              DorlaVex.C_Data.ParBindInt32("pID_USERS", pIdUser),
              DorlaVex.C_Data.ParBindNVarCh("pTYP", 50, pTyp))
    End Function

    ''' <summary>
    ''' Reads messages as seen by the logged-in user from LanviVo.C_SharedData rather than a
    ''' caller-supplied user. LoadMessage below works the same way.
    ''' </summary>
    Friend Shared Function LoadMessages(pIdChat As Integer) As DataTable
        Return LoadMessagesSP("CHAT", pIdChat, LanviVo.C_SharedData.ID_User)
    End Function

    Friend Shared Function LoadMessage(pIdMessage As Integer) As DataTable
        Return LoadMessagesSP("ITEM", pIdMessage, LanviVo.C_SharedData.ID_User)
    End Function

    ''' <summary>
    ''' Unlike LoadMessages, the user is passed in explicitly.
    ''' </summary>
    Friend Shared Function LoadUnreadMessages(pIdChat As Integer, pIdUser As Integer) As DataTable
        Return LoadMessagesSP("UNREAD", pIdChat, pIdUser)
    End Function

    ''' <summary>
    ''' Loads the chat for a message through the chat procedure. Here pID_KOPF carries the message
    ''' id and pTYP is "REPLY".
    ''' </summary>
    Friend Shared Function LoadMessageChat(pIdMessage As Integer, pIdUser As Integer) As DataTable
        Return LoadChatSP("REPLY", pIdMessage, pIdUser)
    End Function

    ''' <summary>
    ''' Membership check of any chat type. One or more matching CU rows give True.
    ''' </summary>
    Friend Shared Function IsChatMember(pIdChat As Integer, pIdUser As Integer) As Boolean
        Const pSQL_Tx As String = "SELECT CU.ID FROM MESSAGE_CHAT_USERS CU WHERE CU.ID_MESSAGE_CHAT = @ID_CHAT AND CU.ID_USERS = @ID_USERS"
        Dim pTable As DataTable = DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_CHAT", pIdChat), DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser))
        Return (pTable.Rows.Count > 0)

    End Function

    ''' <summary>
    ''' True when the user is either the task's ID_USERS or its ID_USERS_AUFGABE. The result is
    ''' False when the task does not exist.
    ''' </summary>
    Friend Shared Function IsAufgabeParticipant(pIdAufgabe As Integer, pIdUser As Integer) As Boolean
        Const pSQL_Tx As String = "SELECT A.ID FROM AUFGABE A WHERE A.ID = @ID_AUFGABE AND @ID_USERS IN (A.ID_USERS, A.ID_USERS_AUFGABE)"
        Dim pTable As DataTable = DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_AUFGABE", pIdAufgabe), DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser))
        Return (pTable.Rows.Count > 0)
    End Function

    Friend Shared Function MessageExists(pIdMessage As Integer) As Boolean
        Const pSQL_Tx As String = "SELECT M.ID FROM MESSAGE M WHERE M.ID = @ID"
        Dim pTable As DataTable = DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID", pIdMessage))
        Return (pTable.Rows.Count > 0)
    End Function

    ''' <summary>
    ''' pIdReply defaults to 0 when the message is not a reply. The new message id comes from the
    ''' procedure's result row.
    ''' </summary>
    Friend Shared Function InsertMessage(pIdChat As Integer, pIdUser As Integer, pText As String, Optional pIdReply As Integer = 0) As Integer
        Return RunInsertSP("SEND", 0, pIdChat, pIdUser, pText, pIdReply)
    End Function

    ''' <summary>
    ''' Common call to midetor_MESSAGE_INS for "SEND" and "COPY". A Nothing text is sent as an empty
    ''' string. The procedure must return at least one row with an ID_MESSAGE column; an empty
    ''' result makes Rows(0) throw IndexOutOfRangeException.
    ''' </summary>
    Private Shared Function RunInsertSP(pTyp As String, pIdKopf As Integer, pIdChat As Integer, pIdUser As Integer, pText As String, pIdReply As Integer) As Integer
        Const pSPName As String = "midetor_MESSAGE_INS"
        Dim pTable As DataTable = DorlaVex.C_Data.Table(pSPName,
                DorlaVex.C_Data.ParBindInt32("pID_KOPF", pIdKopf),
                DorlaVex.C_Data.ParBindInt32("pID_CHAT", pIdChat),
                DorlaVex.C_Data.ParBindInt32("pID_USERS", pIdUser),
                DorlaVex.C_Data.ParBindInt32("pID_MESSAGE_REPLY", pIdReply),
                DorlaVex.C_Data.ParBindNVarCh("pTEXT", 4000, If(pText, "")),
                DorlaVex.C_Data.ParBindNVarCh("pTYP", 50, pTyp))
        Return CInt(pTable.Rows(0)("ID_MESSAGE"))
    End Function

    ''' <summary>
    ''' Lists attachment metadata for every message in the chat, ordered by attachment id. FILE_SIZE
    ''' is computed in SQL with DATALENGTH, so the file bytes are not transferred, and a null file
    ''' reports 0.
    ''' </summary>
    Friend Shared Function LoadChatAttachments(pIdChat As Integer) As DataTable
        Const pSQL_Tx As String = "SELECT D.ID, D.ID_MESSAGE, D.DOKUMENT, CAST(ISNULL(DATALENGTH(D.DOKUMENT_FILE), 0) AS bigint) FILE_SIZE
            FROM MESSAGE_DOKUMENTE D
            INNER JOIN MESSAGE M ON M.ID = D.ID_MESSAGE
            WHERE M.ID_MESSAGE_CHAT = @ID_CHAT
            ORDER BY D.ID"
        Return DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_CHAT", pIdChat))
    End Function

    ''' <summary>
    ''' Returns the bytes only when the attachment's message belongs to a chat listed by
    ''' f_midetor_MESSAGE_CHAT_ACCESS for this user. An unknown id, a chat outside that list, or a
    ''' null file all return Nothing.
    ''' </summary>
    Friend Shared Function LoadAttachmentFile(pIdAttachment As Integer, pIdUser As Integer) As Byte()
        Const pSQL_Tx As String = "SELECT D.DOKUMENT_FILE
            FROM MESSAGE_DOKUMENTE D
            INNER JOIN MESSAGE M ON M.ID = D.ID_MESSAGE
            WHERE D.ID = @ID
                AND M.ID_MESSAGE_CHAT IN (SELECT X.ID_CHAT FROM dbo.f_midetor_MESSAGE_CHAT_ACCESS(@ID_USERS) X)"
        Dim pTable As DataTable = DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID", pIdAttachment), DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser))
        If pTable.Rows.Count = 0 OrElse IsDBNull(pTable.Rows(0)("DOKUMENT_FILE")) Then
            LoadAttachmentFile = Nothing
        Else
            LoadAttachmentFile = DirectCast(pTable.Rows(0)("DOKUMENT_FILE"), Byte())
        End If
    End Function

    ''' <summary>
    ''' The name is cut to its first 300 characters with Left, matching the 300-character parameter
    ''' size. The file bytes are bound as varbinary.
    ''' </summary>
    Friend Shared Sub InsertAttachment(pIdMessage As Integer, pName As String, pFile As Byte())
        Const pSQL_Tx As String = "INSERT INTO MESSAGE_DOKUMENTE (ID_MESSAGE, DOKUMENT, DOKUMENT_FILE) VALUES (@ID_MESSAGE, @DOKUMENT, @DOKUMENT_FILE)"
        Call DorlaVex.C_Data.ExecuteSQL(pSQL_Tx,
                                          DorlaVex.C_Data.ParBindInt32("@ID_MESSAGE", pIdMessage),
                                          DorlaVex.C_Data.ParBindNVarCh("@DOKUMENT", 300, Left(pName, 300)),
                                          DorlaVex.C_Data.ParBindVarBinary("@DOKUMENT_FILE", pFile))
    End Sub

    Friend Shared Sub DeleteMessage(pIdMessage As Integer, pIdUser As Integer)
        Call RunDeleteAction(0, pIdMessage, pIdUser, "MESSAGE")
    End Sub

    ''' <summary>
    ''' Stamps the read time only on rows that are still unread (DATUM_READ IS NULL), so an earlier
    ''' read time is never overwritten. The time is the database server's GETDATE, not the client
    ''' clock.
    ''' </summary>
    Friend Shared Sub MarkChatRead(pIdChat As Integer, pIdUser As Integer)
        Const pSQL_Tx As String = "UPDATE MU SET DATUM_READ = GETDATE()
            FROM MESSAGE_USERS MU
            INNER JOIN MESSAGE M ON M.ID = MU.ID_MESSAGE
            WHERE M.ID_MESSAGE_CHAT = @ID_CHAT AND MU.ID_USERS = @ID_USERS AND MU.DATUM_READ IS NULL"
        Call DorlaVex.C_Data.ExecuteSQL(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_CHAT", pIdChat), DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser))
    End Sub

    Friend Shared Sub MarkMessagesRead(pIdMessages As IList(Of Integer), pIdUser As Integer)
        ' An empty list returns before any SQL is built, because an IN list needs at least one id.
        If pIdMessages.Count = 0 Then Exit Sub
        Const psql_Tx_Fmt As String = "UPDATE MESSAGE_USERS SET DATUM_READ = GETDATE()
            WHERE ID_USERS = @ID_USERS AND DATUM_READ IS NULL
                AND ID_MESSAGE IN ({0})"
        ' Parameters are named @M0, @M1 and so on by position. Example: {5, 9} produces
        ' "ID_MESSAGE IN (@M0,@M1)".
        Dim pUpdateParams = pIdMessages.Select(Function(id, i) DorlaVex.C_Data.ParBindInt32("@M" & i, id)).ToList()
        Dim pSQL_Tx As String = String.Format(psql_Tx_Fmt, String.Join(",", pUpdateParams.Select(Function(p) p.ParameterName)))
        ' @ID_USERS is appended only after the IN list text has been built. Adding it earlier
        ' would put it into the list of message ids.
        pUpdateParams.Add(DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser))

        Call DorlaVex.C_Data.ExecuteSQL(pSQL_Tx, pUpdateParams.ToArray)
    End Sub

    ''' <summary>
    ''' Reads the CNT column from the stamp procedure with pTYP "UNREAD_COUNT". The result is 0 when
    ''' the procedure returns no row.
    ''' </summary>
    Friend Shared Function LoadUnreadCount(pIdUser As Integer) As Integer
        Dim pTable As DataTable = LoadStampSP("UNREAD_COUNT", 0, pIdUser)
        If pTable.Rows.Count = 0 Then
            LoadUnreadCount = 0
        Else
            LoadUnreadCount = CInt(pTable.Rows(0)("CNT"))
        End If
    End Function

    Friend Shared Function LoadChangeStamp(pIdUser As Integer) As DataTable
        Return LoadStampSP("CHAT", 0, pIdUser)
    End Function

    ''' <summary>
    ''' Formatting with the invariant culture keeps the id a plain SQL integer literal whatever the
    ''' current number format is. pID_KOPF is sent as NULL here, where the other stamp calls send 0.
    ''' </summary>
    Friend Shared Function LoadPopupStamp(pIdUser As Integer) As DataTable
        Dim pIdUserInvariant As String = pIdUser.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Return DorlaVex.C_Data.Table("EXEC dbo.midetor_MESSAGE_STAMP_SEL @pID_KOPF = NULL, @pID_USERS = " & pIdUserInvariant & ", @pTYP = N'POPUP'", POPUP_TIMEOUT)
    End Function

    ''' <summary>
    ''' Same EXEC text and POPUP_TIMEOUT argument as LoadPopupStamp, but aimed at the message
    ''' procedure.
    ''' </summary>
    Friend Shared Function LoadPopupMessages(pIdUser As Integer) As DataTable
        Dim pIdUserInvariant As String = pIdUser.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Return DorlaVex.C_Data.Table("EXEC dbo.midetor_MESSAGE_SEL @pID_KOPF = NULL, @pID_USERS = " & pIdUserInvariant & ", @pTYP = N'POPUP'", POPUP_TIMEOUT)
    End Function

    ''' <summary>
    ''' Creates a system message (IST_SYSTEM = 1) with no chat and then one recipient row. The
    ''' second insert needs the id from the first, so GetIdentity must run between the two
    ''' statements.
    ''' </summary>
    Friend Shared Sub InsertNotification(pIdUser As Integer, pIdRecipient As Integer, pText As String)
        Const pSQL_Tx1 As String = "INSERT INTO MESSAGE (ID_USERS, TEXT, IST_SYSTEM) VALUES (@ID_USERS, @TEXT, 1)"
        Call DorlaVex.C_Data.ExecuteSQL(pSQL_Tx1, DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser), DorlaVex.C_Data.ParBindNVarCh("@TEXT", 4000, pText))
        Dim pIdMessage As Integer = GetIdentity()
        Const pSQL_Tx2 As String = "INSERT INTO MESSAGE_USERS (ID_MESSAGE, ID_USERS) VALUES (@ID_MESSAGE, @ID_USERS)"
        Call DorlaVex.C_Data.ExecuteSQL(pSQL_Tx2, DorlaVex.C_Data.ParBindInt32("@ID_MESSAGE", pIdMessage), DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdRecipient))
    End Sub

    ''' <summary>
    ''' Returns one row for a message. ID_ORIGINAL is filled only when the replied-to message is not
    ''' a system message. The CROSS APPLY aggregate always yields a row, so a message without
    ''' recipients gives RECIPIENT_COUNT 0 and, through ISNULL, ID_RECIPIENT 0. With several
    ''' recipients, ID_RECIPIENT is the lowest user id.
    ''' </summary>
    Friend Shared Function LoadLegacyMessage(pIdMessage As Integer) As DataTable
        ' ID_AUFGABE comes from communication-flagged task links. Tasks whose assignee is the
        ' sender or a recipient come first, with ties broken by task id. Example: if the message
        ' links to task 10 (unrelated assignee) and task 12 (assignee is a recipient), the result
        ' is 12.
        Const pSQL_Tx As String = "SELECT M.ID_USERS, M.IST_SYSTEM, M.ID_MESSAGE_CHAT
                , O.ID ID_ORIGINAL, O.ID_MESSAGE_CHAT ID_ORIGINAL_CHAT
                , R.CNT RECIPIENT_COUNT, ISNULL(R.ID_RECIPIENT, 0) ID_RECIPIENT
                , (SELECT TOP 1 AM.ID_AUFGABE FROM AUFGABE_MESSAGE AM
                    INNER JOIN AUFGABE A ON A.ID = AM.ID_AUFGABE
                    WHERE AM.ID_MESSAGE = M.ID AND AM.IST_COMMUNICATION = 1
                    ORDER BY CASE WHEN A.ID_USERS_AUFGABE = M.ID_USERS
                                    OR EXISTS (SELECT 1 FROM MESSAGE_USERS MU WHERE MU.ID_MESSAGE = M.ID AND MU.ID_USERS = A.ID_USERS_AUFGABE)
                                  THEN 0 ELSE 1 END
                        , AM.ID_AUFGABE) ID_AUFGABE
            FROM MESSAGE M
            LEFT JOIN MESSAGE O ON O.ID = M.ID_MESSAGE_REPLY AND O.IST_SYSTEM = 0
            CROSS APPLY (SELECT COUNT(*) CNT, MIN(MU.ID_USERS) ID_RECIPIENT FROM MESSAGE_USERS MU WHERE MU.ID_MESSAGE = M.ID) R
            WHERE M.ID = @ID"
        Return DorlaVex.C_Data.Table(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID", pIdMessage))
    End Function

    ''' <summary>
    ''' Assigns a message to a chat by overwriting ID_MESSAGE_CHAT, replacing any earlier chat id.
    ''' </summary>
    Friend Shared Sub SetMessageChat(pIdMessage As Integer, pIdChat As Integer)
        Const pSQL_Tx As String = "UPDATE MESSAGE SET ID_MESSAGE_CHAT = @ID_CHAT WHERE ID = @ID"
        Call DorlaVex.C_Data.ExecuteSQL(pSQL_Tx, DorlaVex.C_Data.ParBindInt32("@ID_CHAT", pIdChat), DorlaVex.C_Data.ParBindInt32("@ID", pIdMessage))
    End Sub

    Private Shared Function GetIdentity() As Integer
        Return CInt(DorlaVex.C_Data.Table("SELECT CAST(@@IDENTITY AS int) ID").Rows(0)("ID"))
    End Function

End Class
