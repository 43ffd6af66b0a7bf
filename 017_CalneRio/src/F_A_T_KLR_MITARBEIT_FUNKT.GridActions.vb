' Keeps a grid of T_KLR_MITARBEIT_FUNKT records and a panel of editor controls in step, and
' handles creating, editing, saving and deleting records from ribbon buttons. RefreshGrid reloads
' the grid and refocuses a row, and gvMitarbeitFunkt_FocusedRowChanged copies that row into the
' editors. bbiNeu.Tag is shared state: "NEW" means insert mode, and an empty tag means edit mode;
' the save and uniqueness checks branch on it. A save always ends with RefreshGrid, so the grid
' reflects the database afterwards.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports DorlaVex
Imports LanviVo
Imports CalbeTra
Imports JalviVia

Partial Public Class F_A_T_KLR_MITARBEIT_FUNKT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Privates for Form"
#End Region
#Region "Publics for Form"
#End Region

#Region "F_A_T_KLR_MITARBEIT_FUNKT methods"

    ''' <summary>
    ''' Rebinds the grid to the select procedure, reuses the editors' captions as column headers and
    ''' hides every other column. The hidden ID_T_KLR_KOSTENTRAEGER and T_KLR_KOSTENTRAEGER_LANG
    ''' columns are still read when the editors are filled. A nonzero SelID refocuses that record.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)
        Dim rowHandle As Integer

        gcMitarbeitFunkt.DataSource = C_Data.Table("wfp_T_KLR_MITARBEIT_FUNKT_SEL")


        With gvMitarbeitFunkt
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctLang.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case "BAR_KST"
                        .Columns(i).Caption = uctBarKST.ValueCaption
                    Case "T_KLR_KOSTENTRAEGER_NUMMER"
                        .Columns(i).Caption = uchKostentraeger.ValueCaption
                    Case "KOSTENSATZ"
                        .Columns(i).Caption = ucnKostenSatz.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvMitarbeitFunkt.ClearGrouping()
        gcMitarbeitFunkt.ForceInitialize()
        gvMitarbeitFunkt.OptionsSelection.EnableAppearanceFocusedCell = False

        If SelID <> 0 Then
            ' rowHandle is still 0 here, so the search starts at the first row and matches the ID
            ' column's display text, for example "8" for SelID 8.
            rowHandle = gvMitarbeitFunkt.LocateByDisplayText(rowHandle, gvMitarbeitFunkt.Columns("ID"), CStr(SelID))
            ' Integer.MinValue is the "not found" result, and in that case focus is left
            ' unchanged.
            If rowHandle <> Integer.MinValue Then
                gvMitarbeitFunkt.FocusedRowHandle = rowHandle
                ' Called directly so the editors refresh even when the focused handle did not
                ' change and no event fires.
                gvMitarbeitFunkt_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' ID stays read-only outside insert mode; only bbiNeu unlocks it.
        ucnID.ValueLock = True

    End Sub

    ''' <summary>
    ''' Negative handles (no row, or a group row) clear every editor, while a data row is copied
    ''' field by field. Buttons are re-enabled in both cases.
    ''' </summary>
    Private Sub gvMitarbeitFunkt_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvMitarbeitFunkt.FocusedRowChanged
        Dim dr As DataRow

        dr = gvMitarbeitFunkt.GetDataRow(gvMitarbeitFunkt.FocusedRowHandle)

        If gvMitarbeitFunkt.FocusedRowHandle < 0 Then

            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
            uctBarKST.Value = ""
            uchKostentraeger.ValueID = ""
            uchKostentraeger.Value = ""
            uchKostentraeger.ValueLong = ""
            ucnKostenSatz.Value = ""

        Else

            ucnID.Value = dr("ID").ToString
            ucnNummer.Value = dr("NUMMER").ToString
            uctKurz.Value = dr("KURZ").ToString
            uctLang.Value = dr("LANG").ToString
            ucnLDNR.Value = dr("LDNR").ToString
            ' CBool turns the stored flag into the checkbox state.
            uccUnzulassig.ValueChecked = CBool(dr("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(dr("STANDART"))
            uctBarKST.Value = dr("BAR_KST").ToString
            uchKostentraeger.ValueID = dr("ID_T_KLR_KOSTENTRAEGER").ToString
            uchKostentraeger.Value = dr("T_KLR_KOSTENTRAEGER_NUMMER").ToString
            uchKostentraeger.ValueLong = dr("T_KLR_KOSTENTRAEGER_LANG").ToString
            ' The rate is shown through the "0.00" pattern, so the editor holds the formatted text
            ' rather than the raw value.
            ucnKostenSatz.Value = c_format.to_string(dr("KOSTENSATZ"), "0.00")

        End If
        dr = Nothing

        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Enters insert mode and proposes the next ID as MAX(ID)+1. For example, a highest ID of 7
    ''' gives 8, and an empty table gives 1 through the CASE.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim tab As DataTable
        Dim SQL_Str As String

        EnableButtons(False)

        ' Read later by bbiSpeichern, UniqueNummer and UniqueID to tell an insert apart from an
        ' edit.
        bbiNeu.Tag = "NEW"

        SQL_Str = " SELECT  CASE WHEN  MAX(T_KLR_MITARBEIT_FUNKT.ID) IS NULL "
        SQL_Str = SQL_Str & "THEN 1 ELSE MAX(T_KLR_MITARBEIT_FUNKT.ID)+1 END AS NEW_ID  FROM T_KLR_MITARBEIT_FUNKT "
        tab = C_Data.Table(SQL_Str)
        ucnID.Value = CStr(tab.Rows(0).Item("NEW_ID"))
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        uchKostentraeger.ValueID = ""
        uchKostentraeger.Value = ""
        uchKostentraeger.ValueLong = ""
        uctBarKST.Value = ""
        ' The proposed ID may be overwritten; UniqueID rejects a value that is already taken.
        ucnID.ValueLock = False
        ucnKostenSatz.Value = ""
        ucnID.Focus()

    End Sub

    ''' <summary>
    ''' Edit mode keeps the ID locked, and the cleared tag makes the uniqueness checks exclude the
    ''' focused record.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)
        bbiNeu.Tag = ""
        ucnNummer.Focus()

    End Sub

    ''' <summary>
    ''' The order matters: the required-field check runs first, then the uniqueness checks, then the
    ''' insert (only in new mode), then the full field write. An early Exit Sub skips EnableButtons,
    ''' so the form stays in edit mode for correction.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim par() As SqlParameter
        Dim SaveID As Integer
        Dim SQL As String
        Dim NewIns As String

        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = False Then Exit Sub

        If UniqueNummer() Then
            Call c_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Critical, "", "")
            ucnNummer.Focus()
            Exit Sub
        End If

        If UniqueID() Then
            Call c_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
            Exit Sub
        End If

        If bbiNeu.Tag = "NEW" Then

            ' The insert procedure receives only the core fields. The cost object and rate are
            ' written by ExecuteFormatSQL below, for new and edited rows alike.
            SQL = "wfp_T_KLR_MITARBEIT_FUNKT_INS"

            par = {
                C_Data.ParBindInt32("ID", ucnID.Value),
                C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value),
                C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, If(uctKurz.Value = "", vbNullString, uctKurz.Value)),
                C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, If(uctLang.Value = "", vbNullString, uctLang.Value)),
                C_Data.ParBindDec("LDNR", 10, 0, CStr(IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value))),
                C_Data.ParBindDec("STANDART", 1, 0, CStr(IIf(uccStandart.ValueChecked, 1, 0))),
                C_Data.ParBindDec("UNZULASSIG", 1, 0, CStr(IIf(uccUnzulassig.ValueChecked, 1, 0))),
                C_Data.ParBindNVarCh("BAR_KST", uctBarKST.ValueMaxLenght, uctBarKST.Value)
            }

            C_Data.Table(SQL, par)

            SaveID = CInt(ucnID.Value)

        Else

            ' In edit mode the key comes from the focused grid row, not from the editor.
            SaveID = CInt(gvMitarbeitFunkt.GetDataRow(gvMitarbeitFunkt.FocusedRowHandle)("ID").ToString)

        End If

        NewIns = "T_KLR_MITARBEIT_FUNKT"
        ' Writes every listed editor value to the row whose ID equals SaveID.
        LanviVo.C_Layout.ExecuteFormatSQL(NewIns, "ID", SaveID,
                                  {{"ID", ucnID},
                                   {"NUMMER", ucnNummer},
                                   {"KURZ", uctKurz.Value},
                                   {"LANG", uctLang},
                                   {"LDNR", ucnLDNR},
                                   {"STANDART", uccStandart},
                                   {"UNZULASSIG", uccUnzulassig},
                                   {"BAR_KST", uctBarKST},
                                   {"ID_T_KLR_KOSTENTRAEGER", uchKostentraeger},
                                   {"KOSTENSATZ", ucnKostenSatz}
                                  }
                                 )

        ' Makes the standard flag exclusive: checking it on one record clears it on all others.
        If uccStandart.ValueChecked Then C_Data.ExecuteSQL("UPDATE T_KLR_MITARBEIT_FUNKT SET STANDART = 0 WHERE ID <> " & CStr(SaveID))

        EnableButtons(True)
        ' Reloads the data and returns focus to the saved record.
        RefreshGrid(SaveID)

    End Sub

    ''' <summary>
    ''' Deletes the focused record only if C_Delete reports success. It then removes the row locally
    ''' so the grid moves focus to a neighbour, and reloads with that neighbour selected.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim delID As Integer
        Dim dr As DataRow

        delID = CInt(gvMitarbeitFunkt.GetDataRow(gvMitarbeitFunkt.FocusedRowHandle)("ID").ToString)
        If C_Delete.T_KLR_MITARBEIT_FUNKT(CStr(delID)) = True Then

            gvMitarbeitFunkt.GetFocusedDataRow().Delete()
            ' Lets the grid process the row removal before the new focused row is read.
            Application.DoEvents()

            dr = gvMitarbeitFunkt.GetDataRow(gvMitarbeitFunkt.FocusedRowHandle)
            If gvMitarbeitFunkt.FocusedRowHandle < 0 Then
                ' With no rows left, 0 makes RefreshGrid skip the refocus.
                delID = 0
            Else
                delID = CInt(dr("ID").ToString)
            End If
            dr = Nothing

            RefreshGrid(delID)

            EnableButtons(True)
        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards unsaved edits by reloading the editors from the focused row and relocking the ID.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        gvMitarbeitFunkt_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)

    End Sub


    ''' <summary>
    ''' Row changes are blocked while bbiClose is disabled, so a pending edit cannot be overwritten
    ''' by another row's values.
    ''' </summary>
    Private Sub gvMitarbeitFunkt_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvMitarbeitFunkt.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' An enabled save button is taken as a sign of unsaved changes. Yes tries to save and cancels
    ''' the close if the save stopped early, No discards the changes, and Cancel keeps the form
    ''' open. The grid layout is stored only when the form actually closes.
    ''' </summary>
    Private Sub F_A_T_KLR_MITARBEIT_FUNKT_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim icReturn As MsgBoxResult

        If bbiSpeichern.Enabled = True Then
            icReturn = C_MsgboxMeldung.Show("SI-GL-22")
            Select Case icReturn
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then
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

        Call c_Position.SaveFormDX(Me, {gcMitarbeitFunkt})

    End Sub

    ''' <summary>
    ''' Returns True when a conflict exists, not when the number is unique. It counts other records
    ''' with the same NUMMER and the same UNZULASSIG flag, so one number may appear once as allowed
    ''' and once as not allowed. An empty number or no focused row returns False without querying.
    ''' </summary>
    Private Function UniqueNummer() As Boolean
        Dim sqlWhere As String
        Dim SQL As String

        UniqueNummer = False
        If ucnNummer.Value = "" Or gvMitarbeitFunkt.FocusedRowHandle < 0 Then Exit Function

        If bbiNeu.Tag = "NEW" Then
            sqlWhere = ""
        Else
            ' In edit mode the record being edited is excluded, so it does not collide with
            ' itself.
            sqlWhere = " AND T_KLR_MITARBEIT_FUNKT.ID <> " & gvMitarbeitFunkt.GetDataRow(gvMitarbeitFunkt.FocusedRowHandle)("ID").ToString
        End If

        ' Single quotes are doubled so the number stays inside the SQL string literal.
        SQL = "SELECT COUNT(T_KLR_MITARBEIT_FUNKT.KURZ) AS POCET  FROM T_KLR_MITARBEIT_FUNKT  " &
                "WHERE T_KLR_MITARBEIT_FUNKT.NUMMER ='" + Replace(ucnNummer.Value, "'", "''") + "' AND T_KLR_MITARBEIT_FUNKT.UNZULASSIG = " &
                IIf(uccUnzulassig.ValueChecked, 1, 0) &
                sqlWhere
        ' A count of 0 gives False, and any count of 1 or more gives True.
        UniqueNummer = CBool(C_Data.Table(SQL).Rows(0).Item("POCET"))

    End Function

    ''' <summary>
    ''' Gives immediate feedback while typing; saving repeats the same check.
    ''' </summary>
    Private Sub ucnNummer_ValueChanged() Handles ucnNummer.ValueChanged

        If UniqueNummer() Then
            Call c_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Critical, "", "")
            ucnNummer.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Returns True when another record already uses this ID, with the same early exits and
    ''' edit-mode exclusion as UniqueNummer.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim sqlWhere As String
        Dim SQL As String

        UniqueID = False
        If ucnID.Value = "" Or gvMitarbeitFunkt.FocusedRowHandle < 0 Then Exit Function

        If bbiNeu.Tag = "NEW" Then
            sqlWhere = ""
        Else
            sqlWhere = " AND T_KLR_MITARBEIT_FUNKT.ID <> " & gvMitarbeitFunkt.GetDataRow(gvMitarbeitFunkt.FocusedRowHandle)("ID").ToString
        End If

        SQL = "SELECT COUNT(T_KLR_MITARBEIT_FUNKT.ID) AS POCET  FROM T_KLR_MITARBEIT_FUNKT  " &
                "WHERE T_KLR_MITARBEIT_FUNKT.ID =" + Str(Val(ucnID.Value)) + sqlWhere
        UniqueID = CBool(C_Data.Table(SQL).Rows(0).Item("POCET"))

    End Function
    ''' <summary>
    ''' Warns as soon as the ID editor holds an ID that is already taken.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged

        If UniqueID() Then
            Call c_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
        End If

    End Sub
    ''' <summary>
    ''' One handler serves all seven export items; e.Item tells c_grid.Export which format was
    ''' chosen.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick


        c_grid.Export(gcMitarbeitFunkt, gvMitarbeitFunkt, e.Item)

    End Sub


    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        ' The form's caption is used as the print title.
        C_PrintXtra.DruckPreview(gcMitarbeitFunkt, Me.Text, 1)

    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick

        ' Shows the export menu at the current cursor position.
        pmExport.ShowPopup(MousePosition)

    End Sub

    ''' <summary>
    ''' A double-click starts editing only when editing is available and the click landed on a row,
    ''' not on a header or empty space.
    ''' </summary>
    Private Sub gvMitarbeitFunkt_DoubleClick(sender As Object, e As EventArgs) Handles gvMitarbeitFunkt.DoubleClick

        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim View As GridView
            Dim pt As Point
            View = CType(sender, GridView)
            ' MousePosition is in screen coordinates and must be converted to the grid's client
            ' coordinates for hit testing.
            pt = View.GridControl.PointToClient(MousePosition)
            If View.CalcHitInfo(pt).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If

    End Sub

    ''' <summary>
    ''' After the row count changes, for example after a reload or delete, the editors are refilled
    ''' if a data row is focused. sender is typed Object, so GetDataRow here is a late-bound call.
    ''' </summary>
    Private Sub gvMitarbeitFunkt_RowCountChanged(sender As Object, e As EventArgs) Handles gvMitarbeitFunkt.RowCountChanged

        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvMitarbeitFunkt_FocusedRowChanged(gvMitarbeitFunkt, Nothing)
        End If

    End Sub

#End Region

End Class
