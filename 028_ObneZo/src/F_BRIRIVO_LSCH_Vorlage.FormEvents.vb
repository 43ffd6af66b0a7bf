' Runs the toolbar and lifecycle events of a document form that edits a header record identified
' by IdLieferschein plus a grid of detail rows. The enabled state of the save and edit buttons
' tells the code whether the form is in edit mode, and several handlers drive each other through
' PerformClick instead of shared helpers. Moving detail rows sets bolChange, and closing releases
' the record lock unless bolReadonly is set. CustPrufung runs a stored-procedure check and turns
' its answer into 1 for pass or -1 for stop. RequiredFieldsRecursive clears the required flag on
' known editor types, then sets it again on a few fixed fields.
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex
Imports CalneRio
Imports DorlaVex.C_Data

Partial Public Class F_BRIRIVO_LSCH_Vorlage
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub F_Lieferschein_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button is taken to mean that unsaved edits are pending.
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If save is still enabled after the click, the save did not finish, so
                    ' closing is cancelled and the edits stay on screen.
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    ' A record that was never saved (ID 0) has nothing to reload. Skipping the
                    ' cancel click also avoids bbiAbbrechen calling Close again while the form is
                    ' already closing.
                    If IdLieferschein = 0 Then
                        Exit Select
                    End If
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        ElseIf bbiBearbeiten.Enabled = True AndAlso IdLieferschein > 0 Then
            ' A saved record outside edit mode may not be closed while it has no detail rows. The
            ' form switches to the detail tab and edit mode instead.
            If ucControlsDetail.GridRowCount = 0 Then
                C_MssgBox.Meldung("FE-LG-01", ucMssgBoxTyp.Fehler, "", "")
                xtcKopf.SelectedTabPage = xtpDetail
                EnableButtons(True)
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Runs on every close that is not cancelled above, so the form position is saved even when
        ' the user discards changes.
        C_Position.SaveFormDX(Me)
        If bolReadonly = False Then
            C_Lock.LockOff("ID_LIEFERSCHEIN", IdLieferschein)
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' With ID 0 there is no stored record to reload, so cancelling a new record closes the
        ' form.
        If IdLieferschein = 0 Then
            EnableButtons(True)
            bbiClose.PerformClick()
            Exit Sub
        End If

        RefreshData()
        EnableButtons(True)
        RefreshGrid(0)
    End Sub


    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub F_Lieferschein_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' A new record opens directly in edit mode.
        If IdLieferschein = 0 AndAlso bbiBearbeiten.Enabled = True Then
            bbiBearbeiten.PerformClick()
        End If
    End Sub


    Public Sub xtcAdr_Click(sender As Object, e As EventArgs) Handles xtcKopf.Click
        If bbiSpeichern.Enabled = False Then
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim f As New F_DetailInfo
        f.Run(IdLieferschein, "LIEFERSCHEIN")
        f.Dispose()
    End Sub

    ' ---------------------------------
    ' Speichern & Close
    ' ---------------------------------
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        ' Save is taken to have succeeded only if the edit button came back enabled. Otherwise the
        ' form stays open.
        If bbiBearbeiten.Enabled = True Then
            bbiClose.PerformClick()
        End If
    End Sub

    ' ---------------------------------
    ' ucDetailGrid Me.ucControlsDetail
    ' ---------------------------------
    Private Sub bbiDown_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDown.ItemClick
        ' The change flag is set only when the grid reports that a row actually moved, for example
        ' not when the top row is moved up.
        If ucControlsDetail.MoveRowDown() Then
            bolChange = True
        End If
    End Sub

    Private Sub bbiUp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiUp.ItemClick
        If ucControlsDetail.MoveRowUp() Then
            bolChange = True
        End If
    End Sub

    Private Function CustPrufung(pDetailID As Integer) As Integer
        Dim intRet As Integer
        intRet = CustPrufung(pDetailID, False)
        Return intRet
    End Function


    Private Function CustPrufung(DetailID As Integer, isVermarktung As Boolean) As Integer

        Const conProzName As String = "cust_midetor_BRIRIVO_LIEFERSCHEIN_PRUF"
        ' Stays 1 when the procedure returns no rows, fewer than two columns, or an unknown type,
        ' so those cases count as passed.
        Dim int_Ret As Integer = 1
        Dim dt As DataTable = Nothing
        Dim Params() As SqlParameter
        Dim intDetailID As Integer = 0

        If DetailID <> 0 Then
            intDetailID = DetailID
        End If

        Params = New SqlParameter() {
            ParBindInt32("pID_LIEFERSCHEIN", IdLieferschein),
            ParBindInt32("pID_LIEFERSCHEIN_DETAIL", intDetailID),
            ParBindInt32("pIST_VERMARKTUNG", If(isVermarktung, 1, 0)),
            ParBindInt32("pID_USERS", C_SharedData.ID_User),
            ParBindInt32("pID_ACL", C_SharedData.ID_ACL)
        }

        dt = Table(conProzName, Params)
        If dt.Rows.Count <> 0 AndAlso dt.Columns.Count >= 2 Then
            Dim dtTyp As String = dt.Rows(0)(0).ToString
            ' Column 0 holds the type and column 1 the message. A blank message is replaced by
            ' text naming the procedure.
            Dim dtMeldung As String = If(Trim(dt.Rows(0)(1).ToString) = "", "leer sp ( " & conProzName & "  )", dt.Rows(0)(1).ToString)

            Select Case dtTyp
                Case "INFO"
                    C_MssgBox.ucMssgBox(dtMeldung, ucMssgBoxTyp.Info, "", "")
                Case "FEHLER"
                    C_MssgBox.ucMssgBox(dtMeldung, ucMssgBoxTyp.Fehler, "", "")
                    int_Ret = -1
                Case "SICHER"
                    ' For "SICHER", answering Yes gives 1 and any other answer gives -1. For
                    ' example, the row ("SICHER", "…") answered with No returns -1.
                    Select Case C_MssgBox.ucMssgBox(dtMeldung, ucMssgBoxTyp.YesNo, "", "")
                        Case MsgBoxResult.Yes
                            int_Ret = 1
                        Case Else
                            int_Ret = -1
                    End Select
            End Select
        End If
        Return int_Ret
    End Function

    Private Sub RequiredFields(pGC As DevExpress.XtraEditors.GroupControl)
        ' Standard
        RequiredFieldsRecursive(pGC.Controls)
    End Sub

    Private Sub RequiredFieldsRecursive(pCtrlColl As Control.ControlCollection)
        ' Controls are late-bound as Object, so Controls and ValueRequired are resolved at
        ' runtime. Children are visited before their parent is matched.
        For Each ctrl As Object In pCtrlColl
            If ctrl.Controls.count <> 0 Then
                RequiredFieldsRecursive(ctrl.Controls)
            End If
            ' Types are matched by their exact class-name string, so a renamed or new editor type
            ' is not cleared.
            Select Case ctrl.GetType.Name
                Case "ucDate", "ucDateGALBEVIK", "ucNumber", "ucNumberGALBEVIK", "ucText", "ucTextGALBEVIK", "ucRTF", "ucRTFRLP", "ucHelp", "ucHelpGALBEVIK"
                    ctrl.ValueRequired = False
            End Select
        Next
        'Control Tlieferschein-Nr.
        ucControlsLSCH.uctTLFSNr.ValueRequired = True
        ' These fixed settings run at the end of every recursive call, after the loop. That way
        ' they override the blanket clearing, and they always target ucControlsLSCH and
        ' ucControlsDetail, whatever collection was passed in.
        ucControlsLSCH.uctTLFSNr.ValueLock = False
        ucControlsLSCH.uchBereitsmeldungNr.ValueLock = True
        ucControlsLSCH.uchTA.ValueLock = True
        ' ACL Lagerort Verwalter
        ucControlsLSCH.uchACLOrg.ValueRequired = True
        ucControlsLSCH.uchACLOrg.ValueLock = False
        'Detail
        ucControlsDetail.uctDetailProjNr.ValueLock = True
    End Sub

End Class
