' Edits rows of the gvMantel grid and a matching detail panel, and keeps dependent values in step
' with what the user enters. Three lookups (Holzart, Gkl, Stkl) are filtered through mapping
' tables by the selected Holzsorte, both in the detail lookups and in the grid's inline editors.
' After a grid edit, IDs that the new Holzsorte does not allow are cleared. Value changes cascade:
' a new Holzsorte rechecks Gkl and Holzart and then recalculates Stkl, and Holzart or Rindenkennz
' changes rerun CalculateRinde before CalculateStkl. Validating ucnDm can split one typed entry
' into a length and a diameter, then recomputes Rinde, KUBATUR and Stkl.
Imports DevExpress.XtraEditors

Partial Public Class F_HAB_Mantel
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Runs when an inline cell editor closes. Any of the four inputs to CalculateRundKubatur
    ''' recomputes the row's KUBATUR from the row's current values, passed as strings. A new
    ''' Holzsorte triggers three checks that clear each dependent ID the mapping tables no longer
    ''' allow.
    ''' </summary>
    Private Sub gvMantel_HiddenEditor(sender As Object, e As EventArgs) Handles gvMantel.HiddenEditor
        With gvMantel
            If .FocusedColumn.FieldName = "DM" Or .FocusedColumn.FieldName = "LAENGE" Or .FocusedColumn.FieldName = "RINDE_WERT" Or .FocusedColumn.FieldName = "STK" Then

                .SetFocusedRowCellValue("KUBATUR", WfpTimber.TimberCalculator.CalculateRundKubatur(.GetFocusedRowCellValue("STK").ToString, .GetFocusedRowCellValue("DM").ToString, .GetFocusedRowCellValue("LAENGE").ToString, .GetFocusedRowCellValue("RINDE_WERT").ToString, False, MengeRundungEinzel))
            ElseIf .FocusedColumn.FieldName = "ID_T_HOLZSORTE" Then
                ' The "0" prefix in front of each cell value keeps the SQL valid when a cell is
                ' empty or DBNull: an empty value gives 0, and 12 gives 012, which still compares
                ' as 12. No rows means this Holzart is not mapped to the row's Holzsorte.
                If DorlaVex.C_Data.Table("  SELECT ID" & " FROM (" & _
                            " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG," & _
                            " LDNR FROM T_HOLZART  " & _
                            " LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID " & _
                            " WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 And TSP_HS_HA.ID_T_HOLZSORTE = 0" & gvMantel.GetFocusedRowCellValue("ID_T_HOLZSORTE") & " AND TSP_HS_HA.ID_T_HOLZART = 0" & gvMantel.GetFocusedRowCellValue("ID_T_HOLZART") & " ) A " & _
                            " ORDER BY A.LDNR").Rows.Count = 0 Then

                    gvMantel.SetFocusedRowCellValue("ID_T_HOLZART", DBNull.Value)
                End If

                ' Same check as above, for Gkl via TSP_HS_GKL; an unmapped Gkl is cleared to
                ' DBNull.
                If DorlaVex.C_Data.Table("  SELECT ID" & " FROM (" & _
                                   " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG," & _
                                   " LDNR FROM T_GKL  " & _
                                   " LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID " & _
                                   " WHERE ISNULL(T_GKL.UNZULASSIG,0)=0 And TSP_HS_GKL.ID_T_HOLZSORTE = 0" & gvMantel.GetFocusedRowCellValue("ID_T_HOLZSORTE") & " AND TSP_HS_GKL.ID_T_GKL = 0" & gvMantel.GetFocusedRowCellValue("ID_T_GKL") & " ) A " & _
                                   " ORDER BY A.LDNR").Rows.Count = 0 Then
                    gvMantel.SetFocusedRowCellValue("ID_T_GKL", DBNull.Value)
                End If
                ' Same check again, for Stkl via TSP_HS_STKL.
                If DorlaVex.C_Data.Table("  SELECT ID" & " FROM (" & _
                                   " SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG," & _
                                   " LDNR FROM T_STKL  " & _
                                   " LEFT JOIN TSP_HS_STKL ON ID_T_STKL = T_STKL.ID " & _
                                   " WHERE ISNULL(T_STKL.UNZULASSIG,0)=0 And TSP_HS_STKL.ID_T_HOLZSORTE = 0" & gvMantel.GetFocusedRowCellValue("ID_T_HOLZSORTE") & " AND TSP_HS_STKL.ID_T_STKL = 0" & gvMantel.GetFocusedRowCellValue("ID_T_STKL") & " ) A " & _
                                   " ORDER BY A.LDNR").Rows.Count = 0 Then
                    gvMantel.SetFocusedRowCellValue("ID_T_STKL", DBNull.Value)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Closes only when bbiBearbeiten is enabled after the save click, so whether the form closes
    ''' depends on the button state the save handler leaves behind.
    ''' </summary>
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        If bbiBearbeiten.Enabled Then bbiClose.PerformClick()
    End Sub

    ''' <summary>
    ''' Builds the Holzart list for the detail lookup. When series mode is on and uccHolzsorte is
    ''' not checked, the list is filtered by Id_HS_Serien; otherwise it uses the selected Holzsorte,
    ''' "0"-prefixed so an empty selection yields 0.
    ''' </summary>
    Private Sub uchHolzart_ValueDataSource() Handles uchHolzart.ValueDataSource
        Dim strSQL As String

        strSQL = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG " & _
           "  FROM T_HOLZART " &
           " LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID" & _
           " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 And" & _
           " ID_T_HOLZSORTE = " & If(bciSerien.Checked = True AndAlso uccHolzsorte.ValueChecked = False, Id_HS_Serien, "0" & uchHolzsorte.ValueID) & _
           " ORDER BY T_HOLZART.LDNR "
        LanviVo.C_Comm.uchSQL(uchHolzart, strSQL)
    End Sub

    ''' <summary>
    ''' Same Holzsorte filter as the Holzart list, applied to T_GKL through TSP_HS_GKL.
    ''' </summary>
    Private Sub uchGkl_ValueDataSource() Handles uchGkl.ValueDataSource
        Dim strSQL As String

        strSQL = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG " & _
           "  FROM T_GKL " &
           " LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID" & _
           " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 And" & _
           " ID_T_HOLZSORTE = " & If(bciSerien.Checked = True AndAlso uccHolzsorte.ValueChecked = False, Id_HS_Serien, "0" & uchHolzsorte.ValueID) & _
           " ORDER BY T_GKL.LDNR "
        LanviVo.C_Comm.uchSQL(uchGkl, strSQL)
    End Sub

    ''' <summary>
    ''' Same Holzsorte filter as the Holzart list, applied to T_STKL through TSP_HS_STKL.
    ''' </summary>
    Private Sub uchStkl_ValueDataSource() Handles uchStkl.ValueDataSource
        Dim strSQL As String

        strSQL = " SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG " & _
           "  FROM T_STKL " &
           " LEFT JOIN TSP_HS_STKL ON ID_T_STKL = T_STKL.ID" & _
           " WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 And" & _
           " ID_T_HOLZSORTE = " & If(bciSerien.Checked = True AndAlso uccHolzsorte.ValueChecked = False, Id_HS_Serien, "0" & uchHolzsorte.ValueID) & _
           " ORDER BY T_STKL.LDNR "
        LanviVo.C_Comm.uchSQL(uchStkl, strSQL)
    End Sub

    ''' <summary>
    ''' Holzsorte choices are restricted by the form's IdT_ErffasungsArt through TSP_ERFASSART_HS;
    ''' the "0" prefix again turns an empty ID into 0.
    ''' </summary>
    Private Sub uchHolzsorte_ValueDataSource() Handles uchHolzsorte.ValueDataSource
        Dim strSQL As String

        strSQL = " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " & _
           "  FROM T_HOLZSORTE " & _
           " LEFT JOIN TSP_ERFASSART_HS ON ID_T_HOLZSORTE = T_HOLZSORTE.ID" & _
            " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 And" & _
           " ID_T_ERFASSUNGSART = 0" & Me.IdT_ErffasungsArt & _
           " ORDER BY T_HOLZSORTE.LDNR "
        LanviVo.C_Comm.uchSQL(Me.uchHolzsorte, strSQL)
    End Sub

    ''' <summary>
    ''' Only entries not flagged UNZULASSIG are listed, ordered by LDNR, with no dependency on other
    ''' fields.
    ''' </summary>
    Private Sub uchRindenkennz_ValueDataSource() Handles uchRindenkennz.ValueDataSource
        Dim strSQL As String

        strSQL = "SELECT T_RINDENKENNZ.ID, T_RINDENKENNZ.KURZ,T_RINDENKENNZ.LANG " & _
           " FROM T_RINDENKENNZ" & _
           " WHERE ISNULL(T_RINDENKENNZ.UNZULASSIG,0)=0 ORDER BY T_RINDENKENNZ.LDNR"

        LanviVo.C_Comm.uchSQL(Me.uchRindenkennz, strSQL)
    End Sub

    ''' <summary>
    ''' The dependent lookups are rechecked against the new Holzsorte before Stkl is recalculated
    ''' from it.
    ''' </summary>
    Private Sub uchHolzsorte_ValueChanged() Handles uchHolzsorte.ValueChanged
        uchGkl.ValueCheck()
        uchHolzart.ValueCheck()
        CalculateStkl()

    End Sub

    ''' <summary>
    ''' When an inline lookup editor opens on Gkl, Holzart or Stkl, its list is replaced by one
    ''' filtered by the focused row's Holzsorte. The UNION ALL NULL row adds an empty entry so the
    ''' cell can be cleared. The cast requires these columns to use LookUpEdit editors; any other
    ''' editor type throws InvalidCastException.
    ''' </summary>
    Private Sub gvMantel_ShownEditor(sender As Object, e As EventArgs) Handles gvMantel.ShownEditor
        Dim strSQL As String = ""
        If gvMantel.FocusedColumn Is gvMantel.Columns("ID_T_GKL") Then
            strSQL = "  SELECT ID,KURZ,LANG" & _
                " FROM (" & _
                " SELECT NULL AS ID, NULL AS KURZ , NULL  AS LANG, NULL AS LDNR UNION ALL" & _
                " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG," & _
                " LDNR FROM T_GKL  " & _
                " LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID " & _
                " WHERE ISNULL(T_GKL.UNZULASSIG,0)=0 And ID_T_HOLZSORTE = 0" & gvMantel.GetFocusedRowCellValue("ID_T_HOLZSORTE") & ") A " & _
                " ORDER BY A.LDNR"
            CType(gvMantel.ActiveEditor, LookUpEdit).Properties.DataSource = DorlaVex.C_Data.Table(strSQL)
        ElseIf gvMantel.FocusedColumn Is gvMantel.Columns("ID_T_HOLZART") Then
            strSQL = "  SELECT ID,KURZ,LANG" & _
                " FROM (" & _
                " SELECT NULL AS ID, NULL AS KURZ , NULL  AS LANG, NULL AS LDNR UNION ALL" & _
                " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG," & _
                " LDNR FROM T_HOLZART  " & _
                " LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID " & _
                " WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 And ID_T_HOLZSORTE = 0" & gvMantel.GetFocusedRowCellValue("ID_T_HOLZSORTE") & ") A " & _
                " ORDER BY A.LDNR"
            CType(gvMantel.ActiveEditor, LookUpEdit).Properties.DataSource = DorlaVex.C_Data.Table(strSQL)
        ElseIf gvMantel.FocusedColumn Is gvMantel.Columns("ID_T_STKL") Then
            strSQL = "  SELECT ID,KURZ,LANG" & _
                " FROM (" & _
                " SELECT NULL AS ID, NULL AS KURZ , NULL  AS LANG, NULL AS LDNR UNION ALL" & _
                " SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG," & _
                " LDNR FROM T_STKL  " & _
                " LEFT JOIN TSP_HS_STKL ON ID_T_STKL = T_STKL.ID " & _
                " WHERE ISNULL(T_STKL.UNZULASSIG,0)=0 And ID_T_HOLZSORTE = 0" & gvMantel.GetFocusedRowCellValue("ID_T_HOLZSORTE") & ") A " & _
                " ORDER BY A.LDNR"
            CType(gvMantel.ActiveEditor, LookUpEdit).Properties.DataSource = DorlaVex.C_Data.Table(strSQL)
        End If
    End Sub

    ''' <summary>
    ''' A double-click only starts editing when the edit button is enabled and visible and the click
    ''' landed on a data row. The hit test converts the screen mouse position to grid client
    ''' coordinates first.
    ''' </summary>
    Private Sub gvMantel_DoubleClick(sender As Object, e As EventArgs) Handles gvMantel.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim vw As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt As Point = vw.GridControl.PointToClient(Control.MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = vw.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The key and text of uchStkl go to the calculator together with Holzsorte, diameter, Rinde
    ''' value and Rindenkennz. The lookup is updated and rechecked only if the calculator changed
    ''' the key, which avoids needless ValueCheck calls.
    ''' </summary>
    Private Sub CalculateStkl()
        Dim StklKey As String = Me.uchStkl.ValueID
        Dim StklValue As String = Me.uchStkl.Value

        WfpTimber.TimberCalculator.CalculateStkl(StklKey, StklValue, Me.uchHolzsorte.ValueID, Me.ucnDm.Text, False, Me.ucnRindeWert.Value, Me.uchRindenkennz.ValueID)

        If StklKey <> Me.uchStkl.ValueID Then
            Me.uchStkl.ValueID = StklKey
            Me.uchStkl.Value = StklValue
            Me.uchStkl.ValueCheck()
        End If
    End Sub

    ''' <summary>
    ''' CalculateRinde runs first so that any Rinde value it sets is the one CalculateStkl reads
    ''' from ucnRindeWert.
    ''' </summary>
    Private Sub uchRindenkennz_ValueChanged() Handles uchRindenkennz.ValueChanged
        Me.cl_HabDll.CalculateRinde(Me.uchRindenkennz.ValueID, Me.ucnRindeWert.Value, Me.uchHolzart.ValueID, False, Me.ucnDm.Text, Me.HabDatum)
        CalculateStkl()
    End Sub

    ''' <summary>
    ''' Same order as for Rindenkennz, because the Holzart also feeds CalculateRinde.
    ''' </summary>
    Private Sub uchHolzart_ValueChanged() Handles uchHolzart.ValueChanged
        Me.cl_HabDll.CalculateRinde(Me.uchRindenkennz.ValueID, Me.ucnRindeWert.Value, Me.uchHolzart.ValueID, False, Me.ucnDm.Text, Me.HabDatum)
        CalculateStkl()
    End Sub

    ''' <summary>
    ''' In view mode (save disabled), focus entering the diameter field is moved to the grid, which
    ''' keeps the field from being edited.
    ''' </summary>
    Private Sub ucnDm_Enter(sender As Object, e As EventArgs) Handles ucnDm.Enter
        If bbiSpeichern.Enabled = False Then gcMantel.Focus()
    End Sub

    ''' <summary>
    ''' Filters keystrokes in the diameter field. Enter jumps to ucnStk, and codes 0–32 (control
    ''' keys and space) pass unchanged. A '.' or ',' becomes the current decimal separator, taken as
    ''' character 2 of 0 formatted "0.0", and is refused if one is already present. Digits are
    ''' limited in length, and every other character is refused.
    ''' </summary>
    Private Sub ucnDm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ucnDm.KeyPress
        With e.KeyChar
            If .Equals(Chr(Keys.Enter)) Then
                ValvaLia.C_Focus.SetFocus(Me, Me.ucnStk)
                Exit Sub
            End If

            If Not (e.KeyChar >= Chr(0) AndAlso e.KeyChar <= Chr(32)) Then
                If .Equals(Chr(46)) Or .Equals(Chr(44)) Then
                    e.KeyChar = Mid(CalbeTra.c_format.to_string(0, "0.0"), 2, 1)
                    If InStr(Me.ucnDm.Text, e.KeyChar) Then e.Handled = True
                ElseIf .Equals(Chr(Keys.D0)) Or .Equals(Chr(Keys.D1)) Or .Equals(Chr(Keys.D2)) Or .Equals(Chr(Keys.D3)) Or .Equals(Chr(Keys.D4)) Or .Equals(Chr(Keys.D5)) Or .Equals(Chr(Keys.D6)) Or .Equals(Chr(Keys.D7)) Or .Equals(Chr(Keys.D8)) Or .Equals(Chr(Keys.D9)) Then
                    ' iDotPos is 1-based and 0 when there is no separator. The integer-part limit
                    ' applies while the caret is before the separator or none exists.
                    Dim iDotPos As Integer = InStr(Me.ucnDm.Text, Mid(CalbeTra.c_format.to_string(0, "0.0"), 2, 1))
                    If iDotPos = 0 Or Me.ucnDm.SelectionStart < iDotPos Then
                        Dim strTmp As String
                        ' Left(text, iDotPos) still includes the separator, so "123456789," counts
                        ' as 10 and a further digit before it is refused.
                        If iDotPos = 0 Then strTmp = Me.ucnDm.Text Else strTmp = Microsoft.VisualBasic.Left(Me.ucnDm.Text, iDotPos)

                        If Len(strTmp) >= 10 Then e.Handled = True
                    Else
                        ' Mid from iDotPos includes the separator, hence the -1. For "12,345" this
                        ' gives 4 - 1 = 3 decimals, so a fourth digit is refused.
                        If Len(Microsoft.VisualBasic.Mid(Me.ucnDm.Text, iDotPos)) - 1 >= 3 Then e.Handled = True
                    End If
                Else
                    e.Handled = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' While the right button is held and the pointer leaves the control's display area, the
    ''' control captures the mouse; MouseUp always releases it.
    ''' </summary>
    Private Sub ucnDm_MouseMove(sender As Object, e As MouseEventArgs) Handles ucnDm.MouseMove
        If e.Button = MouseButtons.Right Then
            If Not Me.ucnDm.Capture Then
                If Not Me.ucnDm.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then Me.ucnDm.Capture = True
            End If
        End If
    End Sub

    Private Sub ucnDm_MouseUp(sender As Object, e As MouseEventArgs) Handles ucnDm.MouseUp
        Me.ucnDm.Capture = False
    End Sub

    ''' <summary>
    ''' dblL is one more than the largest integer part ucnLaenge can hold. For example, ValueSize 4
    ''' and ValueDecimal 2 give "99" + 1 = 100. The split only happens for entries with exactly
    ''' three decimals, or with at least three characters and no separator.
    ''' </summary>
    Private Sub ucnDm_Validated(sender As Object, e As EventArgs) Handles ucnDm.Validated
        Dim strDot As String = Mid(CalbeTra.c_format.to_string(0, "0.0"), 2, 1)
        Dim dblL As Double = CDbl(StrDup(Me.ucnLaenge.ValueSize - Me.ucnLaenge.ValueDecimal, "9")) + 1
        Dim iDotPos As Integer = InStr(1, ucnDm.Text, strDot)
        Dim is3Stellig As Boolean
        Dim dblDm As Double

        If iDotPos > 0 Then
            is3Stellig = (Len(Mid(Me.ucnDm.Text, iDotPos + 1, Len(Me.ucnDm.Text) - iDotPos)) = 3)
        Else
            is3Stellig = (Len(Me.ucnDm.Text) >= 3)
        End If
        If is3Stellig Then
            Me.ucnDm.Tag = ""

            If Not IsNumeric(Me.ucnDm.Text) Then Me.ucnDm.Text = 0

            dblDm = Me.ucnDm.Text

            If iDotPos > 0 Then

                Dim dblDecimal As Double = 0
                Dim dblDecimal1 As Double = 0
                Dim LengthLen As Integer = Len(Me.ucnDm.Text) - iDotPos
                Dim dblL1 As Integer = Fix(Me.ucnDm.Text)
                Dim strDm As String = Mid(Me.ucnDm.Text, iDotPos + 1, LengthLen)
                Dim i As Integer

                ' Each i whose last i decimal digits are under 200 splits the decimals, and the
                ' largest such i wins. For "12,345", i=1 gives Dm 5 and length 12.34, and i=2
                ' gives Dm 45 and length 12.3, which is kept when 12.3 < dblL.
                If CDbl(strDm) > 9 Then
                    For i = 1 To Len(strDm) - 1
                        If CDbl(strDm) Mod 10 ^ i < 200 Then
                            dblDecimal = CDbl(strDm) Mod 10 ^ i
                            dblDecimal1 = Fix(CDbl(strDm) / 10 ^ i)
                            dblDecimal1 = dblDecimal1 / 10 ^ (Len(strDm) - i)
                        End If
                    Next

                    If dblL > dblL1 + dblDecimal1 Then
                        Me.ucnLaenge.Value = dblL1 + dblDecimal1
                        Me.ucnDm.Text = dblDecimal
                    End If
                Else
                    If dblL > dblL1 + (CDbl(strDm) / 10) Then
                        Me.ucnLaenge.Value = dblL1 + (CDbl(strDm) / 10)
                        Me.ucnDm.Text = 0
                    End If
                End If

                ' Zero values are rewritten as a plain 0, so text such as "0,000" becomes "0".
                If CDbl(Me.ucnLaenge.Value) = 0 Then Me.ucnLaenge.Value = 0
                If CDbl(Me.ucnDm.Text) = 0 Then Me.ucnDm.Text = 0
            Else
                ' Without a separator, values over 200 take the hundreds as the length and the
                ' rest as Dm. For example, 1245 gives length 12 and Dm 45 if 12 < dblL. Values
                ' from 100 to 200 stay as the diameter.
                If dblDm > 200 Then
                    If dblL > dblDm \ 100 Then
                        Me.ucnDm.Text = dblDm Mod 100
                        Me.ucnLaenge.Value = dblDm \ 100
                    End If
                End If
            End If

            ' A result without a separator is reformatted as a whole number, and empty text
            ' becomes "0".
            If InStr(1, Me.ucnDm.Text, strDot) = 0 Then Me.ucnDm.Text = CalbeTra.c_format.to_string(CDbl(IIf(Trim(Me.ucnDm.Text) = "", "0", Me.ucnDm.Text)), "#0")

        End If

        ' The label is shown bold while the diameter is empty and regular otherwise.
        If Me.ucnDm.Text = "" Then
            Me.lcDm.Font = New System.Drawing.Font(Me.lcDm.Font.FontFamily, Me.lcDm.Font.Size, System.Drawing.FontStyle.Bold)
        Else
            Me.lcDm.Font = New System.Drawing.Font(Me.lcDm.Font.FontFamily, Me.lcDm.Font.Size, System.Drawing.FontStyle.Regular)
        End If
        ' Recalculates in order: Rinde from the final diameter, then KUBATUR from the detail
        ' fields, then Stkl. Tag keeps the text as it stood after this validation.
        Me.cl_HabDll.CalculateRinde(Me.uchRindenkennz.ValueID, Me.ucnRindeWert.Value, Me.uchHolzart.ValueID, False, Me.ucnDm.Text, Me.HabDatum)
        Me.ucnKubatur.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(Me.ucnStk.Value, Me.ucnDm.Text, Me.ucnLaenge.Value, Me.ucnRindeWert.Value, False, MengeRundungEinzel)
        CalculateStkl()
        Me.ucnDm.Tag = Me.ucnDm.Text
    End Sub

    ''' <summary>
    ''' Reruns the focused-row handler with Nothing as event args whenever the row count changes and
    ''' the focused row has data, so that handler must accept a Nothing argument.
    ''' </summary>
    Private Sub gvMantel_RowCountChanged(sender As Object, e As EventArgs) Handles gvMantel.RowCountChanged
        If Not IsNothing(gvMantel.GetDataRow(gvMantel.FocusedRowHandle)) Then
            gvMantel_FocusedRowChanged(gvMantel, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves along a fixed chain: Gkl to diameter, diameter to Stk (see KeyPress), then Stk
    ''' to save.
    ''' </summary>
    Private Sub uchGkl_ValuePressEnter() Handles uchGkl.ValuePressEnter
        ValvaLia.C_Focus.SetFocus(Me, Me.ucnDm)
    End Sub

    ''' <summary>
    ''' The ribbon control takes focus before bbiNeu is focused through C_Focus.
    ''' </summary>
    Private Sub F_HAB_Mantel_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.rcVertragMantel.Focus()
        ValvaLia.C_Focus.SetFocus(Me, Me.bbiNeu)
    End Sub
    Private Sub ucnStk_ValuePressEnter() Handles ucnStk.ValuePressEnter
        ValvaLia.C_Focus.SetFocus(Me, Me.bbiSpeichern)
    End Sub

    Private Sub ucnDm_EditValueChanged(sender As Object, e As EventArgs) Handles ucnDm.EditValueChanged
    End Sub

    ''' <summary>
    ''' Series mode needs at least one selected grid row; with none, the check is undone instead of
    ''' switching the button sets.
    ''' </summary>
    Private Sub bciSerien_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciSerien.CheckedChanged
        'Schaltet die Buttons zu bzw. aus dem Serienmenue in Abhängigkeit 
        'markierter Zeilen im Sortimentsgrid
        If gvMantel.SelectedRowsCount = 0 And bciSerien.Checked = True Then
            bciSerien.Checked = False
        ElseIf bciSerien.Checked = True Then
            EnableButtons(False)
            EnableSerien(True)
        Else
            EnableSerien(False)
            EnableButtons(True)
        End If
    End Sub
End Class
