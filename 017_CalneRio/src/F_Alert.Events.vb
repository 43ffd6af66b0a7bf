' Handles the alert editor's ribbon buttons and option changes. Saving checks required fields,
' rejects a second global alert on the same record and rejects a start date after the end date,
' then writes the alert row keyed by IdAlert and closes. Deleting removes that row. Both set
' bolRun before closing, while the close button leaves it unchanged. uctACL.Tag carries the ACL id
' from the option handlers into the save.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports LanviVo
Imports LanviVo.ucMssgBoxTyp
Imports LanviVo.ucTextDrag
Imports DorlaVex
Imports ObraBex

Partial Public Class F_Alert
    Inherits RibbonForm

    Private Sub bbiSpeichern_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Nothing below runs unless the required-field check on grcoMain passes.
        If LanviVo.C_Layout.RequiredCheckDX("", grcoMain) Then
            ' When Global is ticked, any other global alert row on the same record blocks saving. The ID
            ' <> IdAlert filter keeps an edited alert from matching itself.
            If uccGlobal.ValueChecked AndAlso
               C_Data.Table("SELECT ID FROM ALERT WHERE ID <> " & IdAlert &
                            " AND ID_" & strTable & IIf(strTable = "USERS", "_LV", "") & " = " & IdKopf &
                            " AND IST_GLOBAL = 1").Rows.Count <> 0 Then

                C_MssgBox.ucMssgBox("Global existiert bereits.$", ucInformation, "", "")
                uccGlobal.Focus()

            ElseIf ucdDatumVon.Value <> "" AndAlso
                   ucdDatumBis.Value <> "" AndAlso
                   ucdDatumVon.ValueDate > ucdDatumBis.ValueDate Then

                ' Both field captions are passed in braces to fill the message.
                C_MssgBox.Meldung("FE-GL-43{" & ucdDatumVon.ValueCaption & "}{" & ucdDatumBis.ValueCaption & "}", ucCritical, "", "")

                ucdDatumVon.Focus()
            Else
                ' Rows are linked through column ID_ plus strTable, with _LV added for USERS, so
                ' strTable "X" gives ID_X and "USERS" gives ID_USERS_LV. When IdAlert is not 0,
                ' the DATUM and ID_USERS entries get an empty column name. ICON is 1 for Fehler,
                ' else 2 for Sicher, else 3. An empty uctACL.Tag becomes DBNull.
                LanviVo.C_Layout.ExecuteFormatSQL("ALERT", "ID", IdAlert,
                                          {
                                              {IIf(IdAlert = 0, "DATUM", ""), "GETDATE()"},
                                              {IIf(IdAlert = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                              {"DATUM_ANDERUNG", "GETDATE()"},
                                              {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                              {"ID_" & strTable & IIf(strTable = "USERS", "_LV", ""), IdKopf},
                                              {"ICON", IIf(UccFehler.ValueChecked, 1, IIf(UccSicher.ValueChecked, 2, 3))},
                                              {"DATUM_GUELTIG_VON", ucdDatumVon},
                                              {"DATUM_GUELTIG_BIS", ucdDatumBis},
                                              {"IST_FOCUS", uccFokusklick},
                                              {"IST_GLOBAL", uccGlobal},
                                              {"ID_ACL", If(uctACL.Tag = "", DBNull.Value, CInt(uctACL.Tag))},
                                              {"TEXT", ucrText}
                                         })
                ' Set only after a save or delete, so a plain close leaves bolRun as it was.
                bolRun = True
                Close()
            End If
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        C_Data.ExecuteSQL("DELETE FROM ALERT WHERE ID = " & IdAlert)
        bolRun = True
        Close()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub F_Alert_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, including after save and delete.
        C_Position.SaveFormDX(Me, {})
    End Sub

    ''' <summary>
    ''' Looks up the current shared ACL id, not a chosen one. If no row is found, both the shown
    ''' value and the Tag are cleared, so the save writes a NULL ID_ACL.
    ''' </summary>
    Private Sub uccACL_ValueChanged() Handles uccACL.ValueChanged
        Dim dtbTemp As DataTable = C_Data.Table("SELECT KURZ FROM ACL WHERE ID = " & C_SharedData.ID_ACL)

        If dtbTemp.Rows.Count = 0 Then
            uctACL.Value = ""
            uctACL.Tag = ""
        Else
            uctACL.Value = dtbTemp.Rows(0).Item(0).ToString
            uctACL.Tag = C_SharedData.ID_ACL.ToString
        End If
        dtbTemp = Nothing
    End Sub

    Private Sub uccBenutzer_ValueChanged() Handles uccBenutzer.ValueChanged
        ' Changing the user or global option drops any ACL already picked.
        uctACL.Value = ""
        uctACL.Tag = ""
    End Sub

    Private Sub uccGlobal_ValueChanged() Handles uccGlobal.ValueChanged
        uctACL.Value = ""
        uctACL.Tag = ""
    End Sub

End Class
