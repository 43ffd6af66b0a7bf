' Applies per-field input and mandatory settings from the EINST_FELD_EING_PLICHT table to the
' controls of a form. RefreshEingabePlicht builds a query from the type and an optional module,
' and reads it through C_Data.Table. It looks up each FELD name among the controls, setting
' ValueLock to the inverse of EINGABE and ValueRequired to PLICHT. Each control it changes is also
' recorded in the returned ArrayList as an {name, locked, required} array. IsLocked reads only the
' list it is given, so it reflects whichever result the caller kept.
Imports ObraBex
Imports DorlaVex

Public Class C_Controls

    Private Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Passes an empty module, which leaves the MODULE filter out of the query.
    ''' </summary>
    Public Shared Function RefreshEingabePlicht(pControlsCol As Control.ControlCollection, pType As String) As ArrayList
        Return RefreshEingabePlicht(pControlsCol, pType, "")
    End Function
    Public Shared Function RefreshEingabePlicht(pControlsCol As Control.ControlCollection, pType As String, pModule As String) As ArrayList

        Dim strSQL As String
        RefreshEingabePlicht = New ArrayList
        ' With an ADR: prefix, the rest of pType becomes the IN list, e.g. "ADR:'A','B'" gives
        ' TREEVIEW IN ('A','B'). A field listed under several of these is editable or mandatory if
        ' any of its rows says so, through MAX over the CASE.
        If Mid(pType, 1, 4) = "ADR:" Then
            strSQL = "SELECT FELD,CAST( MAX(CASE WHEN EINGABE=1 THEN 1 ELSE 0 END) as bit) EINGABE,CAST( MAX(CASE WHEN PLICHT=1 THEN 1 ELSE 0 END) as bit) PLICHT FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW IN (" & Mid(pType, 5) & ") GROUP BY FELD"
        ElseIf pType = "HAB_LOS_POLTER" Then
            strSQL = "SELECT FELD,EINGABE,PLICHT FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL"
        Else
            ' Quotes are doubled so that names with apostrophes stay inside the SQL literal.
            strSQL = "SELECT FELD, EINGABE, PLICHT FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = '" & Replace(pType, "'", "''") & "'" &
                If(pModule = "", "", " AND MODULE='" & Replace(pModule, "'", "''") & "' ")
        End If

        Dim tabTemp As DataTable = C_Data.Table(strSQL)
        For Each row In tabTemp.Rows
            If CStr(row("FELD").ToString) = "" Then Continue For
            ' Find with True also searches nested containers; only the first match is configured.
            Dim controls As Control() = pControlsCol.Find(row("FELD").ToString, True)
            If controls.Length = 0 Then Continue For
            ' eingabe / Plicht
            If TypeOf controls(0) Is IWfpControls Then
                With CType(controls(0), IWfpControls)
                    .ValueLock = Not row("EINGABE")
                    .ValueRequired = row("PLICHT")
                End With
                RefreshEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row("EINGABE")), CBool(row("PLICHT"))})
            ElseIf controls(0).GetType().Name = "ucDate" Then

                CType(controls(0), ucDate).ValueLock = Not row("EINGABE")
                CType(controls(0), ucDate).ValueRequired = row("PLICHT")
                RefreshEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row("EINGABE")), CBool(row("PLICHT"))})
            ElseIf controls(0).GetType().Name = "ucHelp" Then

                CType(controls(0), ucHelp).ValueLock = Not row("EINGABE")
                CType(controls(0), ucHelp).ValueRequired = row("PLICHT")
                RefreshEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row("EINGABE")), CBool(row("PLICHT"))})
            ElseIf controls(0).GetType().Name = "ucNumber" Then

                CType(controls(0), ucNumber).ValueLock = Not row("EINGABE")
                CType(controls(0), ucNumber).ValueRequired = row("PLICHT")
                RefreshEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row("EINGABE")), CBool(row("PLICHT"))})
            ElseIf controls(0).GetType().Name = "ucText" Then

                CType(controls(0), ucText).ValueLock = Not row("EINGABE")
                CType(controls(0), ucText).ValueRequired = row("PLICHT")
                RefreshEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row("EINGABE")), CBool(row("PLICHT"))})
            ElseIf controls(0).GetType().Name = "ucRTF" Then

                CType(controls(0), ucRTF).ValueLock = Not row("EINGABE")
                CType(controls(0), ucRTF).ValueRequired = row("PLICHT")
                RefreshEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row("EINGABE")), CBool(row("PLICHT"))})
            ElseIf controls(0).GetType().Name = "ucCheckbox" Then

                CType(controls(0), ucCheckbox).ValueLock = Not row("EINGABE")
                RefreshEingabePlicht.Add(New Object() {controls(0).Name, CBool(Not row("EINGABE")), False})
            End If
        Next

    End Function

    ''' <summary>
    ''' Returns the locked flag of the first entry whose name matches. An empty or Nothing list, or
    ''' no match, means not locked.
    ''' </summary>
    Public Shared Function IsLocked(alEingabeFields As ArrayList, strControlName As String) As Boolean
        If (alEingabeFields Is Nothing) OrElse alEingabeFields.Count = 0 Then
            Return False
        End If

        Dim i As Integer
        For i = 0 To alEingabeFields.Count - 1
            If alEingabeFields(i)(0) = strControlName Then
                Return alEingabeFields(i)(1)
            End If
        Next
        Return False
    End Function

End Class

#Region "Finalization"
#End Region
