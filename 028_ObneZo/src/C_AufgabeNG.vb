' Static business layer for task records that sits between the forms and C_AufgabeNGData and
' always acts for the user in C_SharedData.ID_User. Load methods return data-layer lists; item
' loads also fill each module caption. Create methods build unsaved items (Id 0) with default
' status and priority, either blank, from a chat message, or tied to a module record. Validate
' gates Save, which inserts or updates by Id. Every write opens a C_Data transaction and rolls it
' back on exception, putting the message into the ByRef pErrText; all writes except Delete also
' log an activity through C_AufgabeNGAktivitat in the same transaction. Status and priority colors
' come from the active DevExpress skin.
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports MidetorLocCore

Public Class C_AufgabeNG

    ''' <summary>
    ''' Longest title taken from a message: a longer first line is cut to 99 characters plus "…", so
    ''' a 150-character line becomes exactly 100 characters.
    ''' </summary>
    Private Const TITLE_FROM_MESSAGE_MAX As Integer = 100
    ''' <summary>
    ''' Message text longer than this is cut hard to 1000 characters for the description, with no
    ''' ellipsis added.
    ''' </summary>
    Private Const DESCRIPTION_MAX As Integer = 1000

    ''' <summary>
    ''' Module tags that AllowModule accepts. It checks the Tag that C_Module resolves, not the raw
    ''' node tag, and the default string comparer is case-sensitive.
    ''' </summary>
    Private Shared ReadOnly _allowedModules As New HashSet(Of String) From {
        "ADR",
        "HAB_KOPF", "HAB",
        "RECH_KOPF", "RECHFA",
        "ANGEBOT_KOPF", "ANGEBOTFA",
        "VERTRAG_KOPF", "HOLZVERTRAGE",
        "BM_KOPF", "BM",
        "AUFTRAG_KOPF", "AUFTRAGE",
        "BEREITSMELDUNG", "BER_MEL",
        "ANNAHMESCHEIN",
        "ANLIEFERBESTAETIGUNG",
        "LIEFERSCHEIN",
        "TRANSPORTAUFTRAG", "TRANS_AUF",
        "CIM_KOPF", "CIM", "OBRINO_KOPF"
    }

    ''' <summary>
    ''' Read on every call, so colors follow a skin change made at runtime.
    ''' </summary>
    Private Shared ReadOnly Property ActiveLookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel
        Get
            Return DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveLookAndFeel
        End Get
    End Property

    ''' <summary>
    ''' Maps a lookup's trimmed Nummer "1", "2" or "3" to a skin color for its type. A Nothing
    ''' lookup gives Color.Empty. Any other type or number, including a Nothing Nummer (treated as
    ''' ""), gives ColorUnknown. Example: a Priority with Nummer " 3 " trims to "3" and gets the
    ''' critical color.
    ''' </summary>
    Public Shared Function GetLookupColor(pLookup As AufgabeNGLookupItem) As Color

        If pLookup Is Nothing Then Return Color.Empty

        Dim lookAndFeel = ActiveLookAndFeel
        Dim key = If(pLookup.Nummer, String.Empty).Trim

        ' An unmatched inner Select falls out of both Selects and reaches the ColorUnknown return
        ' below.
        Select Case pLookup.Typ
            Case AufgabeNGLookupTyp.Status
                Select Case key
                    Case "1" : Return DevExpress.Skins.CommonColors.GetInformationColor(lookAndFeel)
                    Case "2" : Return DevExpress.Skins.CommonColors.GetQuestionColor(lookAndFeel)
                    Case "3" : Return DevExpress.Skins.CommonColors.GetWarningColor(lookAndFeel)
                End Select

            Case AufgabeNGLookupTyp.Priority
                Select Case key
                    Case "1" : Return DevExpress.Skins.CommonColors.GetInformationColor(lookAndFeel)
                    Case "2" : Return DevExpress.Skins.CommonColors.GetQuestionColor(lookAndFeel)
                    Case "3" : Return DevExpress.Skins.CommonColors.GetCriticalColor(lookAndFeel)
                End Select
        End Select

        Return ColorUnknown

    End Function

    ''' <summary>
    ''' Uses the skin's DisabledText color and falls back to LightGray when the skin defines none.
    ''' </summary>
    Private Shared ReadOnly Property ColorUnknown As Color
        Get
            Dim skinColor As Color = DevExpress.Skins.CommonSkins.GetSkin(ActiveLookAndFeel).Colors.GetColor(DevExpress.Skins.CommonColors.DisabledText)
            If Not skinColor.IsEmpty Then Return skinColor

            Return Color.LightGray
        End Get
    End Property

    ''' <summary>
    ''' Finds the lookup by Id. A missing id, a Nothing list or no matching entry gives Color.Empty,
    ''' because FirstOrDefault passes Nothing on. A matching entry with an unknown number gives the
    ''' gray ColorUnknown instead.
    ''' </summary>
    Public Shared Function GetPriorityColor(pPriorityId As Integer?,
                                            pPriority As IEnumerable(Of AufgabeNGLookupItem)) As Color
        If Not pPriorityId.HasValue OrElse pPriority Is Nothing Then Return Color.Empty
        Return GetLookupColor(pPriority.FirstOrDefault(Function(x) x.Id = pPriorityId.Value))
    End Function
    Public Shared Function GetStatusColor(pStatusId As Integer?,
                                          pStatus As IEnumerable(Of AufgabeNGLookupItem)) As Color
        If Not pStatusId.HasValue OrElse pStatus Is Nothing Then Return Color.Empty
        Return GetLookupColor(pStatus.FirstOrDefault(Function(x) x.Id = pStatusId.Value))
    End Function

    ''' <summary>
    ''' Loads the current user's tasks and resolves module captions once per distinct module key
    ''' before returning them.
    ''' </summary>
    Public Shared Function LoadItems() As List(Of AufgabeNGItem)
        Dim items = C_AufgabeNGData.LoadItems(C_SharedData.ID_User)
        FillModuleCaption(items)
        Return items
    End Function

    ''' <summary>
    ''' Wraps the single item in a list so it shares the caption logic of LoadItems. A Nothing
    ''' result is returned untouched.
    ''' </summary>
    Public Shared Function LoadItem(pIdAufgabe As Integer) As AufgabeNGItem
        Dim item = C_AufgabeNGData.LoadItem(pIdAufgabe, C_SharedData.ID_User)
        If item IsNot Nothing Then FillModuleCaption(New List(Of AufgabeNGItem) From {item})
        Return item
    End Function

    Public Shared Function GetOpenCount() As Integer
        Return C_AufgabeNGData.GetOpenCount(C_SharedData.ID_User)
    End Function

    Public Shared Function LoadStatus() As List(Of AufgabeNGLookupItem)
        Return C_AufgabeNGData.LoadStatus()

    End Function

    Public Shared Function LoadPriority() As List(Of AufgabeNGLookupItem)
        Return C_AufgabeNGData.LoadPriority()
    End Function

    ''' <summary>
    ''' A non-positive id, such as that of an unsaved item, returns an empty list without touching
    ''' the data layer.
    ''' </summary>
    Public Shared Function LoadAktivitat(pIdAufgabe As Integer) As List(Of AufgabeNGAktivitatItem)
        If pIdAufgabe <= 0 Then Return New List(Of AufgabeNGAktivitatItem)()

        Return C_AufgabeNGData.LoadAktivitat(pIdAufgabe)
    End Function

    Public Shared Function LoadUsers() As List(Of AufgabeNGLookupItem)
        Return C_AufgabeNGData.LoadUsers()
    End Function

    ''' <summary>
    ''' The current user becomes both creator and assignee. Status and priority get their default
    ''' ids, which may stay empty and are then reported by Validate. The caption is resolved only
    ''' for module-bound items.
    ''' </summary>
    Public Shared Function CreateNewItem(pStatus As IEnumerable(Of AufgabeNGLookupItem),
                                         pPriority As IEnumerable(Of AufgabeNGLookupItem),
                                         Optional pModuleName As String = Nothing,
                                         Optional pModuleId As Integer = 0) As AufgabeNGItem

        Dim item As New AufgabeNGItem() With {
            .UserId = C_SharedData.ID_User,
            .UserKurz = C_SharedData.User_Kurz,
            .UserAufgabeId = C_SharedData.ID_User,
            .StatusId = DefaultLookupId(pStatus),
            .PriorityId = DefaultLookupId(pPriority),
            .ModuleName = pModuleName,
            .ModuleId = pModuleId
            }

        If item.IsModule Then item.ModuleCaption = GetModuleCaption(item)

        Return item
    End Function

    ''' <summary>
    ''' Builds an unsaved task from a chat message, or returns Nothing when there is no message. The
    ''' assignee depends on who wrote the message: a message from someone else goes to the current
    ''' user, and an own message in a direct chat goes to the chat partner. Any other own message
    ''' gets assignee 0, which Validate reports, so the user must choose one.
    ''' </summary>
    Public Shared Function CreateNewItemFromMessage(pStatus As IEnumerable(Of AufgabeNGLookupItem),
                                                    pPriority As IEnumerable(Of AufgabeNGLookupItem),
                                                    pMessage As MessageNGItem,
                                                    pChat As MessageNGChatItem) As AufgabeNGItem
        If pMessage Is Nothing Then Return Nothing

        Dim item = CreateNewItem(pStatus, pPriority)

        Dim text = If(pMessage.Text, "").Trim
        ' CR and LF are split separately, so a CRLF pair yields an empty entry that is dropped.
        ' Lines holding only whitespace become "" after Trim and are skipped. Example: "\r\n  Hi
        ' \r\nYou" gives "Hi".
        Dim title As String = text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) x.Trim).FirstOrDefault(Function(x) x <> "")
        ' Empty or whitespace-only text leaves no line, so the title becomes "".
        title = If(title, "")
        item.Title = If(title.Length > TITLE_FROM_MESSAGE_MAX, title.Substring(0, 99) & "…", title)
        item.Description = If(text.Length > DESCRIPTION_MAX, text.Substring(0, DESCRIPTION_MAX), text)

        ' Save uses this id to link the new task to the message and possibly copy the message
        ' over.
        item.SourceMessageId = pMessage.Id

        If Not pMessage.IsOwn Then
            item.UserAufgabeId = C_SharedData.ID_User
        ElseIf pChat IsNot Nothing AndAlso pChat.Typ = MessageNGChatTyp.Direkt Then
            item.UserAufgabeId = pChat.PartnerUserId
        Else
            item.UserAufgabeId = 0
        End If

        Return item
    End Function

    ''' <summary>
    ''' Resolves the node tag to a module and checks its Tag against the allowlist. An empty tag or
    ''' an unknown module gives False.
    ''' </summary>
    Public Shared Function AllowModule(pNodeTag As String) As Boolean
        If String.IsNullOrEmpty(pNodeTag) Then Return False
        Dim module_ As MyList = C_Module.getModuleByName(pNodeTag)
        Return module_ IsNot Nothing AndAlso _allowedModules.Contains(module_.Tag)
    End Function

    ''' <summary>
    ''' Needs a positive record id and a resolvable module, otherwise returns Nothing. The allowlist
    ''' is checked separately by AllowModule.
    ''' </summary>
    Public Shared Function CreateNewItemForModule(pStatus As IEnumerable(Of AufgabeNGLookupItem),
                                                  pPriority As IEnumerable(Of AufgabeNGLookupItem),
                                                  pNodeTag As String,
                                                  pModuleId As Integer) As AufgabeNGItem
        If pModuleId <= 0 OrElse String.IsNullOrEmpty(pNodeTag) Then Return Nothing
        Dim module_ As MyList = C_Module.getModuleByName(pNodeTag)
        If module_ Is Nothing Then Return Nothing

        Dim LocCol As Collection = C_Loc.LoadColString(2, "4560", "")

        Dim item = CreateNewItem(pStatus, pPriority, module_.Tag, pModuleId)
        ' Title is the localized text for key "4560" followed by the module caption in brackets.
        item.Title = $"{LocCol("4560")}: [{item.ModuleCaption}]"
        Return item

    End Function

    ''' <summary>
    ''' Combines the pair from C_Module as "Item2: Item1". When both parts are empty it falls back
    ''' to the raw ModuleName; when only one is empty the colon stays in, e.g. "X: ".
    ''' </summary>
    Public Shared Function GetModuleCaption(pItem As AufgabeNGItem) As String
        If pItem Is Nothing OrElse Not pItem.IsModule Then Return Nothing

        Dim module_ = C_Module.getModuleCaptionName(pItem.ModuleId, pItem.ModuleName)
        Dim caption = If(String.IsNullOrEmpty($"{module_.Item2}{module_.Item1}"), Nothing, $"{module_.Item2}: {module_.Item1}")
        Return If(String.IsNullOrEmpty(caption), pItem.ModuleName, caption)
    End Function

    ''' <summary>
    ''' Opens the module's modal form. Only when that returns True is the caption refreshed, since
    ''' the record shown may have changed.
    ''' </summary>
    Public Shared Function OpenModule(pItem As AufgabeNGItem) As Boolean
        If pItem Is Nothing OrElse Not pItem.IsModule Then Return False
        If Not C_Module.RunModalForm(pItem.ModuleId, pItem.ModuleName) Then Return False

        pItem.ModuleCaption = GetModuleCaption(pItem)
        Return True

    End Function

    ''' <summary>
    ''' Ignores entries marked Unzulassig and prefers the one flagged Standart, else the first
    ''' remaining one. With none left it returns an empty Integer?. A Nothing list is not handled.
    ''' </summary>
    Private Shared Function DefaultLookupId(pLookup As IEnumerable(Of AufgabeNGLookupItem)) As Integer?
        Dim all = pLookup.Where(Function(x) Not x.Unzulassig).ToList
        Dim item = If(all.FirstOrDefault(Function(x) x.Standart),
                      all.FirstOrDefault())
        Return If(item Is Nothing, New Integer?, item.Id)
    End Function

    ''' <summary>
    ''' Returns the invalid fields; an empty list means the item may be saved. Dates are compared by
    ''' day only, so a start later on the same day as the end still passes. pItem must not be
    ''' Nothing.
    ''' </summary>
    Public Shared Function Validate(pItem As AufgabeNGItem) As List(Of AufgabeNGField)

        Dim list As New List(Of AufgabeNGField)()

        If String.IsNullOrWhiteSpace(pItem.Title) Then list.Add(AufgabeNGField.Title)
        If Not pItem.StatusId.HasValue Then list.Add(AufgabeNGField.Status)
        If Not pItem.PriorityId.HasValue Then list.Add(AufgabeNGField.Priority)
        If pItem.UserAufgabeId <= 0 Then list.Add(AufgabeNGField.UserAufgabe)
        If pItem.DatumVon.HasValue AndAlso pItem.DatumBis.HasValue AndAlso pItem.DatumVon.Value.Date > pItem.DatumBis.Value.Date Then list.Add(AufgabeNGField.DatumBis)

        Return list
    End Function

    ''' <summary>
    ''' A failed validation returns Nothing without setting pErrText, so callers tell a validation
    ''' failure from a database failure by that text. Id 0 means insert, anything else means update.
    ''' </summary>
    Public Shared Function Save(pItem As AufgabeNGItem, ByRef pErrText As String) As AufgabeNGItem
        If Validate(pItem).Count > 0 Then Return Nothing

        Dim id = pItem.Id

        C_Data.BeginTransaction()
        Try
            If id = 0 Then
                id = C_AufgabeNGData.InsertAufgabe(pItem)
                If pItem.SourceMessageId > 0 Then
                    C_AufgabeNGData.InsertSourceMessage(id, pItem.SourceMessageId)
                    ' The message is copied into the task's chat only when the task is assigned to
                    ' someone other than its creator.
                    If pItem.UserId <> pItem.UserAufgabeId Then C_MessageNG.CopyMessageToAufgabe(pItem.SourceMessageId, id)
                End If
                C_AufgabeNGAktivitat.Write(id, AufgabeNGAktivitatTyp.Create)
            Else
                C_AufgabeNGData.UpdateAufgabe(pItem)
                C_AufgabeNGAktivitat.Write(id, AufgabeNGAktivitatTyp.Update)
            End If
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return Nothing
        End Try

        ' Reloads after commit so the caller gets the stored values and a filled module caption
        ' rather than the edited object.
        Return LoadItem(id)

    End Function

    ''' <summary>
    ''' Returns False both for a no-op (pNew is Nothing or equals the current status) and for a
    ''' failure; only a failure sets pErrText. pOld only supplies the old caption for the log, "-"
    ''' when it is Nothing.
    ''' </summary>
    Public Shared Function ChangeStatus(pItem As AufgabeNGItem,
                                        pOld As AufgabeNGLookupItem,
                                        pNew As AufgabeNGLookupItem,
                                        ByRef pErrText As String) As Boolean

        If pNew Is Nothing OrElse Nullable.Equals(pItem.StatusId, New Integer?(pNew.Id)) Then Return False

        C_Data.BeginTransaction()
        Try
            C_AufgabeNGData.UpdateStatus(pItem.Id, pNew.Id)
            C_AufgabeNGAktivitat.Write(pItem.Id, AufgabeNGAktivitatTyp.StatusChange, LookupCaption(pOld), pNew.Caption)
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        ' The local item is changed only after a successful commit, so a rollback leaves it as it
        ' was.
        pItem.StatusId = pNew.Id
        ' The finish date is read back from the database rather than worked out here, since a
        ' status change may set or clear it.
        pItem.DatumFinish = C_AufgabeNGData.GetDatumFinish(pItem.Id)

        Return True
    End Function

    ''' <summary>
    ''' Same flow as ChangeStatus but for priority, and no date is re-read afterwards.
    ''' </summary>
    Public Shared Function ChangePriority(pItem As AufgabeNGItem,
                                          pOld As AufgabeNGLookupItem,
                                          pNew As AufgabeNGLookupItem,
                                          ByRef pErrText As String) As Boolean

        If pNew Is Nothing OrElse Nullable.Equals(pItem.PriorityId, New Integer?(pNew.Id)) Then Return False

        C_Data.BeginTransaction()
        Try
            C_AufgabeNGData.UpdatePriority(pItem.Id, pNew.Id)
            C_AufgabeNGAktivitat.Write(pItem.Id, AufgabeNGAktivitatTyp.PriorityChange, LookupCaption(pOld), pNew.Caption)
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        pItem.PriorityId = pNew.Id
        Return True
    End Function

    ''' <summary>
    ''' Removes the task's chat and the task in one transaction, so either both go or neither does.
    ''' No activity entry is written.
    ''' </summary>
    Public Shared Function Delete(pItem As AufgabeNGItem, ByRef pErrText As String) As Boolean
        If pItem Is Nothing Then Return False

        C_Data.BeginTransaction()
        Try
            C_MessageNG.DeleteAufgabeChat(pItem.Id)
            C_AufgabeNGData.DeleteAufgabe(pItem.Id)
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        Return True
    End Function

    Private Shared Function LookupCaption(pLookup As AufgabeNGLookupItem) As String
        If pLookup IsNot Nothing Then Return pLookup.Caption
        Return "-"
    End Function

    Public Shared Function LoadDokumente(pIdAufgabe As Integer) As List(Of AufgabeNGDokumentItem)
        If pIdAufgabe <= 0 Then Return New List(Of AufgabeNGDokumentItem)()

        Return C_AufgabeNGData.LoadDokumente(pIdAufgabe)
    End Function

    Public Shared Function LoadDokumentFile(pItem As AufgabeNGDokumentItem) As Byte()
        If pItem Is Nothing Then Return Nothing

        Return C_AufgabeNGData.LoadDokumentFile(pItem.Id)
    End Function

    ''' <summary>
    ''' The file is read fully into memory before the transaction starts, so a read error never
    ''' opens one. pName, not the path, is stored and logged.
    ''' </summary>
    Public Shared Function AddDokument(pIdAufgabe As Integer, pFilePath As String, pName As String, ByRef pErrText As String) As Boolean
        If pIdAufgabe <= 0 Then Return False

        Dim bytes() As Byte
        Try
            bytes = System.IO.File.ReadAllBytes(pFilePath)
        Catch ex As Exception
            pErrText = ex.Message
            Return False
        End Try

        C_Data.BeginTransaction()
        Try
            C_AufgabeNGData.InsertDokument(pIdAufgabe, C_SharedData.ID_User, pName, bytes)
            C_AufgabeNGAktivitat.Write(pIdAufgabe, AufgabeNGAktivitatTyp.AttachmentAdd, pName)
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' The activity is logged against the owning task, taken from the document's IdAufgabe.
    ''' </summary>
    Public Shared Function DeleteDokument(pItem As AufgabeNGDokumentItem, ByRef pErrText As String) As Boolean
        If pItem Is Nothing Then Return False

        C_Data.BeginTransaction()
        Try
            C_AufgabeNGData.DeleteDokument(pItem.Id)
            C_AufgabeNGAktivitat.Write(pItem.IdAufgabe, AufgabeNGAktivitatTyp.AttachmentDelete, pItem.Name)
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        Return True

    End Function

    Public Shared Function LoadNotizen(pIdAufgabe As Integer) As List(Of AufgabeNGNotizItem)
        If pIdAufgabe <= 0 Then Return New List(Of AufgabeNGNotizItem)()
        Return C_AufgabeNGData.LoadNotizen(pIdAufgabe)
    End Function

    ''' <summary>
    ''' Returns the new note id, or 0 for blank input, a non-positive task id or a failed write;
    ''' pErrText is set only on failure. The text is stored trimmed.
    ''' </summary>
    Public Shared Function AddNotiz(pIdAufgabe As Integer, pNotiz As String, ByRef pErrText As String) As Integer
        If pIdAufgabe <= 0 OrElse String.IsNullOrWhiteSpace(pNotiz) Then Return 0

        Dim id As Integer
        C_Data.BeginTransaction()
        Try
            id = C_AufgabeNGData.InsertNotiz(pIdAufgabe, C_SharedData.ID_User, pNotiz.Trim)
            C_AufgabeNGAktivitat.Write(pIdAufgabe, AufgabeNGAktivitatTyp.NoticeAdd)
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return 0
        End Try

        Return id

    End Function

    ''' <summary>
    ''' The trimmed text is compared with the stored note; an unchanged note returns False without
    ''' any database work.
    ''' </summary>
    Public Shared Function UpdateNotiz(pItem As AufgabeNGNotizItem, pNotiz As String, ByRef pErrText As String) As Boolean
        If pItem Is Nothing OrElse String.IsNullOrWhiteSpace(pNotiz) Then Return False

        Dim newText As String = pNotiz.Trim()
        If newText = pItem.Notiz Then Return False

        C_Data.BeginTransaction()
        Try
            C_AufgabeNGData.UpdateNotiz(pItem.Id, newText)
            C_AufgabeNGAktivitat.Write(pItem.IdAufgabe, AufgabeNGAktivitatTyp.NoticeUpdate)
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        ' The local note is updated only after the commit succeeds.
        pItem.Notiz = newText

        Return True

    End Function

    Public Shared Function DeleteNotiz(pItem As AufgabeNGNotizItem, ByRef pErrText As String) As Boolean
        If pItem Is Nothing Then Return False

        C_Data.BeginTransaction()
        Try
            C_AufgabeNGData.DeleteNotiz(pItem.Id)
            C_AufgabeNGAktivitat.Write(pItem.IdAufgabe, AufgabeNGAktivitatTyp.NoticeDelete)
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            pErrText = ex.Message
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' The owner filter always applies against the current user; status and priority narrow the
    ''' result only when a value is given.
    ''' </summary>
    Public Shared Function FilterItems(pItems As IEnumerable(Of AufgabeNGItem),
                                       pOwner As AufgabeNGOwnerFilter,
                                       pStatusId As Integer?,
                                       pPriorityId As Integer?) As List(Of AufgabeNGItem)

        Dim id_user = C_SharedData.ID_User
        Dim query = pItems.Where(Function(x) IsOwnerMatch(x, pOwner, id_user))

        If pStatusId.HasValue Then query = query.Where(Function(x) Nullable.Equals(x.StatusId, pStatusId))
        If pPriorityId.HasValue Then query = query.Where(Function(x) Nullable.Equals(x.PriorityId, pPriorityId))

        Return query.ToList
    End Function

    ''' <summary>
    ''' Personal means assigned to the user. Created means created by the user but assigned to
    ''' someone else. Any other value means either. Example: with UserId 5, UserAufgabeId 5 and user
    ''' 5, Personal is True and Created is False.
    ''' </summary>
    Private Shared Function IsOwnerMatch(pItem As AufgabeNGItem, pOwner As AufgabeNGOwnerFilter, pIdUser As Integer) As Boolean
        Select Case pOwner
            Case AufgabeNGOwnerFilter.Personal
                Return pItem.UserAufgabeId = pIdUser
            Case AufgabeNGOwnerFilter.Created
                Return pItem.UserId = pIdUser AndAlso pItem.UserAufgabeId <> pIdUser
            Case Else
                Return pItem.UserAufgabeId = pIdUser OrElse pItem.UserId = pIdUser
        End Select
    End Function

    ''' <summary>
    ''' Caches captions by "ModuleName|ModuleId" so items that point to the same record resolve only
    ''' once. A Nothing caption is cached too.
    ''' </summary>
    Private Shared Sub FillModuleCaption(pItems As List(Of AufgabeNGItem))
        Dim dic As New Dictionary(Of String, String)()
        For Each item In pItems.Where(Function(x) x.IsModule)
            Dim key = item.ModuleName & "|" & CStr(item.ModuleId)
            Dim caption As String = Nothing
            If Not dic.TryGetValue(key, caption) Then
                caption = GetModuleCaption(item)
                dic(key) = caption
            End If
            item.ModuleCaption = caption
        Next
    End Sub

End Class
