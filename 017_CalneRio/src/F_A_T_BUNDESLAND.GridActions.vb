' Maintains the rows of table T_BUNDESLAND through a DevExpress grid and a set of editor controls.
' RefreshGrid reloads the grid and refocuses a row, and gvBundesland_FocusedRowChanged copies the
' focused row into the editors and returns the buttons to browse mode. New and Edit call
' EnableButtons(False), and bbiNeu.Tag = "NEW" tells the save handler and the uniqueness checks
' whether an insert or an update is under way. While editing, an enabled Save button counts as
' unsaved work when the form closes, and row changes in the grid are allowed only while Close is
' enabled.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports JalviVia
Imports DorlaVex
Imports LanviVo.C_Layout

Partial Public Class F_A_T_BUNDESLAND
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Functions"

    ''' <summary>
    ''' Rebinds the grid to the result of "wfp_T_BUNDESLAND_SEL", takes each column caption from its
    ''' editor, hides every other column and refocuses the row whose ID equals SelID. A SelID of 0
    ''' leaves the focus wherever the grid puts it.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)

        'grid aktualisieren
        gcBundesland.DataSource = C_Data.Table("wfp_T_BUNDESLAND_SEL")

        With gvBundesland
            For i As Integer = 0 To .Columns.Count - 1
                ' Columns not listed, such as ID_T_NATIONEN and T_NATIONEN_LANG, are hidden but
                ' stay in the DataRow, where the focus handler still reads them.
                Select Case .Columns(i).FieldName
                    Case "ID" : .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER" : .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ" : .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG" : .Columns(i).Caption = uctLang.ValueCaption
                    Case "KURZ_NATIO" : .Columns(i).Caption = uchNationen.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART" : .Columns(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        gvBundesland.ClearGrouping()

        ' Makes the grid finish binding, so the row search below runs against the newly loaded
        ' rows.
        gcBundesland.ForceInitialize()
        gvBundesland.OptionsSelection.EnableAppearanceFocusedCell = False

        If (SelID <> 0) Then
            Dim sRow As Integer
            ' sRow starts at 0, so the search begins at the first row handle and compares display
            ' text. For example, SelID 7 matches a row showing "7". Integer.MinValue is the grid's
            ' invalid handle and means no match.
            sRow = gvBundesland.LocateByDisplayText(sRow, gvBundesland.Columns("ID"), CStr(SelID))
            If sRow <> Integer.MinValue Then
                gvBundesland.FocusedRowHandle = sRow
                ' Called directly so the editors show the reloaded data even if the focused handle
                ' itself did not change.
                gvBundesland_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' The ID editor is unlocked only by New, so every refresh locks it again.
        ucnID.ValueLock = True

    End Sub

    ''' <summary>
    ''' gvBundesland_FocusedRowChanged - GridView Row wechseln
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs</param>
    ''' <remarks></remarks>
    Private Sub gvBundesland_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvBundesland.FocusedRowChanged

        ' For a negative handle (empty grid or group row) there is no DataRow; the Else branch
        ' below is the only place that reads it.
        Dim Append As DataRow = gvBundesland.GetDataRow(gvBundesland.FocusedRowHandle)

        ' No data row focused: all editors are cleared and both check boxes are unticked.
        If gvBundesland.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uchNationen.ValueID = ""
            uchNationen.Value = ""
            uchNationen.ValueLong = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            ucnID.Value = Append("ID").ToString
            ucnNummer.Value = Append("NUMMER").ToString
            uctKurz.Value = Append("KURZ").ToString
            uctLang.Value = Append("LANG").ToString
            uchNationen.ValueID = Append("ID_T_NATIONEN").ToString
            uchNationen.Value = Append("KURZ_NATIO").ToString
            uchNationen.ValueLong = Append("T_NATIONEN_LANG").ToString
            ucnLDNR.Value = Append("LDNR").ToString
            uccUnzulassig.ValueChecked = Append("UNZULASSIG")
            uccStandart.ValueChecked = Append("STANDART")
        End If

        ' Every focus change, including the direct calls from refresh and cancel, puts the buttons
        ' back into browse mode.
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' bbiNeu_ItemClick - neuer Datensatz
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">DevExpress.XtraBars.ItemClickEventArgs</param>
    ''' <remarks></remarks>
    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        ' The "NEW" tag is the only flag that separates insert from update, both in Save and in
        ' UniqueKurz/UniqueID.
        EnableButtons(False)

        'Keyword setzen
        bbiNeu.Tag = "NEW"

        Dim Sql As String
        ' Proposes the next free ID as the current maximum plus one, or 1 for an empty table. For
        ' example, a maximum of 16 gives 17.
        Sql = " SELECT CASE WHEN MAX(T_BUNDESLAND.ID) IS NULL THEN 1 ELSE MAX(T_BUNDESLAND.ID) + 1 END AS NEW_ID " _
            & "FROM T_BUNDESLAND"
        Me.ucnID.Value = C_Data.Table(Sql).Rows(0)("NEW_ID")
        Me.ucnNummer.Value = ""
        Me.uctKurz.Value = ""
        Me.uctLang.Value = ""
        Me.uchNationen.ValueID = ""
        Me.uchNationen.Value = ""
        Me.uchNationen.ValueLong = ""
        Me.ucnLDNR.Value = ""
        Me.uccUnzulassig.ValueChecked = False
        Me.uccStandart.ValueChecked = False
        ' The proposed ID may be overwritten; ucnID_ValueChanged then checks it for duplicates.
        Me.ucnID.ValueLock = False
        Me.ucnID.Focus()

    End Sub

    ''' <summary>
    ''' bbiBearbeiten_ItemClick - Datensatz bearbeiten
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">DevExpress.XtraBars.ItemClickEventArgs</param>
    ''' <remarks></remarks>
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)

        ' Clearing the tag makes Save take the update branch.
        bbiNeu.Tag = ""
        ucnNummer.Focus()

    End Sub

    ''' <summary>
    ''' bbiSpeichern_ItemClick - Datensatz speichern
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">DevExpress.XtraBars.ItemClickEventArgs</param>
    ''' <remarks></remarks>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Checks run in order: required fields, then KURZ uniqueness, then ID uniqueness. Any
        ' failure exits with the buttons still in edit mode, which the FormClosing handler relies
        ' on.
        If RequiredCheckDX("", gcMain) = False Then Exit Sub
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05")
            uctKurz.Focus()
            Exit Sub
        End If
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus()
            Exit Sub
        End If

        'Datenbank updaten
        Dim ID As Integer

        If bbiNeu.Tag = "NEW" Then 'Neuer Datensatz
            C_Data.Table("wfp_T_BUNDESLAND_INS",
                             C_Data.ParBindInt32("ID", ucnID.Value),
                             C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value),
                             C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value),
                             C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value),
                             C_Data.ParBindInt32("ID_T_NATIONEN", uchNationen.ValueID),
                             C_Data.ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)),
                             C_Data.ParBindDec("STANDART", 1, 0, CStr(IIf(uccStandart.ValueChecked, 1, 0))),
                             C_Data.ParBindDec("UNZULASSIG", 1, 0, CStr(IIf(uccUnzulassig.ValueChecked, 1, 0))))

            ID = ucnID.Value

        Else 'Bearbeitung
            ' The update is keyed on the ID of the focused grid row, while the ID editor is
            ' written as a column value. For example, editing row 5 to ID 9 targets ID 5 and
            ' writes 9.
            ID = gvBundesland.GetDataRow(gvBundesland.FocusedRowHandle)("ID").ToString

            ' Each pair gives a column name and either an editor control or, for KURZ, its plain
            ' value.
            ExecuteFormatSQL("T_BUNDESLAND", "ID", ID, {{"ID", ucnID},
                                                        {"NUMMER", ucnNummer},
                                                        {"KURZ", uctKurz.Value},
                                                        {"LANG", uctLang},
                                                        {"ID_T_NATIONEN", uchNationen},
                                                        {"LDNR", ucnLDNR},
                                                        {"STANDART", uccStandart},
                                                        {"UNZULASSIG", uccUnzulassig}})

            ' This runs only in the edit branch. It clears STANDART on every row whose ID differs
            ' from ID, and the insert branch does no such clearing.
            If uccStandart.ValueChecked Then C_Data.ExecuteSQL("UPDATE T_BUNDESLAND SET STANDART = 0 WHERE ID <> " & ID)

        End If

        EnableButtons(True)

        ' Reloads the grid and refocuses the saved record by its ID.
        RefreshGrid(ID)

    End Sub

    ''' <summary>
    ''' bbiLoschen_ItemClick - Datensatz löschen
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">DevExpress.XtraBars.ItemClickEventArgs</param>
    ''' <remarks></remarks>
    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        ' Read before the row is removed, because the delete check needs the key.
        Dim ID As Integer = gvBundesland.GetDataRow(gvBundesland.FocusedRowHandle)("ID").ToString

        ' Vorhandene Abhängigkeiten checken

        If Not C_Delete.T_BUNDESLAND(ID) Then Exit Sub

        ' Removes the row from the bound table. DoEvents lets the grid process the removal and
        ' move the focus before the new focused row is read.
        gvBundesland.GetFocusedDataRow.Delete()
        System.Windows.Forms.Application.DoEvents()

        ' The newly focused row's ID, or 0 when nothing is left, becomes the refocus target for
        ' the reload.
        Dim FocusedDataRowAppend As DataRow = gvBundesland.GetDataRow(gvBundesland.FocusedRowHandle)
        If gvBundesland.FocusedRowHandle < 0 Then
            ID = 0
        Else
            ID = FocusedDataRowAppend("ID").ToString
        End If

        RefreshGrid(ID)

        EnableButtons(True)

    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub

    ''' <summary>
    ''' bbiAbbrechen_ItemClick - Eingabe abbrechen
    ''' </summary>
    ''' <param name="sender">System.Object</param>
    ''' <param name="e">DevExpress.XtraBars.ItemClickEventArgs</param>
    ''' <remarks></remarks>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        ' Refills the editors from the focused row, which throws away typed values, then locks the
        ' ID editor again as after a refresh.
        gvBundesland_FocusedRowChanged(Nothing, Nothing)

        ucnID.ValueLock = True

        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' gvBundesland_BeforeLeaveRow - Anfügen verbieten
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">DevExpress.XtraGrid.Views.Base.RowAllowEventArgs</param>
    ''' <remarks></remarks>
    Private Sub gvBundesland_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvBundesland.BeforeLeaveRow
        ' Close is enabled only in browse mode, so the grid focus cannot move away while a record
        ' is being edited.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_BUNDESLAND_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Yes tries to save and keeps the form open if Save is still enabled afterwards, which
        ' means validation failed. No cancels the edit, and Cancel keeps the form open.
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

        ' Reached only when closing goes ahead, so the layout is not saved after a cancelled
        ' close.
        C_Position.SaveFormDX(Me, {gcBundesland})

    End Sub

#End Region

#Region " Unique "

    ''' <summary>
    ''' Returns True when another row has the same KURZ, the same nation ID and the same UNZULASSIG
    ''' value. It returns False without querying when KURZ or the nation is empty or no row is
    ''' focused.
    ''' </summary>
    Private Function UniqueKurz() As Boolean

        Dim Ret As Boolean = False

        If Not (uctKurz.Value = "" Or gvBundesland.FocusedRowHandle < 0) Then

            If Not (uchNationen.Value = "" Or gvBundesland.FocusedRowHandle < 0) Then

                Dim Sql As String
                Dim Exeption As String

                If bbiNeu.Tag = "NEW" Then
                    Exeption = ""
                Else
                    ' While editing, the row being edited is excluded so its own stored KURZ is
                    ' not counted as a duplicate.
                    Exeption = " AND T_BUNDESLAND.ID <> " & _
                                    gvBundesland.GetDataRow(gvBundesland.FocusedRowHandle)("ID").ToString
                End If

                Sql = "SELECT COUNT(T_BUNDESLAND.KURZ) AS POCET " _
                    & "FROM T_BUNDESLAND " _
                    & "WHERE T_BUNDESLAND.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "' " _
                    & "AND T_BUNDESLAND.ID_T_NATIONEN = " & uchNationen.ValueID & " " _
                    & "AND T_BUNDESLAND.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) _
                    & Exeption

                ' A count of 0 converts to False and any positive count to True.
                Ret = CBool(C_Data.Table(Sql).Rows(0)("POCET"))

            End If
        End If

        Return Ret

    End Function

    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged

        ' Runs on every KURZ change, so the warning shows before saving; Save repeats the check.
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05")
            uctKurz.Focus()
        End If

    End Sub

    Private Function UniqueID() As Boolean

        Dim Ret As Boolean = False

        ' Same skip rule as UniqueKurz: an empty ID or a missing focused row means no query and a
        ' result of False.
        If Not (ucnID.Value = "" Or gvBundesland.FocusedRowHandle < 0) Then

            Dim Sql As String
            Dim Exeption As String

            If bbiNeu.Tag = "NEW" Then
                Exeption = ""
            Else
                Exeption = " AND T_BUNDESLAND.ID <> " & _
                                gvBundesland.GetDataRow(gvBundesland.FocusedRowHandle)("ID").ToString
            End If

            Sql = "SELECT COUNT(T_BUNDESLAND.ID) AS POCET " & _
                    " FROM T_BUNDESLAND " & _
                    " WHERE T_BUNDESLAND.ID =" & ucnID.Value & Exeption

            Ret = CBool(C_Data.Table(Sql).Rows(0)("POCET"))

        End If

        Return Ret

    End Function

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus()
        End If
    End Sub

#End Region

#Region "Export"

    ''' <summary>
    ''' Export_Click - Daten exportieren
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">DevExpress.XtraBars.ItemClickEventArgs</param>
    ''' <remarks></remarks>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToText.ItemClick, bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick

        ' One handler serves all export buttons; the clicked item is passed so c_grid.Export can
        ' tell which format was requested.
        c_grid.Export(gcBundesland, gvBundesland, e.Item)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcBundesland, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' MousePosition is in screen coordinates, so the export menu opens at the cursor.
        pmExport.ShowPopup(MousePosition)
    End Sub

#End Region

    Private Sub uchNationen_ValueChanged() Handles uchNationen.ValueChanged

        ' The nation is part of the KURZ uniqueness key, so changing it rechecks KURZ; on a clash
        ' the focus goes to ucnNummer here.
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05")
            ucnNummer.Focus()
        End If

    End Sub

    ''' <summary>
    ''' gvBundesland_DoubleClick - Doppelklick-Ereignis
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub gvBundesland_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvBundesland.DoubleClick

        ' Double-click edits only when the Edit button is both enabled and visible.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then

            Dim CurrentView As GridView
            Dim pt As Drawing.Point
            CurrentView = sender

            ' Converts the screen cursor position to grid client coordinates for the hit test, so
            ' clicks on headers or empty space do not start editing.
            pt = CurrentView.GridControl.PointToClient(MousePosition())
            If CurrentView.CalcHitInfo(pt).InRow Then
                Me.bbiBearbeiten.PerformClick()
            End If

        End If

    End Sub

    Private Sub gvBundesland_RowCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvBundesland.RowCountChanged

        ' After the row count changes, the editors are refilled only if a real data row is
        ' focused; sender is used late-bound as the view.
        If CBool(Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle))) Then
            gvBundesland_FocusedRowChanged(gvBundesland, Nothing)
        End If

    End Sub

End Class
