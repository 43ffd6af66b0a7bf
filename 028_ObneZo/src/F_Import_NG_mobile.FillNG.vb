' Loads the lists held in dsMobileNgXML into the editable grid gcImpFile, one row per list, with
' the STUECK and FM values of its matching Holz rows summed in. It also fills gcHAB from a stored
' procedure filtered by the current ACL and user. A drag from gvHAB onto a gvImpFile row looks up
' NAME and LOSNR for gvHAB's focused row and writes them, plus both IDs, into the target row.
' Typing in ZIEL or LOS clears those IDs again. MouseDown stores a hit in the shared field
' downHitInfo, and MouseMove reads it to start the drag. When the form closes, the layouts of both
' grids are saved before MDIFormClose is called.
Imports System.ComponentModel
Imports WfpAI.C_ComponentsDX
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex.C_Data
Imports GalleZa
Imports LanreTo
Imports WfpNGgen.C_Selection
Imports JalviVia.C_GridDX
Imports JalviVia.C_PositionXML

Partial Public Class F_Import_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' ID_HAB_KOPF, ID_HAB_LOS_KOPF and SPECIALIMPORT stay empty here and are hidden further down;
    ''' the two ID columns get values only when a gvHAB row is dropped onto a row.
    ''' </summary>
    Private Sub FillNG()
        'LISTE
        Dim dtb As New DataTable
        ' CHK is Boolean, so the value 1 assigned below is stored as True, and every imported row
        ' starts checked.
        dtb.Columns.Add("CHK", GetType(Boolean))
        dtb.Columns.Add("LISTE", GetType(String))
        dtb.Columns.Add("ZIEL", GetType(String))
        dtb.Columns.Add("LOS", GetType(String))
        dtb.Columns.Add("ID_HAB_KOPF", GetType(Integer))
        dtb.Columns.Add("ID_HAB_LOS_KOPF", GetType(Integer))
        dtb.Columns.Add("GUID", GetType(String))
        dtb.Columns.Add("DATUM", GetType(DateTime))
        dtb.Columns.Add("DU_STAT", GetType(String))
        dtb.Columns.Add("STUECK", GetType(Integer))
        dtb.Columns.Add("KUBATUR", GetType(Double))
        dtb.Columns.Add("SPECIALIMPORT", GetType(Integer))

        ' If either table is absent, no rows are added and the grid binds to an empty table that
        ' has only the columns defined above.
        If dsMobileNgXML.Tables.Contains("Liste") And dsMobileNgXML.Tables.Contains("Kopfdaten") Then
            For i = 0 To dsMobileNgXML.Tables("Liste").Rows.Count - 1

                Dim dr As DataRow = dtb.NewRow
                ' ImpId is the key that selects which Holz rows are added into this list's totals.
                Dim ImpId As String = dsMobileNgXML.Tables("Kopfdaten").Rows(i)("Liste_Id")
                dr("CHK") = 1
                dr("LISTE") = dsMobileNgXML.Tables("Kopfdaten").Rows(i)("LISTE").ToString
                ' ZIEL starts as a copy of LISTE and LOS starts empty; the user replaces them by
                ' typing or by dropping a gvHAB row.
                dr("ZIEL") = dsMobileNgXML.Tables("Kopfdaten").Rows(i)("LISTE").ToString
                dr("LOS") = ""
                dr("DATUM") = Dat(dsMobileNgXML.Tables("Kopfdaten").Rows(i)("DATUM").ToString)
                dr("DU_STAT") = dsMobileNgXML.Tables("Kopfdaten").Rows(i)("DU_STAT").ToString
                dr("GUID") = dsMobileNgXML.Tables("Kopfdaten").Rows(i)("UUID").ToString

                If dsMobileNgXML.Tables.Contains("Holz") Then
                    For j = 0 To dsMobileNgXML.Tables("Holz").Rows.Count - 1
                        ' Holz rows are matched on the text of Liste_Id, so rows belonging to
                        ' other lists are skipped.
                        If dsMobileNgXML.Tables("Holz").Rows(j)("Liste_Id").ToString <> ImpId Then Continue For
                        If dsMobileNgXML.Tables("Holz").Columns.Contains("STUECK") Then
                            If dsMobileNgXML.Tables("Holz").Rows(j)("STUECK").ToString <> "" Then
                                ' The sum column starts as DBNull, so it is seeded with 0 at the
                                ' first non-empty value. A list with no non-empty STUECK keeps
                                ' DBNull and shows blank rather than 0. For example, values "3",
                                ' "" and "2" give 5.
                                If IsDBNull(dr("STUECK")) Then dr("STUECK") = 0
                                dr("STUECK") = dr("STUECK") + Num(dsMobileNgXML.Tables("Holz").Rows(j)("STUECK").ToString)
                            End If
                        End If

                        ' FM is summed into KUBATUR the same way; through Num, "1,5" and "2.25"
                        ' add up to 3.75 whichever decimal separator is active.
                        If dsMobileNgXML.Tables("Holz").Columns.Contains("FM") Then
                            If dsMobileNgXML.Tables("Holz").Rows(j)("FM").ToString <> "" Then
                                If IsDBNull(dr("KUBATUR")) Then dr("KUBATUR") = 0
                                dr("KUBATUR") = dr("KUBATUR") + Num(dsMobileNgXML.Tables("Holz").Rows(j)("FM").ToString)
                            End If
                        End If

                    Next
                End If

                dtb.Rows.Add(dr)
            Next
        End If

        gcImpFile.DataSource = dtb


        Dim sMainSelect As String = ""
        Dim sMainWhere As String = ""

        Call MainFromWhere("HAB", sMainSelect, sMainWhere, ID_ACL)

        Dim sqltext As String = "SELECT HAB_KOPF.ID As ID_HAB_KOPF,HAB_LOS_KOPF.ID As ID_HAB_LOS_KOPF,HAB_KOPF.NAME, HAB_LOS_KOPF.LOSNR, " & _
                                          "HAB_KOPF.DATUM_HAB, T_HABART.LANG, SUM(HAB.STK) AS STK, SUM(HAB.KUBATUR) AS KUBATUR, ADR.KURZBEZEICHNUNG,HAB_KOPF.GUID " & _
                  "FROM HAB_KOPF " & _
                    "Left Join HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID " & _
                       "Left Join T_HABART ON T_HABART.ID = HAB.ID_T_HABART " & _
                       "Left Join HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF " & _
                     "Left Join (SELECT RECH_HOLZ_HAB.ID_HAB, RECH_KOPF.ID_ADR_KU " & _
                        "    From RECH_HOLZ_HAB " & _
                        "    Left Join RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF " & _
                        "    Left Join T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS And T_KAT_ADRESS.TYP = 'KUNDE') R ON R.ID_HAB = HAB.ID " & _
                     "Left Join ADR ON ADR.ID = R.ID_ADR_KU " & _
                "WHERE HAB_KOPF.ID IN (SELECT HAB_KOPF.ID FROM " & sMainSelect & " WHERE " & sMainWhere & ") " & _
                "GROUP BY HAB_KOPF.ID, HAB_LOS_KOPF.ID, HAB_KOPF.NAME, HAB_LOS_KOPF.LOSNR, HAB_KOPF.DATUM_HAB, T_HABART.LANG, ADR.KURZBEZEICHNUNG,HAB_KOPF.GUID"

        ' gcHAB must supply ID_HAB_KOPF, ID_HAB_LOS_KOPF and GUID, because the drop handler and
        ' the cell colouring read them by name.
        gcHAB.DataSource = Table("cust_wfp_MOBILE_NG_IMPORT_SEL", {ParBindInt32("pID_ACL", ID_ACL), ParBindInt32("pID_USERS", ID_User)})

        ' ZIEL and LOS get text editors limited to 50 and 20 characters, the same lengths the drop
        ' handler cuts to. Every column without a case here, including the IDs, GUID and
        ' SPECIALIMPORT, is hidden.
        With gvImpFile
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "CHK"
                        .Columns(i).Caption = " "
                    Case "LISTE"
                        .Columns(i).Caption = ColString("432")
                    Case "ZIEL"
                        .Columns(i).Caption = ColString("1811")
                        .Columns(i).ColumnEdit = FormatColText(50)
                    Case "LOS"
                        .Columns(i).Caption = ColString("1812")
                        .Columns(i).ColumnEdit = FormatColText(20)
                    Case "DATUM"
                        .Columns(i).Caption = ColString("315")
                    Case "DU_STAT"
                        .Columns(i).Caption = ColString("3866")
                    Case "STUECK"
                        .Columns(i).Caption = ColString("573")
                    Case "KUBATUR"
                        .Columns(i).Caption = ColString("576")
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        With gvHAB
            For i = 0 To .Columns.Count - 1
                ' After GUID and every field starting with "ID" are hidden, gvHAB's first two
                ' remaining visible columns are the ones gvImpFile_CustomDrawCell compares with
                ' ZIEL and LOS.
                If .Columns(i).FieldName = "GUID" OrElse Mid(.Columns(i).FieldName, 1, 2) = "ID" Then .Columns(i).Visible = False
            Next
        End With

    End Sub


    ''' <summary>
    ''' Formatting 0 as "0.0" shows the current decimal separator as its second character, and the
    ''' other separator in pValue is replaced with it. For example, under "," the text "12.5"
    ''' becomes "12,5". Text that still fails the implicit conversion, such as an empty string,
    ''' yields 0.
    ''' </summary>
    Private Function Num(ByVal pValue As String) As Double
        Dim sDecimal As String = Mid(c_format.to_string(0, "0.0"), 2, 1)

        Select Case sDecimal
            Case "."
                pValue = pValue.Replace(",", ".")
            Case ","
                pValue = pValue.Replace(".", ",")
        End Select

        Try
            Num = pValue
        Catch ex As Exception
            Num = 0
        End Try
    End Function

    ''' <summary>
    ''' Reads pValue as day.month.year. Fewer than three parts or non-numeric parts throw and give
    ''' Nothing. DateSerial rolls out-of-range values forward rather than rejecting them, so day 32
    ''' of month 1 becomes day 1 of month 2.
    ''' </summary>
    Private Function Dat(ByVal pValue As String) As DateTime?
        Dim ArrValue() = Split(pValue, ".")

        Try
            Dat = DateSerial(ArrValue(2), ArrValue(1), ArrValue(0))
        Catch ex As Exception
            Dat = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Only ZIEL, LOS and CHK can be edited; opening an editor in any other column is cancelled.
    ''' </summary>
    Private Sub gvImpFile_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvImpFile.ShowingEditor
        Select Case sender.FocusedColumn.FieldName
            Case "ZIEL", "LOS", "CHK"
            Case Else
                e.Cancel = True
        End Select
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' The layouts of both grids are saved before the form handle and bolChange are passed to
    ''' MDIFormClose.
    ''' </summary>
    Private Sub F_Import_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call SaveFormDX(Me, {gcImpFile, gcHAB})

        Call MDIFormClose(Me.Handle, bolChange, 0)
    End Sub

    ''' <summary>
    ''' Any key typed in ZIEL or LOS clears both IDs, so a row whose target is entered by hand no
    ''' longer carries the IDs set by an earlier drop.
    ''' </summary>
    Private Sub gcImpFile_EditorKeyPress(sender As Object, e As KeyPressEventArgs) Handles gcImpFile.EditorKeyPress
        Select Case gvImpFile.FocusedColumn.FieldName
            Case "ZIEL", "LOS"
                gvImpFile.SetRowCellValue(gvImpFile.FocusedRowHandle, "ID_HAB_KOPF", DBNull.Value)
                gvImpFile.SetRowCellValue(gvImpFile.FocusedRowHandle, "ID_HAB_LOS_KOPF", DBNull.Value)
        End Select
    End Sub

    ''' <summary>
    ''' The ZIEL and LOS cells default to the skin's DisabledControl colour and turn light green
    ''' when any gvHAB row matches. A match is either a non-empty equal GUID, or a non-empty ZIEL
    ''' equal to gvHAB's visible column 0 together with LOS equal to visible column 1. For example,
    ''' ZIEL "A" with an empty LOS matches a gvHAB row showing "A" and an empty second column.
    ''' </summary>
    Private Sub gvImpFile_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvImpFile.CustomDrawCell
        ' Negative handles, which are not data rows, are left to default drawing.
        If e.RowHandle >= 0 Then
            Dim OriginalColor As Color = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
            For i As Integer = 0 To gvHAB.RowCount - 1
                If sender.GetRowCellValue(e.RowHandle, "GUID").ToString <> "" AndAlso sender.GetRowCellValue(e.RowHandle, "GUID").ToString = (gvHAB.GetRowCellValue(i, "GUID")).ToString Then
                    OriginalColor = Color.LightGreen
                End If
                If sender.GetRowCellValue(e.RowHandle, "ZIEL").ToString <> "" AndAlso sender.GetRowCellValue(e.RowHandle, "ZIEL").ToString = (gvHAB.GetRowCellValue(i, gvHAB.GetVisibleColumn(0).FieldName)).ToString AndAlso sender.GetRowCellValue(e.RowHandle, "LOS").ToString = (gvHAB.GetRowCellValue(i, gvHAB.GetVisibleColumn(1).FieldName)).ToString Then
                    OriginalColor = Color.LightGreen
                End If

            Next
            Dim gci As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo = e.Cell
            Select Case e.Column.FieldName
                Case "ZIEL", "LOS"
                    gci.Appearance.BackColor = OriginalColor
            End Select


        End If

    End Sub

    Private Sub bbiZuordnung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZuordnungHabDaten.ItemClick
        ' A non-numeric Name on the bar item falls back to MobileID 0, and InitModelle reloads
        ' with the same ID once the dialog returns.
        Dim MobileID As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)

        Dim obj As New F_Imp_Zuord_NG_mobile
        obj.Run(MobileID)

        InitModelle(MobileID)
    End Sub

    Private Sub bbiKopfdatenzuordnung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZuordnungKopfDaten.ItemClick
        Dim MobileID As Integer = IIf(IsNumeric(bsiKopfModelle.Name), bsiKopfModelle.Name, 0)

        Dim obj As New F_Imp_Kopf_NG_mobile
        ' Unlike the other assignment dialog, this one also receives alColName and is disposed
        ' before InitKopfModelle reloads.
        obj.Run(MobileID, alColName)
        obj.Dispose()

        InitKopfModelle(MobileID)
    End Sub


    ''' <summary>
    ''' Only string data is accepted, as Move, on either grid; anything else is refused.
    ''' </summary>
    Private Sub gcHAB_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gcHAB.DragOver, gcImpFile.DragOver
        If Not e.Data.GetDataPresent(GetType(String)) Then
            e.Effect = DragDropEffects.None
        ElseIf DirectCast(sender, DevExpress.XtraGrid.GridControl).Name = gcImpFile.Name Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.Move
        End If
    End Sub


    ''' <summary>
    ''' A drag can only begin from a plain left click inside a data row. A modifier key, another
    ''' button or the row indicator clears downHitInfo, which stops MouseMove from starting one.
    ''' </summary>
    Private Sub gvIZ_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gvHAB.MouseDown, gvImpFile.MouseDown
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
        Dim Hitinfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
        Hitinfo = view.CalcHitInfo(New Point(e.X, e.Y))
        If Control.ModifierKeys <> Keys.None Then
            downHitInfo = Nothing
            Exit Sub
        End If
        If (e.Button = Windows.Forms.MouseButtons.Left) AndAlso (Hitinfo.InRow) AndAlso (Hitinfo.HitTest <> DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowIndicator) Then
            downHitInfo = Hitinfo
        Else
            downHitInfo = Nothing
        End If

    End Sub

    Private Sub gvIZ_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gvHAB.MouseMove, gvImpFile.MouseMove
        If (e.Button = Windows.Forms.MouseButtons.Left) And (downHitInfo IsNot Nothing) Then
            Dim moveRect As Size = SystemInformation.DragSize
            ' The rectangle is centred on the press point. With a 4 by 4 drag size, a press at x
            ' 10 covers 8 to 11, so moving to 12 starts the drag.
            Dim dragRect = New Rectangle(New Point(downHitInfo.HitPoint.X - moveRect.Width / 2, downHitInfo.HitPoint.Y - moveRect.Height / 2), moveRect)
            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                ' Only gvHAB starts a drag. The payload "DOWN" only satisfies DragOver's string
                ' check; the drop reads gvHAB's focused row, not the payload. Clearing downHitInfo
                ' afterwards limits each press to one drag.
                If DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).Name = gvHAB.Name Then
                    DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl.DoDragDrop("DOWN", DragDropEffects.Copy Or DragDropEffects.Move Or DragDropEffects.Scroll)
                End If
                downHitInfo = Nothing

            End If
        End If
    End Sub

    Private Sub gcMain1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gcImpFile.DragDrop
        If gvHAB.FocusedRowHandle < 0 Then Exit Sub

        ' The "0" prefix keeps the join valid when the lot ID is empty. An empty value gives "=
        ' 0", which joins no lot, so LOSNR reads as empty; a value of 17 gives "017", which
        ' compares as 17.
        Dim dtbHab As DataTable = Table("Select HAB_KOPF.NAME, HAB_LOS_KOPF.LOSNR From HAB_KOPF Left Join HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = 0" & gvHAB.GetRowCellValue(gvHAB.FocusedRowHandle, "ID_HAB_LOS_KOPF") & " WHERE HAB_KOPF.ID = " & gvHAB.GetRowCellValue(gvHAB.FocusedRowHandle, "ID_HAB_KOPF"))

        Dim TargetView As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.GridControl).MainView
        Dim Hitinfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
        ' Drop coordinates are screen based, so they are converted to gcImpFile's client area
        ' before the hit test.
        Hitinfo = TargetView.CalcHitInfo(gcImpFile.PointToClient(New Point(e.X, e.Y)))

        If Hitinfo.RowHandle >= 0 Then
            gvImpFile.SetRowCellValue(Hitinfo.RowHandle, "ZIEL", Mid(dtbHab.Rows(0)("NAME").ToString, 1, 50))
            gvImpFile.SetRowCellValue(Hitinfo.RowHandle, "LOS", Mid(dtbHab.Rows(0)("LOSNR").ToString, 1, 20))
            gvImpFile.SetRowCellValue(Hitinfo.RowHandle, "ID_HAB_KOPF", gvHAB.GetRowCellValue(gvHAB.FocusedRowHandle, "ID_HAB_KOPF"))
            ' An empty lot ID is stored as DBNull rather than as an empty string in the Integer
            ' column.
            gvImpFile.SetRowCellValue(Hitinfo.RowHandle, "ID_HAB_LOS_KOPF", IIf(gvHAB.GetRowCellValue(gvHAB.FocusedRowHandle, "ID_HAB_LOS_KOPF").ToString = "", DBNull.Value, gvHAB.GetRowCellValue(gvHAB.FocusedRowHandle, "ID_HAB_LOS_KOPF")))
        End If

    End Sub


End Class
