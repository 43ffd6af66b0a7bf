' Event handlers for the import form's two grids: gvImpFile shows the rows of the file being
' imported, and gvHAB lists the lists the user may access. The user assigns a target list by
' dragging from gvHAB onto a gvImpFile row. The drop writes the list's name into ZIEL and its id
' into ID_HAB_KOPF. MouseDown and MouseMove share the form field downHitInfo to decide when a drag
' starts. FilllvListen loads gvHAB with an IS_IMP flag that both CustomDrawCell handlers read to
' colour cells.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports LanviVo.C_SharedData
Imports CalbeTra.C_GlobalData
Imports CalbeTra.C_Fari
Imports DorlaVex.C_Data
Imports LanviVo.C_Logging
Imports ObneZoGen.C_CommFunc
Imports WfpNGgen.C_CreateExcel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data
Imports DevExpress.XtraEditors

Partial Public Class F_Import_WFP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Typing into ZIEL clears ID_HAB_KOPF, so a name entered by hand is not left linked to a list
    ''' chosen earlier by drag and drop.
    ''' </summary>
    Private Sub gcMain1_EditorKeyPress(sender As Object, e As KeyPressEventArgs) Handles gcImpFile.EditorKeyPress
        Dim strCol = gvImpFile.FocusedColumn.FieldName
        Select Case (strCol)
            Case "ZIEL"
                gvImpFile.SetRowCellValue(gvImpFile.FocusedRowHandle, "ID_HAB_KOPF", DBNull.Value)
        End Select

    End Sub
    ''' <summary>
    ''' The colour is the same for every file row: if any gvHAB row has IS_IMP = "1", it is light
    ''' green; otherwise it is the skin's disabled colour. All gvHAB rows are scanned again for each
    ''' cell drawn.
    ''' </summary>
    Private Sub gvMain1_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvImpFile.CustomDrawCell
        If e.RowHandle >= 0 Then
            Dim c As Color = currentSkin.Colors.GetColor(CommonColors.DisabledControl)    'default
            For n = 0 To gvHAB.RowCount - 1
                Dim rowhandle = gvHAB.GetRowHandle(n)
                If gvHAB.GetRowCellValue(rowhandle, "IS_IMP").ToString = "1" Then
                    c = Color.LightGreen
                End If
            Next
            Dim info As GridCellInfo = e.Cell
            Select Case e.Column.FieldName
                ' ZIEL and CHK keep their normal appearance; only the other columns are
                ' recoloured.
                Case "ZIEL", "CHK"
                Case Else
                    info.Appearance.BackColor = c
            End Select
            info = Nothing
        End If

    End Sub
    Private Sub gcHAB_Click(sender As Object, e As EventArgs) Handles gcHAB.Click

    End Sub

    Private Sub gvHAB_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvHAB.CustomDrawCell
        ' Lists this file was already imported into (IS_IMP = 1) are shown light green.
        If e.RowHandle >= 0 AndAlso sender.GetRowCellValue(e.RowHandle, "IS_IMP").ToString() = "1" Then
            DirectCast(e.Cell, GridCellInfo).Appearance.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub gvImpFile_HiddenEditor(sender As Object, e As EventArgs) Handles gvImpFile.HiddenEditor
        ' Focus moves to the lists grid each time the file grid's editor closes.
        gvHAB.Focus()
    End Sub

    Private Sub bbiZuordnung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZuordnungHabDaten.ItemClick
        Dim ModelID As Integer
        ' bsiModelle.Name holds the selected model id as text: a Name of "12" gives 12, and a
        ' non-numeric Name gives 0. After the dialog closes, InitModelle reloads using the same
        ' id.
        ModelID = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        Dim f As New F_Imp_Zuord_WFP
        f.Run(ModelID)
        InitModelle(ModelID)
    End Sub
    Private Sub bbiKopfdatenzuordnung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZuordnungKopfDaten.ItemClick
        Dim ModelID As Integer
        ' Same pattern as the list mapping, for the header model; the dialog also receives
        ' alColName.
        ModelID = IIf(IsNumeric(bsiKopfModelle.Name), bsiKopfModelle.Name, 0)
        Dim f As New F_Imp_Kopf_WFP
        f.Run(ModelID, alColName)
        InitKopfModelle(ModelID)
    End Sub
    Private Sub FilllvListen()

        Dim V As String = ""
        Dim W As String = ""
        ' MainFromWhere supplies the FROM text in V and the WHERE text in W. The subquery built
        ' from them restricts the HAB_KOPF ids shown.
        WfpNGgen.C_Selection.MainFromWhere("HAB", V, W, ID_ACL)

        ' IS_IMP is 1 when a HAB row came from a file with the current file's name, path removed.
        ' Single quotes are doubled, so a name like O'Neil.csv stays valid SQL. The CASE is
        ' repeated in GROUP BY, so a list holding rows from this file and from other files appears
        ' twice: once with IS_IMP 1 and once with 0, each with its own STK and KUBATUR sums.
        Dim SQL_Main As String = "SELECT HAB_KOPF.ID As ID_HAB_KOPF,HAB_KOPF.NAME, HAB_KOPF.DATUM_HAB, " _
                               & "T_HABART.LANG, " _
                               & "SUM(HAB.STK) AS STK, " _
                               & "SUM(HAB.KUBATUR) AS KUBATUR, " _
                               & "ADR.KURZBEZEICHNUNG," _
                               & "(CASE WHEN IMPORT_FILES.FILE_NAME='" & Replace(System.IO.Path.GetFileName(FileName), "'", "''") & "' THEN 1 ELSE 0 END) AS IS_IMP " _
                               & "FROM HAB_KOPF " _
                               & "Left Join HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID " _
                               & "Left Join T_HABART ON T_HABART.ID = HAB.ID_T_HABART " _
                               & "LEFT JOIN IMPORT_FILES ON IMPORT_FILES.ID = HAB.ID_IMPORT_FILES " _
                               & "Left Join (SELECT RECH_HOLZ_HAB.ID_HAB, RECH_KOPF.ID_ADR_KU " _
                               & "    From RECH_HOLZ_HAB " _
                               & "    Left Join RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF " _
                               & "    Left Join T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS And T_KAT_ADRESS.TYP = 'KUNDE') R ON R.ID_HAB = HAB.ID " _
                               & "Left Join ADR ON ADR.ID = R.ID_ADR_KU " _
                               & "WHERE HAB_KOPF.ID IN (SELECT HAB_KOPF.ID FROM " _
                               & V & " " _
                               & "WHERE " & W _
                               & ") GROUP BY HAB_KOPF.ID, HAB_KOPF.NAME, HAB_KOPF.DATUM_HAB, T_HABART.LANG, " _
                               & "ADR.KURZBEZEICHNUNG," _
                               & "(CASE WHEN IMPORT_FILES.FILE_NAME='" & Replace(System.IO.Path.GetFileName(FileName), "'", "''") & "' THEN 1 ELSE 0 END)"

        gcHAB.DataSource = DorlaVex.C_Data.Table(SQL_Main)
        With gvHAB
            For n As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(n).FieldName
                    Case "NAME"
                        .Columns(n).Caption = "Liste"
                    Case "DATUM_HAB"
                        .Columns(n).Caption = "Listendatum"
                    Case "LANG"
                        .Columns(n).Caption = "La."
                    Case "STK"
                        .Columns(n).Caption = "Stück"
                    Case "KUBATUR"
                        .Columns(n).Caption = "Kubatur"
                    Case "KURZBEZEICHNUNG"
                        .Columns(n).Caption = "Kunde"
                    ' Hidden columns such as ID_HAB_KOPF and IS_IMP remain in the data source,
                    ' where the drawing and drop code read them.
                    Case Else
                        .Columns(n).Visible = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Both grids accept only string drag data, and either grid shows Copy.
    ''' </summary>
    Private Sub gcHAB_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gcHAB.DragOver, gcImpFile.DragOver

        ' Check whether the dragged data include a string.
        If Not e.Data.GetDataPresent(GetType(String)) Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        If DirectCast(sender, DevExpress.XtraGrid.GridControl).Name = gcImpFile.Name Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.Copy
        End If

    End Sub
    ''' <summary>
    ''' A drag can start only from a plain left press inside a row but not on the row's general
    ''' area, for example on a cell. Any modifier key or other button clears downHitInfo.
    ''' </summary>
    Private Sub gvIZ_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gvHAB.MouseDown, gvImpFile.MouseDown
        Dim dragInfo As GridHitInfo = DirectCast(sender, GridView).CalcHitInfo(New Point(e.X, e.Y))
        If ModifierKeys <> Keys.None Then
            downHitInfo = Nothing
            Return
        End If

        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If dragInfo.InRow AndAlso dragInfo.HitTest <> GridHitTest.Row Then
                downHitInfo = dragInfo
                Return
            End If
        End If
        downHitInfo = Nothing
    End Sub
    Private Sub gvIZ_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gvHAB.MouseMove, gvImpFile.MouseMove

        If e.Button = MouseButtons.Left And downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' The rectangle is centred on the press point and has the system drag size. With a 4x4
            ' size and a press at (100,50), it spans (98,48) to (102,52). Leaving it starts the
            ' drag.
            Dim dragRect As Rectangle = New Rectangle(New Point(downHitInfo.HitPoint.X - dragSize.Width / 2, downHitInfo.HitPoint.Y - dragSize.Height / 2), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                ' Only gvHAB starts a drag. The "DOWN" payload just passes the string check in
                ' DragOver; from gvImpFile the press is simply discarded.
                If DirectCast(sender, GridView).Name = gvHAB.Name Then
                    DirectCast(sender, GridView).GridControl.DoDragDrop("DOWN", DragDropEffects.Move Or DragDropEffects.Copy Or DragDropEffects.Scroll)
                End If
                downHitInfo = Nothing
            End If
        End If

    End Sub
    Private Sub gcMain1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gcImpFile.DragDrop

        ' The list comes from gvHAB's focused row, not from the drag data. Screen coordinates are
        ' converted to gcImpFile client coordinates before the hit test. A drop outside any row
        ' changes nothing. ZIEL gets the list name cut to its first 50 characters. Setting cells
        ' in code does not raise EditorKeyPress, so ID_HAB_KOPF is kept.
        If gvHAB.FocusedRowHandle >= 0 Then
            Dim dt As DataTable = DorlaVex.C_Data.Table("Select NAME From HAB_KOPF WHERE ID = " & gvHAB.GetRowCellValue(gvHAB.FocusedRowHandle, "ID_HAB_KOPF"))
            Dim targetInfo As GridHitInfo = DirectCast(sender, DevExpress.XtraGrid.GridControl).MainView.CalcHitInfo(gcImpFile.PointToClient(New Point(e.X, e.Y)))
            If targetInfo.RowHandle >= 0 Then
                gvImpFile.SetRowCellValue(targetInfo.RowHandle, "ZIEL", Mid(dt.Rows(0).Item("NAME").ToString, 1, 50))
                gvImpFile.SetRowCellValue(targetInfo.RowHandle, "ID_HAB_KOPF", gvHAB.GetRowCellValue(gvHAB.FocusedRowHandle, "ID_HAB_KOPF"))

            End If
            dt = Nothing
        End If

    End Sub

End Class
