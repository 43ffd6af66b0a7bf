' Decides, per row and column, whether cells of the gvDef_Stamm grid may be edited, and makes the
' grid show that decision. HRD_AllowEditCell holds the rule. A row with an invoice head number is
' closed. Otherwise five columns can be blocked by entries in listLockHabRechData that match the
' row's address id and a per-column lock code. The ShowingEditor handler enforces the rule, while
' RowCellStyle and CustomDrawCell paint the same cells with the read-only color and flag cells
' whose own value is empty but whose companion column holds text. In each handler, for the columns
' it covers, an INCOTERM of 1 locks the cell and 2 skips the rule. The riceKunde editor sends
' double-click and key-up into one customer lookup and uses a shared check to hold focus on bad
' input.
Imports DevExpress.XtraGrid.Views.Base
Imports ObneZo.c_hab
Imports ObneZo.JalviVia
Imports LanviVo
Imports CalneRio
Imports ValvaLia
Imports DevExpress.XtraEditors.DXErrorProvider
Imports JalviVia

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Returns an Object holding a Boolean that is True when the cell may be edited. Negative row
    ''' handles, which DevExpress uses for group rows and the new-item row, return False. The row's
    ''' RECH_KOPFNUMMER is tested first, and any non-empty value makes the whole row read-only.
    ''' Otherwise one of the five lockable columns is blocked only when a list entry has that
    ''' column's lock code and the row's address id.
    ''' </summary>
    Private Function HRD_AllowEditCell(rowHandle As Integer,
                                       FieldName As String) As Object
        Dim id_adr_ As Integer

        ' Default result, which the early exit for negative handles relies on.
        HRD_AllowEditCell = False
        If rowHandle < 0 Then Exit Function

        With gvDef_Stamm
            ' Prefixing "0" lets an empty value convert to 0 instead of failing. "" becomes "0"
            ' and gives 0, and "42" becomes "042" and gives 42. A row without an address id
            ' therefore matches only lock entries whose id_adress is 0.
            id_adr_ = CInt("0" & .GetDataRow(rowHandle).Item("T_KAT_ADRESS_ID").ToString())

            If .GetDataRow(rowHandle).Item("RECH_KOPFNUMMER").ToString() = "" Then
                If listLockHabRechData.Count = 0 Then
                    HRD_AllowEditCell = True
                Else
                    Dim lockAllowEdit As Boolean = False

                    ' Each lockable column has its own lock code. Example: an entry with lock_Satz
                    ' "COM9" and id_adress 42 blocks PREIS_EINH on rows with address 42. Their
                    ' ADR_NUMMER stays editable unless an "RA1" entry for 42 also exists.
                    Select Case FieldName
                        Case "ADR_NUMMER"
                            lockAllowEdit = (From li In listLockHabRechData Where li.lock_Satz = "RA1" AndAlso li.id_adress = id_adr_).Any()
                        Case "PREIS_EINH"
                            lockAllowEdit = (From li In listLockHabRechData Where li.lock_Satz = "COM9" AndAlso li.id_adress = id_adr_).Any()
                        Case "T_ME_ID"
                            lockAllowEdit = (From li In listLockHabRechData Where (li.lock_Satz = "PRLI") AndAlso li.id_adress = id_adr_).Any()
                        Case "VERTRAG_KOPF_NUMMER"
                            lockAllowEdit = (From li In listLockHabRechData Where li.lock_Satz = "LIC4" AndAlso li.id_adress = id_adr_).Any()
                        Case "T_MWST_ID"
                            lockAllowEdit = (From li In listLockHabRechData Where li.lock_Satz = "LIC9" AndAlso li.id_adress = id_adr_).Any()

                        Case Else
                            lockAllowEdit = False
                            ' Any other column is not lockable and returns True here. With
                            ' an empty list, every column of a row without an invoice number is
                            ' editable.
                            HRD_AllowEditCell = True
                            Exit Function
                    End Select

                    ' lockAllowEdit is True when a matching lock entry exists, so it is negated
                    ' and a match makes the cell read-only.
                    HRD_AllowEditCell = Not lockAllowEdit
                End If

            Else
                ' A row that already carries an invoice head number is read-only in every column,
                ' whatever the lock list holds.
                HRD_AllowEditCell = False
            End If

        End With

    End Function

    ''' <summary>
    ''' Overload for the editor event that applies the same rule to the focused row and focused
    ''' column. FocusedColumn is read without a null check, so a column must have focus when this is
    ''' called.
    ''' </summary>
    Private Function HRD_AllowEditCell() As Object
        With gvDef_Stamm
            HRD_AllowEditCell = HRD_AllowEditCell(
                                        rowHandle:=.FocusedRowHandle,
                                        FieldName:=.FocusedColumn.FieldName)
        End With
    End Function


    ''' <summary>
    ''' Runs before the grid opens an in-place editor, and setting e.Cancel keeps the cell closed.
    ''' INCOTERM 2 leaves e.Cancel untouched, so every column can be edited. INCOTERM 1 blocks every
    ''' column. Any other value falls through to HRD_AllowEditCell for the focused cell.
    ''' </summary>
    Private Sub gvRech_Def_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvDef_Stamm.ShowingEditor
        With gvDef_Stamm
            If .GetFocusedRowCellValue("INCOTERM") = 2 Then
            ElseIf .GetFocusedRowCellValue("INCOTERM") = 1 Then
                e.Cancel = True
            Else
                e.Cancel = Not HRD_AllowEditCell()
            End If
        End With
    End Sub


    ''' <summary>
    ''' Paints the five lockable columns with the read-only background whenever the editor would
    ''' refuse them. It follows the same INCOTERM order as gvRech_Def_ShowingEditor, so the color
    ''' matches what the user can edit. Other columns keep their normal look even when the row is
    ''' closed.
    ''' </summary>
    Private Sub gvDef_Stamm_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles gvDef_Stamm.RowCellStyle
        If e.RowHandle >= 0 Then
            Select Case e.Column.FieldName
                Case "ADR_NUMMER",
                     "PREIS_EINH",
                     "T_ME_ID",
                     "VERTRAG_KOPF_NUMMER",
                     "T_MWST_ID"
                    ' INCOTERM 2 keeps the default appearance, matching the editor, which stays
                    ' open in that case.
                    If sender.GetRowCellValue(e.RowHandle, "INCOTERM") = 2 Then
                    Else
                        If sender.GetRowCellValue(e.RowHandle, "INCOTERM") = 1 Then
                            e.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                        Else
                            If HRD_AllowEditCell(rowHandle:=e.RowHandle, FieldName:=e.Column.FieldName) = False Then
                                e.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                            End If
                        End If
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Colors the same five lockable columns with the INCOTERM-first order of the editor check,
    ''' then adds an error mark. RECH_KOPFNUMMER is handled separately and only gets an error mark.
    ''' sender is used late-bound as the grid view, so GetRowCellValue is resolved at run time.
    ''' </summary>
    Private Sub gvDef_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvDef_Stamm.CustomDrawCell
        If e.RowHandle >= 0 Then
            Dim cell As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo
            cell = e.Cell
            Select Case e.Column.FieldName
                Case "ADR_NUMMER"
                    If sender.GetRowCellValue(e.RowHandle, "INCOTERM") = 2 Then
                    Else
                        If sender.GetRowCellValue(e.RowHandle, "INCOTERM") = 1 Then
                            cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                        Else
                            ' Repeats the invoice-number test that HRD_AllowEditCell also makes,
                            ' so a closed row is colored without the lock-list lookup.
                            If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString() <> "" Then
                                cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                            Else
                                If HRD_AllowEditCell(e.RowHandle, e.Column.FieldName) = False Then
                                    cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                                End If
                            End If
                        End If
                    End If

                    ' The cell gets a critical error mark only when ADR_ID is empty and ID_ADR_
                    ' holds text other than Leer, and that text becomes the message. Example:
                    ' ADR_ID "" with ID_ADR_ "X1" marks the cell with "X1", while ADR_ID "5" never
                    ' marks it.
                    If sender.GetRowCellValue(e.RowHandle, "ADR_ID").ToString() <> "" OrElse sender.GetRowCellValue(e.RowHandle, "ID_ADR_").ToString() = "" OrElse sender.GetRowCellValue(e.RowHandle, "ID_ADR_").ToString() = Leer Then
                    Else
                        C_GridDX.ErrorCell(e, ErrorType.Critical, sender.GetRowCellValue(e.RowHandle, "ID_ADR_").ToString())
                    End If

                Case "PREIS_EINH"
                    If sender.GetRowCellValue(e.RowHandle, "INCOTERM") = 2 Then
                    Else
                        If sender.GetRowCellValue(e.RowHandle, "INCOTERM") = 1 Then
                            cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                        Else
                            If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString() <> "" Then
                                cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                            Else
                                If HRD_AllowEditCell(e.RowHandle, e.Column.FieldName) = False Then
                                    cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                                End If
                            End If
                        End If
                    End If

                    ' Same pattern for the price. PREIS_EINH itself is tested, and PREIS_EINH_
                    ' supplies the message when the price is empty.
                    If sender.GetRowCellValue(e.RowHandle, "PREIS_EINH").ToString() <> "" OrElse sender.GetRowCellValue(e.RowHandle, "PREIS_EINH_").ToString() = "" OrElse sender.GetRowCellValue(e.RowHandle, "PREIS_EINH_").ToString() = Leer Then
                    Else
                        C_GridDX.ErrorCell(e, ErrorType.Critical, sender.GetRowCellValue(e.RowHandle, "PREIS_EINH_").ToString())
                    End If

                Case "T_ME_ID"
                    If sender.GetRowCellValue(e.RowHandle, "INCOTERM") = 2 Then
                    Else
                        If sender.GetRowCellValue(e.RowHandle, "INCOTERM") = 1 Then
                            cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                        Else
                            If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString() <> "" Then
                                cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                            Else
                                If HRD_AllowEditCell(e.RowHandle, e.Column.FieldName) = False Then
                                    cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                                End If
                            End If
                        End If
                    End If

                    ' The unit column compares T_ME_ID with T_ME_ID_ in the same way.
                    If sender.GetRowCellValue(e.RowHandle, "T_ME_ID").ToString() <> "" OrElse sender.GetRowCellValue(e.RowHandle, "T_ME_ID_").ToString() = "" OrElse sender.GetRowCellValue(e.RowHandle, "T_ME_ID_").ToString() = Leer Then
                    Else
                        C_GridDX.ErrorCell(e, ErrorType.Critical, sender.GetRowCellValue(e.RowHandle, "T_ME_ID_").ToString())
                    End If

                Case "VERTRAG_KOPF_NUMMER"
                    If sender.GetRowCellValue(e.RowHandle, "INCOTERM") = 2 Then
                    Else
                        If sender.GetRowCellValue(e.RowHandle, "INCOTERM") = 1 Then
                            cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                        Else
                            If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString() <> "" Then
                                cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                            Else
                                If HRD_AllowEditCell(e.RowHandle, e.Column.FieldName) = False Then
                                    cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                                End If
                            End If
                        End If
                    End If

                    ' The contract number shown in the column is not tested here. The mark depends
                    ' on VERTRAG_KOPF_ID being empty while ID_VERTRAG_KOPF_ has text.
                    If sender.GetRowCellValue(e.RowHandle, "VERTRAG_KOPF_ID").ToString() <> "" OrElse sender.GetRowCellValue(e.RowHandle, "ID_VERTRAG_KOPF_").ToString() = "" OrElse sender.GetRowCellValue(e.RowHandle, "ID_VERTRAG_KOPF_").ToString() = Leer Then
                    Else
                        C_GridDX.ErrorCell(e, ErrorType.Critical, sender.GetRowCellValue(e.RowHandle, "ID_VERTRAG_KOPF_").ToString())
                    End If


                Case "T_MWST_ID"
                    If sender.GetRowCellValue(e.RowHandle, "INCOTERM") = 2 Then
                    Else
                        If sender.GetRowCellValue(e.RowHandle, "INCOTERM") = 1 Then
                            cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                        Else
                            If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString() <> "" Then
                                cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                            Else
                                If HRD_AllowEditCell(e.RowHandle, e.Column.FieldName) = False Then
                                    cell.Appearance.BackColor = C_GridDX.ReadOnlyColor()
                                End If
                            End If
                        End If
                    End If

                    ' The tax column tests T_MWST_ID against ID_T_MWST_ with the same
                    ' empty-versus-text rule.
                    If sender.GetRowCellValue(e.RowHandle, "T_MWST_ID").ToString() <> "" OrElse sender.GetRowCellValue(e.RowHandle, "ID_T_MWST_").ToString() = "" OrElse sender.GetRowCellValue(e.RowHandle, "ID_T_MWST_").ToString() = Leer Then
                    Else
                        C_GridDX.ErrorCell(e, ErrorType.Critical, sender.GetRowCellValue(e.RowHandle, "ID_T_MWST_").ToString())
                    End If

                ' The invoice number column is never colored. It is only marked when it is empty
                ' and RECH_KOPFNUMMER_ holds text other than Leer, which then becomes the message.
                Case "RECH_KOPFNUMMER"
                    If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString() = "" Then
                        If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER_").ToString() <> "" AndAlso
                           sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER_").ToString() <> Leer Then
                            C_GridDX.ErrorCell(e, ErrorType.Critical, sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER_").ToString())
                        End If
                    End If

            End Select
            cell = Nothing
        End If

    End Sub


    ''' <summary>
    ''' Double-click is turned into a key-up with Keys.ControlKey, so both gestures go through the
    ''' same lookup path in riceKunde_KeyUp.
    ''' </summary>
    Private Sub riceKunde_DoubleClick(sender As Object, e As EventArgs) Handles riceKunde.DoubleClick
        riceKunde_KeyUp(sender, New KeyEventArgs(Keys.ControlKey))
    End Sub

    Private Sub riceKunde_KeyUp(sender As Object, e As KeyEventArgs) Handles riceKunde.KeyUp
        ' No key filtering happens here. Every key-up, and every double-click through the
        ' synthetic ControlKey event, reaches RechData_GridKundeHelp with the "HAB" context and
        ' the shared ID_ACL.
        RechData_GridKundeHelp("HAB", C_SharedData.ID_ACL, sender, e)
    End Sub


    ''' <summary>
    ''' A False result from RechData_GridKunde_Validating cancels validation, so WinForms keeps
    ''' focus in the customer editor until the entry passes the same "HAB" and ID_ACL check.
    ''' </summary>
    Private Sub riceKunde_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles riceKunde.Validating
        e.Cancel = Not RechData_GridKunde_Validating("HAB", C_SharedData.ID_ACL, sender)
    End Sub
End Class
