' Keeps the assignment of delivery-note lines to CIM header rows in memory for this form. The
' DETAIL table of dsSource holds the assigned lines, each tagged with ID_CIM_KOPF and an AUSWAHL
' flag, and the KOPF table holds the headers. SetDetailData and RemoveDetailData change DETAIL and
' then call ActualizeGridDatasource, which drops duplicate lines, recounts the selected lines per
' header into DATA_CNT and expands the master-detail grid gvCIM to match. AddDetailData appends a
' line without refreshing the grid. GetHelpDataSource offers the lines not yet assigned,
' DataZuorden returns the lines already stored for one header, and the ribbon buttons open headers
' or delivery notes from the focused grid rows.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports DevExpress.Skins.WXI
Imports LanviVo
Imports LanviVo.ucMssgBoxTyp
Imports LanviVo.c_ucCommandButtonItem
Imports CalbeTra.c_DefSql
Imports CalbeTra.c_mdi
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports ObneZo.C_Module

Partial Public Class F_CIM_AbgleichLfs
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Disable Warning IDE1006 ' Benennungsstile
#Enable Warning IDE1006 ' Benennungsstile

    '-----------------------------------------------------------------------------------------


    '-----------------------------------------------------------------------------------------
    Private Function GetHelpDataSource() As DataTable
        ' Builds the pick list of delivery-note lines: a copy of _dataSourceLFS with captions set,
        ' internal columns dropped and lines already in DETAIL filtered out.
        Dim dt As New DataTable
        dt = _dataSourceLFS.Clone
        dt = _dataSourceLFS.Copy

        ' Runs backwards so that removing column i does not shift the columns still to be visited.
        ' Columns beginning with "ID_" are dropped, while the plain "ID" column stays because the
        ' row filter below needs it.
        For i As Int32 = dt.Columns.Count - 1 To 0 Step -1
            dt.Columns(i).Caption = getCaptionLFS(dt.Columns(i).ColumnName, dt.Columns(i).Caption)
            Select Case dt.Columns(i).ColumnName
                Case "GUID_GROUPING", "KEY_FIELD", "AUSWAHL"
                    dt.Columns.Remove(dt.Columns(i))
                Case Else
                    If dt.Columns(i).ColumnName.StartsWith("ID_") Then
                        dt.Columns.Remove(dt.Columns(i))
                    End If
            End Select
        Next

        '-----------------------------------------------------------------------------------------
        'Auswahlkriterien der Lieferscheine nach ausgehben aus der Kopfansicht bereinigen

        Dim dtDetail As DataTable = dsSource.Tables("DETAIL")

        ' With an empty DETAIL table nothing is assigned yet, so every line is offered.
        If dtDetail.Rows.Count = 0 Then
            Return dt
        End If

        ' A line is hidden as soon as any DETAIL row carries the same ID, whatever header it
        ' belongs to. The loop runs backwards so row removal keeps the indices valid.
        For i As Int32 = dt.Rows.Count - 1 To 0 Step -1
            Dim idLfs As Integer = dt.Rows(i).Item("ID").ToString
            If (From d In dtDetail.AsEnumerable() Select d).Where(Function(w) w.Field(Of Integer?)("ID") = idLfs).Any Then
                dt.Rows.Remove(dt.Rows(i))
            End If
        Next

        Return dt
    End Function
    ''' <summary>
    ''' Removes one assignment. Because the loop runs backwards and stops at the first hit, only the
    ''' last matching row in table order goes. The grid is then recounted and redrawn.
    ''' </summary>
    Private Sub RemoveDetailData(ID_CimKopf As Integer, ID_LfsDetail As Integer)
        Dim dt As DataTable = dsSource.Tables("DETAIL")
        For i As Int32 = dt.Rows.Count - 1 To 0 Step -1
            If CDbl(dt.Rows(i).Item("ID_CIM_KOPF").ToString) = ID_CimKopf And CDbl(dt.Rows(i).Item("ID").ToString) = ID_LfsDetail Then
                dt.Rows.Remove(dt.Rows(i))
                Exit For
            End If
        Next
        dt = Nothing
        dsSource.Tables("DETAIL").AcceptChanges()
        ActualizeGridDatasource(0)
    End Sub
    ''' <summary>
    ''' Unlike RemoveDetailData, this sets AUSWAHL on every row that matches both header and line,
    ''' and then rebuilds DATA_CNT, so the header count changes with the flag.
    ''' </summary>
    Private Sub SetDetailData(ID_CimKopf As Integer, ID_LfsDetail As Integer, bolSet As Boolean)
        Dim dt As DataTable = dsSource.Tables("DETAIL")
        For i As Int32 = dt.Rows.Count - 1 To 0 Step -1
            If CDbl(dt.Rows(i).Item("ID_CIM_KOPF").ToString) = ID_CimKopf And CDbl(dt.Rows(i).Item("ID").ToString) = ID_LfsDetail Then
                dt.Rows(i)("AUSWAHL") = bolSet
            End If
        Next
        dt = Nothing
        dsSource.Tables("DETAIL").AcceptChanges()
        ActualizeGridDatasource(ID_CimKopf)
    End Sub
    ''' <summary>
    ''' pDrSource must have the same column order as DETAIL, because the whole ItemArray is copied
    ''' and only the header ID and flag are overwritten afterwards. The new row starts selected when
    ''' isAutoAblegleich is set.
    ''' </summary>
    Private Sub AddDetailData(pIdCimKopf As Integer, pDrSource As DataRow)
        Dim dtTarget As DataTable = dsSource.Tables("DETAIL")

        Dim drTarget As DataRow = dsSource.Tables("DETAIL").NewRow
        drTarget.ItemArray = pDrSource.ItemArray
        drTarget("ID_CIM_KOPF") = pIdCimKopf
        drTarget("AUSWAHL") = isAutoAblegleich
        dsSource.Tables("DETAIL").Rows.Add(drTarget)
        ' Committing at once marks the row unchanged, as do all edits to DETAIL in this class. The
        ' caller has to call ActualizeGridDatasource for the counts and the grid to reflect it.
        dsSource.Tables("DETAIL").AcceptChanges()


    End Sub
    ''' <summary>
    ''' First keeps a single DETAIL row per line ID, then writes each header's number of selected
    ''' lines into DATA_CNT, then refreshes gvCIM.
    ''' </summary>
    Private Sub ActualizeGridDatasource(IdCimKopf As Integer)
        Dim dt As DataTable = dsSource.Tables("DETAIL")
        Dim dtKopf As DataTable = dsSource.Tables("KOPF")

        ' Gruppierung nach ID
        ' alle Geundenen Datensätze mit ID löschen bis auf den ersten
        Dim dups = From row In dt.AsEnumerable()
                   Group By detailID = row.Field(Of Integer?)("ID") Into DuplData = Group
                   Where DuplData.Count > 1

        For Each s As IEnumerable(Of DataRow) In (From d In dups Select d.DuplData)
            Dim first As Boolean = True
            For Each drDup As DataRow In s.ToList
                If Not first Then
                    dt.Rows.Remove(drDup)
                End If
                first = False
            Next
        Next
        dt.AcceptChanges()


        'Nach Change den Grid aktualisieren
        For icim As Integer = 0 To dtKopf.Rows.Count - 1
            ' Prefixing "0" turns an empty ID into 0, and "17" becomes "017", which converts to
            ' 17.
            Dim idKopf As Integer = "0" & dtKopf.Rows(icim).Item("ID").ToString
            Dim iCnt As Integer = 0
            If dt.Rows.Count <> 0 Then
                ' Field(Of Integer) and Field(Of Boolean) require ID_CIM_KOPF and AUSWAHL to be
                ' non-null in every DETAIL row. Only rows with AUSWAHL True are counted.
                iCnt = (From d In dt.AsEnumerable() Where d.Field(Of Integer)("ID_CIM_KOPF") = idKopf AndAlso d.Field(Of Boolean)("AUSWAHL") Select d).Count
            End If
            dtKopf.Rows(icim).Item("DATA_CNT") = iCnt
        Next
        dtKopf.AcceptChanges()

        ' BeginUpdate and EndUpdate bracket the refresh and the expansion loop so the grid redraws
        ' once.
        gvCIM.BeginUpdate()
        '-----------------------------------------------------------------------------------------

        gvCIM.RefreshData()

        'Alle Unterebenen automatisch öffnen, wenn Inhalte vorhanden -> Daten Aktualusieren
        For iRow As Int32 = 0 To gvCIM.DataRowCount - 1
            If gvCIM.GetDataRow(iRow) IsNot Nothing Then
                ' A header expands when its DATA_CNT is non-zero and collapses when it is 0, since
                ' CBool(0) is False.
                gvCIM.SetMasterRowExpanded(iRow, CBool(gvCIM.GetDataRow(iRow)("DATA_CNT")))
            End If
        Next
        gvCIM.EndUpdate()
    End Sub
    Private Sub F_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The layout is saved under the form name, with "_SIMPLE" appended when IDsCIM is not
        ' empty, so the two ways of opening the form keep separate layouts.
        C_Position.SaveFormDX(Me, Me.Name & If(IDsCIM = "", "", "_SIMPLE"), New DevExpress.XtraGrid.GridControl() {gcCIM})
        MDIFormClose(MyBase.Handle, bolCheck, 0)
    End Sub
    ''' <summary>
    ''' Returns the _dataSourceLFS rows whose ID appears as ID_LIEFERSCHEIN_DETAIL in
    ''' _dataSourceZuorden for header pIdCIm. Otherwise it returns an empty table with the same
    ''' columns. An ID of 0 or below always yields the empty table.
    ''' </summary>
    Private Function DataZuorden(pIdCIm As Integer) As DataTable
        Dim dt As DataTable = _dataSourceLFS.Clone


        If _dataSourceZuorden Is Nothing OrElse _dataSourceZuorden.Rows.Count = 0 Then
            Return dt
        End If
        Dim arIdLfsDetail As New List(Of Integer)
        For i As Int32 = 0 To _dataSourceZuorden.Rows.Count - 1
            If pIdCIm > 0 AndAlso CDbl("0" & _dataSourceZuorden.Rows(i)("ID_CIM_KOPF").ToString) = pIdCIm AndAlso _dataSourceZuorden.Rows(i)("ID_LIEFERSCHEIN_DETAIL").ToString <> "" Then
                arIdLfsDetail.Add(CInt("0" & _dataSourceZuorden.Rows(i)("ID_LIEFERSCHEIN_DETAIL").ToString))
            End If
        Next

        If arIdLfsDetail.Count = 0 Then
            Return dt
        End If

        Dim drSource As List(Of DataRow) = (From d In _dataSourceLFS.AsEnumerable() Select d).Where(Function(w) arIdLfsDetail.Contains(w.Field(Of Integer)("ID"))).ToList
        ' CopyToDataTable throws on an empty sequence, so the empty clone is kept when there is no
        ' match.
        If drSource.Count > 0 Then
            dt = drSource.CopyToDataTable()
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Unknown codes come back unchanged, so a missing text shows the code itself rather than
    ''' nothing.
    ''' </summary>
    Private Function GetMeldung(pKod As String) As String
        Dim text As String = Nothing
        If dMsgList.TryGetValue(pKod, text) Then
            Return text
        End If
        Return pKod
    End Function

    Private Sub F_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Runs once the form is visible, so DATA_CNT and the expanded rows match the loaded DETAIL
        ' data.
        ActualizeGridDatasource(0)
    End Sub

    Private ReadOnly Property FocusedIdCim As String
        Get
            ' Negative handles (no focus or a group row) give "0".
            If gvCIM.FocusedRowHandle >= 0 Then
                Return gvCIM.GetDataRow(gvCIM.FocusedRowHandle).Item("ID").ToString
            Else
                Return CStr(0)
            End If
        End Get
    End Property

#Region "Button Klick"
    Private Sub bbiOpenCIM_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenCIM.ItemClick
        Dim sFocusedRowHandle As Int32 = gvCIM.FocusedRowHandle
        If sFocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", MB_OK, "", "")
            Exit Sub
        End If
        Dim IDKopf As String = gvCIM.GetDataRow(sFocusedRowHandle).Item("ID").ToString
        If IDKopf <> "" Then
            ' The data is reloaded only when the modal form returns True.
            If RunModalForm(CInt(IDKopf), "CIM_KOPF") = True Then
                RefreshData()
            End If
        End If
    End Sub


    Private Sub bbiOpenLieeferschein_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenLieeferschein.ItemClick
        Dim iRowHandleCim As Integer = gvCIM.FocusedRowHandle
        If iRowHandleCim < 0 Then
            C_MssgBox.Meldung("FE-GL-01", MB_OK, "", "")
            Exit Sub
        End If
        ' The line list is the detail view of the focused header. It can be Nothing, which is
        ' handled as no selection.
        Dim gvLFS As GridView = getLFSView(iRowHandleCim)
        If gvLFS Is Nothing Then
            C_MssgBox.ucMssgBox("Es sind keine LFS ausgewählt.", MB_OK, "", "")
            Exit Sub
        End If

        If gvLFS.FocusedRowHandle < 0 Then
            C_MssgBox.ucMssgBox("Es sind keine LFS ausgewählt.", MB_OK, "", "")
            Exit Sub
        End If

        ' ID_LIEFERSCHEIN is the delivery note of the focused line, not the line ID. The "0"
        ' prefix makes an empty value 0, and 0 opens nothing.
        Dim IDLFS As String = "0" & gvLFS.GetDataRow(gvLFS.FocusedRowHandle).Item("ID_LIEFERSCHEIN").ToString
        If CDbl(IDLFS) > 0 Then
            If RunModalForm(CInt(IDLFS), "LIEFERSCHEIN") = True Then
                RefreshData()
            End If
        End If
    End Sub
    Private Sub bciGroupDetail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciPolter.ItemClick
        RefreshData()
    End Sub
    Private Sub gvCIM_DoubleClick(sender As Object, e As EventArgs) Handles gvCIM.DoubleClick
        Dim view As GridView = sender
        ' MousePosition is in screen coordinates, so it is converted to grid-client coordinates
        ' before the hit test. Double clicks on headers, the column header area or empty space do
        ' nothing.
        Dim pt As Point = view.GridControl.PointToClient(MousePosition)

        With view.CalcHitInfo(pt)
            If .InRow Then
                bbiOpenCIM.PerformClick()
            End If
        End With
    End Sub
    Private Function getLFSView(rowHandle As Integer) As GridView
        If rowHandle < 0 Then
            Return Nothing
        End If
        Dim relationIndex = -1
        ' The relation name "Detail" must match the relation configured for the grid. If no such
        ' relation exists, the result is Nothing.
        relationIndex = gvCIM.GetRelationIndex(rowHandle, "Detail")
        If relationIndex < 0 Then
            Return Nothing
        End If
        Return gvCIM.GetDetailView(rowHandle, relationIndex)
    End Function
    ''' <summary>
    ''' The buttons of a delivery-note line (LfsButtonEdit): "DEL" takes the focused line of the focused header's
    ''' detail list off that header, "CHECK" and "UNCHECK" select or deselect it. False when no line is focused.
    ''' </summary>
    Private Function ShowGridHelpLFSDetail(ByVal pButtonTag As String) As Boolean
        Dim gvLFS As GridView = getLFSView(gvCIM.FocusedRowHandle)
        If gvLFS Is Nothing OrElse gvLFS.FocusedRowHandle < 0 OrElse gvLFS.GetDataRow(gvLFS.FocusedRowHandle) Is Nothing Then Return False
        Dim drLFS As DataRow = gvLFS.GetDataRow(gvLFS.FocusedRowHandle)
        ' The "0" prefix keeps empty IDs at 0 instead of failing the conversion.
        Dim idCimKopf As Integer = CInt("0" & drLFS("ID_CIM_KOPF").ToString)
        Dim idLfsDetail As Integer = CInt("0" & drLFS("ID").ToString)
        Select Case pButtonTag
            Case "DEL" : RemoveDetailData(idCimKopf, idLfsDetail)
            Case "CHECK" : SetDetailData(idCimKopf, idLfsDetail, True)
            Case "UNCHECK" : SetDetailData(idCimKopf, idLfsDetail, False)
            Case Else : Return False
        End Select
        Return True
    End Function

#End Region

    Private Sub bbiGridFilterClear_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGridFilterClear.ItemClick
        ' Clears both the column filters and the find-panel text, so every header row is shown
        ' again.
        gvCIM.ClearColumnsFilter()
        gvCIM.FindFilterText = ""
    End Sub

End Class
