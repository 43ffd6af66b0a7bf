' Opens address or HAB forms for the focused grid row, and moves rows between the grids gvIZ and
' gvIZ2 by drag and drop or double-click. For the two ribbon buttons, a base FROM and WHERE come
' from the focused tree node's Tag, split at Separator. Each visible column of the focused row
' then adds its join and an equality condition, and a grouped query on key field 1 finds the
' distinct keys. One key opens the form at once, up to 50 (or none) go to a GridHelp pick list,
' and more show message FE-GL-53. For dragging, MouseDown stores a hit in the shared downHitInfo
' field, and MouseMove turns it into a drag tagged "DOWN" or "UP". DragOver accepts only the
' opposite grid, and drops or double-clicks end in RowsAdd or RowsDelete.
Imports ObneZo.c_hab
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Rights
Imports CalbeTra
Imports CalbeTra.C_GL_NodeId
Imports CalneRio.C_Frm
Imports CalneRio.c_mdiRun
Imports WfpNGgen.C_Gen
Imports WfpNGgen.C_Gen_Customizing.C_NodeId
Imports WfpNGgen.C_Gen_UDF
Imports CalneRio.F_Gen
Imports DorlaVex.C_Data
Imports LanviVo.C_Position

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Rebuilds the pmModelle popup from the links of bsiModel_Spalten on every click and shows it
    ''' at the mouse. ClearLinks comes first so that repeated clicks do not pile up duplicate links.
    ''' </summary>
    Private Sub rpgViewn_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgView.CaptionButtonClick

        Me.pmModelle.ClearLinks()

        For lngT = 0 To Me.bsiModel_Spalten.ItemLinks.Count - 1
            ' Links the same bar item, not a copy, so it appears in both menus.
            Me.pmModelle.ItemLinks.Add(Me.bsiModel_Spalten.ItemLinks.Item(lngT).Item)
        Next

        Me.pmModelle.ShowPopup(MousePosition)

    End Sub

    Private Sub bbiAdr_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdr.ItemClick

        ' Negative handles are group rows or no focus; only a real data row can supply the values
        ' for the filter.
        If Me.gvIZ.FocusedRowHandle < 0 Then
            Call Meldung("FE-GL-01", ucMssgBoxTyp.Mssg_Ok_Info, "", "")
            Exit Sub
        End If

        ' Nothing happens unless the Tag has the form from-part, Separator, where-part.
        If Me.tlIZ.FocusedNode.Tag <> "" Then
            If InStr(Me.tlIZ.FocusedNode.Tag, Separator) Then

                ' For example, if Separator were "|" and the Tag "ADR INNER JOIN X ON ...|X.A=1",
                ' strFrom becomes "ADR INNER JOIN X ON ..." and strWhere becomes "(X.A=1)".
                Dim strFrom As String = Mid(Me.tlIZ.FocusedNode.Tag, 1, InStr(Me.tlIZ.FocusedNode.Tag, Separator) - 1)
                Dim strWhere As String = "(" & Mid(Me.tlIZ.FocusedNode.Tag, InStr(Me.tlIZ.FocusedNode.Tag, Separator) + Len(Separator)) & ")"

                Dim strFldFrom() As String = Split(Me.gvIZ.Tag, ";")
                ReDim strFldFrom(Me.gvIZ.VisibleColumns.Count - 1)

                ' The field id is the column Tag after its first "_", so "C_17" gives "17". When
                ' the Tag has no "_", InStr returns 0 and the whole Tag is used.
                For lngT = 0 To Me.gvIZ.VisibleColumns.Count - 1
                    strFldFrom(lngT) = Mid(Me.gvIZ.VisibleColumns.Item(lngT).Tag, InStr(Me.gvIZ.VisibleColumns.Item(lngT).Tag, "_") + 1)
                Next

                Dim drwGv As DataRow = Me.gvIZ.GetDataRow(Me.gvIZ.FocusedRowHandle)

                ' Columns for which GetColumn returns an empty name add nothing. The others extend
                ' strFrom through GetFrom and AND a condition built by IsStr with the row's value.
                ' That value is read by the column's AbsoluteIndex, not its visible position.
                For lngT = 0 To strFldFrom.Length - 1
                    Dim strColumn As String = GetColumn(TypGen(Me.TypIZ), strFldFrom(lngT), True, True, "")
                    If strColumn <> "" Then
                        strFrom = GetFrom(TypGen(Me.TypIZ), strFldFrom(lngT), strFrom)
                        strWhere = strWhere & " AND " & IsStr(strColumn, GetFormat(TypGen(Me.TypIZ), strFldFrom(lngT)), drwGv.Item(Me.gvIZ.VisibleColumns.Item(lngT).AbsoluteIndex))
                    End If
                Next

                Dim lngFoundFieldValue As Integer

                ' Find ADR
                Dim strSelect As String = "SELECT " & GetColumn(TypGen(Me.TypIZ), 1, False, False, "") & " FROM " & strFrom & " WHERE " & strWhere & " GROUP BY " & GetColumn(TypGen(Me.TypIZ), 1, False, False, "")
                ' GROUP BY on the key column returns one row per distinct key that matches the
                ' row's values.
                Dim dtaResult As DataTable = Table(strSelect)
                ' Exactly one key is taken directly. Zero rows, or 2 to 50, fall through to the
                ' pick list.
                If dtaResult.Rows.Count = 1 Then
                    lngFoundFieldValue = dtaResult.Rows(0).Item(0)
                Else

                    If dtaResult.Rows.Count > 50 Then
                        Call Meldung("FE-GL-53", ucMssgBoxTyp.Mssg_Ok_Info, "", "")
                        Exit Sub
                    End If

                    ' The filter is reused as a subquery on ADR. Numeric NUMMER values sort as
                    ' integers, and any non-numeric one sorts as 0, ahead of them.
                    strSelect = "SELECT ID,NUMMER,KURZBEZEICHNUNG FROM ADR WHERE ID IN (SELECT " & GetColumn(TypGen(Me.TypIZ), 1, False, False, "") & " FROM " & strFrom & " WHERE " & strWhere & ") ORDER BY " & _
                        "(CASE WHEN ISNUMERIC(NUMMER)=1 THEN CAST(NUMMER as integer) ELSE 0 END)"

                    ' lngFoundFieldValue is still 0 here. The form opens below only if it is
                    ' nonzero after GridHelp returns.
                    GridHelp(Me, Me.bbiAdr.Caption, lngFoundFieldValue, strSelect)

                End If
                dtaResult = Nothing

                If lngFoundFieldValue <> 0 Then

                    Dim strRightParent As String = ""
                    Dim blnReadOnly As Boolean = True

                    ' A writable ADR right wins. A visible but read-only ADR right still sets
                    ' "ADR", but the categories are checked for a writable one.
                    If Not IsNodeReadOnly("ADR") Then
                        strRightParent = "ADR"
                        blnReadOnly = False
                    ElseIf IsNodeVisible("ADR") Then
                        strRightParent = "ADR"
                    End If

                    ' get Type for ADR Category
                    If strRightParent = "" Or blnReadOnly Then
                        ' KAT rights check - get all KAT TYPs
                        strSelect = "Select T_KAT_ADRESS.TYP FROM ADR_KAT" &
                            " INNER JOIN T_KAT_ADRESS ON ADR_KAT.ID_T_KAT_ADRESS=T_KAT_ADRESS.ID" &
                            " AND ADR_KAT.ID_ADR = " & lngFoundFieldValue

                        ' The first category type with a writable right replaces strRightParent
                        ' and ends the loop. A merely visible type is taken only while
                        ' strRightParent is still empty, so it never replaces "ADR".
                        Dim dtaKat As DataTable = Table(strSelect)
                        For lngTK = 0 To dtaKat.Rows.Count - 1
                            If Not IsNodeReadOnly(dtaKat.Rows(lngTK).Item("TYP")) Then
                                strRightParent = dtaKat.Rows(lngTK).Item("TYP")
                                Exit For
                            ElseIf strRightParent = "" AndAlso IsNodeVisible(dtaKat.Rows(lngTK).Item("TYP")) Then
                                strRightParent = dtaKat.Rows(lngTK).Item("TYP")
                            End If
                        Next
                        dtaKat = Nothing
                    End If

                    ' strRightParent may stay empty when neither ADR nor any category of the
                    ' address is visible.
                    RunF_Adr(Me, lngFoundFieldValue, strRightParent)

                End If

            End If
        End If
    End Sub

    Private Sub bbiHab_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHab.ItemClick

        Dim strFrom As String = ""
        Dim strWhere As String = ""

        ' The source depends on which control has focus, checked against the names of both the
        ' views and the grid controls.
        Select Case Me.ActiveControl.Name

            Case Me.gvIZ.Name, Me.gcIZ.Name
                ' Same filter build as bbiAdr, but a missing row or a Tag without Separator exits
                ' without a message.
                If Me.gvIZ.FocusedRowHandle >= 0 AndAlso Me.tlIZ.FocusedNode.Tag <> "" AndAlso InStr(Me.tlIZ.FocusedNode.Tag, Separator) Then

                    strFrom = Mid(Me.tlIZ.FocusedNode.Tag, 1, InStr(Me.tlIZ.FocusedNode.Tag, Separator) - 1)
                    strWhere = "(" & Mid(Me.tlIZ.FocusedNode.Tag, InStr(Me.tlIZ.FocusedNode.Tag, Separator) + Len(Separator)) & ")"

                    Dim strFldFrom() As String = Split(Me.gvIZ.Tag, ";")
                    ReDim strFldFrom(Me.gvIZ.VisibleColumns.Count - 1)

                    For lngT = 0 To Me.gvIZ.VisibleColumns.Count - 1
                        strFldFrom(lngT) = Mid(Me.gvIZ.VisibleColumns.Item(lngT).Tag, InStr(Me.gvIZ.VisibleColumns.Item(lngT).Tag, "_") + 1)
                    Next

                    Dim drwGv As DataRow = Me.gvIZ.GetDataRow(Me.gvIZ.FocusedRowHandle)

                    For lngT = 0 To strFldFrom.Length - 1
                        Dim strColumn As String = GetColumn(TypGen(Me.TypIZ), strFldFrom(lngT), True, True, "")
                        If strColumn <> "" Then
                            strFrom = GetFrom(TypGen(Me.TypIZ), strFldFrom(lngT), strFrom)
                            strWhere = strWhere & " AND " & IsStr(strColumn, GetFormat(TypGen(Me.TypIZ), strFldFrom(lngT)), drwGv.Item(Me.gvIZ.VisibleColumns.Item(lngT).AbsoluteIndex))
                        End If
                    Next

                    ' The filters for grouped columns come from the data row of the focused row.
                    ' When that handle yields no DataRow, those filters are left out.
                    If Me.gvIZ.GroupCount > 0 Then

                        Dim lngParentHandle As Integer = Me.gvIZ.FocusedRowHandle
                        Dim drwParentRow As DataRow = Me.gvIZ.GetDataRow(lngParentHandle)

                        If drwParentRow IsNot Nothing Then

                            For lngT = 0 To Me.gvIZ.GroupedColumns.Count - 1
                                ' CInt needs the Tag suffix to be numeric here, unlike the
                                ' visible-column loop, which passes the string on.
                                Dim strFieldId As String = Mid(Me.gvIZ.GroupedColumns(lngT).Tag, InStr(Me.gvIZ.GroupedColumns(lngT).Tag, "_") + 1)
                                Dim strColumn As String = GetColumn(TypGen(Me.TypIZ), CInt(strFieldId), True, True, "")
                                If strColumn <> "" Then
                                    strFrom = GetFrom(TypGen(Me.TypIZ), strFieldId, strFrom)
                                    strWhere = strWhere & " AND " & IsStr(strColumn, GetFormat(TypGen(Me.TypIZ), strFieldId), drwParentRow.Item(Me.gvIZ.GroupedColumns(lngT).AbsoluteIndex))
                                End If
                            Next
                        End If
                    End If
                Else
                    Exit Sub
                End If

            ' For gvIZ2 the base filter limits HAB to records linked through RECH_HOLZ_HAB to the
            ' current UpdFieldValue. strFrom starts from the SelFieldID field alone, not from the
            ' tree node.
            Case Me.gvIZ2.Name, Me.gcIZ2.Name
                If Me.gvIZ2.FocusedRowHandle >= 0 Then

                    strFrom = GetFrom(TypGen(Me.TypIZ), Me.SelFieldID, "")
                    strWhere = "HAB.ID IN (SELECT ID_HAB FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = " & Me.UpdFieldValue & ")"

                    Dim strFldFrom() As String = Split(Me.gvIZ2.Tag, ";")
                    ReDim strFldFrom(Me.gvIZ2.VisibleColumns.Count - 1)

                    For lngT = 0 To Me.gvIZ2.VisibleColumns.Count - 1
                        strFldFrom(lngT) = Mid(Me.gvIZ2.VisibleColumns.Item(lngT).Tag, InStr(Me.gvIZ2.VisibleColumns.Item(lngT).Tag, "_") + 1)
                    Next

                    Dim drwGv As DataRow = Me.gvIZ2.GetDataRow(Me.gvIZ2.FocusedRowHandle)

                    ' Run Hab form if SEL in IZ_Rad
                    If IsDBNull(drwGv.Item("IZ_SEL_ID")) Then
                        For lngT = 0 To strFldFrom.Length - 1
                            Dim strColumn As String = GetColumn(TypGen(Me.TypIZ), strFldFrom(lngT), True, True, "")
                            If strColumn <> "" Then
                                strFrom = GetFrom(TypGen(Me.TypIZ), strFldFrom(lngT), strFrom)
                                strWhere = strWhere & " AND " & IsStr(strColumn, GetFormat(TypGen(Me.TypIZ), strFldFrom(lngT)), drwGv.Item(Me.gvIZ2.VisibleColumns.Item(lngT).AbsoluteIndex))
                            End If
                        Next
                    Else
                        ' With IZ_SEL_ID set, strWhere is replaced outright by that id, dropping
                        ' the RECH_HOLZ_HAB condition and any column conditions, while strFrom is
                        ' kept.
                        strWhere = "HAB.ID = " & drwGv.Item("IZ_SEL_ID")
                    End If

                Else
                    Exit Sub
                End If
            Case Else
                ' Any other focused control gets FE-GL-50 and no query.
                Call Meldung("FE-GL-50", ucMssgBoxTyp.Mssg_Ok_Info, "", "")
                Exit Sub
        End Select

        Dim lngFoundFieldValue As Integer = 0
        ' Same key lookup as in bbiAdr. The vbCrLf breaks only split the SQL text over lines.
        Dim strSelect As String = "SELECT " & GetColumn(TypGen(Me.TypIZ), 1, False, False, "") & "" & vbCrLf &
            " FROM " & strFrom & "" & vbCrLf &
            " WHERE " & strWhere & "" & vbCrLf &
            " GROUP BY " & GetColumn(TypGen(Me.TypIZ), 1, False, False, "")
        Dim dtaResult As DataTable = Table(strSelect)
        If dtaResult.Rows.Count = 1 Then
            lngFoundFieldValue = dtaResult.Rows(0).Item(0)
        Else

            If dtaResult.Rows.Count > 50 Then
                Call Meldung("FE-GL-53", ucMssgBoxTyp.Mssg_Ok_Info, "", "")
                Exit Sub
            End If

            ' The pick list columns are captioned with ColString texts, and the internal remark is
            ' cut to 50 characters. LEFT JOIN keeps heads without a T_FWJ row, and rows are sorted
            ' by the T_FWJ short code, then by date.
            strSelect = String.Format("SELECT HAB_KOPF.ID,HAB_KOPF.NAME AS [{0}],HAB_KOPF.DATUM_DU AS [{1}] ,T_FWJ.KURZ AS [{2}] ,LEFT(HAB_KOPF.BEMERKUNG_INTERN,50) AS [{3}] FROM HAB_KOPF",
                                      Me.ColString("432"), Me.ColString("434"), Me.ColString("331"), Me.ColString("435")) &
                " LEFT JOIN T_FWJ ON T_FWJ.ID = HAB_KOPF.ID_T_FWJ " & vbCrLf &
                " WHERE HAB_KOPF.ID IN (SELECT " & GetColumn(TypGen(Me.TypIZ), 1, False, False, "") & "" &
                " FROM " & strFrom & "" &
                " WHERE " & strWhere & "" &
                ") ORDER BY T_FWJ.KURZ,HAB_KOPF.DATUM_DU "
            GridHelp(Me, Me.bbiHab.Caption, lngFoundFieldValue, strSelect)
        End If
        dtaResult = Nothing

        If lngFoundFieldValue <> 0 Then
            OpenHabForm(Me, lngFoundFieldValue)
        End If

    End Sub

#Region " DragDrop "

    ''' <summary>
    ''' Shared by both views. The stored hit is what lets MouseMove start a drag, and nothing is
    ''' recorded unless SelFieldID tests true.
    ''' </summary>
    Private Sub gvIZ_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gvIZ.MouseDown, gvIZ2.MouseDown

        If Me.SelFieldID Then

            ' This local shadows the form field of the same name, and Me.downHitInfo below is the
            ' field.
            Dim downHitInfo As GridHitInfo = CType(sender, GridView).CalcHitInfo(New Point(e.X, e.Y))

            ' Any held modifier key clears the stored hit, so a click with Ctrl or Shift never
            ' starts a drag.
            If Control.ModifierKeys <> Keys.None Then
                Me.downHitInfo = Nothing
                Return
            End If
            ' If the mouse is pressed on the first mouse button and within row's bounds, remember this information.
            If (e.Button = MouseButtons.Left) AndAlso downHitInfo.InRow AndAlso downHitInfo.HitTest <> GridHitTest.RowIndicator Then
                Me.downHitInfo = downHitInfo
            Else
                Me.downHitInfo = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' A drag starts once the pointer leaves a DragSize rectangle centred on the press point. With
    ''' a 4x4 size and a press at (100,50), the rectangle spans x 98 to 101, so moving to (103,50)
    ''' starts the drag.
    ''' </summary>
    Private Sub gvIZ_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gvIZ.MouseMove, gvIZ2.MouseMove

        ' Without a stored hit from MouseDown, moving does nothing, so the SelFieldID check there
        ' also governs dragging.
        If e.Button = MouseButtons.Left And Me.downHitInfo IsNot Nothing Then

            Dim dragSize As Size = SystemInformation.DragSize

            ' Define the rectangle within which the mouse can be moved without initiating a drag operation.
            Dim dragRect As New Rectangle(New Point(CInt(Me.downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(Me.downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            ' If the mouse leaves the rectangle while the first mouse button is pressed,
            ' initiate a drag&drop operation.
            If Not dragRect.Contains(New Point(e.X, e.Y)) Then

                ' Initiate a drag-and-drop operation.
                Select Case CType(sender, GridView).Name
                    Case Me.gvIZ.Name
                        ' The string payload names the source: "DOWN" from gvIZ, "UP" from gvIZ2.
                        ' DragOver matches on these exact values.
                        CType(sender, GridView).GridControl.DoDragDrop("DOWN", DragDropEffects.All)

                    Case Me.gvIZ2.Name
                        CType(sender, GridView).GridControl.DoDragDrop("UP", DragDropEffects.All)
                End Select

                ' Cleared after DoDragDrop returns, so further moves with the button still held do
                ' not start a second drag.
                Me.downHitInfo = Nothing

            End If

        End If

    End Sub

    Private Sub gcIZ2_DoubleClick(sender As Object, e As EventArgs) Handles gcIZ2.DoubleClick

        ' gcIZ2 doubleclick
        If Me.gvIZ2.CalcHitInfo(Me.gcIZ2.PointToClient(Cursor.Position)).HitTest = GridHitTest.Row Then
            ' Double-clicking a gvIZ2 row has the same effect as dragging it back onto gcIZ.
            RowsDelete(False)
        End If

    End Sub

    ''' <summary>
    ''' Fires only when DragOver allowed Move, meaning the payload was "DOWN" from gvIZ.
    ''' </summary>
    Private Sub gcIZ2_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles gcIZ2.DragDrop
        ' gcIZ2 DragDrop: gvIZ to gvIZ2 (CUT)
        ' gcIZ DragDrop:  gvIZ2 to gvIZ (DELETE)

        RowsAdd(False)

    End Sub

    Private Sub gcIZ_DoubleClick(sender As Object, e As EventArgs) Handles gcIZ.DoubleClick

        ' gcIZ doubleclick
        If Me.gvIZ.CalcHitInfo(Me.gcIZ.PointToClient(Cursor.Position)).HitTest = GridHitTest.Row Then
            ' Double-clicking a gvIZ row has the same effect as dragging it onto gcIZ2.
            RowsAdd(False)
        End If

    End Sub
    Private Sub gcIZ_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles gcIZ.DragDrop

        ' Reached only with the "UP" payload from gvIZ2, since DragOver refuses any other drop on
        ' gcIZ.
        RowsDelete(False)

    End Sub

    ''' <summary>
    ''' Handles both grids. Dropping a grid's rows onto itself, or any non-string data, gets no
    ''' effect, so its DragDrop handler never runs. When SelFieldID does not test true, e.Effect is
    ''' left unchanged.
    ''' </summary>
    Private Sub gcIZ2_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles gcIZ.DragOver, gcIZ2.DragOver
        If Me.SelFieldID Then
            If e.Data.GetDataPresent(GetType(String)) = False Then
                e.Effect = DragDropEffects.None
            Else
                If CType(sender, DevExpress.XtraGrid.GridControl).Name = Me.gcIZ.Name And e.Data.GetData(GetType(String)) = "UP" Then
                    e.Effect = DragDropEffects.Move
                ElseIf CType(sender, DevExpress.XtraGrid.GridControl).Name = Me.gcIZ2.Name And e.Data.GetData(GetType(String)) = "DOWN" Then
                    e.Effect = DragDropEffects.Move
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If
        End If
    End Sub

#End Region

End Class
