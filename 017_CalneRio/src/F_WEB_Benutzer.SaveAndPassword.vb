' Saves, deletes and resets passwords for web user records shown in the gvWebBenutzer grid, and
' also handles closing, export, print and double-click editing for the form. Saving runs in a
' fixed order: required fields, then e-mail format, then password strength, then a
' duplicate-username check, and only then the WEB_USERS write and an optional password hash
' update. Deleting asks for confirmation, removes each ID in its own transaction, and moves the
' grid to the next focused row. The flags bolUserAsEmail, bolReadOnly and fixPassword are shared
' with the rest of the form and decide which checks and writes run.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex
Imports CalbeTra
Imports JalviVia
Imports LanreTo


Partial Public Class F_WEB_Benutzer
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim ID As Integer = 0
        ' Stops before any other check if a required field in gcMain is empty.
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then Exit Sub

        ' When usernames are e-mail addresses, the username itself is validated and then copied
        ' into the e-mail field, so both columns get the same normalised text.
        If bolUserAsEmail Then
            Dim bolOK As String
            Dim Mssg As String = ""
            ' ValidEmailAddress returns a string, and an empty result means the address was
            ' rejected.
            bolOK = C_MailChecking.ValidEmailAddress(uctUSERNAME.Value, Mssg)
            If bolOK = "" Then
                LanviVo.C_MssgBox.Meldung("FE-AD-04{" & uctUSERNAME.Value & "}", ucMssgBoxTyp.INFORMATION)
                uctUSERNAME.Focus()
                Exit Sub
            End If
            ' The call is made a second time so that the field holds the returned address instead
            ' of what was typed.
            uctUSERNAME.Value = C_MailChecking.ValidEmailAddress(uctUSERNAME.Value, "")
            uctEmail.Value = uctUSERNAME.Value
        Else
            Dim bolOK As String
            Dim Mssg As String = ""
            bolOK = C_MailChecking.ValidEmailAddress(uctEmail.Value, Mssg)
            If bolOK = "" Then
                LanviVo.C_MssgBox.Meldung("FE-AD-04{" & uctEmail.Value & "}", ucMssgBoxTyp.INFORMATION)
                uctEmail.Focus()
                Exit Sub
            End If
            uctEmail.Value = C_MailChecking.ValidEmailAddress(uctEmail.Value, "")
        End If

        ' The strength check is skipped while the password field is locked, so unchanged stored
        ' passwords are not checked again.
        If Not uctPassword.ValueLock Then
            If Not LanreTo.C_Password.CheckPasswordStrength(uctPassword.Value) Then
                uctPassword.Focus()
                Exit Sub
            End If
        End If
        ' ID stays 0 for a new record, and 0 later selects the insert path and the CREATION_DATE
        ' column.
        If bbiNeu.Tag <> "NEW" Then
            If gvWebBenutzer.FocusedRowHandle >= 0 Then
                ID = CInt(gvWebBenutzer.GetDataRow(gvWebBenutzer.FocusedRowHandle).Item("ID").ToString)
            End If
        End If

        'Prüfen, ob der Username in der Tabelle WEB_USERS nicht schon existiert
        Dim dtId As DataTable = C_Data.Table("SELECT ID FROM WEB_USERS WHERE USERNAME = '" & Replace(uctUSERNAME.Value, "'", "''") & "'" & IIf(ID = 0, "", " AND ID <> " & CStr(ID)))
        ' Any row found means another user already has this name. When editing ID 7 as "o'neil",
        ' the query is USERNAME = 'o''neil' AND ID <> 7, so the user's own row is not counted.
        If dtId.Rows.Count <> 0 Then
            C_MssgBox.Meldung("FE-GL-06", ucMssgBoxTyp.INFORMATION)
            uctUSERNAME.Focus()
            Exit Sub
        End If

        'Die Update wird vorbereitet
        Dim sKey As String = "ID"
        Dim sValue As String = ID
        ' Each pair maps a WEB_USERS column to a control or literal. The first column name is
        ' blanked for existing rows, so only new rows are given GETDATE() as their creation date.
        Dim arrData(,) As Object = {{If(ID = 0, "CREATION_DATE", ""), "GETDATE()"},
                                    {"ID_USERS", uchWfpUser},
                                    {"ID_ADR", uchAdr},
                                    {"ID_ACL", uchACL},
                                    {"USERNAME", uctUSERNAME},
                                    {"EMAIL", uctEmail},
                                    {"IS_APPROVED", uccAPPROVED},
                                    {"IS_ADMIN", uccIsAdmin},
                                    {"MAILEMPFANG", uccMailEmpfang},
                                    {"FREICHECK1", uccFreiCheck1},
                                    {"FREICHECK2", uccFreiCheck2},
                                    {"IS_LOCKED", uccLOCKED},
                                    {"IST_HOLZERFASSUNG", uccHolzerfassung},
                                    {"IST_BEREITSTELLUNGEN", uccBereitstellungen},
                                    {"IST_ZEITERFASSUNG_ASSISTENT", uccZeiterfassung},
                                    {"ZE_GRUPPENLEITER", uccGruppenleiter},
                                    {"IST_FAHRERVERWALTUNG", uccFahrerverwaltung}
                                   }

        'Die Update starten
        LanviVo.C_Layout.ExecuteFormatSQL("WEB_USERS", sKey, sValue, arrData)
        ' ID is read back from sValue after the call, so the password update and the grid refresh
        ' use whatever key the call leaves there.
        ID = CInt(sValue)

        'Password speichern
        If uctPassword.Value <> fixPassword Then
            ' The hash is written only when the field differs from fixPassword, which leaves an
            ' untouched password alone.
            SavePassword(ID, uctPassword.Value)
        End If

        ' The grid is refreshed on the saved ID, so that row stays focused, and bolChange records
        ' that data was changed.
        EnableButtons(True)
        RefreshGrid(ID)
        bolChange = True

        EnableButtons(True)
    End Sub
    ''' <summary>
    ''' Stores an Argon2 hash of newPassword together with PASSWORD_VERSION 2 and the change date.
    ''' An empty password returns without writing anything.
    ''' </summary>
    Private Sub SavePassword(ByVal IdItem As Integer, ByVal newPassword As String)
        If String.IsNullOrEmpty(newPassword) Then Exit Sub
        Dim phash As String = C_PasswordHasher.HashPasswordArgon2(newPassword)
        ' The ID is appended after a literal 0, so ID 42 becomes "042", which SQL reads as 42.
        C_Data.ExecuteSQL("UPDATE WEB_USERS SET DATUM_ANDERUNG_PSW = GETDATE(), PASSWORD =@NEW_PSW, PASSWORD_VERSION=@NEW_VERSION WHERE ID=0" & IdItem,
                          C_Data.ParBindNVarCh("NEW_PSW", phash.Length, phash),
                          C_Data.ParBindInt32("NEW_VERSION", 2)
                         )
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim strIDs As String
        Dim row As DataRow

        ' The ID comes from the focused row, and Delete then asks the user to confirm.
        strIDs = gvWebBenutzer.GetDataRow(gvWebBenutzer.FocusedRowHandle).Item("ID").ToString
        If Delete(strIDs) Then
            gvWebBenutzer.GetFocusedDataRow.Delete()
            ' DoEvents lets the grid process the removed row, so the focus has moved before the
            ' new focused row is read.
            Application.DoEvents()

            row = gvWebBenutzer.GetDataRow(gvWebBenutzer.FocusedRowHandle)
            ' When no row is left focused, 0 is passed to RefreshGrid instead of an ID.
            If gvWebBenutzer.FocusedRowHandle < 0 Then
                strIDs = 0
            Else
                strIDs = row.Item("ID").ToString
            End If
            row = Nothing
            RefreshGrid(strIDs)
            EnableButtons(True)
        End If
    End Sub
    ''' <summary>
    ''' Splits IDs on commas and deletes each one in its own transaction. If one delete fails, its
    ''' message is shown, only that delete is rolled back, and the loop goes on with the next ID.
    ''' Answering No returns False.
    ''' </summary>
    Private Function Delete(ByVal IDs As String) As Boolean
        Dim Result As Boolean

        Result = True
        If Result Then
            'Nachfragen, ob wirklich gelöscht werden soll
            If LanviVo.C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.ASK_YES_NO, "") = MsgBoxResult.Yes Then
                Dim Id As String() = Split(IDs, ",")
                If Result Then
                    For i = 0 To UBound(Id)
                        C_Data.BeginTransaction()
                        Try
                            ' The leading 0 turns an empty ID into "0" and leaves numeric IDs
                            ' unchanged in value.
                            C_Data.ExecuteSQL("DELETE FROM WEB_USERS WHERE ID = 0" & Id(i))
                            Result = True
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.INFORMATION)
                            C_Data.Rollback()
                            Delete = False
                        End Try
                    Next
                End If
            Else
                Result = False
            End If
        End If
        Return Result
    End Function

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Passing Nothing reloads the focused row's values, which discards the unsaved edits.
        gvWebBenutzer_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub gvWebBenutzer_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvWebBenutzer.BeforeLeaveRow
        ' The focus can move to another row only while Close is enabled, so an open edit keeps its
        ' row.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_WEB_Benutzer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means there are unsaved changes. Yes tries to save, and closing
        ' is cancelled if Save is still enabled afterwards. No discards the edits, and Cancel
        ' keeps the form open.
        If bbiSpeichern.Enabled Then
            Select Case CalneRio.C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' The grid layout is stored on every close that is not cancelled.
        C_Position.SaveFormDX(Me, {gcWebBenutzer})
    End Sub

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick,
                                                                                bbiExportToXLSX.ItemClick,
                                                                                bbiExportToHTML.ItemClick,
                                                                                bbiExportToText.ItemClick,
                                                                                bbiExportToMHT.ItemClick,
                                                                                bbiExportToXLS.ItemClick,
                                                                                bbiExportToRTF.ItemClick
        ' Every export button shares this handler, and the clicked item decides the output format.
        c_grid.Export(gcWebBenutzer, gvWebBenutzer, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcWebBenutzer, Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        Me.pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvWebBenutzer_DoubleClick(sender As Object, e As EventArgs) Handles gvWebBenutzer.DoubleClick
        ' A double-click opens editing only on a data row and only when the edit button is both
        ' enabled and shown.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim selectView As GridView = sender
            Dim ptClicked As Point = selectView.GridControl.PointToClient(MousePosition)
            Dim BaseInfo As GridHitInfo = selectView.CalcHitInfo(ptClicked)
            ' Clicks on headers or empty grid space are ignored.
            If BaseInfo.InRow Then bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub gvWebBenutzer_RowCountChanged(sender As Object, e As EventArgs) Handles gvWebBenutzer.RowCountChanged
        ' When the row count changes and a row is still focused, the detail fields are reloaded
        ' from that row.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvWebBenutzer_FocusedRowChanged(gvWebBenutzer, Nothing)
        End If
    End Sub

    Private Sub bbiEmailPasswordReset_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiTemplateEmailPasswordReset.ItemClick
        Dim F_EinstellungenMailText As New F_EinstellungenMailText
        ' bolReadOnly is passed through, so the template editor follows this form's read-only
        ' state.
        F_EinstellungenMailText.Run("WEB_USERS_PSW_RESET", bolReadOnly)
        F_EinstellungenMailText.Dispose()
    End Sub
    Private Sub uctUSERNAME_ValueChanged() Handles uctUSERNAME.ValueChanged
        If bolUserAsEmail Then
            ' Keeps the e-mail field matching the username while the username serves as the
            ' address.
            uctEmail.Value = uctUSERNAME.Value
        End If
    End Sub
    Private Sub bbiPasswordReset_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPasswordReset.ItemClick
        If gvWebBenutzer.FocusedRowHandle >= 0 Then
            Dim ID = gvWebBenutzer.GetDataRow(gvWebBenutzer.FocusedRowHandle).Item("ID").ToString
            ' An empty result from SetNewPassword means no new password was chosen, so nothing is
            ' saved.
            Dim newPassword = C_Password.SetNewPassword(uctPassword.ValueCaption)
            If Not newPassword = "" Then
                ' The string ID is converted to the Integer parameter of SavePassword.
                SavePassword(ID, newPassword)
            End If
        End If
    End Sub

End Class
