' Shows and edits the line items of one invoice head (IdRechKopf) in the grid gvMain, and handles
' the page's toolbar. RefreshGrid rebinds the grid from midetor_RECH_HOLZ_SEL and sets up to
' twelve dynamic columns from RECH_HOLZ_COLUMN_NAMES, along with captions, edit rights and
' summaries. Bearbeiten disables the buttons and opens the editor on PREIS_EINH. While editing,
' HiddenEditor recomputes PREIS and Enter or Space cycles ME and MWST through their allowed
' values. Speichern validates every row, writes RECH_HOLZ and HAB_RECH_DATA, saves the column
' settings, rebuilds the grid and reports the wizard step as completed. The handlers share
' IdRechKopf, alME, bolGrouping and bolChange, and use bbiSpeichern.Enabled as the edit-mode flag.
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports JalviVia
Imports WfpLocCore
Imports LanreTo

Partial Public Class ucHolz_edit
    Inherits BaseWizzardPage

#Region "Private Data"
#End Region

    ''' <summary>
    ''' Rebuilds the grid from scratch, so it is called after saving, cancelling and toggling
    ''' grouping; any unsaved cell edits are discarded.
    ''' </summary>
    Private Sub RefreshGrid()

        Dim dr As DataRow
        ' Selecting from a one-row derived table with a LEFT JOIN guarantees that Rows(0) exists
        ' even when no names are stored for this head; unset names then arrive as DBNull.
        dr = DorlaVex.C_Data.Table("SELECT COLUMN_NAME1,COLUMN_NAME2,COLUMN_NAME3,COLUMN_NAME4,COLUMN_NAME5,COLUMN_NAME6,COLUMN_NAME7,COLUMN_NAME8,COLUMN_NAME9,COLUMN_NAME10,COLUMN_NAME11,COLUMN_NAME12 FROM (SELECT " & IdRechKopf & " AS ID) KOPF LEFT JOIN RECH_HOLZ_COLUMN_NAMES ON ID_RECH_KOPF = KOPF.ID").Rows(0)

        ' Columns are cleared so the new DataSource regenerates them from the result set;
        ' everything below assumes that COL1 to COL12, MENGE, ME, MWST, PREIS_EINH, PREIS,
        ' BEZEICHNUNG, ID_RECH_HOLZ_ABSCHLAG and ID come back from the procedure.
        gvMain.Columns.Clear()
        Me.gcMain.DataSource = DorlaVex.C_Data.Table("midetor_RECH_HOLZ_SEL", {DorlaVex.C_Data.ParBindInt32("pID_RECH_KOPF", IdRechKopf)})

        ' The Tag holds semicolon-separated codes, matched to COL1 to COL12 by position; with a
        ' Tag of "10;66;66", COL2 is chosen as the first "66" column and later gets an integer
        ' sum.
        Dim astrTag() As String = Split(CType(gvMain.Tag, String), ";")
        Dim strColumnFocus As String = "" ' Erster Focus für Newline

        With Me.gvMain

            For i As Integer = 0 To 11
                ' A column with no stored name is hidden; a named one shows that name. All twelve
                ' stay read-only either way.
                If IsDBNull(dr("COLUMN_NAME" & i + 1)) Then
                    .Columns("COL" & i + 1).Visible = False
                Else
                    .Columns("COL" & i + 1).Caption = dr("COLUMN_NAME" & i + 1)
                End If
                .Columns("COL" & i + 1).OptionsColumn.AllowEdit = False
                .Columns("COL" & i + 1).OptionsColumn.AllowFocus = False
                If strColumnFocus = "" Then
                    ' The UBound check keeps a Tag with fewer than twelve entries from causing an
                    ' index error.
                    If UBound(astrTag) >= i AndAlso astrTag(i) = "66" Then strColumnFocus = "COL" & i + 1
                End If
            Next i

            Dim collSpec As String = "575,723,724,725,726,2636"
            ' The keys in collSpec are the localized captions read below; 724 and 725 are also
            ' passed to C_Rech.setPreisColumnCaptions.
            Dim collString = MidetorLocCore.C_Loc.LoadColString(2, collSpec, "")
            Dim strPreis As String = collString("725")
            Dim strPreisEinh As String = collString("724")
            C_Rech.setPreisColumnCaptions(IdRechKopf, strPreis, strPreisEinh)

            .Columns("MENGE").Caption = collString("575")
            .Columns("MENGE").ColumnEdit = JalviVia.C_GridDX.FormatColNum("#,###,##0.000")
            .Columns("MENGE").OptionsColumn.AllowEdit = False
            .Columns("MENGE").OptionsColumn.AllowFocus = False

            .Columns("ME").Caption = collString("723")
            ' The PREISE_EDIT setting controls editing of ME, MWST and PREIS_EINH only; MENGE,
            ' PREIS and BEZEICHNUNG are always locked.
            .Columns("ME").OptionsColumn.AllowEdit = C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT")
            .Columns("ME").OptionsColumn.AllowFocus = C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT")

            .Columns("MWST").Caption = collString("726")
            .Columns("MWST").OptionsColumn.AllowEdit = C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT")
            .Columns("MWST").OptionsColumn.AllowFocus = C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT")

            .Columns("PREIS_EINH").Caption = strPreisEinh ' Preiseinheit
            .Columns("PREIS_EINH").ColumnEdit = JalviVia.C_GridDX.FormatColNum("-##,###,##0.00")
            ' The calc editor's key filtering for PREIS_EINH is delegated to
            ' riPreisEinh_QueryProcessKey.
            AddHandler CType(.Columns("PREIS_EINH").ColumnEdit, RepositoryItemCalcEdit).QueryProcessKey, AddressOf riPreisEinh_QueryProcessKey
            .Columns("PREIS_EINH").OptionsColumn.AllowEdit = C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT")
            .Columns("PREIS_EINH").OptionsColumn.AllowFocus = C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT")

            .Columns("PREIS").Caption = strPreis ' Preis
            .Columns("PREIS").ColumnEdit = JalviVia.C_GridDX.FormatColNum("##,###,##0.00")
            .Columns("PREIS").OptionsColumn.AllowEdit = False
            .Columns("PREIS").OptionsColumn.AllowFocus = False

            .Columns("BEZEICHNUNG").Caption = collString("2636")
            .Columns("BEZEICHNUNG").OptionsColumn.AllowEdit = False
            .Columns("BEZEICHNUNG").OptionsColumn.AllowFocus = False
            .Columns("BEZEICHNUNG").Visible = False
            ' BEZEICHNUNG is shown only when at least one row has an ID_RECH_HOLZ_ABSCHLAG, and
            ' the scan stops at the first such row.
            For i As Integer = 0 To .RowCount - 1
                If .GetRowCellValue(i, "ID_RECH_HOLZ_ABSCHLAG").ToString <> "" Then
                    .Columns("BEZEICHNUNG").Visible = True
                    Exit For
                End If
            Next

            .Columns("ID_RECH_HOLZ_ABSCHLAG").Visible = False
            .Columns("ID").Visible = False

        End With

        ' Column moving is disabled for every column, including hidden ones.
        For i As Integer = 0 To gvMain.Columns.Count - 1
            gvMain.Columns(i).OptionsColumn.AllowMove = False
        Next i

        With gvMain
            '---------------- Summen ----------------------------------------------------------------------
            If .Columns("PREIS_EINH").SummaryItem.SummaryType <> SummaryItemType.Max Then
                .Columns("PREIS_EINH").SummaryItem.SummaryType = SummaryItemType.Max
                .Columns("PREIS_EINH").SummaryItem.DisplayFormat = "Max {0:n2}"
            End If

            With .Columns("PREIS")
                If .SummaryItem.SummaryType <> SummaryItemType.Sum Then
                    .SummaryItem.SummaryType = SummaryItemType.Sum
                    .SummaryItem.DisplayFormat = "Summe {0:n2}"
                End If

            End With

            With .Columns("MENGE")
                If .SummaryItem.SummaryType <> SummaryItemType.Sum Then
                    .SummaryItem.SummaryType = SummaryItemType.Sum    ' Standard zur Berechnung des Preises
                    .SummaryItem.DisplayFormat = "Summe {0:n2}"
                End If
            End With

            ' Only the column picked from the Tag gets an extra sum, shown without decimals.
            If strColumnFocus <> "" Then
                With .Columns(strColumnFocus)
                    If .SummaryItem.SummaryType <> SummaryItemType.Sum Then
                        .SummaryItem.SummaryType = SummaryItemType.Sum    ' Standard zur Berechnung des Preises
                        .SummaryItem.DisplayFormat = "Summe {0:n0}"
                    End If
                End With
            End If

        End With

        gvMain.BestFitColumns()

    End Sub

#Region "Editieren"

    ''' <summary>
    ''' After the PREIS_EINH editor closes, PREIS is recalculated as MENGE times PREIS_EINH; for
    ''' example, 12.500 × 3.20 gives 40.00. If either value does not pass IsNumeric, PREIS is set to
    ''' DBNull.
    ''' </summary>
    Private Sub gvMain_HiddenEditor(sender As Object, e As EventArgs) Handles gvMain.HiddenEditor

        Select Case gvMain.FocusedColumn.FieldName

            Case "PREIS_EINH"
                Dim strPreisEinh As String = C_format.to_string(gvMain.GetRowCellValue(gvMain.FocusedRowHandle, gvMain.Columns("PREIS_EINH")), "0.00")
                Dim strMenge As String = C_format.to_string(gvMain.GetRowCellValue(gvMain.FocusedRowHandle, gvMain.Columns("MENGE")), "0.000")
                Dim strPreis As String = ""
                If IsNumeric(strMenge) And IsNumeric(strPreisEinh) Then strPreis = C_format.to_string(CDbl(strMenge) * CDbl(strPreisEinh), "0.00")

                gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.Columns("PREIS"), IIf(strPreis = "", DBNull.Value, strPreis))
                gvMain.RefreshRow(gvMain.FocusedRowHandle)

        End Select

    End Sub

    Private Sub gvMain_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gvMain.KeyPress

        ' Cycling only works in edit mode, meaning a focused data cell, a page that is not
        ' read-only and an enabled Save button.
        If gvMain.FocusedRowHandle < 0 Or gvMain.FocusedColumn Is Nothing Or bolReadOnly Or Not bbiSpeichern.Enabled Then Exit Sub
        ' Rows with an ID_RECH_HOLZ_ABSCHLAG cannot be changed by key.
        If gvMain.GetFocusedRowCellValue("ID_RECH_HOLZ_ABSCHLAG").ToString <> "" Then Exit Sub

        Select Case e.KeyChar
            Case vbCr, Chr(32)

                Select Case gvMain.FocusedColumn.FieldName

                    Case "MWST"
                        Dim strMwst As String = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "MWST").ToString
                        Dim strNewMwst As String = ""
                        ' Allowed VAT codes in LDNR order. With codes A, B and C, current B
                        ' becomes C; current C, or any unknown value, wraps to A.
                        Dim dtMwst As DataTable = DorlaVex.C_Data.Table("SELECT KURZ FROM T_MWST WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR")
                        For i As Integer = 0 To dtMwst.Rows.Count - 1
                            If i = 0 Then strNewMwst = dtMwst.Rows(i)("KURZ").ToString
                            ' For the last code no successor is taken, so the first code stored at
                            ' i = 0 remains the result.
                            If dtMwst.Rows(i)("KURZ").ToString = strMwst AndAlso i < dtMwst.Rows.Count - 1 Then strNewMwst = dtMwst.Rows(i + 1)("KURZ")

                        Next
                        dtMwst = Nothing

                        ' With no allowed VAT codes the cell is left unchanged.
                        If strNewMwst = "" Then Exit Sub
                        gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.FocusedColumn, strNewMwst)
                        gvMain.RefreshRow(gvMain.FocusedRowHandle)

                    Case "ME"
                        Dim dr As DataRow = gvMain.GetDataRow(gvMain.FocusedRowHandle)
                        ' Moves to the alME entry after the one whose display text (index 2)
                        ' matches, wrapping to index 0. An empty ME counts as a match at i = 0, so
                        ' it becomes entry 1, or entry 0 if there is only one. A non-empty value
                        ' not found in alME is left as is.
                        For i As Integer = 0 To alME.Count - 1
                            If alME(i)(2) = dr("ME").ToString Or dr("ME").ToString = "" Then
                                gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.FocusedColumn, alME(IIf(i = alME.Count - 1, 0, i + 1))(2))
                                RefreshME(IIf(i = alME.Count - 1, 0, i + 1))
                                gvMain.RefreshRow(gvMain.FocusedRowHandle)

                                Exit Sub
                            End If
                        Next

                End Select
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Hides every standard column-header menu item and offers only a single Grouping check item
    ''' that reflects bolGrouping.
    ''' </summary>
    Private Sub gvMain_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing

        Select Case e.MenuType
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column

                Dim mnu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)
                For i As Integer = 0 To mnu.Items.Count - 1
                    mnu.Items(i).Visible = False
                Next i
                mnu.Items.Add(New DevExpress.Utils.Menu.DXMenuCheckItem("Grouping", bolGrouping, Nothing, New EventHandler(AddressOf OnCanGrouping)))

        End Select

    End Sub

    ''' <summary>
    ''' Takes the check item's Checked state as the new grouping flag, saves it with NumberOfGroups,
    ''' marks the page as changed and rebuilds the grid under a wait cursor.
    ''' </summary>
    Sub OnCanGrouping(ByVal sender As Object, ByVal e As EventArgs)
        Dim checkItem As DevExpress.Utils.Menu.DXMenuCheckItem = CType(sender, DevExpress.Utils.Menu.DXMenuCheckItem)
        bolGrouping = checkItem.Checked

        ValvaLia.WaitCursor.Show(Me)

        C_Rech.SaveCol(IdRechKopf, bolGrouping, NumberOfGroups)
        bolChange = True

        RefreshGrid()
        ValvaLia.WaitCursor.Close()
    End Sub

#Region "Toolbar"

    ''' <summary>
    ''' Posts the system close command to the window that hosts the widget container's document
    ''' control, rather than closing Me.ParentForm directly.
    ''' </summary>
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Formular schliessen

        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me.ParentForm, CType(Me.Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document.Control.Parent.Handle, &HF060) ' SC_CLOSE

    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Buttons are switched to edit mode before the empty check, so an empty grid still ends up
        ' in edit mode, just without an open editor.
        EnableButtons(False)
        If Me.gvMain.RowCount = 0 Then Exit Sub
        Me.gvMain.FocusedRowHandle = 0
        Me.gvMain.FocusedColumn = Me.gvMain.Columns("PREIS_EINH")
        Me.gvMain.ShowEditor()
    End Sub

    ''' <summary>
    ''' Saving runs in two passes: a validation pass that may abort before anything is written, then
    ''' one write pass over every row.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Commits the active editor so that both passes read the value just typed.
        Me.gvMain.CloseEditor()

        'PREIS_EINH wird überprüft ob er grösser 0 ist, wenn bolPE = false werden bestimmte Warnungen angezeigt.
        Dim bolPE As Boolean = True
        For i As Integer = 0 To gvMain.RowCount - 1

            Dim iRowHandle As Integer = gvMain.GetRowHandle(i)


            ' Only rows without an ID_RECH_HOLZ_ABSCHLAG are validated; deduction rows are still
            ' written in the second pass.
            If gvMain.GetRowCellValue(iRowHandle, "ID_RECH_HOLZ_ABSCHLAG").ToString = "" Then

                ' A missing or zero unit price does not block saving; it only triggers the
                ' confirmation SI-RE-08 after the loop.
                If IsDBNull(gvMain.GetRowCellValue(iRowHandle, "PREIS_EINH")) OrElse gvMain.GetRowCellValue(iRowHandle, "PREIS_EINH") = 0 Then bolPE = False

                Dim intIdME As Integer = 0
                If Not IsDBNull(gvMain.GetRowCellValue(iRowHandle, "ME")) Then
                    ' Maps the ME display text to its id at alME index 0. There is no Exit For, so
                    ' the last matching entry wins.
                    For j As Integer = 0 To alME.Count - 1
                        If gvMain.GetRowCellValue(iRowHandle, "ME") = alME(j)(2) Then
                            intIdME = alME(j)(0)
                        End If
                    Next j
                End If

                ' A validated row whose ME is empty or not in alME stops the whole save with
                ' FE-RE-09, before any row is written.
                If intIdME = 0 Then
                    LanviVo.C_MssgBox.Meldung("FE-RE-09", ucMssgBoxTyp.Exclamation, "", "")
                    Exit Sub
                End If

            End If
        Next i

        If bolPE = False Then
            If C_MssgBox.Meldung("SI-RE-08", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then Exit Sub
        End If

        ' Every visible row is written, resolving ME to an id again because deduction rows were
        ' skipped during validation.
        For i As Integer = 0 To Me.gvMain.RowCount - 1

            Dim iRowHandle As Integer = Me.gvMain.GetRowHandle(i)
            Dim intIdME As Integer = 0


            If Not IsDBNull(gvMain.GetRowCellValue(iRowHandle, "ME")) Then
                For j As Integer = 0 To alME.Count - 1
                    If gvMain.GetRowCellValue(iRowHandle, "ME") = alME(j)(2) Then
                        intIdME = alME(j)(0)
                    End If
                Next j
            End If

            ' Comma decimal separators become periods for the SQL literal, so 12,5 is written as
            ' 12.5. An unmatched ME becomes NULL, MWST is resolved through an allowed T_MWST row
            ' with single quotes doubled, and a null PREIS_EINH is stored as 0. The following
            ' statement copies the ME id to HAB_RECH_DATA rows linked to this line whose address
            ' category matches the invoice head.
            DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_HOLZ" &
                                " SET MENGE = " & IIf(IsDBNull(gvMain.GetRowCellValue(iRowHandle, "MENGE")), "NULL", gvMain.GetRowCellValue(iRowHandle, "MENGE").ToString.Replace(",", ".")) & "," &
                                "ID_T_ME = " & IIf(intIdME = 0, "NULL", intIdME) & "," &
                                "ID_T_MWST = " & IIf(gvMain.GetRowCellValue(iRowHandle, "MWST").ToString = "", "NULL", "(SELECT ID FROM T_MWST WHERE ISNULL(UNZULASSIG,0)=0 AND KURZ = '" & gvMain.GetRowCellValue(iRowHandle, "MWST").ToString.Replace("'", "''") & "')") & "," &
                                "PREIS_EINH = " & IIf(IsDBNull(gvMain.GetRowCellValue(iRowHandle, "PREIS_EINH")), "0", gvMain.GetRowCellValue(iRowHandle, "PREIS_EINH").ToString.Replace(",", ".")) &
                                ",DATUM_ANDERUNG = GETDATE(),ID_USERS_ANDERUNG = " & C_SharedData.ID_User &
                                " WHERE ID = " & gvMain.GetRowCellValue(iRowHandle, "ID")
                           )

            ' Grundwerte ändern
            DorlaVex.C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA" &
                               " SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",DATUM_ANDERUNG = GETDATE(),ID_T_ME = " & IIf(intIdME = 0, "NULL", intIdME) &
                               " FROM HAB_RECH_DATA" &
                               " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB_RECH_DATA.ID_HAB" &
                               " INNER JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS" &
                               " WHERE RECH_HOLZ_HAB.ID_RECH_HOLZ = " & gvMain.GetRowCellValue(iRowHandle, "ID")
               )
        Next i

        ' Grouping settings are saved and the grid is reloaded from the database, so it shows what
        ' was actually stored.
        C_Rech.SaveCol(IdRechKopf, bolGrouping, NumberOfGroups)

        RefreshGrid()
        bolChange = True

        EnableButtons(True)

        C_Focus.SetFocus(Me, bbiClose)

        ' Tells the wizard host that this step finished successfully; this is only reached after
        ' both loops have run without aborting.
        OnWizzardStepCompleted(Me, True) ' Speichern war erfolgreich
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Bearbeiten abbrechen

        If Me.isWizard Then
            Me.ParentForm.Close()
            Exit Sub
        End If

        If bolNew Then
            ' For a new record the user confirms before the parent form closes; answering No
            ' leaves the page in edit mode.
            If C_MssgBox.Meldung("SI-RE-02{}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                CType(Me.Parent, DevExpress.XtraEditors.XtraForm).Close()
                Exit Sub
            End If
        Else

            ' For an existing record, reloading discards the unsaved edits and the buttons return
            ' to view mode.
            RefreshGrid()

            EnableButtons(True)
        End If
    End Sub

#End Region

End Class
