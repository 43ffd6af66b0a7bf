' Form logic for unit records in T_ME, covering the wood flag checkboxes and the unit grid. The
' checkbox handlers keep the seven flags FM, RM, ATTO, SRM, MWH, TRANSP and LUTRO mutually
' exclusive, and clearing uccHOLZ clears all seven. CheckHolzEinh then checks the one flag left
' checked against the table. Double-clicks and row-count changes on gvME are routed to the edit
' button and the focused-row handler.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ObraBex.ucSearchButton
Imports DorlaVex

Partial Public Class F_A_T_ME
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns the name of the first checked flag that another record (UNZULASSIG = 0) already
    ''' carries, or an empty string when none conflicts. Excluding ucnID.Value keeps the record
    ''' being edited from matching itself. Example: uccRM is checked and some other row has RM=1, so
    ''' the result is "RM".
    ''' </summary>
    Private Function CheckHolzEinh() As String
        CheckHolzEinh = ""

        ' Each branch queries the database before it tests its checkbox, so a call can run up to
        ' seven COUNT queries. The flags are tested in a fixed order, and the first hit wins.
        If C_Data.Table("SELECT COUNT(ID) FROM T_ME WHERE FM=1 AND UNZULASSIG =0 AND  ID <> " & ucnID.Value).Rows(0)(0) > 0 And uccFM.ValueChecked Then
            Return "FM"
        ElseIf C_Data.Table("SELECT COUNT(ID) FROM T_ME WHERE RM=1 AND UNZULASSIG =0 AND ID <> " & ucnID.Value).Rows(0)(0) > 0 And uccRM.ValueChecked Then
            Return "RM"
        ElseIf C_Data.Table("SELECT COUNT(ID) FROM T_ME WHERE ATTO=1 AND UNZULASSIG =0 AND ID <> " & ucnID.Value).Rows(0)(0) > 0 And uccATTO.ValueChecked Then
            Return "ATTO"
        ElseIf C_Data.Table("SELECT COUNT(ID) FROM T_ME WHERE SRM=1 AND UNZULASSIG =0 AND ID <> " & ucnID.Value).Rows(0)(0) > 0 And uccSRM.ValueChecked Then
            Return "SRM"
        ElseIf C_Data.Table("SELECT COUNT(ID) FROM T_ME WHERE MWH=1 AND UNZULASSIG =0 AND ID <> " & ucnID.Value).Rows(0)(0) > 0 And uccMWH.ValueChecked Then
            Return "MWH"
        ElseIf C_Data.Table("SELECT COUNT(ID) FROM T_ME WHERE TRANSP=1 AND UNZULASSIG =0 AND ID <> " & ucnID.Value).Rows(0)(0) > 0 And uccTRANSP.ValueChecked Then
            Return "TRANSP"
        ElseIf C_Data.Table("SELECT COUNT(ID) FROM T_ME WHERE LUTRO=1 AND UNZULASSIG =0 AND ID <> " & ucnID.Value).Rows(0)(0) > 0 And uccLUTRO.ValueChecked Then
            Return "LUTRO"
        End If

    End Function

    ''' <summary>
    ''' Only the unchecked case acts, so unchecking the wood flag leaves no sub-flag set. Checking
    ''' it leaves the sub-flags untouched.
    ''' </summary>
    Private Sub uccHOLZ_ValueChanged() Handles uccHOLZ.ValueChanged
        If uccHOLZ.ValueChecked = False Then
            uccFM.ValueChecked = False
            uccRM.ValueChecked = False
            uccATTO.ValueChecked = False
            uccSRM.ValueChecked = False
            uccMWH.ValueChecked = False
            uccTRANSP.ValueChecked = False
            uccLUTRO.ValueChecked = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit action only when its button is enabled and always visible, so a double-click
    ''' cannot bypass the button state.
    ''' </summary>
    Private Sub gvME_DoubleClick(sender As Object, e As EventArgs) Handles gvME.DoubleClick

        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view = CType(sender, GridView)
            ' MousePosition is in screen coordinates, and it must be converted to the grid's
            ' client coordinates before the hit test.
            Dim pt = view.GridControl.PointToClient(MousePosition)
            Dim info = view.CalcHitInfo(pt)
            ' Double-clicks on headers, empty space or other non-row areas are ignored.
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reruns the focused-row handler after rows are added or removed, but only when the focused
    ''' handle still maps to a data row.
    ''' </summary>
    Private Sub gvME_RowCountChanged(sender As Object, e As EventArgs) Handles gvME.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvME_FocusedRowChanged(gvME, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' These handlers run on every value change, including unchecking. Each one clears the other
    ''' six flags, so at most one flag stays checked.
    ''' </summary>
    Private Sub uccFM_ValueChanged() Handles uccFM.ValueChanged
        uccRM.ValueChecked = False
        uccATTO.ValueChecked = False
        uccSRM.ValueChecked = False
        uccMWH.ValueChecked = False
        uccTRANSP.ValueChecked = False
        uccLUTRO.ValueChecked = False
    End Sub

    Private Sub uccRM_ValueChanged() Handles uccRM.ValueChanged
        uccFM.ValueChecked = False
        uccATTO.ValueChecked = False
        uccSRM.ValueChecked = False
        uccMWH.ValueChecked = False
        uccTRANSP.ValueChecked = False
        uccLUTRO.ValueChecked = False
    End Sub

    Private Sub uccATTO_ValueChanged() Handles uccATTO.ValueChanged
        uccFM.ValueChecked = False
        uccRM.ValueChecked = False
        uccSRM.ValueChecked = False
        uccMWH.ValueChecked = False
        uccTRANSP.ValueChecked = False
        uccLUTRO.ValueChecked = False
    End Sub

    Private Sub uccSRM_ValueChanged() Handles uccSRM.ValueChanged
        uccFM.ValueChecked = False
        uccRM.ValueChecked = False
        uccATTO.ValueChecked = False
        uccMWH.ValueChecked = False
        uccTRANSP.ValueChecked = False
        uccLUTRO.ValueChecked = False
    End Sub

    Private Sub uccMWH_ValueChanged() Handles uccMWH.ValueChanged
        uccFM.ValueChecked = False
        uccRM.ValueChecked = False
        uccATTO.ValueChecked = False
        uccSRM.ValueChecked = False
        uccTRANSP.ValueChecked = False
        uccLUTRO.ValueChecked = False

    End Sub

    Private Sub uccLUTRO_ValueChanged() Handles uccLUTRO.ValueChanged
        uccFM.ValueChecked = False
        uccRM.ValueChecked = False
        uccATTO.ValueChecked = False
        uccSRM.ValueChecked = False
        uccMWH.ValueChecked = False
        uccTRANSP.ValueChecked = False
    End Sub

    Private Sub uccTRANSP_ValueChanged() Handles uccTRANSP.ValueChanged
        uccFM.ValueChecked = False
        uccRM.ValueChecked = False
        uccATTO.ValueChecked = False
        uccSRM.ValueChecked = False
        uccMWH.ValueChecked = False
        uccLUTRO.ValueChecked = False
    End Sub

End Class
