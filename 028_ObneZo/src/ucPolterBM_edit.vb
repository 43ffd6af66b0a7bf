' Displays the POLTER rows linked to one BM_KOPF header in a grid, with a map image beside it. Run
' stores the header id and calls RefreshGrid, which loads the rows and captions the columns from
' colString. RefreshGrid then moves focus to an invalid row, which raises FocusedRowChanged. That
' handler shows the header's map when no data row is focused, or the focused row's own BM_KARTE
' image otherwise.
Imports DevExpress.XtraGrid.Views.Grid
Imports MidetorLocCore
Imports DorlaVex
Imports JalviVia

Public Class ucPolterBM_edit

    Private ID_BM_KOPF As Integer
    Private bolReadOnly As Boolean

    ''' <summary>
    ''' Captions in RefreshGrid are looked up by these keys, so a new caption key must be added to
    ''' this list too.
    ''' </summary>
    ReadOnly colString As Collection = C_Loc.LoadColString(0, "567, 573, 576, 1375, 1845, 1846, 1874, 1875", "")


    ''' <summary>
    ''' Must run before the grid holds data, because RefreshGrid and the header-map query both read
    ''' ID_BM_KOPF.
    ''' </summary>
    Public Sub Run(ByVal pIdBM_Kopf As Integer, ByVal pReadOnly As Boolean)
        ID_BM_KOPF = pIdBM_Kopf
        bolReadOnly = pReadOnly
        Call RefreshGrid()
    End Sub

    Private Sub RefreshGrid()
        ' The INNER JOIN keeps only POLTER rows with at least one HAB linked to this header, and
        ' sums STK and KUBATUR per POLTER. The LEFT JOIN keeps rows that have no GEO_POSITION,
        ' whose coordinates then come back null.
        Dim mySql As String = "SELECT " & _
            " POLTER.ID," & _
            " POLTER.NUMMER," & _
            " dbo.GetCoordinate_Y(GEO_POS_POLTER.GEO) as COORD_Y," & _
            " dbo.GetCoordinate_X(GEO_POS_POLTER.GEO) as COORD_X," & _
            " dbo.GetCoordinate_X_DMS(GEO_POS_POLTER.GEO) COORD_X_DMS ," & _
            " dbo.GetCoordinate_Y_DMS(GEO_POS_POLTER.GEO) COORD_Y_DMS ," & _
            "  POLTER.BM_KARTE ," & _
            "  POLTER.LAGERPLATZ," & _
            " POL_HAB.STK," & _
            "POL_HAB.KUBATUR" & _
            " FROM " & _
            " POLTER " & _
            " LEFT JOIN GEO_POSITION GEO_POS_POLTER On GEO_POS_POLTER.ID = POLTER.ID_GEO_POSITION   " & _
            " INNER JOIN ( " & _
                " SELECT POLTER.ID, SUM(HAB.STK) AS STK,SUM(HAB.KUBATUR) AS KUBATUR" & _
                " FROM BM_HAB INNER JOIN HAB ON HAB.ID = BM_HAB.ID_HAB" & _
                    " INNER JOIN POLTER ON POLTER.ID = HAB.ID_POLTER" & _
                " WHERE BM_HAB.ID_BM_KOPF = " & ID_BM_KOPF & _
                " GROUP BY POLTER.ID,POLTER.NUMMER " & _
                " ) POL_HAB on POL_HAB.ID = POLTER.ID "

        ' Tag is False while the data source is replaced and True again afterwards, so code that
        ' checks Tag can tell when a reload is under way.
        gvPolter.Tag = False
        gcPolter.DataSource = C_Data.Table(mySql)
        gvPolter.Tag = True

        With gvPolter
            ' Columns not matched below keep their default caption and stay visible.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "NUMMER"
                        .Columns(i).Caption = colString.Item("567")
                    Case "LAGERPLATZ"
                        .Columns(i).Caption = colString.Item("1375")
                    Case "COORD_Y"
                        .Columns(i).Caption = colString.Item("1874")
                    Case "COORD_X"
                        .Columns(i).Caption = colString.Item("1875")
                    Case "COORD_Y_DMS"
                        .Columns(i).Caption = colString.Item("1845")
                    Case "COORD_X_DMS"
                        .Columns(i).Caption = colString.Item("1846")
                    Case "STK"
                        .Columns(i).Caption = colString.Item("573")
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("0")
                    Case "KUBATUR"
                        .Columns(i).Caption = colString.Item("576")
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "BM_KARTE", "KARTE"
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    Case "ID"
                        .Columns(i).Visible = False

                End Select
            Next
        End With

        ' With focus on an invalid handle, FocusedRowChanged takes its negative-handle branch, so
        ' the header map shows first.
        gvPolter.FocusInvalidRow()
    End Sub

    Private Sub gvPolter_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvPolter.PopupMenuShowing
        JalviVia.C_GridDX.AllMenuInVisible(e)
    End Sub


    Private Sub gvPolter_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvPolter.FocusedRowChanged
        Dim myDt As DataTable

        If gvPolter.FocusedRowHandle < 0 Then
            'Hole Kartenblatt der Bestandskarte
            Dim mySql As String = "SELECT TOP 1 BM_KOPF_KARTE.KARTE FROM BM_KOPF_KARTE WHERE ID_BM_KOPF=0" & ID_BM_KOPF
            myDt = C_Data.Table(mySql)
            If myDt.Rows.Count > 0 Then
                ' If the header has no map row, the image shown before stays in place.
                ShowMapImage(myDt.Rows(0)("KARTE"))
            End If
            myDt = Nothing
        Else
            'Hole Karte des Polters
            ShowMapImage(Me.gvPolter.GetDataRow(Me.gvPolter.FocusedRowHandle)("BM_KARTE"))
        End If

    End Sub
    Private Sub ShowMapImage(ByVal binaryImg As Object)

        Me.peMapImages.EditValue = binaryImg

    End Sub
End Class
