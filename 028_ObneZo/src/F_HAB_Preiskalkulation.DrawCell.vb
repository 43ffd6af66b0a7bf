' Paints the cells of the abgvEdit grid and controls row navigation in the gvLosdaten grid. In
' abgvEdit, margin columns are shaded by their sign, fixed lot columns are shaded as disabled, and
' per-address columns are styled after decoding the address id from the end of the field name.
' That id is checked against dtKH for the row's ID_T_HABART. In gvLosdaten, leaving a row depends
' on the state of bbiClose, and a new focused row reloads the detail through RefreshDef unless
' bolLoad is set.
Imports DevExpress.Skins
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraNavBar
Imports Microsoft.Data.SqlClient
Imports CalbeTra.Etc.InputMask
Imports CalbeTra.Etc.InputMasks
Imports JalviVia.C_GridDX
Imports JalviVia.C_LayoutControlDX
Imports JalviVia.C_TreeListDX
Imports ObneZo.F_Main

Partial Public Class F_HAB_Preiskalkulation
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub abgvEdit_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles abgvEdit.CustomDrawCell

        ' Negative handles, such as group or filter rows, get the default look.
        If e.RowHandle < 0 Then Return

        Dim c As GridCellInfo = CType(e.Cell, GridCellInfo)

        Select Case e.Column.FieldName

            Case "DB0"

                ' An empty cell fails the first test, so it is drawn green like a zero or positive
                ' value. Only a value below zero turns pink.
                If abgvEdit.GetRowCellValue(e.RowHandle, "DB0").ToString <> "" AndAlso abgvEdit.GetRowCellValue(e.RowHandle, "DB0") < 0 Then
                    c.Appearance.BackColor = Color.LightPink
                Else
                    c.Appearance.BackColor = Color.LightGreen
                End If

            Case "DBFM0"

                If abgvEdit.GetRowCellValue(e.RowHandle, "DBFM0").ToString <> "" AndAlso abgvEdit.GetRowCellValue(e.RowHandle, "DBFM0") < 0 Then
                    c.Appearance.BackColor = Color.LightPink
                Else
                    c.Appearance.BackColor = Color.LightGreen
                End If


            Case "DB1"

                If abgvEdit.GetRowCellValue(e.RowHandle, "DB1").ToString <> "" AndAlso abgvEdit.GetRowCellValue(e.RowHandle, "DB1") < 0 Then
                    c.Appearance.BackColor = Color.LightPink
                Else
                    c.Appearance.BackColor = Color.LightGreen
                End If


            Case "DBFM1"

                If abgvEdit.GetRowCellValue(e.RowHandle, "DBFM1").ToString <> "" AndAlso abgvEdit.GetRowCellValue(e.RowHandle, "DBFM1") < 0 Then
                    c.Appearance.BackColor = Color.LightPink
                Else
                    c.Appearance.BackColor = Color.LightGreen
                End If


            ' These columns always get the disabled background, whatever their value.
            Case "HA", "HS", "GKL", "STKL", "LAENGE", "KUBATUR"

                c.Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)


            Case Else

                Dim AdrUnbekannt As Boolean = False

                Dim idTKatAdr As Integer = 0

                Dim bolIsTable As Boolean = False ' wenn die Wert der Tabellenstruktur entsprechen

                ' The address id is the numeric suffix after the prefix, so "BELEG12" yields 12. A
                ' suffix that is not numeric makes CInt raise an exception. Columns matching no
                ' prefix keep id 0, which skips the dtKH check below.
                If Mid(e.Column.FieldName, 1, 5) = "BELEG" Then
                    bolIsTable = True
                    idTKatAdr = CInt(Mid(e.Column.FieldName, 6))
                ElseIf Mid(e.Column.FieldName, 1, 5) = "MENGE" Then
                    bolIsTable = True
                    idTKatAdr = CInt(Mid(e.Column.FieldName, 6))
                ElseIf Mid(e.Column.FieldName, 1, 7) = "ID_T_ME" Then
                    idTKatAdr = CInt(Mid(e.Column.FieldName, 8))
                    ' For ID_T_ME and PREIS_EINH columns, the disabled background depends on the
                    ' row's BELEG column for the same id. For example, ID_T_ME12 is shaded only if
                    ' BELEG12 holds "1".
                    bolIsTable = (abgvEdit.GetRowCellValue(e.RowHandle, "BELEG" & CStr(idTKatAdr))).ToString = "1"
                ElseIf Mid(e.Column.FieldName, 1, 10) = "PREIS_EINH" Then
                    idTKatAdr = CInt(Mid(e.Column.FieldName, 11))
                    bolIsTable = (abgvEdit.GetRowCellValue(e.RowHandle, "BELEG" & CStr(idTKatAdr))).ToString = "1"
                ElseIf Mid(e.Column.FieldName, 1, 8) = "ALLPREI2" Then
                    idTKatAdr = CInt(Mid(e.Column.FieldName, 9))
                    bolIsTable = True
                ElseIf Mid(e.Column.FieldName, 1, 8) = "ALLPREIS" Then
                    idTKatAdr = CInt(Mid(e.Column.FieldName, 9))
                    bolIsTable = True
                ElseIf Mid(e.Column.FieldName, 1, 13) = "ABSCH_PRE_EIN" Then
                    idTKatAdr = CInt(Mid(e.Column.FieldName, 14))
                    bolIsTable = True
                ElseIf Mid(e.Column.FieldName, 1, 11) = "ABSCH_PREIS" Then
                    idTKatAdr = CInt(Mid(e.Column.FieldName, 12))
                    bolIsTable = True
                End If

                ' AdrUnbekannt stays False, so this holds whenever dtKa has any row and
                ' AllowSeeAusgangRechData is False. In that case the column is made read-only and
                ' no colour is set. "And" evaluates both sides.
                If (From r As DataRow In dtKa Where AdrUnbekannt = False).Any And AllowSeeAusgangRechData = False Then
                    ColumnReadOnly(e.Column)
                ElseIf idTKatAdr <> 0 AndAlso dtKH.Select(CStr("ID_T_KAT_ADRESS = " & CStr(idTKatAdr) & " AND ID_T_HABART" & IIf((abgvEdit.GetRowCellValue(e.RowHandle, "ID_T_HABART")).ToString = "", " IS NULL", " = " & (abgvEdit.GetRowCellValue(e.RowHandle, "ID_T_HABART")).ToString))).Length = 0 Then
                    c.Appearance.ForeColor = currentSkin.Colors.GetColor(CommonColors.DisabledText)
                ElseIf bolIsTable Then
                    c.Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                End If

        End Select

        c = Nothing

    End Sub

    Private Sub gvLosdaten_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvLosdaten.BeforeLeaveRow

        ' The user can move to another lot row only while the close button is enabled.
        e.Allow = bbiClose.Enabled

    End Sub

    Private Sub gvLosdaten_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvLosdaten.FocusedRowChanged

        ' bolLoad suppresses the detail refresh while rows are being loaded.
        If bolLoad = False Then RefreshDef()

    End Sub

End Class
