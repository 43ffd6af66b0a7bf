' Shared helpers that build SQL for the AUFGABE table, turn result rows into AufgabeItem, save and
' delete rows, and open the view, edit, message and module dialogs. Every read goes through
' GetDataSource, which adds a WHERE fragment to one fixed SELECT. The list, count and single-item
' loads therefore share the same columns and newest-first order. The filters depend on the current
' user id in LanviVo.C_SharedData. Saving a new task first inserts a minimal row to get its id,
' then the shared update writes the other columns.
Imports CalbeTra.CommExtensions

Public Class C_Aufgabe

    ''' <summary>
    ''' Each dialog helper creates its form, blocks in Run and disposes the form afterwards.
    ''' </summary>
    Public Shared Sub ShowAufgabeForm()

        Dim frm As New F_AufgabeView

        frm.Run()

        frm.Dispose()

    End Sub
    Public Shared Sub OpenModule(item As AufgabeItem)

        C_Module.RunModalForm(item.ModuleID, item.ModuleName)

    End Sub

    ''' <summary>
    ''' The new message starts with ID 0 and is tied to the task id. Its text is prefixed "Aufgabe :
    ''' " plus the title, and it names item.User, the task's creator, as the one being answered.
    ''' Returns whatever the dialog reports.
    ''' </summary>
    Public Shared Function SendMessage(item As AufgabeItem) As Boolean
        Dim result = False
        Dim message As New MessageAufgabeItem() With {.Datum = Now, .ID = 0, .ID_Aufgabe = item.Id, .Typ = MessageItem.FileItemType.Message, .Text = $"Aufgabe : {item.Title}", .UserName = $"Antwort [{item.User}]"}
        Dim frm As New F_MessageAufgabeAdd()

        result = frm.Run(message)

        frm.Dispose()

        Return result
    End Function
    Public Shared Sub ShowMessageList(item As AufgabeItem)

        Dim frm As New F_MessageAufgabeChat()

        frm.Run(item.Id)

        frm.Dispose()


    End Sub
    ''' <summary>
    ''' Checks the Tag of the resolved module entry, not pNodeTag itself, against the allowed list.
    ''' The match is exact and case-sensitive, and an unknown node tag gives False.
    ''' </summary>
    Public Shared Function AllowModule(pNodeTag As String) As Boolean

        Dim cug As CalbeTra.MyList = C_Module.getModuleByName(pNodeTag)
        If cug Is Nothing Then

            Return False

        Else

            Dim strModulsAllowed As New List(Of String) From {"ADR", "HAB_KOPF", "HAB", "RECH_KOPF", "RECHFA",
                                                  "ANGEBOT_KOPF", "ANGEBOTFA", "VERTRAG_KOPF", "HOLZVERTRAGE",
                                                  "BM_KOPF", "BM", "AUFTRAG_KOPF", "AUFTRAGE",
                                                  "BEREITSMELDUNG", "BER_MEL", "ANNAHMESCHEIN", "ANLIEFERBESTAETIGUNG",
                                                  "LIEFERSCHEIN", "TRANSPORTAUFTRAG", "TRANS_AUF",
                                                  "CIM_KOPF", "CIM", "OBRINO_KOPF"}

            Return strModulsAllowed.Where(Function(w) w = cug.Tag).Any



        End If

    End Function

    Public Shared Function CreateNewAufgabe() As Boolean

        ' A zero record id skips the module lookup, so the task is created without a link.
        Return CreateNewAufgabe(0, "")

    End Function
    ''' <summary>
    ''' The current user is preset as both creator and assignee. A nonzero pIdtem links the module
    ''' record and titles the task "Aufgabe: [caption]". If the tag is unknown, it returns False
    ''' without opening the editor.
    ''' </summary>
    Public Shared Function CreateNewAufgabe(pIdtem As Integer, pNodeTag As String) As Boolean

        Dim item As New AufgabeItem With {.UserAufgabeID = LanviVo.C_SharedData.ID_User, .UserID = LanviVo.C_SharedData.ID_User}

        If pIdtem <> 0 Then
            Dim cug As CalbeTra.MyList = C_Module.getModuleByName(pNodeTag)
            If cug Is Nothing Then
                Return False
            Else


                item.ModuleID = pIdtem
                item.ModuleName = cug.Tag
                item.ModuleCaption = C_Module.getModuleCaption(pIdtem, cug.Tag)
                item.Title = $"Aufgabe: [{item.ModuleCaption}]"
            End If

        End If

        Dim frm As New F_AufgabeEdit()

        Dim result As Boolean = frm.Run(item)

        frm.Dispose()

        Return result

    End Function

    ''' <summary>
    ''' Saves without any dialog and returns the new id, or 0 if the tag is unknown. UserAufgabeID
    ''' stays 0, so SaveItem assigns the task to the current user.
    ''' </summary>
    Public Shared Function CreateNewAufgabeDemo(pIdtem As Integer, pNodeTag As String) As Integer

        Dim cug As CalbeTra.MyList = C_Module.getModuleByName(pNodeTag)
        If cug Is Nothing Then
            Return 0
        Else

            Return SaveItem(New AufgabeItem With {.Title = "Neu Task [" & cug.TagParent & "] : " & C_Module.getModuleCaption(pIdtem, cug.Tag), .Description = "This is demo generated task for Records ID [" & pIdtem & "]  of " & pNodeTag, .ModuleID = pIdtem, .ModuleName = cug.Tag})
        End If

    End Function
    Public Shared Function GetAufgabeCount() As Integer

        ' Loads the full rows for "DATUM_FINISH IS NULL AND ID_USERS_AUFGABE = current user" and
        ' counts them, so only open tasks assigned to this user are counted.
        Return DorlaVex.C_Data.Table(GetDataSource($"{getWhere("CLOSED")} AND {getWhere("TASK")}")).Rows.Count

    End Function


    ''' <summary>
    ''' Any unrecognised action gives "", which GetDataSource treats as no filter.
    ''' </summary>
    Private Shared Function getWhere(strAction As String) As String

        Select Case strAction
            Case "CLOSED"
                Return "AUFGABE.DATUM_FINISH IS NULL "

            Case "TASK"
                Return $"AUFGABE.ID_USERS_AUFGABE = {LanviVo.C_SharedData.ID_User}"

            ' Tasks the current user created for someone else; tasks they assigned to themselves
            ' are left out.
            Case "CREAT"
                Return $" AUFGABE.ID_USERS_AUFGABE <>  AUFGABE.ID_USERS AND AUFGABE.ID_USERS = {LanviVo.C_SharedData.ID_User}"


            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' "WHERE 1 =1" lets an optional condition be added with AND. The fragment is wrapped in
    ''' parentheses so any OR inside it stays grouped. ISNULL(ID_KOPF,0) gives unlinked tasks
    ''' ModuleID 0, which makes IsModule False. The correlated subquery supplies MessageCount.
    ''' </summary>
    Private Shared Function GetDataSource(strWhere As String) As String

        Return "SELECT AUFGABE.ID, AUFGABE.DATUM,  AUFGABE.TITEL 
                            , AUFGABE.BESCHREIBUNG ,AUFGABE.DATUM_FINISH
                            ,AUFGABE.ID_USERS, USERS.KURZ USERS_KURZ 
                            ,AUFGABE.ID_USERS_AUFGABE , USERS_AUFGABE.KURZ USERS_AUFGABE_KURZ
                            ,AUFGABE.MODUL , ISNULL(AUFGABE.ID_KOPF,0) ID_KOPF
                            ,(SELECT COUNT(*) FROM AUFGABE_MESSAGE WHERE ID_AUFGABE = AUFGABE.ID) AS MESSAGE_COUNT
                            FROM AUFGABE 
                            LEFT JOIN USERS ON USERS.ID = AUFGABE.ID_USERS
                            LEFT JOIN USERS USERS_AUFGABE ON USERS_AUFGABE.ID = AUFGABE.ID_USERS_AUFGABE
                            WHERE 1 =1 " & If(strWhere = "", "", " AND (" & strWhere & ") ") & " ORDER BY AUFGABE.DATUM DESC "


    End Function
    Public Shared Function LoadItemsCreate() As List(Of AufgabeItem)

        Return LoadItems(getWhere("CREAT"))

    End Function
    ''' <summary>
    ''' Tasks assigned to the current user, including completed ones.
    ''' </summary>
    Public Shared Function LoadItems() As List(Of AufgabeItem)

        Return LoadItems(getWhere("TASK"))

    End Function

    ''' <summary>
    ''' DATUM must be non-null in every row because .Value is read directly. Module captions are
    ''' filled in a second pass, one lookup per linked row. An empty result gives a new empty list,
    ''' never Nothing.
    ''' </summary>
    Public Shared Function LoadItems(pWhere As String) As List(Of AufgabeItem)

        Dim dt As System.Data.DataTable = DorlaVex.C_Data.Table(GetDataSource(pWhere))

        If dt.Rows.Count > 0 Then

            Dim lst = (From x In dt.AsEnumerable()
                       Select New AufgabeItem With {.Id = x.Field(Of Integer)("ID") _
                                                    , .Datum = x.Field(Of Date?)("DATUM").Value _
                                                    , .UserID = x.Field(Of Integer)("ID_USERS") _
                                                    , .User = x.Field(Of String)("USERS_KURZ") _
                                                    , .UserAufgabeID = x.Field(Of Integer)("ID_USERS_AUFGABE") _
                                                    , .UserAufgabe = x.Field(Of String)("USERS_AUFGABE_KURZ") _
                                                    , .Title = x.Field(Of String)("TITEL") _
                                                    , .Description = x.Field(Of String)("BESCHREIBUNG") _
                                                    , .MessageCount = x.Field(Of Integer)("MESSAGE_COUNT") _
                                                    , .ModuleID = x.Field(Of Integer)("ID_KOPF") _
                                                    , .ModuleName = x.Field(Of String)("MODUL") _
                                                    , .DatumCompleted = x.Field(Of Date?)("DATUM_FINISH")
                                                   }).ToList
            For i As Integer = 0 To lst.Count - 1
                If lst(i).IsModule Then
                    lst(i).ModuleCaption = C_Module.getModuleCaption(lst(i).ModuleID, lst(i).ModuleName)
                End If
            Next

            Return lst

        Else
            Return New List(Of AufgabeItem)

        End If


    End Function

    Public Shared Function LoadItem(pId As Integer) As AufgabeItem

        ' Filters on the id inside the shared query and returns Nothing when no row matches.
        Return LoadItems("AUFGABE.ID=" & pId).FirstOrDefault()

    End Function

    ''' <summary>
    ''' An Id of 0 means insert first. OUTPUT INSERTED.ID returns the new key as a one-row result,
    ''' and it is written back into the caller's item. The assignee defaults to the current user
    ''' when UserAufgabeID is 0. Status and priority come from the top row of their lookup tables
    ''' ordered by STANDART descending. The update after this runs for both new and existing tasks
    ''' and writes every editable column.
    ''' </summary>
    Public Shared Function SaveItem(item As AufgabeItem) As Integer

        If item.Id = 0 Then

            item.Id = DorlaVex.C_Data.Table($"INSERT INTO AUFGABE (ID_USERS, ID_USERS_AUFGABE,TITEL) OUTPUT INSERTED.ID VALUES  ({LanviVo.C_SharedData.ID_User},{If(item.UserAufgabeID = 0, LanviVo.C_SharedData.ID_User, item.UserAufgabeID)},{item.Title.ToSQL}) ").Rows(0)(0)
            DorlaVex.C_Data.ExecuteSQL($"UPDATE AUFGABE SET ID_T_AUFGABE_STATUS = (select top 1 ID from T_AUFGABE_STATUS order by STANDART desc) 
            ,ID_T_AUFGABE_PRIORITY = ( select top 1 ID from T_AUFGABE_PRIORITY order by STANDART desc )
            WHERE ID= {item.Id}")

        End If

        DorlaVex.C_Data.ExecuteSQL($"UPDATE AUFGABE SET TITEL ={item.Title.ToSQL} 
            ,BESCHREIBUNG = {item.Description.ToSQL}  
            ,DATUM_FINISH= {item.DatumCompleted.ToSQL}
            ,MODUL ={item.ModuleName.ToSQL} 
            ,ID_KOPF = {item.ModuleID.ToSQL_FK}  
            WHERE ID= {item.Id}")

        Return item.Id

    End Function


    ''' <summary>
    ''' Returns True whatever the number of deleted rows.
    ''' </summary>
    Public Shared Function DeleteItem(pId As Integer) As Boolean

        DorlaVex.C_Data.ExecuteSQL($"DELETE FROM AUFGABE WHERE ID={pId}")

        Return True

    End Function


End Class
