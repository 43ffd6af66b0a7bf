' Shows DevExpress desktop alerts attached to the records of one node type. The constructor maps
' the node key to a table and a display column with getTableInfo, builds a query through GetSQL
' and loads the matching alerts. Alerts without IST_FOCUS are shown at once; focus alerts are held
' in ListAlertFocus until showInfo is called for their record. Refresh reloads a single alert by
' ID and updates both the held list and any open alert forms. Every AlertInfo carries a Tag of
' {alert ID, record ID}, and all of these methods match on it.
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraBars.Ribbon
Imports System.Timers
Imports DorlaVex
Imports LanviVo
Public Class C_Alert
    Private ReadOnly strTable As String
    Private ReadOnly strNodeTag As String
    Private ReadOnly NodeText As String
    Private ReadOnly Identifikator As String
    ''' <summary>
    ''' Holds alerts whose IST_FOCUS flag is set; they are shown only by showInfo, for the record
    ''' whose ID is in Tag(1).
    ''' </summary>
    Private ReadOnly ListAlertFocus As New List(Of AlertInfo)
    Public ReadOnly Property Table As String
        Get
            Return strTable
        End Get
    End Property
    Public ReadOnly Property NodeTag As String
        Get
            Return strNodeTag
        End Get
    End Property

    ''' <summary>
    ''' An unknown node key leaves the table and identifier empty, so no alerts are loaded and
    ''' ListAlertFocus stays empty.
    ''' </summary>
    Public Sub New(ByRef MeForm As RibbonForm, NodeKey As String, _NodeText As String, ByRef AlertMain As AlertControl, MainFrom As String, MainWhere As String)
        Me.NodeText = _NodeText
        strNodeTag = NodeKey
        ' Runs from the highest index down, so the remaining lower indexes stay valid if closing a
        ' form drops it from AlertFormList.
        For i = AlertMain.AlertFormList.Count - 1 To 0 Step -1
            AlertMain.AlertFormList(i).Close()
            If i = AlertMain.AlertFormList.Count - 1 Then AlertMain.AlertFormList(i).Dispose()
        Next
        ListAlertFocus.Clear()
        strTable = ""
        Identifikator = ""
        Dim tableInfo = getTableInfo(NodeKey)
        strTable = tableInfo.Item1
        Identifikator = tableInfo.Item2
        If strTable = "" Or Identifikator = "" Then Return
        ' Without these defaults an empty MainFrom would take GetSQL's "1=2" branch and return
        ' nothing; "USERS" with "1=1" instead loads alerts for every user.
        If NodeKey = "PERSRECHTE" Then
            If MainFrom = "" Then MainFrom = "USERS"
            If MainWhere = "" Then MainWhere = "1=1"
        End If

        ' Each row supplies NUMMER, TEXT, ID_ALERT, ID (the record), ICON and IST_FOCUS.
        Dim alertTable = C_Data.Table(GetSQL(MainFrom, MainWhere))
        For i = 0 To alertTable.Rows.Count - 1
            Dim alert As AlertInfo = getInfo(alertTable.Rows(i)("NUMMER").ToString, alertTable.Rows(i)("TEXT").ToString, alertTable.Rows(i)("ID_ALERT"), alertTable.Rows(i)("ID"), alertTable.Rows(i)("ICON").ToString)
            If alertTable.Rows(i)("IST_FOCUS") Then
                ListAlertFocus.Add(alert)
            Else
                AlertMain.Show(MeForm, alert)
            End If
        Next
        alertTable = Nothing
    End Sub
    ''' <summary>
    ''' Instance shortcut that supplies this alert's own table and identifier column to the shared
    ''' overload.
    ''' </summary>
    Private Function GetSQL(MainFrom As String, MainWhere As String) As String
        Return GetSQL(strTable, Identifikator, MainFrom, MainWhere)
    End Function
    ''' <summary>
    ''' The first matching branch wins. Some keys must match exactly and others only by prefix, so
    ''' "ADR_X" gives ("ADR", "KURZBEZEICHNUNG"). Any other key returns two empty strings.
    ''' </summary>
    Public Shared Function getTableInfo(NodeKey As String) As (table As String, identifikator As String)
        Dim t As String = ""
        Dim i As String = ""
        If NodeKey = "AUFTRAGE" Then
            t = "AUFTRAG_KOPF" : i = "NUMMER"
        ElseIf NodeKey.StartsWith("ADR_") Then
            t = "ADR" : i = "KURZBEZEICHNUNG"
        ElseIf NodeKey.StartsWith("RECHFA_") Then
            t = "RECH_KOPF" : i = "NUMMER"
        ElseIf NodeKey.StartsWith("ANGEBOTFA_") Then
            t = "ANGEBOT_KOPF" : i = "NUMMER"
        ElseIf NodeKey.StartsWith("HOLZVERTRAGE") Then
            t = "VERTRAG_KOPF" : i = "NUMMER"
        ElseIf NodeKey = "HAB" Then
            t = "HAB_KOPF" : i = "NAME"
        ElseIf NodeKey = "STEH" Then
            t = "STEH_PROTOKOLL_KOPF" : i = "NUMMER"
        ElseIf NodeKey = "LEIST_FOERDER" Then
            t = "FOERDER_KOPF" : i = "NUMMER"
        ElseIf NodeKey = "BM" Then
            t = "BM_KOPF" : i = "NAME"
        ElseIf NodeKey = "BELEGE" Then
            t = "BELEGE_KOPF" : i = "NUMMER"
        ElseIf NodeKey = "PERSRECHTE" Then
            t = "USERS" : i = "KURZ"
        ElseIf NodeKey = "BER_MEL" Then
            t = "BEREITSMELDUNG" : i = "NUMMER"
        ElseIf NodeKey = "ANLIEFERBESTAETIGUNG" Then
            t = "ANLIEFERBESTAETIGUNG" : i = "NUMMER"
        ElseIf NodeKey = "TRANS_AUF" Then
            t = "TRANSPORTAUFTRAG" : i = "NUMMER"
        ElseIf NodeKey = "LIEFERSCHEIN" Then
            t = "LIEFERSCHEIN" : i = "NUMMER"
        ElseIf NodeKey = "ANNAHMESCHEIN" Then
            t = "ANNAHMESCHEIN" : i = "NUMMER"
        ElseIf NodeKey = "CIM" Then
            t = "CIM_KOPF" : i = "NUMMER"
        End If
        Return (t, i)
    End Function
    ''' <summary>
    ''' Builds one of three query shapes. {0} is the table and {1} the identifier column, both
    ''' filled by String.Format at the end. The alert join column is ALERT.ID_ plus the table name,
    ''' with "_LV" added only for USERS. For example, RECH_KOPF joins on ALERT.ID_RECH_KOPF and
    ''' USERS on ALERT.ID_USERS_LV.
    ''' </summary>
    Public Shared Function GetSQL(Table As String, Identifikator As String, MainFrom As String, MainWhere As String) As String
        Dim strSQL As String
        ' An empty MainFrom yields the column layout with no rows, because "1=2" is never true.
        If MainFrom = "" Then
            strSQL = "SELECT {0}.{1} NUMMER,ALERT.ICON,ALERT.TEXT,ALERT.IST_FOCUS,ALERT.IST_GLOBAL,ALERT.ID ID_ALERT, {0}.ID FROM ALERT " &
                           "INNER JOIN {0} ON " &
                           "ALERT.ID_{0}" & IIf(Table = "USERS", "_LV", "") & " = {0}.ID" &
                           " WHERE " & "1=2"
        ElseIf IsNumeric(MainFrom) AndAlso MainWhere = "" Then
            strSQL = "SELECT {0}.{1} NUMMER,ALERT.ICON,ALERT.TEXT,ALERT.IST_FOCUS,ALERT.IST_GLOBAL,ALERT.ID ID_ALERT, {0}.ID FROM ALERT " &
                          "INNER JOIN {0} ON " &
                          "ALERT.ID_{0}" & IIf(Table = "USERS", "_LV", "") & " = {0}.ID" & " WHERE ALERT.ID = " & MainFrom
        Else
            ' The MAIN subquery groups by {0}.ID, so each record appears once however MainFrom
            ' joins. MainFrom must therefore expose the {0} table under that name. Only this
            ' branch applies the validity dates and visibility rules.
            strSQL = "SELECT {0}.{1} NUMMER,ALERT.ICON,ALERT.TEXT,ALERT.IST_FOCUS, ALERT.IST_GLOBAL ,ALERT.ID ID_ALERT, {0}.ID FROM " &
                    "(SELECT {0}.ID FROM " & MainFrom & " WHERE " & MainWhere & " GROUP BY {0}.ID) MAIN " &
                    "INNER JOIN {0} ON " &
            "{0}.ID = MAIN.ID " &
                    "INNER JOIN ALERT ON " &
            "ALERT.ID_{0}" & IIf(Table = "USERS", "_LV", "") & " = {0}.ID" &
                     " LEFT JOIN ACL ON " &
                      "ACL.ID = ALERT.ID_ACL" &
                     " LEFT JOIN ACL ACLP ON " &
                     "ACLP.ID = " & C_SharedData.ID_ACL & "" &
                     " LEFT JOIN (SELECT ID FROM ACL WHERE ID_ACL_0 IS NULL AND ID_ACL_1 IS NULL AND ID_ACL_2 IS NULL AND ID_ACL_3 IS NULL AND ID_ACL_4 IS NULL) ACL0 ON 1=1" &
                        " WHERE  " &
                        " (" &
                        " (DATUM_GUELTIG_VON IS NULL OR CONVERT( date, getdate(),104) >= DATUM_GUELTIG_VON) " &
                        " AND (DATUM_GUELTIG_BIS IS NULL OR CONVERT( date, getdate(),104) <= DATUM_GUELTIG_BIS) " &
                         " )" &
                         " AND (" &
                         "((ALERT.ID_ACL IS NULL AND (ALERT.IST_GLOBAL = 1 OR ALERT.ID_USERS = " & C_SharedData.ID_User & "))" &
                         " OR " &
                        " ALERT.ID_ACL IN (ACL0.ID,ACLP.ID_ACL_0,ACLP.ID_ACL_1,ACLP.ID_ACL_2,ACLP.ID_ACL_3,ACLP.ID_ACL_4))" &
                        ")" &
                        " ORDER BY (CASE" & " WHEN ALERT.IST_GLOBAL = 1 THEN 3" &
                        " WHEN ALERT.ID_ACL IS NOT NULL THEN 2" &
                        " ELSE 1 END), 1"
        End If
        Return String.Format(strSQL, Table, Identifikator)
    End Function

    ''' <summary>
    ''' Returns NodeText plus the identifier value of record ID_Kopf, for example "Node: 4711". It
    ''' reads row 0, so the record must exist.
    ''' </summary>
    Public Function Caption(ID_Kopf As Integer) As String
        Dim text = NodeText & ": " & C_Data.Table("SELECT " & Identifikator & " FROM " & strTable & " WHERE ID = " & ID_Kopf).Rows(0)(0).ToString
        Return text
    End Function

    ''' <summary>
    ''' Reloads one alert through the single-ID query.
    ''' </summary>
    Public Sub Refresh(ByRef MeForm As RibbonForm, ByRef AlertMain As AlertControl, ID_ALERT As Integer)
        Dim albertTable = C_Data.Table(GetSQL(ID_ALERT, ""))
        ' Handles an alert that was deleted or is no longer a focus alert: it is dropped from the
        ' held list, its open forms are closed if it is gone, and otherwise their text and image
        ' are updated. No new form is opened here.
        If albertTable.Rows.Count = 0 OrElse albertTable.Rows(0)("IST_FOCUS") = False Then
            For i = ListAlertFocus.Count - 1 To 0 Step -1
                If ListAlertFocus(i).Tag(0) = ID_ALERT Then ListAlertFocus.Remove(ListAlertFocus(i))
            Next
            If albertTable.Rows.Count = 0 Then
                For j = AlertMain.AlertFormList.Count - 1 To 0 Step -1
                    If CType(AlertMain.AlertFormList(j), AlertFormCore).AlertInfo.Tag(0) = ID_ALERT Then AlertMain.AlertFormList(j).Close()
                Next
            Else
                Dim alert As AlertInfo = getInfo(albertTable.Rows(0)("NUMMER").ToString, albertTable.Rows(0)("TEXT").ToString, albertTable.Rows(0)("ID_ALERT"), albertTable.Rows(0)("ID"), albertTable.Rows(0)("ICON").ToString)
                For j = AlertMain.AlertFormList.Count - 1 To 0 Step -1
                    If CType(AlertMain.AlertFormList(j), AlertFormCore).AlertInfo.Tag(0) = ID_ALERT Then
                        CType(AlertMain.AlertFormList(j), AlertFormCore).AlertInfo.Text = alert.Text
                        CType(AlertMain.AlertFormList(j), AlertFormCore).AlertInfo.Image = alert.Image
                    End If
                Next
            End If
        Else
            ' Focus alert: replaces any held entry with the same alert ID, or appends it, then
            ' updates any form already showing it.
            Dim alert As AlertInfo = getInfo(albertTable.Rows(0)("NUMMER").ToString, albertTable.Rows(0)("TEXT").ToString, albertTable.Rows(0)("ID_ALERT"), albertTable.Rows(0)("ID"), albertTable.Rows(0)("ICON").ToString)
            Dim result As Boolean = False
            For i = 0 To ListAlertFocus.Count - 1
                If ListAlertFocus(i).Tag(0) = ID_ALERT Then
                    ListAlertFocus(i) = alert
                    result = True
                End If
            Next
            If result = False Then ListAlertFocus.Add(alert)
            result = True
            For j = 0 To AlertMain.AlertFormList.Count - 1
                If CType(AlertMain.AlertFormList(j), AlertFormCore).AlertInfo.Tag(0) = ID_ALERT Then
                    CType(AlertMain.AlertFormList(j), AlertFormCore).AlertInfo.Text = alert.Text
                    CType(AlertMain.AlertFormList(j), AlertFormCore).AlertInfo.Image = alert.Image
                    result = False
                End If
            Next
        End If
        albertTable = Nothing
    End Sub

    ''' <summary>
    ''' Shows each held focus alert for record ID_Kopf. It skips an alert if a form with the same
    ''' alert ID is already open, so repeated calls do not stack duplicates.
    ''' </summary>
    Public Sub showInfo(ByRef MeForm As RibbonForm, ByRef AlertMain As AlertControl, ID_Kopf As Integer)
        For i = 0 To ListAlertFocus.Count - 1
            If ListAlertFocus(i).Tag(1) = ID_Kopf Then
                Dim isExit As Boolean = False
                For j = 0 To AlertMain.AlertFormList.Count - 1
                    If CType(AlertMain.AlertFormList(j), AlertFormCore).AlertInfo.Tag(0) = ListAlertFocus(i).Tag(0) Then isExit = True
                Next
                If isExit = False Then AlertMain.Show(MeForm, ListAlertFocus(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The title is NodeText, ": " and Nr. Tag(0) holds the alert ID and Tag(1) the record ID.
    ''' </summary>
    Private Function getInfo(Nr As String, txt As String, ID_Alert As Integer, ID_Kopf As Integer, Icon As Integer) As AlertInfo
        Dim alert As New AlertInfo(NodeText & ": " & Nr, txt, False)
        alert.Tag = New Integer(1) {ID_Alert, ID_Kopf}

        ' ICON 1, 2 and 3 select the error, exclamation and information icons; any other value
        ' leaves the alert without an image.
        Select Case Icon
            Case "1"
                alert.Image = SystemIcons.Error.ToBitmap
            Case "2"
                alert.Image = SystemIcons.Exclamation.ToBitmap
            Case "3"
                alert.Image = SystemIcons.Information.ToBitmap
        End Select
        Return alert
    End Function
End Class
