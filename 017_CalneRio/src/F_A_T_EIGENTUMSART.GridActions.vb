' Maintains the T_EIGENTUMSART lookup table through a grid with detail editors, one ribbon button
' per action. RefreshGrid reloads the grid from a stored procedure. Each focus change copies the
' focused row into the editors. bbiNeu and bbiBearbeiten open an edit, marked by bbiNeu.Tag ("NEW"
' for insert, empty for update). bbiSpeichern checks KURZ and ID against the database, then
' inserts or updates and calls RefreshGrid to reload and refocus the saved ID.
Imports LanviVo
Imports DorlaVex
Imports JalviVia
Imports LanviVo.C_Layout

Partial Public Class F_A_T_EIGENTUMSART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Const/Var"

#End Region

#Region "F_A_T_EIGENTUMSART.vb"

    ''' <summary>
    ''' Reloads the whole table and refocuses the row whose ID is pSelID; pass 0 to leave the grid's
    ''' default focus.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        Dim i As Integer

        gcEigentumsart.DataSource = DorlaVex.C_Data.Table("wfp_T_EIGENTUMSART_SEL")

        With gvEigentumsart
            ' Only the seven known fields stay visible, each captioned from its editor's caption;
            ' any other column returned by the procedure is hidden.
            For iCol As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(iCol).FieldName

                    Case "ID"
                        .Columns(iCol).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(iCol).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(iCol).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(iCol).Caption = uctLang.ValueCaption
                    Case "LDNR"
                        .Columns(iCol).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(iCol).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(iCol).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(iCol).Visible = False

                End Select
            Next
        End With
        gvEigentumsart.ClearGrouping()
        gcEigentumsart.ForceInitialize()
        gvEigentumsart.OptionsSelection.EnableAppearanceFocusedCell = False
        ' For an Integer, Nothing is 0, so an ID of 0 never triggers the search below.
        If pSelID <> Nothing Then
            ' i is still 0 here, so the search starts at the first row and matches the ID column's
            ' display text; a miss returns Integer.MinValue.
            i = gvEigentumsart.LocateByDisplayText(i, gvEigentumsart.Columns("ID"), pSelID)
            If i <> Integer.MinValue Then
                gvEigentumsart.FocusedRowHandle() = i
                ' Called directly so the editors show the located row even if DevExpress raises no
                ' focus event for this assignment.
                gvEigentumsart_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID editor stays locked except while a new record is entered, since bbiNeu unlocks
        ' it.
        ucnID.ValueLock = True
    End Sub

    Private Sub gvEigentumsart_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvEigentumsart.FocusedRowChanged
        ' The row is fetched before the handle check, so with no focused row only the clearing
        ' branch touches the editors.
        With gvEigentumsart.GetDataRow(gvEigentumsart.FocusedRowHandle)
            If gvEigentumsart.FocusedRowHandle < 0 Then
                ucnID.Value = ""
                ucnNummer.Value = ""
                uctKurz.Value = ""
                uctLang.Value = ""
                ucnLDNR.Value = ""
                uccStandart.ValueChecked = False
                uccUnzulassig.ValueChecked = False
            Else
                ucnID.Value = .Item("ID").ToString
                ucnNummer.Value = .Item("NUMMER").ToString
                uctKurz.Value = .Item("KURZ").ToString
                uctLang.Value = .Item("LANG").ToString
                ucnLDNR.Value = .Item("LDNR").ToString
                uccUnzulassig.ValueChecked = CBool(.Item("UNZULASSIG"))
                uccStandart.ValueChecked = CBool(.Item("STANDART"))
            End If
        End With
        ' Any refocus, including a cancelled edit, returns the buttons to browse mode.
        EnableButtons(True)
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim pSQL As String
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        ' Proposes the next free ID as the current maximum plus one, or 1 on an empty table; with
        ' IDs 1, 2 and 5 it proposes 6. The user may overwrite it, and UniqueID checks the result.
        pSQL = " SELECT " _
             & " CASE WHEN " _
             & " MAX(T_EIGENTUMSART.ID) IS NULL THEN 1 ELSE MAX(T_EIGENTUMSART.ID)+1 END AS NEW_ID " _
             & " FROM T_EIGENTUMSART "
        ucnID.Value = CStr(DorlaVex.C_Data.Table(pSQL).Rows(0).Item("NEW_ID"))
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty tag sends bbiSpeichern down the update branch for the focused row.
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim par
        Dim intLoadID As Integer
        ' Validation runs in order (required fields, KURZ, ID) and stops at the first failure,
        ' leaving the form in edit mode so the user can correct it.
        If RequiredCheckDX("", gcEigentum) = False Then Exit Sub
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Critical, "", "")
            uctKurz.Focus()
            Exit Sub
        End If

        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
            Exit Sub
        End If

        If bbiNeu.Tag = "NEW" Then
            Dim pSP = "wfp_T_EIGENTUMSART_INS"
            ' An empty LDNR is passed as Nothing instead of an empty string, and both check boxes
            ' are stored as 1 or 0.
            par = {C_Data.ParBindInt32("ID", ucnID.Value),
                C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value),
                C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value),
                C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value),
                C_Data.ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)),
                C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked, 1, 0)),
                C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked, 1, 0))}
            C_Data.Table(pSP, par)
            intLoadID = CInt(ucnID.Value)
        Else
            ' The update key is the focused row's stored ID. Because the ID editor is locked
            ' during an edit, this matches the ID written back.
            intLoadID = CInt(gvEigentumsart.GetDataRow(gvEigentumsart.FocusedRowHandle).Item("ID").ToString)
            Dim pTab = "T_EIGENTUMSART"
            Dim pWhereFeld = "ID"
            Dim pWhereWert As String = intLoadID
            Dim pData(,) = {{"ID", ucnID},
                            {"NUMMER", ucnNummer},
                            {"KURZ", uctKurz},
                            {"LANG", uctLang},
                            {"LDNR", ucnLDNR},
                            {"STANDART", uccStandart},
                            {"UNZULASSIG", uccUnzulassig}}
            ' Writes each listed editor's value into its named column of the row where ID equals
            ' pWhereWert. The key is then read back from pWhereWert after the call.
            LanviVo.C_Layout.ExecuteFormatSQL(pTab, pWhereFeld, pWhereWert, pData)
            intLoadID = CInt(pWhereWert)

            ' STANDART marks at most one row after this update: checking it here clears the flag
            ' on every other ID.
            If uccStandart.ValueChecked Then
                C_Data.ExecuteSQL("UPDATE T_EIGENTUMSART SET STANDART = 0 WHERE ID <> " & intLoadID)
            End If


        End If

        EnableButtons(True)
        ' Reloading after the buttons are reset refocuses the saved record and refills the editors
        ' from the database.
        RefreshGrid(intLoadID)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' Reads the focused ID up front, before the row is removed from the grid.
        Dim intLoadID As Integer = CInt(gvEigentumsart.GetDataRow(gvEigentumsart.FocusedRowHandle).Item("ID").ToString)
        If C_Delete.T_EIGENTUMSART(CStr(intLoadID)) Then
            ' The row is removed from the bound table only after C_Delete.T_EIGENTUMSART reports
            ' success. DoEvents lets the grid move focus to a neighbouring row.
            gvEigentumsart.GetFocusedDataRow.Delete()
            Application.DoEvents()
            With gvEigentumsart.GetDataRow(gvEigentumsart.FocusedRowHandle)
                If gvEigentumsart.FocusedRowHandle < 0 Then
                    ' With no row left to focus, 0 makes RefreshGrid skip the search.
                    intLoadID = 0
                Else
                    intLoadID = CInt(.Item("ID").ToString)
                End If
            End With

            RefreshGrid(intLoadID)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Cancelling discards editor changes by reloading them from the focused row; no database
        ' call is made.
        gvEigentumsart_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub gvEigentumsart_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvEigentumsart.BeforeLeaveRow
        ' Focus may leave the current row only while bbiClose is enabled.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_EIGENTUMSART_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button means an edit is pending. Yes saves; if validation failed, the
        ' button stays enabled and closing is cancelled. No discards the edit; Cancel keeps the
        ' form open.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case vbYes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then e.Cancel = True : Exit Sub
                Case vbNo
                    bbiAbbrechen.PerformClick()
                Case vbCancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The layout is stored only when the form actually closes, after any pending edit is
        ' resolved.
        C_Position.SaveFormDX(Me,
            {gcEigentumsart})

    End Sub

    ''' <summary>
    ''' Returns True when the entered KURZ is already used by another row with the same UNZULASSIG
    ''' flag, so True means a conflict. An empty KURZ or no focused row gives False. When editing,
    ''' the focused row's own ID is excluded: if row 4 keeps KURZ "AB" and no other row with the
    ''' same flag has "AB", the count is 0.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        Dim sql As String
        Dim pSqlAdd As String
        UniqueKurz = False
        If uctKurz.Value = "" Or gvEigentumsart.FocusedRowHandle < 0 Then Exit Function
        If bbiNeu.Tag = "NEW" Then
            pSqlAdd = ""
        Else
            pSqlAdd = " AND T_EIGENTUMSART.ID <> " & gvEigentumsart.GetDataRow(gvEigentumsart.FocusedRowHandle).Item("ID").ToString
        End If
        sql = "SELECT COUNT(T_EIGENTUMSART.KURZ) AS POCET " _
            & " FROM T_EIGENTUMSART " _
            & " WHERE T_EIGENTUMSART.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "'" _
            & " AND T_EIGENTUMSART.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) _
            & pSqlAdd
        UniqueKurz = CBool(DorlaVex.C_Data.Table(sql).Rows(0).Item("POCET"))
    End Function

    ''' <summary>
    ''' Warns as soon as KURZ changes; bbiSpeichern repeats the check before writing.
    ''' </summary>
    Private Sub uctEigentumsartKurz_ValueChanged() Handles uctKurz.ValueChanged
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Critical, "", "")
            uctKurz.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns True when another row already has the entered ID. Text that is not an integer, an
    ''' empty ID, or no focused row all give False. While editing, the focused row is excluded, as
    ''' in UniqueKurz.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim sql As String
        Dim pSqlAdd As String
        Dim pID As Integer
        UniqueID = False
        If ucnID.Value = "" Or gvEigentumsart.FocusedRowHandle < 0 Then Exit Function
        If Not Integer.TryParse(ucnID.Value, pID) Then Exit Function
        If bbiNeu.Tag = "NEW" Then
            pSqlAdd = ""
        Else
            pSqlAdd = " AND T_EIGENTUMSART.ID <> " & gvEigentumsart.GetDataRow(gvEigentumsart.FocusedRowHandle).Item("ID").ToString
        End If
        sql = "SELECT COUNT(T_EIGENTUMSART.ID) AS POCET " _
            & " FROM T_EIGENTUMSART " _
            & " WHERE T_EIGENTUMSART.ID =" & pID.ToString(Globalization.CultureInfo.InvariantCulture) _
            & pSqlAdd
        UniqueID = CBool(DorlaVex.C_Data.Table(sql).Rows(0).Item("POCET"))
    End Function

    Private Sub ucnEigentumsartID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
            Exit Sub
        End If
    End Sub

#End Region

#Region "Grid Allg."

    ''' <summary>
    ''' All seven export buttons share this handler; the clicked item is passed so C_Grid.Export can
    ''' choose the format.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
        bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick,
        bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick
        C_Grid.Export(gcEigentumsart, gvEigentumsart, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcEigentumsart, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvEigentumsart_DoubleClick(sender As Object, e As EventArgs) Handles gvEigentumsart.DoubleClick
        ' A double-click acts as the edit button only when editing is currently offered and the
        ' click landed on a data row, not on a header or empty space.
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt As Point = View.GridControl.PointToClient(MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = View.CalcHitInfo(pt)
            If info.InRow = True Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvEigentumsart_RowCountChanged(sender As Object, e As EventArgs) Handles gvEigentumsart.RowCountChanged
        ' sender is used late-bound here. The editors are refreshed only when a row is focused
        ' after the row count changes, for example after a delete.
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            gvEigentumsart_FocusedRowChanged(gvEigentumsart, Nothing)
        End If
    End Sub

#End Region

End Class
