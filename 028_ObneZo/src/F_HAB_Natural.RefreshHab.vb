' Handles the HAB form's grids and its edit, save, cancel and close commands. RefreshHab reloads
' the HAB detail grid from a stored procedure, labels or hides its columns and can refocus a given
' row, which in turn refreshes the detail controls through RefreshData. Editing starts from
' bbiBearbeiten, which needs a focused row on the active tab. Saving writes the chosen lookup
' values to every HAB row in that tab's scope, with a check procedure before the update and an
' update procedure after it. The enabled states of bbiClose and bbiSpeichern act as the edit-state
' signal: grids refuse to leave a row while bbiClose is disabled, and closing prompts while
' bbiSpeichern is enabled.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports LanviVo
Imports DorlaVex
Imports CalneRio
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.DirectXPaint.Svg
Imports System.Text.Json

Partial Public Class F_HAB_Natural
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Reloads gvHabdaten for the current IdHabKopf. pSelID is an ID value of the row to focus
    ''' afterwards, and 0 means no reselection.
    ''' </summary>
    Private Sub RefreshHab(pSelID As Integer)
        Dim intID As Integer
        Dim strFieldName As String

        Dim strColKey As String = ""

        ' Called with an empty key before the grid is reloaded. The per-tab keys such as "STAMM"
        ' are passed only from the focus handlers below.
        RefreshData(strColKey)
        Dim intHabArt As Integer = 0
        ' Moves focus to no row before the DataSource is replaced, so no old row handle stays
        ' focused across the rebind.
        gvHabdaten.FocusInvalidRow()
        gcHabdaten.DataSource = C_Data.Table("wfp_HAB_SEL", {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                                 C_Data.ParBindInt32("pID_T_HABART", intHabArt)})
        With gvHabdaten
            ' Columns come from the procedure's result set. Each known field gets a caption from
            ' colStringGrid by text key, and Case Else hides every other field, including ID. A
            ' new column from the procedure therefore needs a case here to become visible.
            For i As Integer = 0 To .Columns.Count - 1
                strFieldName = .Columns(i).FieldName
                Select Case strFieldName

                    Case "HAB_LK_LOSNR"
                        .Columns(i).Caption = colStringGrid("566")
                    Case "POLTER_NUMMER"
                        .Columns(i).Caption = colStringGrid("567")
                    Case "T_KLST_KURZ"
                        .Columns(i).Caption = colStringGrid("503")
                    Case "T_FARBE_KURZ"
                        .Columns(i).Caption = colStringGrid("507")
                    Case "T_HOLZART_KURZ"
                        .Columns(i).Caption = colStringGrid("487")
                    Case "T_HOLZSORTE_KURZ"
                        .Columns(i).Caption = colStringGrid("491")
                    Case "T_GKL_KURZ"
                        .Columns(i).Caption = colStringGrid("495")
                    Case "T_STKL_KURZ"
                        .Columns(i).Caption = colStringGrid("499")
                    Case "T_NA_KURZ"
                        .Columns(i).Caption = colStringGrid("340")
                    Case "T_KALAMITAET_KURZ"
                        .Columns(i).Caption = colStringGrid("949")

                    Case "LAENGE"
                        .Columns(i).Caption = colStringGrid("571")
                    Case "DM"
                        .Columns(i).Caption = colStringGrid("572")
                    Case "STK"
                        .Columns(i).Caption = colStringGrid("573")
                    Case "MENGE"
                        .Columns(i).Caption = colStringGrid("575")
                    Case "T_ME_KURZ"
                        .Columns(i).Caption = colStringGrid("511")
                    Case "UFAKT"
                        .Columns(i).Caption = colStringGrid("574")
                    Case "KUBATUR"
                        .Columns(i).Caption = colStringGrid("576")

                    Case "NUMMER"
                        .Columns(i).Caption = colStringGrid("568")
                    Case "T_HABART_KURZ"
                        .Columns(i).Caption = colStringGrid("431")
                    Case "T_ERFASUNG_KURZ"
                        .Columns(i).Caption = colStringGrid("483")
                    Case "T_RINDENKENNZ_KURZ"
                        .Columns(i).Caption = colStringGrid("515")
                    Case "RINDE_WERT"
                        .Columns(i).Caption = colStringGrid("569")
                    Case "RINDE_PROZENT_GRID"
                        .Columns(i).Caption = colStringGrid("570")

                    Case "TROCKEN"
                        .Columns(i).Caption = colStringGrid("1019")
                    Case "WASSERGEHALT"
                        .Columns(i).Caption = colStringGrid("1020")

                    Case "ZOPFDURCHMESSER"
                        .Columns(i).Caption = colStringGrid("868")

                    Case Else
                        .Columns(i).Visible = False
                End Select

            Next
        End With
        ' Grouping is cleared so the search below works on plain data-row handles rather than
        ' group rows.
        gvHabdaten.ClearGrouping()
        gcHabdaten.ForceInitialize()
        gvHabdaten.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            ' intID is still 0 here, so the search starts at row handle 0. pSelID is matched
            ' against the ID column's display text, so 42 matches a cell showing "42". A miss
            ' returns Integer.MinValue, and no row is focused then.
            intID = gvHabdaten.LocateByDisplayText(intID, gvHabdaten.Columns("ID"), pSelID)
            If intID <> Integer.MinValue Then
                gvHabdaten.FocusedRowHandle = intID
                ' The handler is called directly so RefreshData("STAMM") runs for the located row
                ' even if no FocusedRowChanged event fires. The handler ignores both arguments.
                gvHabdaten_FocusedRowChanged(Nothing, Nothing)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Starts editing. A read-only form is blocked outright. On the Stamm, Los, Liste and Polter
    ''' tabs, the matching grid must have a focused data row, because a negative handle means none.
    ''' Other tabs go straight to EnableButtons(False).
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Select Case xtcMain.SelectedTabPage.Name
            Case xtpStamm.Name
                If gvHabdaten.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                End If
            Case xtpLos.Name
                If gvLosdaten.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                End If
            Case xtpListe.Name
                If gvKopf.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                End If
            Case xtpPolter.Name
                If gvPolterdaten.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                End If
        End Select
        EnableButtons(False)

    End Sub


    ''' <summary>
    ''' Saves the lookup edits for a scope set by the active tab: one HAB row, or every HAB row
    ''' whose ID_LOS_KOPF, ID_POLTER or ID_HAB_KOPF matches. Any other tab returns without doing
    ''' anything.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim intTableId As Integer = 0
        Dim strTableName As String = ""
        Dim strWhere As String = ""
        Dim strMeldung As String = ""
        Dim dt As DataTable

        Select Case xtcMain.SelectedTabPage.Name
            Case xtpStamm.Name
                If gvHabdaten.FocusedRowHandle < 0 Then Exit Sub
                strTableName = "HAB"
                ' The ID cell becomes text and is converted back to Integer implicitly. The Liste
                ' tab needs no focused row because it uses IdHabKopf.
                intTableId = gvHabdaten.GetFocusedRowCellValue("ID").ToString
                ' The leading 0 is part of the literal, so ID 42 gives "HAB.ID = 042", which SQL
                ' reads as 42.
                strWhere = "HAB.ID = 0" & intTableId
                strMeldung = colString("2939")
            Case xtpLos.Name
                If gvLosdaten.FocusedRowHandle < 0 Then Exit Sub
                strTableName = "HAB_LOS_KOPF"
                intTableId = gvLosdaten.GetFocusedRowCellValue("ID").ToString
                strWhere = "HAB.ID_LOS_KOPF = 0" & intTableId
                strMeldung = colString("2937")
            Case xtpPolter.Name
                If gvPolterdaten.FocusedRowHandle < 0 Then Exit Sub
                strTableName = "POLTER"
                intTableId = gvPolterdaten.GetFocusedRowCellValue("ID").ToString
                strWhere = "HAB.ID_POLTER = 0" & intTableId
                strMeldung = colString("2938")
            Case xtpListe.Name
                strTableName = "HAB_KOPF"
                intTableId = IdHabKopf
                strWhere = "HAB.ID_HAB_KOPF = 0" & IdHabKopf
                strMeldung = colString("2936")

            Case Else
                Exit Sub
        End Select

        ' Nothing is written unless the required controls in gcControls pass and the user answers
        ' Yes to SI-HE-21, which embeds the tab-specific text.
        If C_Layout.RequiredCheckDX("", gcControls) Then
            If C_MssgBox.Meldung("SI-HE-21{" & strMeldung & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then

                'CHECK1
                dt = C_Data.Table("cust_wfp_HAB_PRUF",
                                  {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                  C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                  C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                  C_Data.ParBindNVarCh("pHabTable", 12, strTableName),
                                  C_Data.ParBindInt32("pID_HabTable", intTableId)})

                ' The check procedure must return at least one row. A non-blank first cell is only
                ' shown as information and does not stop the update.
                If dt.Rows(0)(0).ToString.Trim <> "" Then
                    C_MssgBox.Meldung("IN-SP-01{" & dt.Rows(0)(0).ToString & "}", ucMssgBoxTyp.Nothing, "", "")
                End If

                ' Each of the four lookups is written by the same rule. A chosen ValueID is
                ' written as a numeric literal from IdLiteral. With no ValueID, a ticked companion
                ' checkbox writes NULL, and an unticked one assigns the column to itself, keeping
                ' each row's value. For example, an empty uchNA with uccNA unticked yields
                ' "ID_T_NA = ID_T_NA".
                C_Data.ExecuteSQL(" UPDATE HAB SET " &
                                  " ID_OBRINO_KOPF = " & If(uchObrinoMassnahme.ValueID = "", IIf(uccObrinoMassnahme.ValueChecked, "NULL", "ID_OBRINO_KOPF"), IdLiteral(uchObrinoMassnahme.ValueID)) &
                                  " ,ID_T_NA = " & If(uchNA.ValueID = "", IIf(uccNA.ValueChecked, "NULL", "ID_T_NA"), IdLiteral(uchNA.ValueID)) &
                                  " ,ID_T_KALAMITAET = " & If(uchKalamitat.ValueID = "", IIf(uccKalamitat.ValueChecked, "NULL", "ID_T_KALAMITAET"), IdLiteral(uchKalamitat.ValueID)) &
                                  " ,ID_T_QUASATOR = " & If(uchQuasator.ValueID = "", IIf(uccQuasator.ValueChecked, "NULL", "ID_T_QUASATOR"), IdLiteral(uchQuasator.ValueID)) &
                                  " ,DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = " & C_SharedData.ID_User &
                                  " WHERE " & strWhere)

                'CHECK FUNC
                dt = C_Data.Table("cust_wfp_HAB_UPD",
                                  {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                  C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                  C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                  C_Data.ParBindNVarCh("pHabTable", 12, strTableName),
                                  C_Data.ParBindInt32("pID_HabTable", intTableId)})
                ' The update procedure's text is shown as is through ucMssgBox, not looked up by
                ' message key.
                If dt.Rows(0)(0).ToString.Trim <> "" Then C_MssgBox.ucMssgBox(dt.Rows(0)(0).ToString, ucMssgBoxTyp.Nothing, "", "")

                ' bolChange records that data was written. The buttons are re-enabled and the grid
                ' refreshed only on this path, so a declined prompt or a failed required check
                ' leaves the button state unchanged.
                bolChange = True
                EnableButtons(True)
                RefreshSelectedTab_Grid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns a ValueID into SQL text only if it parses as a 64-bit integer, which allows an
    ''' optional sign and surrounding whitespace. Anything else throws FormatException or
    ''' OverflowException before the UPDATE string is built. For example, " 007" becomes "7".
    ''' </summary>
    Private Shared Function IdLiteral(valueId As String) As String
        Return Long.Parse(valueId, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Runs the save, then closes only if bbiBearbeiten is enabled once the save returns, using
    ''' that state as the sign that the save went through.
    ''' </summary>
    Private Sub BbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        If bbiBearbeiten.Enabled Then bbiClose.PerformClick()

    End Sub

    ''' <summary>
    ''' Discards the edit by restoring the buttons and reloading the active tab's grid. Nothing is
    ''' written to the database.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)
        RefreshSelectedTab_Grid()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' A still-enabled bbiSpeichern means an edit is pending. Yes saves, and cancels the close if
    ''' bbiSpeichern is still enabled afterwards. No discards through bbiAbbrechen when a header is
    ''' loaded, that is when IdHabKopf is not 0. Cancel keeps the form open. Only a close that goes
    ''' ahead stores the form and the four grid layouts.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    If IdHabKopf <> 0 Then bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        C_Position.SaveFormDX(Me, {gcLosdaten, gcPolterdaten, gcHabdaten, gcKopf})
    End Sub

    ''' <summary>
    ''' Row changes are allowed only while bbiClose is enabled. All four grids use this same rule,
    ''' so the focused record stays fixed while bbiClose is disabled.
    ''' </summary>
    Private Sub gvKopf_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvKopf.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' Each grid's focus change refreshes the detail controls through RefreshData with its own tab
    ''' key: LISTE, STAMM, LOS or POLTER.
    ''' </summary>
    Private Sub gvKopf_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKopf.FocusedRowChanged
        Dim strColKey As String = "LISTE"
        RefreshData(strColKey)
    End Sub

    Private Sub gvHabdaten_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvHabdaten.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' Also called directly from RefreshHab with Nothing arguments, which this handler does not
    ''' read.
    ''' </summary>
    Private Sub gvHabdaten_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvHabdaten.FocusedRowChanged
        Dim strColKey As String = "STAMM"
        RefreshData(strColKey)
    End Sub

    Private Sub gvLosdaten_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvLosdaten.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub gvPolterdaten_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvPolterdaten.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gvLosdaten_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvLosdaten.FocusedRowChanged
        Dim strColKey As String = "LOS"
        RefreshData(strColKey)
    End Sub

    ''' <summary>
    ''' Passes the POLTER key, so a row change in gvPolterdaten refreshes through RefreshData's
    ''' Polter branch.
    ''' </summary>
    Private Sub gvPolterdaten_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvPolterdaten.FocusedRowChanged
        Dim strColKey As String = "POLTER"
        RefreshData(strColKey)
    End Sub
End Class
