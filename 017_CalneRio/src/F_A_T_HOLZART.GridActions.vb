' Maintains the wood type records of table T_HOLZART through a DevExpress grid and a set of editor
' controls on one ribbon form. RefreshGrid loads the rows from wfp_T_HOLZART_SEL, and each change
' of the focused row copies that row into the editors. New and Edit disable the buttons and set
' bbiNeu.Tag, and Save reads that flag to choose between inserting a row and writing to the
' focused one. The flag stays "NEW" from the New click until Save or Cancel clears it, and
' UniqueKurz and UniqueID read it too. Closing the form offers to save or discard pending edits,
' then stores the form layout.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex

Partial Public Class F_A_T_HOLZART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Refresh Grid"

    ''' <summary>
    ''' Rebinds the grid and optionally refocuses the row whose ID column shows pSelID. Passing 0
    ''' leaves focus wherever the rebind puts it. The ID editor is locked again at the end whatever
    ''' the path.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim gridRowHandle As Integer
        Dim iRow As Integer

        gcHolzart.DataSource = C_DATA.Table("wfp_T_HOLZART_SEL")
        With gvHolzart
            'Spaltenbeschriftung übersetzen
            For iCol As Integer = 0 To .Columns.Count - 1
                ' Captions come from the matching editor control so grid and editors use the same
                ' labels; any column not listed here, such as the ID_ and _LANG columns, is
                ' hidden.
                Select Case .Columns.Item(iCol).FieldName
                    Case "ID"
                        .Columns.Item(iCol).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns.Item(iCol).Caption = uctNummer.ValueCaption
                    Case "KURZ"
                        .Columns.Item(iCol).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns.Item(iCol).Caption = uctLang.ValueCaption
                    Case "LDNR"
                        .Columns.Item(iCol).Caption = ucnLDNR.ValueCaption
                    Case "HAG_KURZ"
                        .Columns.Item(iCol).Caption = uchTSM_HAG.ValueCaption
                    Case "HAG_FORD_KURZ"
                        .Columns.Item(iCol).Caption = uchTSM_HAG_FORD.ValueCaption
                    Case "HAG_FREE_1_KURZ"
                        .Columns.Item(iCol).Caption = uchTSM_HAG_FREE1.ValueCaption
                    Case "T_RINDENKENNZ_KURZ"
                        .Columns.Item(iCol).Caption = uchRindenkennz.ValueCaption
                    Case "IST_LNH"
                        .Columns.Item(iCol).Caption = uccIstLNH.ValueCaption
                    Case "STANDART"
                        .Columns.Item(iCol).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns.Item(iCol).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns.Item(iCol).Visible = False
                End Select
            Next iCol
        End With
        'Gruppierung aufheben
        gvHolzart.ClearGrouping()
        'Umbruch aufheben
        gcHolzart.ForceInitialize()

        gvHolzart.OptionsSelection.EnableAppearanceFocusedCell = False
        If Not pSelID = 0 Then
            ' iRow is never assigned, so the search starts at row 0; Integer.MinValue is the
            ' not-found result checked below.
            gridRowHandle = gvHolzart.LocateByDisplayText(iRow, gvHolzart.Columns.Item("ID"), pSelID)
            If Not gridRowHandle = Integer.MinValue Then
                gvHolzart.FocusedRowHandle = gridRowHandle
                ' Called by hand so the editors show the located row even when focus did not
                ' actually change and the event would not fire.
                gvHolzart_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ucnID.ValueLock = True
    End Sub
#End Region

#Region "Data Binding"
    ''' <summary>
    ''' Copies the focused row into the editors, or clears them when the handle is negative (no row,
    ''' or a non-data row). Each lookup control takes three values: the foreign key ID, the short
    ''' text and the long text.
    ''' </summary>
    Private Sub gvHolzart_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvHolzart.FocusedRowChanged

        Dim drModus As DataRow

        'DataBinding an uc-Controls
        drModus = gvHolzart.GetDataRow(gvHolzart.FocusedRowHandle)
        If gvHolzart.FocusedRowHandle < 0 Then

            ucnID.Value = ""
            uctNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uchTSM_HAG.ValueID = ""
            uchTSM_HAG.Value = ""
            uchTSM_HAG.ValueLong = ""
            uchTSM_HAG_FORD.ValueID = ""
            uchTSM_HAG_FORD.Value = ""
            uchTSM_HAG_FORD.ValueLong = ""
            uchTSM_HAG_FREE1.ValueID = ""
            uchTSM_HAG_FREE1.Value = ""
            uchTSM_HAG_FREE1.ValueLong = ""
            uchRindenkennz.ValueID = ""
            uchRindenkennz.Value = ""
            uchRindenkennz.ValueLong = ""
            uccIstLNH.ValueChecked = False
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            ucnID.Value = drModus("ID").ToString
            uctNummer.Value = drModus("NUMMER").ToString
            uctKurz.Value = drModus("KURZ").ToString
            uctLang.Value = drModus("LANG").ToString
            ucnLDNR.Value = drModus("LDNR").ToString
            uchTSM_HAG.ValueID = drModus("ID_TSM_HAG_WPV").ToString
            uchTSM_HAG.Value = drModus("HAG_KURZ").ToString
            uchTSM_HAG.ValueLong = drModus("HAG_LANG").ToString
            uchTSM_HAG_FORD.ValueID = drModus("ID_TSM_HAG_FORD").ToString
            uchTSM_HAG_FORD.Value = drModus("HAG_FORD_KURZ").ToString
            uchTSM_HAG_FORD.ValueLong = drModus("HAG_FORD_LANG").ToString
            uchTSM_HAG_FREE1.ValueID = drModus("ID_TSM_HAG_FREE_1").ToString
            uchTSM_HAG_FREE1.Value = drModus("HAG_FREE_1_KURZ").ToString
            uchTSM_HAG_FREE1.ValueLong = drModus("HAG_FREE_1_LANG").ToString
            uchRindenkennz.ValueID = drModus("ID_T_RINDENKENNZ").ToString
            uchRindenkennz.Value = drModus("T_RINDENKENNZ_KURZ").ToString
            uchRindenkennz.ValueLong = drModus("T_RINDENKENNZ_LANG").ToString
            ' The checkbox values are assigned straight from the row fields, relying on implicit
            ' conversion of the bit columns to Boolean.
            uccIstLNH.ValueChecked = drModus("IST_LNH")
            uccUnzulassig.ValueChecked = drModus("UNZULASSIG")
            uccStandart.ValueChecked = drModus("STANDART")
        End If


        'Buttons aktivieren/deaktivieren

        EnableButtons(True)
    End Sub

#End Region

#Region "Toolbar"

    ''' <summary>
    ''' Prepares the editors for a new record: sets the "NEW" flag that Save, UniqueKurz and
    ''' UniqueID read, proposes the next ID and unlocks the ID editor so the user may change it.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(ByVal sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim pNewID As String

        EnableButtons(False)

        bbiNeu.Tag = "NEW"
        ' Next ID is the current maximum plus one, or 1 on an empty table; with IDs 3, 7 and 12
        ' the proposal is 13.
        pNewID = " SELECT " &
                 " CASE WHEN  " &
                     "   MAX(T_HOLZART.ID) IS NULL" &
                     "   THEN 1 " &
                     "   ELSE MAX(T_HOLZART.ID)+1 " &
                     " END AS NEW_ID " &
                     " FROM T_HOLZART "
        ucnID.Value = C_Data.Table(pNewID).Rows(0).Item("NEW_ID")
        uchTSM_HAG.ValueID = ""
        uchTSM_HAG.Value = ""
        uchTSM_HAG.ValueLong = ""
        uchTSM_HAG_FORD.ValueID = ""
        uchTSM_HAG_FORD.Value = ""
        uchTSM_HAG_FORD.ValueLong = ""
        uchTSM_HAG_FREE1.ValueID = ""
        uchTSM_HAG_FREE1.Value = ""
        uchTSM_HAG_FREE1.ValueLong = ""
        uchRindenkennz.ValueID = ""
        uchRindenkennz.Value = ""
        uchRindenkennz.ValueLong = ""
        uctNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccIstLNH.ValueChecked = False
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        ucnID.ValueLock = False
        uctNummer.Focus()
    End Sub

    ''' <summary>
    ''' Clearing the tag makes Save take the update path for the focused row instead of inserting.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)

        bbiNeu.Tag = ""
        uctNummer.Focus()
    End Sub

    ''' <summary>
    ''' Validates, then inserts (in NEW mode) and writes all editor fields for the target ID, and
    ''' finally rebinds the grid with that row focused. Any failed check exits early with the
    ''' buttons still disabled, which FormClosing relies on to detect that saving did not happen.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim FocusedID As Integer
        If gvHolzart.FocusedRowHandle >= 0 Then
            FocusedID = gvHolzart.GetDataRow(gvHolzart.FocusedRowHandle).Item("ID").ToString
        End If

        If Not LanviVo.C_Layout.RequiredCheckDX("", gcHolz) Then
            Exit Sub
        Else
            ' UniqueKurz and UniqueID return True when a conflicting row exists, so True here
            ' blocks the save.
            If UniqueKurz() Then
                C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.OKCancel)
                uctKurz.Focus()               'Focus setzen
                Exit Sub
            End If

            If UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.OKCancel)
                ucnID.Focus()               'Focus setzen
                Exit Sub
            End If

        End If


        If bbiNeu.Tag = "NEW" Then
            ' The insert only sets ID, KURZ and LANG; the remaining columns are filled by the
            ' ExecuteFormatSQL call that follows, which runs for new and existing rows alike.
            Dim pSql As String = "wfp_T_HOLZART_INS"
            Dim pPar() As SqlParameter = {C_Data.ParBindInt32("ID", ucnID.Value),
                                          C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value),
                                          C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value)}
            C_Data.Table(pSql, pPar)
            ' Redirects the target of the following write from the previously focused row to the
            ' ID just inserted.
            FocusedID = ucnID.Value
        End If
        Dim Pid As String = FocusedID
        ' Each pair maps a T_HOLZART column to the editor control supplying its value, for the row
        ' whose ID equals Pid.
        LanviVo.C_Layout.ExecuteFormatSQL("T_HOLZART", "ID", Pid, {{"NUMMER", uctNummer},
                                                           {"KURZ", uctKurz},
                                                           {"LANG", uctLang},
                                                           {"LDNR", ucnLDNR},
                                                           {"ID_TSM_HAG_WPV", uchTSM_HAG},
                                                           {"ID_TSM_HAG_FORD", uchTSM_HAG_FORD},
                                                           {"ID_TSM_HAG_FREE_1", uchTSM_HAG_FREE1},
                                                           {"ID_T_RINDENKENNZ", uchRindenkennz},
                                                           {"STANDART", uccStandart},
                                                           {"UNZULASSIG", uccUnzulassig},
                                                           {"IST_LNH", uccIstLNH}})
        FocusedID = Pid
        ' Keeps at most one standard wood type: saving a row marked STANDART clears the flag on
        ' every other row, e.g. saving ID 4 as standard resets ID 9 if it was standard before.
        If uccStandart.ValueChecked Then
            C_Data.ExecuteSQL("UPDATE T_HOLZART SET STANDART = 0 WHERE ID <> " & FocusedID)
        End If
        EnableButtons(True)
        bbiNeu.Tag = ""
        RefreshGrid(FocusedID)
    End Sub

    ''' <summary>
    ''' Deletes the focused row only after C_Delete.T_HOLZART reports success, then rebinds and
    ''' focuses whichever row the grid moved to.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim drModus As DataRow
        Dim pSelID As Integer

        pSelID = gvHolzart.GetDataRow(gvHolzart.FocusedRowHandle).Item("ID").ToString

        If C_Delete.T_HOLZART(pSelID) Then

            gvHolzart.GetFocusedDataRow.Delete()
            ' Lets the grid process the removed row so FocusedRowHandle below reflects the new
            ' focus before its ID is read.
            Application.DoEvents()

            drModus = gvHolzart.GetDataRow(gvHolzart.FocusedRowHandle)
            If gvHolzart.FocusedRowHandle < 0 Then
                ' An empty grid yields 0, which tells RefreshGrid to skip reselection.
                pSelID = 0
            Else
                pSelID = drModus("ID").ToString
            End If

            RefreshGrid(pSelID)
            EnableButtons(True)
        End If
    End Sub
    Private Sub bbiClose_ItemClick(ByVal sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        'Formdaten sichern
        Me.Close()

    End Sub

    ''' <summary>
    ''' Discards edits by reloading the editors from the still focused row; the grid row cannot have
    ''' changed meanwhile because BeforeLeaveRow blocks it while the close button is disabled.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        bbiNeu.Tag = ""
        gvHolzart_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

#End Region

#Region "Form functions"

    ''' <summary>
    ''' Row focus may only move while the close button is enabled, so whatever state disables it
    ''' also pins the row whose values are in the editors.
    ''' </summary>
    Private Sub gvHolzart_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvHolzart.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' An enabled Save button is taken to mean unsaved edits. Yes tries to save and cancels the
    ''' close if Save stayed enabled because validation failed; No discards via Cancel; Cancel
    ''' aborts closing.
    ''' </summary>
    Private Sub F_A_T_HOLZART_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case DialogResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case DialogResult.No
                    bbiAbbrechen.PerformClick()
                Case DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' Reached only when closing proceeds, so the layout is saved exactly once per actual
        ' close.
        C_Position.SaveFormDX(Me, {gcHolzart})

    End Sub

    ''' <summary>
    ''' Returns True when another row already uses the same KURZ. It returns False without querying
    ''' when KURZ is empty or the grid has no focused row, including for new records in an empty
    ''' grid.
    ''' </summary>
    Private Function UniqueKurz() As Boolean

        UniqueKurz = False
        If uctKurz.Value = "" Or gvHolzart.FocusedRowHandle < 0 Then Exit Function
        Dim pSql As String
        If bbiNeu.Tag = "NEW" Then
            ' A new record has no own row to exclude; when editing, the focused row's ID is
            ' excluded so a record does not clash with itself.
            pSql = ""
        Else
            pSql = " AND T_HOLZART.ID <> " &
                    gvHolzart.GetDataRow(gvHolzart.FocusedRowHandle).Item("ID").ToString
        End If

        ' Quotes are doubled for the SQL literal. Outside NEW mode only rows with the same
        ' UNZULASSIG state count, so a permitted and a non-permitted type may share a short name;
        ' in NEW mode all rows count.
        pSql = "SELECT COUNT(T_HOLZART.KURZ) AS POCET " &
               "FROM T_HOLZART " &
               "WHERE T_HOLZART.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "'" &
                IIf(bbiNeu.Tag = "NEW", "", " AND T_HOLZART.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0)) & pSql

        ' The count converts to Boolean, so any value above 0 means a duplicate: editing ID 5 with
        ' KURZ "FI" while ID 8 also has "FI" gives 1, hence True.
        UniqueKurz = C_Data.Table(pSql).Rows(0).Item("POCET")

    End Function

    ''' <summary>
    ''' Returns True when another row already has the ID in the editor; an empty editor yields False
    ''' without a query. The ID text is appended to the SQL unquoted.
    ''' </summary>
    Private Function UniqueID() As Boolean

        UniqueID = False
        Dim pSql As String
        If Not ucnID.Value = "" Then
            If bbiNeu.Tag = "NEW" Then
                pSql = ""
            Else
                pSql = " AND T_HOLZART.ID <> " &
                        gvHolzart.GetDataRow(gvHolzart.FocusedRowHandle).Item("ID").ToString
            End If
            pSql = "SELECT COUNT(T_HOLZART.ID) AS POCET " &
                   " FROM T_HOLZART " &
                   " WHERE T_HOLZART.ID =" & ucnID.Value & pSql
            UniqueID = C_Data.Table(pSql).Rows(0).Item("POCET")
        End If

    End Function

#End Region

    ''' <summary>
    ''' Checks on every ID change; when FocusedRowChanged loads a row's own ID, the exclusion of the
    ''' focused row keeps the count at 0, so no message appears.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.OKCancel, "", "")
            ucnID.Focus()               'Focus setzen
        End If

    End Sub

#Region "Export"
    ''' <summary>
    ''' One handler serves all seven export buttons; passing the clicked item lets c_grid.Export
    ''' pick the output.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick,
                                                                                                               bbiExportToXLSX.ItemClick, bbiExportToText.ItemClick,
                                                                                                               bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick,
                                                                                                               bbiExportToRTF.ItemClick
        c_grid.Export(gcHolzart, gvHolzart, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The form title is passed as the preview heading.
        C_PrintXtra.DruckPreview(gcHolzart, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

#End Region

#Region "Grid"
    ''' <summary>
    ''' Double-click starts editing only when Edit is enabled and shown, and the hit test ignores
    ''' clicks on headers or empty space.
    ''' </summary>
    Private Sub gvHolzart_DoubleClick(sender As Object, e As EventArgs) Handles gvHolzart.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view = CType(sender, GridView)
            Dim clientPos = view.GridControl.PointToClient(MousePosition)
            Dim info = view.CalcHitInfo(clientPos)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub
    Private Sub gvHolzart_RowCountChanged(sender As Object, e As EventArgs) Handles gvHolzart.RowCountChanged

        ' sender is late bound here; the editors are reloaded only when the focused handle still
        ' maps to a data row, keeping them in step after rows are added, removed or filtered.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = True Then
            gvHolzart_FocusedRowChanged(gvHolzart, Nothing)
        End If

    End Sub

#End Region

End Class
