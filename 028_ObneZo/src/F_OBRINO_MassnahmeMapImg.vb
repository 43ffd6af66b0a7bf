' Shows the map images stored for one header record in a modal grid where only the name can be
' edited, with a preview of the focused row's picture and a delete command. Run stores the header
' id and type, fills the grid, blocks until the form closes, then reports whether anything was
' renamed or deleted. The type "AA" selects the AA_KOPF_KARTE table and select procedure, and any
' other type selects the KOPF_KARTE ones. Name edits flag rows through IS_CHANGED, and SaveData
' writes those rows back on closing and before each delete.
Option Strict Off
Option Explicit On
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio

Public Class F_OBRINO_MassnahmeMapImg
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private IdKopfOBRINO As Integer
    Private strTyp As String

    Private bolChange As Boolean = False
    ''' <summary>
    ''' Loaded when the form is constructed, before Run; supplies the NAME column caption under key
    ''' "117".
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(1, "117", "")

    Public Function Run(pIdKopfOBRINO As Integer, pTyp As String) As Boolean
        IdKopfOBRINO = pIdKopfOBRINO
        strTyp = pTyp

        C_Loc.LoadFormStrings(Me, True)
        Dim frmAction As New C_FormAction(Me)
        frmAction.InitCustomActionMenu()

        gvMapImg.OptionsBehavior.Editable = True
        RefreshGrid()

        ' Columns are best-fitted only when no saved position and layout could be restored.
        If Not C_Position.LoadFormDX(Me) Then
            gvMapImg.BestFitColumns()
        End If
        ' Blocks until the form closes; FormClosing runs SaveData first, so the returned flag also
        ' covers renames saved on closing.
        ShowDialog()
        Return bolChange
    End Function


    Private Sub SaveData()
        ' Commits a cell still being edited, so the typed name reaches the DataRow and sets
        ' IS_CHANGED before the loop reads it.
        gvMapImg.CloseEditor()

        For y As Integer = 0 To gvMapImg.RowCount - 1
            Dim rowHandle As Integer = gvMapImg.GetRowHandle(y)
            ' Rows without a DataRow, such as group rows, are skipped.
            If gvMapImg.GetDataRow(rowHandle) IsNot Nothing Then
                Dim id As String = gvMapImg.GetDataRow(rowHandle).Item("ID").ToString
                ' Option Strict Off lets the object value act directly as a Boolean here; only
                ' rows flagged by CellValueChanged are written.
                If gvMapImg.GetDataRow(rowHandle).Item("IS_CHANGED") Then
                    bolChange = True
                    Dim strName As String = gvMapImg.GetDataRow(rowHandle).Item("NAME").ToString
                    ' A blank or whitespace-only name is replaced by "Karte_" plus the current
                    ' timestamp in yyyyMMdd_HHmmss format.
                    If Trim(strName) = "" Then
                        strName = "Karte_" & Now.ToString("yyyyMMdd_HHmmss")
                    Else
                        strName = c_format.replaceIlegallCharFilename(strName, "_")
                    End If

                    If strTyp = "AA" Then
                        ' Single quotes in the name are doubled for the SQL literal; the id is
                        ' appended after a 0, so id 15 becomes 015, which still compares as 15.
                        C_Data.ExecuteSQL("UPDATE OBRINO_AA_KOPF_KARTE SET NAME = '" & Replace(strName, "'", "''") & "' WHERE ID=0" & id)
                    Else
                        C_Data.ExecuteSQL("UPDATE OBRINO_KOPF_KARTE SET NAME = '" & Replace(strName, "'", "''") & "' WHERE ID=0" & id)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub RefreshGrid()
        Dim dt As DataTable = Nothing
        If strTyp = "AA" Then
            dt = C_Data.Table("midetor_OBRINO_AA_KOPF_KARTE_SEL", {C_Data.ParBindInt32("pID_KOPF", IdKopfOBRINO)})
        Else
            dt = C_Data.Table("midetor_OBRINO_KOPF_KARTE_SEL", {C_Data.ParBindInt32("pID_KOPF", IdKopfOBRINO)})
        End If

        gcMapImg.DataSource = dt

        With gvMapImg
            ' Every column is locked and hidden except NAME, which gets its caption from ColString
            ' and its editor from FormatColText(50).
            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).OptionsColumn.AllowEdit = False
                Select Case .Columns(i).FieldName
                    Case "NAME"
                        .Columns(i).Caption = ColString.Item("117")
                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = C_GridDX.FormatColText(50)
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gvMapImg.ClearGrouping()
        gcMapImg.ForceInitialize()
        gvMapImg.OptionsSelection.EnableAppearanceFocusedCell = False 'Keine Anzeige eines Fokused Cell
    End Sub

    ''' <summary>
    ''' Runs on every way of closing, including bbiClose, so pending renames are always written.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveData()
        ' Fenster Postion & Größe speichern
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If gvMapImg.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
        Else
            ' The id is read before SaveData and RefreshGrid; saving first keeps renames of other
            ' rows from being lost when the grid reloads.
            Dim id As String = gvMapImg.GetDataRow(gvMapImg.FocusedRowHandle).Item("ID").ToString
            SaveData()
            If strTyp = "AA" Then
                C_Data.ExecuteSQL("DELETE FROM OBRINO_AA_KOPF_KARTE WHERE ID=0" & id)
            Else
                C_Data.ExecuteSQL("DELETE FROM OBRINO_KOPF_KARTE WHERE ID=0" & id)
            End If
            bolChange = True
            RefreshGrid()
        End If
    End Sub

    Private Sub gvMapImg_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvMapImg.FocusedRowChanged
        Dim dataRow As DataRow
        ' Cleared first so that a negative handle, meaning no data row is focused, leaves the
        ' preview empty.
        peImgPreview.EditValue = Nothing
        If gvMapImg.FocusedRowHandle >= 0 Then
            dataRow = gvMapImg.GetDataRow(gvMapImg.FocusedRowHandle)
            peImgPreview.EditValue = dataRow.Item("KARTE")
        End If
    End Sub

    Private Sub gvMapImg_RowUpdated(sender As Object, e As RowObjectEventArgs) Handles gvMapImg.RowUpdated
        gvMapImg.CloseEditor()
    End Sub

    Private Sub gvMapImg_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvMapImg.CellValueChanged
        If e.Column.FieldName = "NAME" Then
            ' Sets the flag SaveData checks, so only renamed rows are written to the database.
            gvMapImg.SetRowCellValue(e.RowHandle, "IS_CHANGED", True)
        End If
    End Sub
End Class
