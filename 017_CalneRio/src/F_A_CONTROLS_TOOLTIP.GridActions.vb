' Lists the controls of a chosen form in the gvTT grid and lets the user edit, preview, save and
' delete per-language tooltip texts (header, body, footer) for each control. RefreshGrid builds a
' SQL query from the selected form, the language and the uccAll option, and binds the result to
' gcTT. The focused-row handler then copies the row's texts into the three ucr editors. The shared
' fields tableCTT and tableString hold the language-dependent table names and must be set before
' any query runs. Edit state follows button state: bbiSpeichern.Enabled counts as unsaved work on
' close, and BeforeLeaveRow blocks row changes while bbiClose is disabled.
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports MidetorLocCore

Partial Public Class F_A_CONTROLS_TOOLTIP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Form_Functions"

    Private Sub RefreshGrid(pSeID As Integer, pStrSearch As String)
        ' colLoc holds localized strings under keys 1217, 1225 and 1226. The text for 1226 labels
        ' controls that have no form name, and 1217 and 1225 become the two visible column
        ' headers.
        Dim colLoc As Collection = C_Loc.LoadColString(0, "1217,1225,1226", "")
        ' {0} is the form name compared against UPPER(...), and {1} is the language suffix that
        ' picks columns such as HEADER_DE. The custom string wins over the fixed one, and the
        ' control name is the last fallback. Subquery A finds the form's own caption on its row
        ' with CONTROL NULL, and ON 1 = 1 attaches that caption to every row.
        ' ISNULL(FORM_NAME,'{0}') keeps controls that have no form name.
        Dim sqlCmd As String = "SELECT  CONTROLS.ID AS ID_CONTROLS, CONTROLS.ID_STRINGS,CONTROLS.CONTROL,CONTROLS.FORM_NAME," &
            " (CASE WHEN CONTROLS.FORM_NAME IS NULL THEN N'" & colLoc("1226") & "' ELSE ISNULL(A.CAPTION,CONTROLS.FORM_NAME) END) FORM_CAPTION, " &
            " ISNULL(ISNULL(STRING_CUST_{1},STRING_FIX_{1}),CONTROLS.CONTROL) AS BTN_CAPTION, " &
            " CTT.ID AS ID_CTT," &
            " CTT.HEADER_{1} AS HEADER,CTT.BODY_{1} AS BODY ,CTT.FOOTER_{1} AS FOOTER " &
            " FROM CONTROLS " &
            " LEFT JOIN " & tableCTT & " CTT ON CONTROLS.ID =CTT.ID_CONTROLS " &
            " LEFT JOIN STRINGS  ON STRINGS.ID =CONTROLS.ID_STRINGS " &
            " LEFT JOIN STRINGS_I ON STRINGS_I.ID_STRINGS = STRINGS.ID " &
            " LEFT JOIN STRINGS_II ON STRINGS_II.ID_STRINGS = STRINGS.ID " &
            " LEFT JOIN (SELECT ISNULL(" & tableString & ".STRING_CUST_{1}," & tableString & ".STRING_FIX_{1}) AS CAPTION " &
            " FROM CONTROLS LEFT JOIN " & tableString & " ON CONTROLS.ID_STRINGS = " & tableString & ".ID " &
            "   WHERE  UPPER(CONTROLS.FORM_NAME) =N'{0}' " &
            " AND CONTROLS.CONTROL IS NULL ) A ON 1 = 1" &
            " WHERE UPPER(ISNULL(CONTROLS.FORM_NAME,'{0}'))= N'{0}'"
        ' Single quotes in the form value are doubled for the literal. An empty language value
        ' falls back to DE, so the columns read become HEADER_DE, BODY_DE and FOOTER_DE.
        sqlCmd = String.Format(sqlCmd, Replace(Convert.ToString(lueForm.EditValue), "'", "''"), IIf(uchLanguage.Value = "", "DE", uchLanguage.Value))
        ' Only real control rows are listed, and control names starting with XTP are excluded.
        sqlCmd &= " AND CONTROLS.CONTROL IS NOT NULL"
        sqlCmd &= " AND NOT (UPPER(CONTROLS.CONTROL) LIKE 'XTP%')"
        ' With uccAll unchecked, controls without a form name are dropped. With it checked, they
        ' stay and show under the caption for key 1226.
        sqlCmd &= IIf(uccAll.ValueChecked, "", " AND CONTROLS.FORM_NAME IS NOT NULL ")
        sqlCmd &= " ORDER BY  BTN_CAPTION "

        gcTT.DataSource = C_Data.Table(sqlCmd)
        With gvTT
            ' Only FORM_CAPTION and BTN_CAPTION are shown, and the user cannot hide them. The ID
            ' and text columns stay hidden in the data row because the focus, save and delete code
            ' reads them from there.
            For id As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(id).FieldName
                    Case "FORM_CAPTION"
                        .Columns(id).OptionsColumn.AllowShowHide = False
                        .Columns(id).Caption = colLoc("1217")
                    Case "BTN_CAPTION"
                        .Columns(id).Caption = colLoc("1225")
                        .Columns(id).OptionsColumn.AllowShowHide = False
                    Case Else
                        .Columns(id).Visible = False
                End Select
            Next
        End With
        'alle Gruppierungen entfernen
        gvTT.ClearGrouping()
        ' Grouping and column filters are cleared so that every row is visible and
        ' LocateByDisplayText below searches all rows.
        gvTT.ClearColumnsFilter()
        'Grid neu aufbauen und lesen
        gcTT.ForceInitialize()

        gvTT.OptionsSelection.EnableAppearanceFocusedCell = False

        ' pSeID is a CONTROLS.ID, and 0 means no preselection. posp starts at 0, so the search
        ' begins at the first row. Integer.MinValue means no match, and the focus is then left
        ' unchanged.
        If pSeID <> 0 Then
            Dim posp As Integer
            posp = gvTT.LocateByDisplayText(posp, gvTT.Columns("ID_CONTROLS"), CStr(pSeID))
            If posp <> Integer.MinValue Then
                gvTT.FocusedRowHandle = posp
            End If
            If posp <> Integer.MinValue Then
                gvTT.SelectRow(posp)
            End If
        End If

        ' pStrSearch is used as a LIKE pattern on CONTROL. The focus handler is called directly so
        ' the editors reflect the filtered row.
        If pStrSearch <> "" Then
            gvTT.Columns("CONTROL").FilterInfo = New ColumnFilterInfo("[CONTROL] LIKE '" & pStrSearch & "'")
            gvAbfuhr_FocusedRowChanged(gvTT, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Also called directly, with Nothing arguments, from RefreshGrid, cancel and RowCountChanged.
    ''' A negative handle or a missing data row clears the editors. Clearing bbiShow.SuperTip drops
    ''' any previous preview, and EnableButtons(True) runs on every focus change.
    ''' </summary>
    Private Sub gvAbfuhr_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvTT.FocusedRowChanged
        Dim dtrCursor = gvTT.GetDataRow(gvTT.FocusedRowHandle)
        If gvTT.FocusedRowHandle < 0 OrElse gvTT.GetDataRow(gvTT.FocusedRowHandle) Is Nothing Then
            ucrBody.Value = ""
            ucrHeader.Value = ""
            ucrFooter.Value = ""
        Else
            ucrBody.Value = dtrCursor("BODY").ToString
            ucrHeader.Value = dtrCursor("HEADER").ToString
            ucrFooter.Value = dtrCursor("FOOTER").ToString
        End If
        dtrCursor = Nothing
        bbiShow.SuperTip = Nothing
        EnableButtons(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Editing needs a chosen language because saving writes into language-suffixed columns.
        If uchLanguage.ValueID = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & uchLanguage.ValueCaption & "}", ucMssgBoxTyp.Fehler, "", "")
            uchLanguage.Focus()
            Exit Sub
        End If
        EnableButtons(False)
        ucrHeader.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If gvTT.FocusedRowHandle < 0 Then
            Return
        End If
        ' The header is required, while body and footer may be empty.
        If ucrHeader.Value = "" Then
            C_MssgBox.Meldung("FE-G1-10{" & ucrHeader.ValueCaption & "}", ucMssgBoxTyp.Fehler, "", "")
            ucrHeader.Focus()
            Return
        End If
        Dim ControlsToolTipID As String = ""
        ' An empty ID_CTT means the LEFT JOIN found no tooltip row yet. A new ID is MAX(ID)+1, so
        ' a table whose highest ID is 41 gives 42, and an empty table gives 1 through
        ' ISNULL(...,0). The row is inserted with only its control link, and the UPDATE below
        ' fills in the texts.
        ControlsToolTipID = gvTT.GetDataRow(gvTT.FocusedRowHandle)("ID_CTT").ToString
        If ControlsToolTipID = "" Then
            ControlsToolTipID = C_Data.Table(" SELECT ISNULL(MAX(ID),0) + 1 FROM " & tableCTT & " ").Rows(0).Item(0).ToString
            C_Data.ExecuteSQL(" INSERT INTO " & tableCTT & " (ID,ID_CONTROLS) VALUES (" & ControlsToolTipID & "," & gvTT.GetDataRow(gvTT.FocusedRowHandle)("ID_CONTROLS").ToString & ")")
        End If
        ' Empty editors are written as NULL, others as N'...' with quotes doubled. The column
        ' suffix is uchLanguage.Value, for example HEADER_EN. For ID 42 the condition reads ID
        ' =042, which compares equal to 42 numerically.
        C_Data.ExecuteSQL(" UPDATE " & tableCTT & " SET " _
                          & " HEADER_" & uchLanguage.Value & "=" & IIf(ucrHeader.Value = "", "NULL", "N'" & Replace(ucrHeader.Value, "'", "''") & "'") & "," &
                          " BODY_" & uchLanguage.Value & "=" & IIf(ucrBody.Value = "", "NULL", "N'" & Replace(ucrBody.Value, "'", "''") & "'") & "," &
                          " FOOTER_" & uchLanguage.Value & "=" & IIf(ucrFooter.Value = "", "NULL", "N'" & Replace(ucrFooter.Value, "'", "''") & "'") &
                          " WHERE " & tableCTT & ".ID =0" & ControlsToolTipID)
        ' The grid is reloaded and relocated to the same control. The "0" prefix lets CInt handle
        ' an empty ID, which becomes 0 and means no relocation.
        EnableButtons(True)
        'Grid neu lesen und die Cursorposition beibehalten
        RefreshGrid(CInt("0" & gvTT.GetDataRow(gvTT.FocusedRowHandle)("ID_CONTROLS").ToString), "")
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Reloads the editors from the focused row, which discards unsaved edits.
        gvAbfuhr_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub gvAbfuhr_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvTT.BeforeLeaveRow
        ' Leaving a row is allowed only while bbiClose is enabled, which ties navigation to the
        ' button state set by EnableButtons.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_ToolTip_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button is treated as pending edits. Yes tries to save and keeps the form
        ' open if the save button is still enabled afterwards, for example when the header was
        ' empty. No discards the edits, and Cancel aborts closing. The form layout is saved only
        ' when the form really closes.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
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
        C_Position.SaveFormDX(Me)
    End Sub

    ''' <summary>
    ''' Opens a tooltip hyperlink through the shell, and any start error is swallowed.
    ''' </summary>
    Private Sub ttc_HyperlinkClick(sender As Object, e As HyperlinkClickEventArgs)
        Dim starter As New System.Diagnostics.Process
        starter.StartInfo.FileName = e.Link
        starter.StartInfo.Verb = "open"
        starter.StartInfo.UseShellExecute = True
        starter.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
        Try
            starter.Start()
        Catch
        End Try
    End Sub

    Private Sub lueForm_EditValueChanged(sender As Object, e As EventArgs) Handles lueForm.EditValueChanged
        ' Reloads the grid without preselection whenever the chosen form changes.
        RefreshGrid(0, "")
    End Sub

    Private Sub uccAll_ValueChanged() Handles uccAll.ValueChanged
        ' Reloads the grid when the include-all option changes, since it alters the WHERE clause.
        RefreshGrid(0, "")
    End Sub

    Private Sub F_A_CONTROLS_TOOLTIP_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' On first display, the first row is focused and scrolled into view.
        gvTT.MoveFirst()
        gvTT.MakeRowVisible(gvTT.FocusedRowHandle)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If gvTT.FocusedRowHandle < 0 Then
            Return
        End If
        Dim ControlsToolTipID As String = ""
        ControlsToolTipID = gvTT.GetDataRow(gvTT.FocusedRowHandle)("ID_CTT").ToString
        ' Only controls that already have a tooltip row can be deleted.
        If ControlsToolTipID = "" Then
            Return
        End If
        Dim ok As Boolean = True
        If ok Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
                ' The ID is split on commas, and each part is deleted in its own transaction. An
                ' error is shown and rolled back without stopping the remaining parts.
                Dim ControlsToolTip() As String = Split(ControlsToolTipID, ",")
                Dim i As Integer
                For i = 0 To UBound(ControlsToolTip)
                Next
                If ok Then
                    For i = 0 To UBound(ControlsToolTip)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("DELETE FROM " & tableCTT & " WHERE ID=0" & ControlsToolTip(i))
                            ok = True
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Fehler, "", "")
                            C_Data.Rollback()
                        End Try
                    Next
                End If
            Else
                ok = False
            End If
        End If

        ' Reloads the grid at the same control, as after saving.
        If ok Then
            'Grid neu lesen und die Cursorposition beibehalten
            RefreshGrid(CInt("0" & gvTT.GetDataRow(gvTT.FocusedRowHandle)("ID_CONTROLS").ToString), "")
        End If
    End Sub

    ''' <summary>
    ''' Builds a preview SuperToolTip from the editor texts with HTML allowed. The footer image is
    ''' added only when there is footer text. Assigning it to bbiShow makes it appear on that item
    ''' until the next focus change clears it.
    ''' </summary>
    Private Sub bbiShow_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiShow.ItemClick
        If ucrHeader.Value = "" Then
            C_MssgBox.Meldung("FE-G1-10{" & ucrHeader.ValueCaption & "}", ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If
        Dim ttController As ToolTipController = ToolTipController.DefaultController 'Nur ein ToolTip kann auf einmal angezeigt werden
        Dim toolTipControllerShowEventArgs1 As ToolTipControllerShowEventArgs = New ToolTipControllerShowEventArgs
        Dim superToolTip1 As New DevExpress.Utils.SuperToolTip
        Dim toolTipArgs As SuperToolTipSetupArgs = New SuperToolTipSetupArgs
        toolTipArgs.Title.Text = ucrHeader.Value
        toolTipArgs.Contents.Text = ucrBody.Value
        toolTipArgs.ShowFooterSeparator = True
        toolTipArgs.Footer.Text = ucrFooter.Value
        If ucrFooter.Value <> "" Then
            toolTipArgs.Footer.Image = My.Resources.res_Tooltip.Weitere_Infos24x24
        End If
        superToolTip1.Setup(toolTipArgs)
        superToolTip1.AllowHtmlText = DevExpress.Utils.DefaultBoolean.True
        toolTipControllerShowEventArgs1.SuperTip = superToolTip1
        toolTipControllerShowEventArgs1.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        Me.Cursor = New Cursor(Cursor.Current.Handle)
        bbiShow.SuperTip = superToolTip1
    End Sub

    ''' <summary>
    ''' Resets both table names to their base names, then appends the language's TagParent suffix
    ''' when the lookup finds the language. The names are set before RefreshGrid because its query
    ''' is built from them.
    ''' </summary>
    Private Sub uchLanguage_ValueChanged() Handles uchLanguage.ValueChanged
        If uchLanguage.ValueID = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & uchLanguage.ValueCaption & "}", ucMssgBoxTyp.Fehler, "", "")
            uchLanguage.Focus()
            Exit Sub
        End If
        tableCTT = "CONTROLS_TOOLTIP"
        tableString = "STRINGS"
        Dim lng As MyList = C_Uni.getLanguagebyKey(uchLanguage.Value)
        If lng IsNot Nothing Then
            tableCTT = "CONTROLS_TOOLTIP" & lng.TagParent
            tableString = "STRINGS" & lng.TagParent
        End If
        lueFormsFill()
        RefreshGrid(0, "")
    End Sub

    ''' <summary>
    ''' Initializes the language from C_Loc.Language. If no match is found, the selection is
    ''' emptied, and RefreshGrid then falls back to the DE columns in the base tables.
    ''' </summary>
    Private Sub SetLaguage()
        tableCTT = "CONTROLS_TOOLTIP"
        tableString = "STRINGS"
        Dim lng As MyList = C_Uni.getLanguagebyKey(C_Loc.Language)
        If lng IsNot Nothing Then
            uchLanguage.ValueID = lng.ID
            uchLanguage.Value = lng.Name
            uchLanguage.ValueLong = lng.Tag
            tableCTT = "CONTROLS_TOOLTIP" & lng.TagParent
            tableString = "STRINGS" & lng.TagParent
        Else
            uchLanguage.ValueID = ""
            uchLanguage.Value = ""
            uchLanguage.ValueLong = ""
        End If
    End Sub

    Private Sub bciHelp_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles bciHelp.CheckedChanged
        ' When the help panel is shown, it takes the grid's size.
        If Not pcHelp.Visible Then
            pcHelp.Size = gcTT.Size
            pcHelp.Visible = True
        Else
            pcHelp.Visible = False
        End If
    End Sub

    Private Sub gvTT_DoubleClick(sender As Object, e As EventArgs) Handles gvTT.DoubleClick
        ' A double-click starts editing only when the edit item is enabled and visible and the
        ' click lands on a data row, not on a header or empty area.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            ' Datenzeile bei Doppelklick berücksichtigen
            Dim v As GridView = DirectCast(sender, GridView)
            Dim p As Point = v.GridControl.PointToClient(Control.MousePosition)
            If v.CalcHitInfo(p).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub


    ''' <summary>
    ''' The focus handler is rerun only when the focused handle has a data row, so an empty or
    ''' invalid result does not reach the row-reading code.
    ''' </summary>
    Private Sub gvTT_RowCountChanged(sender As Object, e As EventArgs) Handles gvTT.RowCountChanged
        'dtrCursor Fehler weil 0 bis -1
        ' Aufgrund falscher Daten haben wir keine Zeile
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvAbfuhr_FocusedRowChanged(gvTT, Nothing)
        End If
    End Sub

#End Region
End Class
