' Applies per-field edit rights from EINST_FELD_EING_PLICHT to a form's controls. The query
' depends on the type key: an ADR:-prefixed list, the HAB_LOS_POLTER case, or a plain TREEVIEW
' value that can be narrowed by MODULE. Each returned FELD is matched by name against the control
' tree. A matching control gets ValueLock = not EINGABE and ValueRequired = PLICHT. The returned
' ArrayList of {name, locked, required} arrays is what IsLocked searches later, so callers keep it
' to check a field's lock state without going back to the controls.
Imports LanviVo
Imports WfpLocCore
Imports System.Windows.Forms
Imports DorlaVex

Imports DevExpress.XtraEditors
Imports ObraBex

''' <summary>
''' Private constructor, because the class offers only shared members.
''' </summary>
Public Class C_Controls
    Private Sub New()
    End Sub

    ''' <summary>
    ''' array list mit Feld,Eingabe,Plicht
    ''' </summary>
    Public Shared Function RefreshEingabePlicht(ByVal pControlsCol As Control.ControlCollection, ByVal pType As String) As ArrayList

        ' An empty module means the query gets no MODULE filter.
        Return RefreshEingabePlicht(pControlsCol, pType, "")
    End Function
    ''' <summary>
    ''' Applies lock and required flags from EINST_FELD_EING_PLICHT to controls found by name.
    ''' Returns a {name, locked, required} entry for each control it sets.
    ''' </summary>
    Public Shared Function RefreshEingabePlicht(ByVal pControlsCol As Control.ControlCollection, ByVal pType As String, ByVal pModule As String) As ArrayList

        Dim alEingabePlicht As New ArrayList

        Dim Sql As String
        ' After the ADR: prefix, the rest of pType goes verbatim inside IN (...), so it must
        ' already be a valid SQL value list. Rows for one FELD across several TREEVIEW values are
        ' merged with MAX over 0/1 flags, so a field is editable or required if any entry says so;
        ' EINGABE 0 and 1 give 1.
        If Mid(pType, 1, 4) = "ADR:" Then
            Sql = "SELECT FELD," & _
                  "CAST( MAX(CASE WHEN EINGABE=1 THEN 1 ELSE 0 END) as bit) EINGABE," & _
                  "CAST( MAX(CASE WHEN PLICHT=1 THEN 1 ELSE 0 END) as bit) PLICHT " & _
                  "FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW IN (" & Mid(pType, 5) & ")" & _
                  " GROUP BY FELD"


        ElseIf pType = "HAB_LOS_POLTER" Then
            ' Takes only the HAB entries that have no ID_T_ERFASSUNGSART.
            Sql = "SELECT FELD,EINGABE,PLICHT " & _
               "FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL"

        Else
            ' Apostrophes are doubled so that a quote inside pType or pModule stays inside the SQL
            ' literal.
            Sql = "SELECT FELD, EINGABE, PLICHT FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = '" & Replace(pType, "'", "''") & "'" & If(pModule = "", "", " AND MODULE='" & Replace(pModule, "'", "''") & "' ")
        End If
        'Entsprechende Eingaberecht der benutzer laden
        Dim dtEingabefeld As DataTable = C_Data.Table(Sql)

        For Each row As DataRow In dtEingabefeld.Rows
            ' Rows with an empty FELD are skipped, since they name no control.
            If row.Item("FELD").ToString <> "" Then
                ' Find with True also searches nested containers; when several controls share the
                ' name, only the first is used.
                Dim controls() As Control = pControlsCol.Find(row.Item("FELD").ToString, True)
                If controls.Length <> 0 Then
                    ' IWfpControls is checked first.
                    If TypeOf controls(0) Is IWfpControls Then
                        With CType(controls(0), IWfpControls)
                            .ValueLock = Not row.Item("EINGABE")
                            .ValueRequired = row.Item("PLICHT")
                        End With
                        alEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row.Item("EINGABE")), CBool(row.Item("PLICHT"))})
                    ElseIf controls(0).GetType().Name = "ucDate" Then
                        CType(controls(0), ucDate).ValueLock = Not row.Item("EINGABE")
                        CType(controls(0), ucDate).ValueRequired = row.Item("PLICHT")
                        alEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row.Item("EINGABE")), CBool(row.Item("PLICHT"))})
                    ElseIf controls(0).GetType().Name = "ucHelp" Then
                        CType(controls(0), ucHelp).ValueLock = Not row.Item("EINGABE")
                        CType(controls(0), ucHelp).ValueRequired = row.Item("PLICHT")
                        alEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row.Item("EINGABE")), CBool(row.Item("PLICHT"))})
                    ElseIf controls(0).GetType().Name = "ucNumber" Then
                        CType(controls(0), ucNumber).ValueLock = Not row.Item("EINGABE")
                        CType(controls(0), ucNumber).ValueRequired = row.Item("PLICHT")
                        alEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row.Item("EINGABE")), CBool(row.Item("PLICHT"))})
                    ElseIf controls(0).GetType().Name = "ucText" Then
                        CType(controls(0), ucText).ValueLock = Not row.Item("EINGABE")
                        CType(controls(0), ucText).ValueRequired = row.Item("PLICHT")
                        alEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row.Item("EINGABE")), CBool(row.Item("PLICHT"))})
                    ElseIf controls(0).GetType().Name = "ucRTF" Then
                        CType(controls(0), ucRTF).ValueLock = Not row.Item("EINGABE")
                        CType(controls(0), ucRTF).ValueRequired = row.Item("PLICHT")
                        alEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row.Item("EINGABE")), CBool(row.Item("PLICHT"))})
                    ElseIf controls(0).GetType().Name = "ucCheckbox" Then
                        ' Checkboxes get only the lock flag, and their required entry is always
                        ' recorded as False.
                        CType(controls(0), ucCheckbox).ValueLock = Not row.Item("EINGABE")
                        alEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row.Item("EINGABE")), False})
                    End If
                End If
            End If
        Next

        Return alEingabePlicht
    End Function


    ''' <summary>
    ''' Looks up the locked flag of the first entry whose name equals strControlName in a list built
    ''' by RefreshEingabePlicht; returns False for Nothing, an empty list or a name that is not
    ''' found.
    ''' </summary>
    Public Shared Function IsLocked(ByVal alEingabeFields As ArrayList, ByVal strControlName As String) As Boolean
        If alEingabeFields Is Nothing OrElse alEingabeFields.Count = 0 Then
            Return False
        End If
        For idx As Integer = 0 To alEingabeFields.Count - 1
            If alEingabeFields(idx)(0) = strControlName Then
                Return alEingabeFields(idx)(1)
            End If
        Next
        Return False
    End Function

End Class
