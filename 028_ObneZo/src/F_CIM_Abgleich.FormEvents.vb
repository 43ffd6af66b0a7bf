' Event handlers and helpers for a ribbon form whose master grid gvCIM lists header rows from the
' local dataset's KOPF table. When the form is shown, DETAIL rows that share an ID_DATA are
' removed, each KOPF row gets its detail count in DATA_CNT, and master rows that have details are
' expanded. Three check items choose the grouping level: HAB_KOPF, POLTER or LOS. That level
' decides how a selected ID is mapped to a HAB_KOPF id, is stored when the form closes, and
' triggers RefreshData whenever it is toggled. Opening a record goes through RunModalForm, and the
' data is refreshed only when that returns True.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports ObraBex
Imports DevExpress.XtraBars
Imports DevExpress.AIIntegration
Imports ObneZo.C_Module

Partial Public Class F_CIM_Abgleich
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub ActualizeGridDatasource()
        Dim dtDetail As DataTable = dsSource.Tables("DETAIL") 'nur lokal !!!
        Dim dtKopf As DataTable = dsSource.Tables("KOPF") 'nur lokal !!!
        ' doublettenbereinigung
        Dim dtdouble = From row In dtDetail
                       Group row By dataID = row.Field(Of Integer?)("ID_DATA") Into DuplData = Group
                       Where DuplData.Count > 1
                       Select DuplData
        ' Every row of a duplicated group is removed, not only the extra copies. For example,
        ' three rows with ID_DATA 7 all disappear. Rows whose ID_DATA is null share one Nothing
        ' key, so two or more of them are removed too.
        For Each dupRows In dtdouble
            For Each dupRow In dupRows
                dtDetail.Rows.Remove(dupRow)
            Next
        Next
        dtDetail.AcceptChanges()
        For i = 0 To dtKopf.Rows.Count - 1
            Dim dtCount As Integer = 0
            ' Prefixing "0" makes an empty ID convert to 0 instead of failing, while "12" becomes
            ' "012" and still converts to 12.
            Dim kId As Integer = "0" & dtKopf.Rows(i).Item("ID").ToString
            ' When DETAIL is empty the query is skipped and the count stays 0.
            If dtDetail.Rows.Count <> 0 Then dtCount = (From d As DataRow In dtDetail Where d.Field(Of Integer)("ID_CIM_KOPF") = kId).ToList.Count
            dtKopf.Rows(i).Item("DATA_CNT") = dtCount
        Next
        dtKopf.AcceptChanges()

        ' BeginUpdate and EndUpdate wrap the refresh and the expansion loop so the grid redraws
        ' once.
        gvCIM.BeginUpdate()
        gvCIM.RefreshData()
        For mr = 0 To gvCIM.DataRowCount - 1
            ' DATA_CNT is converted to Boolean: any nonzero count expands the master row, and 0
            ' collapses it.
            If gvCIM.GetDataRow(mr) IsNot Nothing Then gvCIM.SetMasterRowExpanded(mr, gvCIM.GetDataRow(mr).Item("DATA_CNT"))
        Next
        gvCIM.EndUpdate()
    End Sub


    Private Sub OpenHabForm(ByVal pParentControl As Control, ByVal pIdItem As Integer)
        Dim tblHab As Integer = GetHabKopfID(pIdItem)

        If tblHab > 0 Then
            If RunModalForm(tblHab, "HAB_KOPF") Then
                RefreshData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the rows of _dataSourceHelp whose ID is assigned to the CIM header pIdCIm in
    ''' _dataSourceZuorden. Cloning first means callers get the same columns even when the result is
    ''' empty, for example with no assignments, a pIdCIm of 0 or below, or no matching IDs.
    ''' </summary>
    Private Function DataZuorden(pIdCIm As Integer) As DataTable
        Dim dtToReturn As DataTable = _dataSourceHelp.Clone

        If (_dataSourceZuorden Is Nothing) OrElse (_dataSourceZuorden.Rows.Count = 0) Then Return dtToReturn

        Dim list As New List(Of Integer)
        For m = 0 To _dataSourceZuorden.Rows.Count - 1
            If pIdCIm > 0 AndAlso "0" & _dataSourceZuorden.Rows(m)("ID_CIM_KOPF").ToString = pIdCIm AndAlso Not _dataSourceZuorden.Rows(m)("ID_DATA").ToString = "" Then
                list.Add("0" & _dataSourceZuorden.Rows(m)("ID_DATA").ToString)
            End If
        Next
        If list.Count = 0 Then Return dtToReturn

        Dim dtSel As List(Of DataRow) = (From w In _dataSourceHelp Where list.Contains(w.Field(Of Integer)("ID"))).ToList
        ' CopyToDataTable throws on an empty sequence, so the empty clone is kept in that case.
        If dtSel.Count > 0 Then dtToReturn = dtSel.CopyToDataTable

        Return dtToReturn
    End Function

    ''' <summary>
    ''' Unknown message codes are returned as they are, so the caller still shows the code itself.
    ''' </summary>
    Private Function GetMeldung(ByVal pKod As String) As String
        Dim _meldung As String = Nothing
        If dMsgList.TryGetValue(pKod, _meldung) Then
            Return _meldung
        Else
            Return pKod
        End If

    End Function

    Private Sub F_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the grouping level so it can be restored later, then saves the grid layout before
        ' the MDI close call.
        C_Optionen.SetText("CIM_ABGLEICH_GROUP", GetAbgleichGroupLevel)
        C_Position.SaveFormDX(Me, {gcCIM})
        c_mdi.MDIFormClose(Me.Handle, bolCheck, 0)
    End Sub

    Private Sub F_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ActualizeGridDatasource()
    End Sub

    Private Sub bbiOpenCIM_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenCIM.ItemClick
        ' A negative handle means no data row has focus, for example a group row or an empty grid.
        If gvCIM.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return
        End If
        Dim mIdCim As String = gvCIM.GetDataRow(gvCIM.FocusedRowHandle).Item("ID").ToString
        If Not mIdCim = "" Then
            If RunModalForm(mIdCim, "CIM_KOPF") Then
                RefreshData()
            End If
        End If


    End Sub

    Private Sub bciGroupDetail_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciHabKopf.ItemClick, bciLos.ItemClick, bciPolter.ItemClick
        RefreshData()
    End Sub

    ''' <summary>
    ''' Maps a selected ID to its HAB_KOPF id according to the grouping level. LOS looks it up in
    ''' HAB_LOS_KOPF, POLTER looks it up in POLTER, and otherwise the ID already is one. It returns
    ''' 0 when no row matches, and OpenHabForm then opens nothing.
    ''' </summary>
    Private Function GetHabKopfID(ByVal pSelID As Integer) As Integer
        Dim retID As Integer = 0
        If bciLos.Checked Then
            Dim dtLoseKopf As DataTable = C_Data.Table("SELECT  ID_HAB_KOPF FROM HAB_LOS_KOPF WHERE ID = 0" & pSelID)
            If dtLoseKopf.Rows.Count > 0 Then retID = "0" & dtLoseKopf.Rows(0)("ID_HAB_KOPF").ToString
            dtLoseKopf = Nothing
        ElseIf bciPolter.Checked Then
            Dim dtPoltKopf As DataTable = C_Data.Table("SELECT  ID_HAB_KOPF FROM POLTER WHERE ID = 0" & pSelID)
            If dtPoltKopf.Rows.Count > 0 Then retID = "0" & dtPoltKopf.Rows(0)("ID_HAB_KOPF").ToString
            dtPoltKopf = Nothing
        Else
            retID = pSelID
        End If
        Return retID
    End Function

    Public Function GetAbgleichGroupLevel() As String
        Dim groupField As String = "HAB_KOPF"
        If bciPolter.Checked Then
            groupField = "POLTER"
        ElseIf bciLos.Checked Then
            groupField = "LOS"
        End If
        Return groupField
    End Function

    Private Sub gvCIM_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvCIM.DoubleClick
        Dim view As GridView = CType(sender, GridView)
        ' Get the target row that is being clicked.
        Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
        Dim info As GridHitInfo = view.CalcHitInfo(pt)
        ' Only a double-click on a row opens the record; clicks on headers or empty space are
        ' ignored.
        If info.InRow Then bbiOpenCIM.PerformClick()
    End Sub

    Private Sub bbiGridFilterClear_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGridFilterClear.ItemClick
        gvCIM.ClearColumnsFilter()
        gvCIM.FindFilterText = ""
    End Sub

    Private ReadOnly Property FocusedCimID As String
        Get
            ' Returns "0" when no data row has focus.
            If gvCIM.FocusedRowHandle >= 0 Then
                Return gvCIM.GetDataRow(gvCIM.FocusedRowHandle).Item("ID").ToString
            Else
                Return CStr(0)
            End If
        End Get
    End Property


End Class
