' Deletes the stock records linked to a set of HAB rows, checks beforehand whether that deletion
' is possible, runs custom add-on actions for the F_HAB form, and picks the tab control for a tab
' key. The HAB id set arrives as an SQL fragment placed inside an IN clause, so it can be an id
' list or a subquery. DelLagerHAB_Check returns a code that a caller can test before calling
' DelLagerHAB. C_HabFormParameter carries the header id, item id, read-only flag and action name
' into the tab controls.
Imports System.Windows.Forms
Imports WfpBas
Imports ValvaLia
Imports DorlaVex
Imports LanreTo
Imports LanviVo
Imports CalneRio
Imports PelviRio
Imports JaldeRio.C_GenericData
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking2010
Imports WfpAI
Imports LanreToDX
Imports CalbeTra
Imports JalviVia

Partial Public Class c_hab
    Public Shared Sub DelLagerHAB(ByVal strSQLHAB As String)
        Dim strSQL As String

        ' The affected ids are saved in #LH before anything is deleted, because the links from
        ' LAGER_HAB to postings and heads are gone once those rows are removed. A posting, and its
        ' LAGERBUCHUNG_ZERT rows first, is deleted only when no remaining LAGER_HAB row points to
        ' it. A head is deleted only when it has no posting left. Example: a posting shared by HAB
        ' 1 and HAB 2, with only 1 passed in, survives.
        strSQL = "SELECT LAGER_HAB.ID,LAGER_HAB.ID_LAGERBUCHUNG,LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF " &
                 "INTO #LH FROM LAGER_HAB INNER JOIN LAGERBUCHUNG ON LAGERBUCHUNG.ID = LAGER_HAB.ID_LAGERBUCHUNG " &
                 "WHERE LAGER_HAB.ID_HAB IN (SELECT ID FROM HAB WHERE ID IN (" & strSQLHAB & "))" & vbCrLf &
                 "DELETE FROM LAGER_HAB WHERE ID IN (SELECT ID FROM #LH)" & vbCrLf &
                 "DELETE FROM LAGERBUCHUNG_ZERT WHERE ID_LAGERBUCHUNG IN (SELECT A.ID_LAGERBUCHUNG FROM (SELECT ID_LAGERBUCHUNG FROM #LH GROUP BY ID_LAGERBUCHUNG) A LEFT JOIN LAGER_HAB ON LAGER_HAB.ID_LAGERBUCHUNG = A.ID_LAGERBUCHUNG WHERE LAGER_HAB.ID IS NULL)" & vbCrLf &
                 "DELETE FROM LAGERBUCHUNG WHERE ID IN (SELECT A.ID_LAGERBUCHUNG FROM (SELECT ID_LAGERBUCHUNG FROM #LH GROUP BY ID_LAGERBUCHUNG) A LEFT JOIN LAGER_HAB ON LAGER_HAB.ID_LAGERBUCHUNG = A.ID_LAGERBUCHUNG WHERE LAGER_HAB.ID IS NULL)" & vbCrLf &
                 "DELETE FROM LAGERBUCHUNG_KOPF WHERE ID IN (SELECT A.ID_LAGERBUCHUNG_KOPF FROM (SELECT ID_LAGERBUCHUNG_KOPF FROM #LH GROUP BY ID_LAGERBUCHUNG_KOPF) A LEFT JOIN LAGERBUCHUNG ON LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF = A.ID_LAGERBUCHUNG_KOPF WHERE LAGERBUCHUNG.ID IS NULL)" & vbCrLf &
                 "DROP TABLE #LH"
        ' All statements run as one batch in a single call, so #LH exists for every statement that
        ' reads it.
        C_Data.ExecuteSQL(strSQL)
    End Sub
    Public Shared Function DelLagerHAB_Check(ByVal strSQLHAB As String) As Integer
        'TEST IF DATA EXISTS IN LAGER
        Dim tbl As DataTable

        'IS Holz on Stock?
        tbl = C_Data.Table("SELECT TOP 1 LAGERBUCHUNG.ID FROM LAGER_HAB " &
                            "INNER JOIN LAGERBUCHUNG ON LAGERBUCHUNG.ID = LAGER_HAB.ID_LAGERBUCHUNG " &
                            "WHERE LAGER_HAB.ID_HAB IN (SELECT ID FROM HAB WHERE ID IN (" & strSQLHAB & "))")
        ' Code 0 means there is no stock link at all.
        If tbl.Rows.Count = 0 Then
            Return 0
        End If
        'IS Holz already output?
        tbl = C_Data.Table("SELECT D.ID_T_LAGER FROM LAGERBUCHUNG " &
                            "INNER JOIN (SELECT LAGERBUCHUNG.ID_T_LAGER,MAX(LAGER_HAB.DATUM) DATUM FROM LAGER_HAB " &
                            "INNER JOIN LAGERBUCHUNG ON LAGERBUCHUNG.ID = LAGER_HAB.ID_LAGERBUCHUNG " &
                            "WHERE LAGER_HAB.ID_HAB IN (SELECT ID FROM HAB WHERE ID IN (" & strSQLHAB & ")) " &
                            "GROUP BY LAGERBUCHUNG.ID_T_LAGER) D ON D.ID_T_LAGER = LAGERBUCHUNG.ID_T_LAGER " &
                            "WHERE LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF IS NULL AND LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG IS NOT NULL " &
                            "GROUP BY D.DATUM,D.ID_T_LAGER HAVING MAX(LAGERBUCHUNG.DATUM_BUCHUNG) > D.DATUM")
        If tbl.Rows.Count > 0 Then
            Return 2
        End If
        'Has Holz already hit the Inventur
        tbl = C_Data.Table("SELECT TOP 1 LAGERBUCHUNG.ID FROM LAGER_HAB " &
                            "INNER JOIN LAGERBUCHUNG ON LAGERBUCHUNG.ID = LAGER_HAB.ID_LAGERBUCHUNG " &
                            "WHERE LAGER_HAB.ID_HAB IN (SELECT ID FROM HAB WHERE ID IN (" & strSQLHAB & ")) " &
                            "AND LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF IS NOT NULL")
        ' A linked posting that belongs to an inventory head also blocks deletion with code 2.
        If tbl.Rows.Count > 0 Then
            Return 2
        End If
        ' Linked stock exists but neither blocking condition holds, so deletion is allowed.
        Return 1
    End Function

#Region "  Custom ADDON"
    ''' <summary>
    ''' Packs the tag, header id and grid view into add-on parameters and runs the action under the
    ''' fixed form key F_HAB, returning the add-on's result.
    ''' </summary>
    Public Shared Function ExecuteCustomAddon(ByVal mainForm As Control, ByVal pIdKopf As Integer, ByVal pTag As String,
                                               ByVal pAction As String, ByVal pGV As DevExpress.XtraGrid.Views.Grid.GridView) As Boolean
        Dim formAction As New C_FormAction(mainForm)
        Return formAction.ExecuteCustomAddOn("F_HAB", pAction, FormActionParameter.FillParamters(pTag, pIdKopf, pGV))
    End Function
#End Region


    Public Shared Function GetHabTabUserControl(ByVal pHabTab As String, ByVal pParam As C_HabFormParameter) As DevExpress.XtraEditors.XtraUserControl
        Dim result As DevExpress.XtraEditors.XtraUserControl = Nothing

        ' Each control accepts both a short key and a tab page name. Unknown keys fall back to the
        ' header data control, so the result is never Nothing.
        Select Case pHabTab
            Case "KOPF", "xtpKopfdaten", "xtpKopf" : result = New ucHabTabKopfdaten(pParam)
            Case "LOS", "xtpLosdaten" : result = New ucHabTabLosdaten(pParam)
            Case "POLTER", "xtpPolterdaten" : result = New ucHabTabPolterdaten(pParam)
            Case "HAB", "xtpHabdaten" : result = New ucHabTabHabdaten(pParam)
            Case "JALVEVIA", "xtpJalveviaDaten" : result = New ucHabTabFHPdaten(pParam)
            Case "TEST" : result = New ucHabLos(pParam)
            Case Else
                result = New ucHabTabKopfdaten(pParam)
        End Select

        Return result
    End Function

End Class

#Region "PARAMETER"
''' <summary>
''' Because this is a structure, plain assignment already copies it, and Clone rebuilds all four
''' fields explicitly.
''' </summary>
Public Structure C_HabFormParameter

    Public ID_HabKopf As Integer
    Public ID_Item As Integer
    Public IsReadOnlyMain As Boolean
    Public ActionName As String

    ''' <summary>
    ''' Defaults are item 0, an empty action name and an editable form.
    ''' </summary>
    Public Sub New(ByVal _pIdHabKopf As Integer)
        ID_HabKopf = _pIdHabKopf
        ID_Item = 0
        ActionName = ""
        IsReadOnlyMain = False
    End Sub

    Public Function Clone() As C_HabFormParameter
        Return New C_HabFormParameter(ID_HabKopf) With {.ID_Item = ID_Item, .ActionName = ActionName, .IsReadOnlyMain = IsReadOnlyMain}
    End Function

    Public Shared Function FillParamters(ByVal _pIdHabKopf As Integer, ByVal _pIsReadOnly As Boolean) As C_HabFormParameter
        Return New C_HabFormParameter(_pIdHabKopf) With {.IsReadOnlyMain = _pIsReadOnly}
    End Function

    Public Shared Function FillParamters(ByVal _pIdHabKopf As Integer, ByVal _pIsReadOnly As Boolean, ByVal pIdItem As Integer) As C_HabFormParameter
        Return New C_HabFormParameter(_pIdHabKopf) With {.IsReadOnlyMain = _pIsReadOnly, .ID_Item = pIdItem}
    End Function

    Public Shared Function FillParamters(ByVal _pIdHabKopf As Integer, ByVal _pIsReadOnly As Boolean, ByVal pIdItem As String, ByVal pActionName As String) As C_HabFormParameter
        Dim result As C_HabFormParameter
        result = FillParamters(_pIdHabKopf, _pIsReadOnly)
        ' CInt throws on an empty or non-numeric string, so callers must pass a numeric item id.
        result.ID_Item = CInt(pIdItem)
        result.ActionName = pActionName
        Return result
    End Function

End Structure
#End Region
