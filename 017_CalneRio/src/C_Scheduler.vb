' Provides the appointment query and the DevExpress scheduler mappings for the calendar.
' GetSQLAppointmenst returns a SELECT that yields one row per appointment visible to the current
' ACL and user from C_SharedData. Each row also carries comma-separated lists of the linked ACL
' IDs and user IDs. MapAppointmentData and MapResourceData bind a SchedulerStorage to column
' names, so each mapped name must match a column alias produced by that query or by the resource
' source. Changes to the SQL text and to the mappings therefore have to be made together.
Imports LanviVo
Imports DorlaVex
Imports DevExpress.XtraScheduler
Public Class C_Scheduler

    ''' <summary>
    ''' Builds the query in two stages: the inner SELECT held in SQL reads the appointment columns
    ''' and joins two per-appointment ID lists, and the return statement wraps it with the
    ''' visibility filter.
    ''' </summary>
    Public Shared Function GetSQLAppointmenst() As String
        Dim SQL As String

        ' Derived tables V and U concatenate the linked ACL IDs and the linked user IDs with FOR
        ' XML PATH(''), each ID followed by a comma and ordered by ID. LEFT(...,LEN-1) then
        ' removes the last comma, so IDs 3 and 7 give '3,7,' and then '3,7'. Users with a nonzero
        ' UNZULASSIG are left out of ID_USERSs. When no row remains, the concatenation is NULL, so
        ' the column is NULL as well.
        SQL = "SELECT  SCH_APPOINTMENTS.ID," &
              "CAST( LEFT(v.ACLs,LEN(V.ACLs)-1) AS nvarchar(50)" & vbCrLf &
              ") AS ID_ACLs, CAST( LEFT(U.USERSs,LEN(U.USERSs)-1) AS nvarchar(50)) AS ID_USERSs,  " &
               " SCH_APPOINTMENTS.ID_ACL, SCH_APPOINTMENTS.ID_USERS, SCH_APPOINTMENTS.ID_USERS_ANDERUNG," &
              "" &
              " SCH_APPOINTMENTS.DATUM, SCH_APPOINTMENTS.DATUM_ANDERUNG, " &
              " SCH_APPOINTMENTS.TYPE, SCH_APPOINTMENTS.STARTDATE, SCH_APPOINTMENTS.ENDDATE, SCH_APPOINTMENTS.ALLDAY, SCH_APPOINTMENTS.SUBJECT," &
              " SCH_APPOINTMENTS.LOCATION, SCH_APPOINTMENTS.DESCRIPTION, SCH_APPOINTMENTS.STATUS, SCH_APPOINTMENTS.LABEL," &
              " SCH_APPOINTMENTS.ID_RESOURCE, SCH_APPOINTMENTS.IDS_RESOURCE, SCH_APPOINTMENTS.REMINDERINFO, " &
              " SCH_APPOINTMENTS.RECURENCCEINFO, SCH_APPOINTMENTS.ID_ADR_JOURNAL, SCH_APPOINTMENTS.ID_WPV_PLAN,SCH_APPOINTMENTS.PRIVATE," &
              " SCH_APPOINTMENTS.EntryID, " &
              " SCH_APPOINTMENTS.ACL_UP, SCH_APPOINTMENTS.ACL_DOWN, SCH_APPOINTMENTS.ID_GEO_GTO_JOURNAL " &
              " FROM SCH_APPOINTMENTS  " &
              " LEFT JOIN ( SELECT A1.ID," &
              "( SELECT ISNULL(convert(nvarchar,ACL.ID) + ',', convert(nvarchar,ACL.ID)) " &
              " FROM ACL " &
              " LEFT JOIN SCH_APPOINTMENTS_ACL on SCH_APPOINTMENTS_ACL.ID_ACL = ACL.ID " &
              " WHERE SCH_APPOINTMENTS_ACL.ID_SCH_APPOINTMENTS = A1.ID " &
              " ORDER BY ACL.ID " &
              " FOR XML PATH('') ) AS ACLs " &
              " FROM SCH_APPOINTMENTS A1 " &
              " GROUP BY ID ) AS V on V.ID = SCH_APPOINTMENTS.ID  " &
              " LEFT JOIN " &
              "( SELECT U1.ID," &
              "( SELECT ISNULL(convert(nvarchar,USERS.ID) + ',', convert(nvarchar,USERS.ID)) " &
              " FROM USERS " &
              " LEFT JOIN SCH_APPOINTMENTS_USERS on SCH_APPOINTMENTS_USERS.ID_USERS = USERS.ID " &
              " WHERE SCH_APPOINTMENTS_USERS.ID_SCH_APPOINTMENTS = U1.ID " &
              " AND ISNULL(USERS.UNZULASSIG,0) =0 " &
              " ORDER BY USERS.ID " &
              " FOR XML PATH('') ) AS USERSs " &
              " FROM SCH_APPOINTMENTS U1 " &
              " GROUP BY ID ) AS U on U.ID = SCH_APPOINTMENTS.ID "


        ' Keeps only appointments that have a row in SCH_APPOINTMENTS_ACL for C_SharedData.ID_ACL
        ' and a row in SCH_APPOINTMENTS_USERS for C_SharedData.ID_User; both values are written
        ' into the SQL text as they are. The result is the derived table SCH, so SELECT * returns
        ' exactly the inner column list.
        Return "  SELECT *  " &
                       "FROM ( " & SQL &
               "  WHERE " & _
               " ( ( SCH_APPOINTMENTS.ID IN ( SELECT  ID_SCH_APPOINTMENTS FROM SCH_APPOINTMENTS_ACL WHERE ID_ACL=" & C_SharedData.ID_ACL & " )  )  " & _
                " AND  (SCH_APPOINTMENTS.ID IN ( SELECT  ID_SCH_APPOINTMENTS FROM SCH_APPOINTMENTS_USERS WHERE ID_USERS=" & C_SharedData.ID_User & " ))  ) ) AS SCH "

    End Function

    ''' <summary>
    ''' The standard mappings are reassigned on every call and tie the storage to the column names
    ''' produced by GetSQLAppointmenst.
    ''' </summary>
    Shared Sub MapAppointmentData(ByRef SchedulerStorage1 As SchedulerStorage)

        SchedulerStorage1.Appointments.Mappings.AppointmentId = "ID"
        SchedulerStorage1.Appointments.Mappings.AllDay = "ALLDAY"
        SchedulerStorage1.Appointments.Mappings.Description = "DESCRIPTION"
        SchedulerStorage1.Appointments.Mappings.End = "ENDDATE"
        SchedulerStorage1.Appointments.Mappings.Label = "LABEL"
        SchedulerStorage1.Appointments.Mappings.Location = "LOCATION"
        SchedulerStorage1.Appointments.Mappings.RecurrenceInfo = "RECURENCCEINFO"
        SchedulerStorage1.Appointments.Mappings.ReminderInfo = "REMINDERINFO"
        SchedulerStorage1.Appointments.Mappings.Start = "STARTDATE"
        SchedulerStorage1.Appointments.Mappings.Status = "STATUS"
        SchedulerStorage1.Appointments.Mappings.Subject = "SUBJECT"
        SchedulerStorage1.Appointments.Mappings.Type = "TYPE"
        ' Resources are linked through the IDS_RESOURCE column; the ID_RESOURCE column that the
        ' query also returns is not mapped here.
        SchedulerStorage1.Appointments.Mappings.ResourceId = "IDS_RESOURCE"


        ' Custom mappings are added only into an empty collection, so a second call adds no
        ' duplicates. If the collection already holds any entry, none of the entries below are
        ' added.
        If SchedulerStorage1.Appointments.CustomFieldMappings.Count = 0 Then

            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("ID_ACL", "ID_ACL"))

            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("ID_USERS", "ID_USERS"))
            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("ID_USERS_ANDERUNG", "ID_USERS_ANDERUNG"))
            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("DATUM", "DATUM"))
            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("DATUM_ANDERUNG", "DATUM_ANDERUNG"))
            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("ID_ADR_JOURNAL", "ID_ADR_JOURNAL"))
            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("ID_WPV_PLAN", "ID_WPV_PLAN"))
            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("PRIVATE", "PRIVATE"))
            ' ID_ACLs and ID_USERSs carry the comma-separated ID lists built in the query, for
            ' example '3,7'.
            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("ID_ACLs", "ID_ACLs"))
            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("ID_USERSs", "ID_USERSs"))
            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("EntryID", "EntryID"))
            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("ACL_UP", "ACL_UP"))
            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("ACL_DOWN", "ACL_DOWN"))
            SchedulerStorage1.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping("ID_GEO_GTO_JOURNAL", "ID_GEO_GTO_JOURNAL"))

        End If

    End Sub

    ''' <summary>
    ''' The resource data source must provide the columns ID_RESOURCE and RESOURCE_NAME, used as
    ''' resource ID and caption.
    ''' </summary>
    Shared Sub MapResourceData(ByRef SchedulerStorage1 As SchedulerStorage)

        '//09-60-760 3.3.10
        SchedulerStorage1.Resources.Mappings.Id = "ID_RESOURCE"
        SchedulerStorage1.Resources.Mappings.Caption = "RESOURCE_NAME"

    End Sub

End Class
