' Handles the HAB grid of the reconciliation form. Each data row's LIEFERSCHEIN_ID cell gets a
' lookup editor built from dataSourceLieferschein, with captions from ColString. When delivery
' notes exist, the editor also gets an ellipsis button that opens F_BRIRIVO_Lieferschein_Suchen
' and writes the chosen ID back into that row. A row's EDIT column decides whether editors may
' open and whether the delivery-note cell is painted in the read-only colour. Ribbon buttons take
' the focused row's delivery-note ID, open it or reverse its reconciliation through
' C_BririvoLieferschein, and call RefreshData after a successful action.
Imports System.ComponentModel
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports System.Windows.Forms
Imports ObneZo.C_Module

Partial Public Class F_BRIRIVO_AbgleichHAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' A new lookup item is built on every call, so the handlers attached below belong to that item
    ''' only, and the lambdas keep the e.RowHandle of the row that requested it.
    ''' </summary>
    Private Sub gvLFS_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles gvHAB.CustomRowCellEdit
        If e.RowHandle < 0 Then Return 'Filterzeile?

        ' Only the LIEFERSCHEIN_ID column gets a custom editor; other columns keep the grid's
        ' default one.
        Select Case e.Column.FieldName
            Case "LIEFERSCHEIN_ID"
                Dim rieLieferschein As New RepositoryItemLookUpEdit
                rieLieferschein.PopupWidthMode = DevExpress.XtraEditors.PopupWidthMode.UseEditorWidth
                rieLieferschein.PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.StartsWith
                AddHandler rieLieferschein.KeyDown, AddressOf lueLieferNr_KeyEvent
                Dim lp As System.Data.DataColumn

                ' Captions are written onto the shared data table itself before PopulateColumns
                ' builds the popup columns from it; each ...NUMMER column joins its party caption,
                ' a space and text 721, e.g. text 2198 followed by text 721.
                For i As Integer = 0 To dataSourceLieferschein.Columns.Count - 1 Step 1
                    lp = dataSourceLieferschein.Columns.Item(i)
                    Select Case (dataSourceLieferschein.Columns.Item(i).ColumnName)
                        Case "NUMMER"
                            lp.Caption = ColString.Item("2215")
                        Case "NUMMER_EXTERN"
                            lp.Caption = ColString.Item("2217")
                        Case "LIEFERSCHEIN_GROUP"
                            lp.Caption = ColString.Item("2954")
                        Case "DATUM_LIEFERSCHEIN"
                            lp.Caption = ColString.Item("2218")
                        Case "ADR_KUNDE_KURZBEZEICHNUNG"
                            lp.Caption = ColString.Item("2198")
                        Case "ADR_KUNDE_NUMMER"
                            lp.Caption = ColString.Item("2198") & " " & ColString.Item("721")
                        Case "ADR_TRANSPORTER_KURZBEZEICHNUNG"
                            lp.Caption = ColString.Item("2199")
                        Case "ADR_TRANSPORTER_NUMMER"
                            lp.Caption = ColString.Item("2199") & " " & ColString.Item("721")
                        Case "ADR_LIEFERANT_KURZBEZEICHNUNG"
                            lp.Caption = ColString.Item("2201")
                        Case "ADR_LIEFERANT_NUMMER"
                            lp.Caption = ColString.Item("2201") & " " & ColString.Item("721")
                        Case "ADR_LIEFERUNG_KURZBEZEICHNUNG"
                            lp.Caption = ColString.Item("2205")
                        Case "ADR_LIEFERUNG_NUMMER"
                            lp.Caption = ColString.Item("2205") & " " & ColString.Item("721")
                    End Select
                Next

                ' The cell stores the ID while the popup and the cell show NUMMER; the empty
                ' NullText makes a cell without a delivery note appear blank.
                rieLieferschein.ValueMember = "ID"
                rieLieferschein.DisplayMember = "NUMMER"
                rieLieferschein.NullText = ""
                rieLieferschein.DataSource = dataSourceLieferschein
                rieLieferschein.PopulateColumns()
                ' Width is the form's width, so a 1200-pixel form gives a popup width of 900.
                rieLieferschein.PopupWidth = CInt(Width * 0.75)
                rieLieferschein.PopupWidthMode = DevExpress.XtraEditors.PopupWidthMode.UseEditorWidth
                rieLieferschein.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFit

                e.RepositoryItem = rieLieferschein

                ' The ellipsis is added only when the table has rows and the item still holds just
                ' its one default button, so each item gets a single selection button.
                If dataSourceLieferschein.Rows.Count > 0 AndAlso rieLieferschein.Buttons.Count = 1 Then
                    Dim btn As DevExpress.XtraEditors.Controls.EditorButton = New DevExpress.XtraEditors.Controls.EditorButton

                    btn.Caption = "..."
                    btn.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis
                    btn.Tag = "AUSWAHL_FORM"
                    btn.Width = 40
                    btn.IsDefaultButton = False

                    AddHandler rieLieferschein.ButtonClick,
                    Sub(riBTN As Object, rie As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
                        If rie.Button.Tag = "AUSWAHL_FORM" Then
                            Dim frm As New F_BRIRIVO_Lieferschein_Suchen

                            ' Prefixing "0" turns an empty or DBNull value into 0 and leaves a
                            ' number such as 123 as "0123", which converts to 123.
                            Dim ID_lieferschein As Integer = CInt("0" & gvHAB.GetDataRow(e.RowHandle).Item("LIEFERSCHEIN_ID").ToString)
                            Dim text As String = gvHAB.GetDataRow(e.RowHandle).Item("FREITEXT1").ToString
                            Dim bolchange As Boolean = frm.Run(ID_lieferschein, text)
                            ' The row changes only when the search form reports a change and the
                            ' ID read after Run is above zero; CloseEditor then ends editing of
                            ' the cell.
                            If bolchange AndAlso ID_lieferschein > 0 Then
                                gvHAB.SetRowCellValue(e.RowHandle, "LIEFERSCHEIN_ID", If(ID_lieferschein = 0, DBNull.Value, ID_lieferschein))
                                gvHAB.CloseEditor()
                            End If
                            frm.Dispose()
                        End If
                    End Sub

                    rieLieferschein.Buttons.Add(btn)

                    ' The button is disabled while the dropdown list is open and enabled again
                    ' when it closes, so the search form cannot be started from an open popup.
                    AddHandler rieLieferschein.BeforePopup,
                    Sub(s As Object, ev As EventArgs)
                        btn.Enabled = False
                    End Sub
                    AddHandler rieLieferschein.Closed,
                    Sub(s As Object, v As DevExpress.XtraEditors.Controls.ClosedEventArgs)
                        btn.Enabled = True
                    End Sub
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Attached to each lookup item's KeyDown; Delete clears the focused LIEFERSCHEIN_ID cell by
    ''' setting the editor value to DBNull, while the search dialog only writes IDs above zero.
    ''' </summary>
    Private Sub lueLieferNr_KeyEvent(sender As Object, e As KeyEventArgs)
        'löschen
        If gvHAB.FocusedColumn IsNot Nothing AndAlso gvHAB.FocusedRowHandle >= 0 Then
            Dim lueFieldName As String = gvHAB.FocusedColumn.FieldName
            If lueFieldName = "LIEFERSCHEIN_ID" Then
                If e.KeyCode = Keys.Delete Then
                    Dim LookUpEdit As DevExpress.XtraEditors.LookUpEdit = CType(sender, DevExpress.XtraEditors.LookUpEdit)
                    LookUpEdit.EditValue = DBNull.Value
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the row's EDIT column, which must convert to Boolean; handles below zero, such as the
    ''' filter row, count as editable.
    ''' </summary>
    Private Function AllowEdit_Hab(ByVal pRowHandle As Integer)
        AllowEdit_Hab = True
        If pRowHandle >= 0 Then
            AllowEdit_Hab = CBool(gvHAB.GetDataRow(pRowHandle)("EDIT"))
        End If
    End Function
    ''' <summary>
    ''' Shortcut for the focused row, used by ShowingEditor.
    ''' </summary>
    Private Function AllowEdit_Hab()
        AllowEdit_Hab = AllowEdit_Hab(gvHAB.FocusedRowHandle)
    End Function
    Private Sub gvRech_Def_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvHAB.ShowingEditor
        ' Cancelling here stops every editor in a row whose EDIT value is False.
        e.Cancel = Not (AllowEdit_Hab)
    End Sub
    Private Sub gvLFS_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles gvHAB.RowCellStyle
        If e.RowHandle >= 0 Then
            Select Case (e.Column.FieldName)
                Case "LIEFERSCHEIN_ID"
                    If AllowEdit_Hab(e.RowHandle) = False Then
                        ' Only LIEFERSCHEIN_ID cells of non-editable rows are coloured; other
                        ' cells keep their appearance.
                        e.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                    End If
            End Select
        End If
    End Sub
    Private Sub F_BRIRIVO_Abgleich_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close request, passing the window handle and the bolCheck flag to c_mdi.
        Call c_mdi.MDIFormClose(Handle, bolCheck, 0)
    End Sub
    Private Sub BbiOpenLieeferschein_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOpenLieeferschein.ItemClick
        If gvHAB.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        ' Prefers ID_LIEFERSCHEIN and falls back to LIEFERSCHEIN_ID when that is blank or 0; if
        ' both are blank or 0, the result is 0 and message FE-LG-25 is shown.
        Dim ID_Lieferschein = CInt("0" & gvHAB.GetDataRow(gvHAB.FocusedRowHandle).Item("ID_LIEFERSCHEIN").ToString)
        If ID_Lieferschein = 0 Then ID_Lieferschein = CInt("0" & gvHAB.GetDataRow(gvHAB.FocusedRowHandle).Item("LIEFERSCHEIN_ID").ToString)

        If ID_Lieferschein > 0 Then
            ' The grid reloads only when the modal form returns True.
            If RunModalForm(ID_Lieferschein, "LIEFERSCHEIN") = True Then
                Call RefreshData()
            End If
        Else
            C_MssgBox.Meldung("FE-LG-25", ucMssgBoxTyp.Critical, "", "")
        End If
    End Sub
    Private Sub bbiBririvoAbgliechZuruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBririvoAbgliechZuruck.ItemClick
        If gvHAB.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        ' Unlike opening, reversing uses ID_LIEFERSCHEIN only, so a row with just a
        ' LIEFERSCHEIN_ID shows FE-LG-25.
        Dim ID_Lieferschein = CInt("0" & gvHAB.GetDataRow(gvHAB.FocusedRowHandle).Item("ID_LIEFERSCHEIN").ToString)
        If ID_Lieferschein > 0 Then
            ' RefreshData runs only when AbgliechZuruck returns True.
            If C_BririvoLieferschein.AbgliechZuruck(ID_Lieferschein, False) = True Then
                Call RefreshData()
            End If
        Else
            C_MssgBox.Meldung("FE-LG-25", ucMssgBoxTyp.Critical, "", "")
        End If
    End Sub
    ''' <summary>
    ''' Returns ID_HAB_KOPF of the focused row as text, or 0 converted to text when no data row is
    ''' focused.
    ''' </summary>
    Private ReadOnly Property ID_Kopf() As String
        Get
            If gvHAB.FocusedRowHandle >= 0 Then
                ID_Kopf = gvHAB.GetDataRow(gvHAB.FocusedRowHandle).Item("ID_HAB_KOPF").ToString
            Else
                ID_Kopf = 0
            End If
        End Get
    End Property
End Class
