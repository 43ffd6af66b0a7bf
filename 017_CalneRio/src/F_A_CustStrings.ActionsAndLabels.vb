' Edits the customer-specific override texts (full, short and list-view) of one text entry for the
' current UI language, stored in the table named by tableString. Save and Delete each run one
' UPDATE, set bolChange, reload via RefreshData and reset the buttons, while Cancel only reloads.
' RefreshLabels previews the resulting texts and runs whenever an edit field is left.
Imports WfpLocCore.C_Loc
Imports DorlaVex.C_Data
Imports LanviVo.C_Position
Imports LanviVo.C_MssgBox

Partial Public Class F_A_CustStrings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' The language code is appended to each column name, so only the current language's three
        ' columns change. An empty field is written as NULL, anything else as an N'' literal with
        ' apostrophes doubled, e.g. O'Neil becomes N'O''Neil'.
        ExecuteSQL(" UPDATE " & tableString & " SET " & _
                    " STRING_CUST_" & WfpLocCore.C_Loc.Language & " = " & IIf(uctStringCust.Value = "", "NULL", "N'" & Replace(uctStringCust.Value, "'", "''") & "'") & "," & _
                    " STRING_CUST_KURZ_" & WfpLocCore.C_Loc.Language & " = " & IIf(uctStringCustKurz.Value = "", "NULL", "N'" & Replace(uctStringCustKurz.Value, "'", "''") & "'") & "," & _
                    " STRING_CUST_LV_" & WfpLocCore.C_Loc.Language & " = " & IIf(uctStringCustLv.Value = "", "NULL", "N'" & Replace(uctStringCustLv.Value, "'", "''") & "'") & _
                    " WHERE ID = 0" & IdStrings)

        ' Records that data changed in this session before the grid is reloaded.
        bolChange = True
        RefreshData()
        EnableButtons(True)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        RefreshData()
        RefreshLabels()
        EnableButtons(True)
    End Sub


    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The row is cleared only when the confirmation is answered Yes.
        If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
            ' All three override columns of the current language become NULL, and other languages
            ' keep their values.
            ExecuteSQL(" UPDATE " & tableString & " SET " &
                       " STRING_CUST_" & WfpLocCore.C_Loc.Language & " = NULL , " &
                       " STRING_CUST_KURZ_" & WfpLocCore.C_Loc.Language & " = NULL , " &
                       " STRING_CUST_LV_" & WfpLocCore.C_Loc.Language & " = NULL " &
                       " WHERE ID = 0" & IdStrings)

            bolChange = True
            RefreshData()
            RefreshLabels()
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub F_A_CustStrings_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button is taken to mean there are unsaved edits.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If Save is still enabled after the click, the save did not finish, so
                    ' closing is cancelled and the edits stay on screen.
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
        ' The form layout is stored only when the close goes ahead.
        SaveFormDX(Me)
    End Sub

    Private Sub F_A_CustStrings_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        gcMain.Focus()
    End Sub

    Private Sub sbCustLv_Click(sender As Object, e As System.EventArgs) Handles sbCustLv.Click

    End Sub

    Private Sub sbCustKurz_Click(sender As Object, e As System.EventArgs) Handles sbCustKurz.Click

    End Sub

    Private Sub sbCustTooltip_Click(sender As Object, e As System.EventArgs) Handles sbCust.Click

    End Sub

    Private Sub uctStringCust_Leave(sender As Object, e As System.EventArgs) Handles uctStringCust.Leave
        RefreshLabels()
    End Sub

    Private Sub uctStringCustKurz_Leave(sender As Object, e As System.EventArgs) Handles uctStringCustKurz.Leave
        RefreshLabels()
    End Sub

    Private Sub uctStringCustLv_Leave(sender As Object, e As System.EventArgs) Handles uctStringCustLv.Leave
        RefreshLabels()
    End Sub

    Private Sub RefreshLabels()
        ' Prefers the short text, then the full text, then the fixed text; e.g. short empty, full
        ' "Total" and fixed "Sum" gives "Total".
        uctValue.ValueCaption = IIf(uctStringCustKurz.Value = "", IIf(uctStringCust.Value = "", uctStringFix.Value, uctStringCust.Value), uctStringCustKurz.Value)
        uctValue.ValueCaptionToolTip = IIf(uctStringCust.Value = "", uctStringFix.Value, uctStringCust.Value)
        If gvHelp.Columns.Count > 0 Then
            ' Uses the list-view text, or the caption computed above when it is empty; the count
            ' check avoids indexing an empty column collection.
            gvHelp.Columns(0).Caption = IIf(uctStringCustLv.Value = "", uctValue.ValueCaption, uctStringCustLv.Value)
        End If
    End Sub


End Class
