' The form edits the T_KLR_BEREICH rows of the KLR table chosen in uchKLRTable: a grid lists the
' rows, and the focused row is copied into the editor controls. The toolbar handlers switch
' between browse mode and edit mode through EnableButtons. bbiNeu.Tag holds "NEW" while a new
' record is entered and is empty otherwise; Save, UniqueNummer and UniqueID all branch on it. Save
' validates, then inserts through a stored procedure or updates through ExecuteFormatSQL, and
' finally calls RefreshGrid to reload the grid and focus the saved ID again. Closing with a
' pending edit asks whether to save first.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports Microsoft.Data.SqlClient
Imports System.Data.Common

Partial Public Class F_A_T_KLR_BEREICH
    Inherits RibbonForm

#Region ".. Refresh Grid .."
    ''' <summary>
    ''' Reloads the rows of the selected KLR table. "0" is prefixed to ValueID so an empty selection
    ''' still gives numeric text ("" becomes "0", "12" becomes "012").
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)
        gcBereich.DataSource = C_Data.Table("midetor_T_KLR_BEREICH_SEL", {C_Data.ParBindInt32("ID_T_KLR_TABELLE", "0" + uchKLRTable.ValueID)})
        ' Each grid caption is taken from the matching editor control, so headers and form labels
        ' agree; any column not named here is hidden.
        For col = 0 To gvBereich.Columns.Count - 1
            'Komponente GRid - vymena titulkov
            Select Case gvBereich.Columns(col).FieldName
                Case "ID" : gvBereich.Columns(col).Caption = ucnID.ValueCaption
                Case "NUMMER" : gvBereich.Columns(col).Caption = ucnNummer.ValueCaption
                Case "KURZ" : gvBereich.Columns(col).Caption = uctKurz.ValueCaption
                Case "LANG" : gvBereich.Columns(col).Caption = uctLang.ValueCaption
                Case "LDNR" : gvBereich.Columns(col).Caption = ucnLDNR.ValueCaption
                Case "STANDART" : gvBereich.Columns(col).Caption = uccStandart.ValueCaption
                Case "UNZULASSIG" : gvBereich.Columns(col).Caption = uccUnzulassig.ValueCaption
                Case Else : gvBereich.Columns(col).Visible = False
            End Select
        Next
        gvBereich.ClearGrouping()
        gcBereich.ForceInitialize()

        gvBereich.OptionsSelection.EnableAppearanceFocusedCell = False
        'Znovu nastavime selection
        If SelID = Nothing Then
        Else
            ' Reached only for a non-zero SelID, because Nothing compares as 0 for an Integer.
            ' rowhandle starts at 0, so the search by the ID column's display text begins at the
            ' first row.
            Dim rowhandle As Integer
            rowhandle = gvBereich.LocateByDisplayText(rowhandle, gvBereich.Columns("ID"), SelID)
            If rowhandle <> DevExpress.XtraGrid.GridControl.InvalidRowHandle Then
                gvBereich.FocusedRowHandle = rowhandle
                ' Called directly so the editors are refilled even when the located row was
                ' already focused and no change event fires.
                gvBereich_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID editor is locked after every reload; only bbiNeu unlocks it.
        ucnID.ValueLock = True
    End Sub
#End Region

#Region ".. Grid .."
    ''' <summary>
    ''' Copies the focused row into the editors. A negative handle (no row, or a group row) clears
    ''' them instead. Several methods call this with Nothing arguments, so it must not use sender or
    ''' e.
    ''' </summary>
    Private Sub gvBereich_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvBereich.FocusedRowChanged
        'Formular vyplnime udajmi
        If gvBereich.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            Dim dr As DataRow
            dr = gvBereich.GetDataRow(gvBereich.FocusedRowHandle)
            ucnID.Value = dr("ID").ToString
            ucnNummer.Value = dr("NUMMER").ToString
            uctKurz.Value = dr("KURZ").ToString
            uctLang.Value = dr("LANG").ToString
            ucnLDNR.Value = dr("LDNR").ToString
            ' The flag columns are assigned as stored; VB implicit conversion turns a nonzero
            ' number into True.
            uccUnzulassig.ValueChecked = dr("UNZULASSIG")
            uccStandart.ValueChecked = dr("STANDART")
            dr = Nothing
        End If
        ' Filling the editors always leaves the form in browse mode.
        EnableButtons(True)
    End Sub
#End Region

#Region ".. Button Tool Bar .."
#Region ".. Neu .."
    ''' <summary>
    ''' Starts a new record: the buttons switch to edit mode, Tag marks insert mode, and a proposed
    ''' ID is filled in.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        ' The proposed ID is max + 1, or 1 for an empty table; for example, a highest ID of 41
        ' proposes 42. The maximum is taken over the whole table, not over the selected KLR table.
        Dim sSQL As String = " SELECT  CASE WHEN " & _
                             " MAX(T_KLR_BEREICH.ID) IS NULL THEN 1 ELSE MAX(T_KLR_BEREICH.ID)+1 END AS NEW_ID " & _
                             " FROM T_KLR_BEREICH "
        'Vyplnime hodnotu
        ucnID.Value = C_Data.Table(sSQL).Rows(0)("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ' Only in insert mode can the user overwrite the proposed ID; ucnID_ValueChanged rechecks
        ' it on each change.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub
#End Region
#Region ".. Bearbeiten .."
    ''' <summary>
    ''' Edit mode starts only if the required fields in gcKLRTabelle pass. Tag is cleared so Save
    ''' updates instead of inserting, and focus goes to Nummer because the ID stays locked.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        uchKLRTable.ValueCheck()
        'Kontrola Povinnych udajov
        If LanviVo.C_Layout.RequiredCheckDX("", gcKLRTabelle) Then
            EnableButtons(False)
            bbiNeu.Tag = ""
            ucnNummer.Focus()
        Else
        End If
    End Sub
#End Region
#Region ".. Speichern .."
    ''' <summary>
    ''' Checks run in this order: required fields, Nummer duplicate, ID duplicate. Any failure shows
    ''' a hint and returns while the form stays in edit mode.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        'Kontrola Povinnych udajov
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
        Else
            Exit Sub
        End If
        'Kontrola jedinecnosti Nummeru
        If UniqueNummer() Then
            C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Hint)
            ucnNummer.Focus()
            Exit Sub
        End If
        'Kontrola jedinecnosti ID 
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Hint)
            ucnID.Focus()
            Exit Sub
        End If
        Dim sID As Integer

        Dim arPar() As SqlParameter = {}
        ' Tag selects insert ("NEW") or update (anything else).
        If Me.bbiNeu.Tag = "NEW" Then
            'Vytvorime novy zaznam
            arPar = {C_Data.ParBindInt32("ID", ucnID.Value), _
                     C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value), _
                     C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value), _
                     C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value), _
                     C_Data.ParBindInt32("ID_T_KLR_TABELLE", uchKLRTable.ValueID), _
                     C_Data.ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)), _
                     C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked = True, 1, 0)), _
                     C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked = True, 1, 0))}
            C_Data.Table("midetor_T_KLR_BEREICH_INS", arPar)
            ' The typed ID becomes the row that RefreshGrid focuses afterwards.
            sID = ucnID.Value
        Else
            'updatujeme
            sID = gvBereich.GetDataRow(gvBereich.FocusedRowHandle).Item("ID").ToString
            ' Each pair maps a column name to the control whose value is written to it.
            Dim Spalten(,) As Object = {{"ID", ucnID},
                                        {"NUMMER", ucnNummer},
                                        {"KURZ", uctKurz},
                                        {"LANG", uctLang},
                                        {"LDNR", ucnLDNR},
                                        {"STANDART", uccStandart},
                                        {"UNZULASSIG", uccUnzulassig}}
            LanviVo.C_Layout.ExecuteFormatSQL("T_KLR_BEREICH", "ID", sID, Spalten)
        End If

        'Ulozime udaje v databaze
        If uccStandart.ValueChecked Then
            ' Clears STANDART on every other row of the same KLR table, so at most one row of that
            ' table keeps the default flag.
            C_Data.ExecuteSQL("UPDATE T_KLR_BEREICH SET STANDART = 0 WHERE ID <> " & sID & " AND ID_T_KLR_TABELLE = " & CInt("0" & uchKLRTable.ValueID))
        End If

        'Obnovime DATA
        EnableButtons(True)
        ' Tag is cleared before the reload so later duplicate checks run in update mode again.
        bbiNeu.Tag = ""
        RefreshGrid(sID)
        Exit Sub
    End Sub
#End Region
#Region ".. Loeschen .."
    ''' <summary>
    ''' Deletes the focused row in the database. Only on success is it removed from the grid's table
    ''' and the grid reloaded.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim sID As Integer
        'Vymazeme Tabelu v databaze
        sID = gvBereich.GetDataRow(gvBereich.FocusedRowHandle).Item("ID").ToString
        If C_Delete.T_KLR_BEREICH(sID) Then
            gvBereich.GetFocusedDataRow.Delete()
            ' DoEvents lets the grid move focus to a neighbouring row before that row is read.
            Application.DoEvents()
            'Skontrolujeme nachodny aktivny zaznam
            Dim dr As DataRow
            dr = gvBereich.GetDataRow(gvBereich.FocusedRowHandle)
            ' With no rows left the handle is negative and sID becomes 0, so RefreshGrid focuses
            ' nothing.
            If gvBereich.FocusedRowHandle < 0 Then
                sID = 0
            Else
                sID = dr.Item("ID").ToString
            End If
            dr = Nothing
            'Obnovime DATA
            RefreshGrid(sID)
            EnableButtons(True)
        End If
    End Sub
#End Region
#Region ".. Schließen .."
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
        'Schließen
    End Sub
#End Region
#Region ".. Abbrechen .."
    ''' <summary>
    ''' Discards the edits by refilling the editors from the focused row, then locks the ID and
    ''' returns to browse mode.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        gvBereich_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub
#End Region
#Region ".. Grid DO .."
    ''' <summary>
    ''' Leaving a row is allowed only while bbiClose is enabled, which ties grid navigation to the
    ''' toolbar state.
    ''' </summary>
    Private Sub gvBereich_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvBereich.BeforeLeaveRow
        e.Allow = Me.bbiClose.Enabled
    End Sub
#End Region

    ''' <summary>
    ''' An enabled Save means an edit is pending. Yes saves and keeps the form open if Save is still
    ''' enabled, which means a check failed. No cancels the edits. Cancel keeps the form open. In
    ''' the other cases the grid layout is stored.
    ''' </summary>
    Private Sub F_A_T_KLR_BEREICH_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case Microsoft.VisualBasic.MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True : Exit Sub
                    End If
                Case Microsoft.VisualBasic.MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case Microsoft.VisualBasic.MsgBoxResult.Cancel
                    e.Cancel = True : Exit Sub
            End Select
        End If
        C_Position.SaveFormDX(Me, {gcBereich})
    End Sub
#End Region

#Region ".. Fce .."
    ''' <summary>
    ''' Returns True when a duplicate exists. It counts rows with the same NUMMER and the same
    ''' UNZULASSIG flag, excluding the focused row in update mode. The count converts to Boolean, so
    ''' 0 gives False and 2 gives True. An empty Nummer or no focused row gives False without a
    ''' query.
    ''' </summary>
    Private Function UniqueNummer() As Boolean
        'Kontrolujeme Nummer
        UniqueNummer = False
        If ucnNummer.Value = "" Or gvBereich.FocusedRowHandle < 0 Then
        Else
            Dim sSQL AS String
            Dim sID AS String
            If bbiNeu.Tag = "NEW" Then
                sID = ""
            Else
                sID = " AND T_KLR_BEREICH.ID <> " & gvBereich.GetDataRow(gvBereich.FocusedRowHandle)("ID").ToString
            End If
            sSQL = "SELECT COUNT(T_KLR_BEREICH.NUMMER) AS POCET " & _
                   " FROM T_KLR_BEREICH " & _
                   " WHERE T_KLR_BEREICH.NUMMER ='" & Replace(ucnNummer.Value, "'", "''") & "'" & _
                   " AND T_KLR_BEREICH.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked = True, 1, 0) & sID
            'Ziskame pocet zaznamov (mel by byt 0) a ak nie je 0 vratime TRUE ako chybovu hodnutu
            UniqueNummer = C_Data.Table(sSQL).Rows(0)("POCET")
        End If
    End Function
    ''' <summary>
    ''' Warns as soon as Nummer changes; Save runs the same check again before writing.
    ''' </summary>
    Private Sub ucnNummer_ValueChanged() Handles ucnNummer.ValueChanged
        If UniqueNummer() Then
            C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Hint)
            ucnNummer.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Works like UniqueNummer, but for ID. Text that is not an integer returns False without a
    ''' query, and the number is written in invariant culture so the SQL literal has no group
    ''' separators.
    ''' </summary>
    Private Function UniqueID() As Boolean
        'Kontrolujeme ID
        UniqueID = False
        If ucnID.Value = "" Or gvBereich.FocusedRowHandle < 0 Then
        Else
            Dim sSQL AS String
            Dim sID As String
            Dim iID As Integer
            If Not Integer.TryParse(ucnID.Value, iID) Then Exit Function
            If bbiNeu.Tag = "NEW" Then
                sID = ""
            Else
                sID = " AND T_KLR_BEREICH.ID <> " & gvBereich.GetDataRow(gvBereich.FocusedRowHandle)("ID").ToString
            End If
            sSQL = "SELECT COUNT(T_KLR_BEREICH.ID) AS POCET " & _
                   " FROM T_KLR_BEREICH " & _
                   " WHERE T_KLR_BEREICH.ID =" & iID.ToString(System.Globalization.CultureInfo.InvariantCulture) & sID
            'Ziskame pocet zaznamov (mel by byt 0) a ak nie je 0 vratime TRUE ako chybovu hodnutu
            UniqueID = C_Data.Table(sSQL).Rows(0)("POCET")
        End If
    End Function
    ''' <summary>
    ''' Warns as soon as the ID changes; Save runs the same check again.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Hint)
            ucnID.Focus()
        End If
    End Sub
#End Region

#Region ".. Exporty .."
    ''' <summary>
    ''' All export items share this handler; e.Item tells c_grid which format to write.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) _
    Handles _
    bbiExportToPDF.ItemClick,
    bbiExportToHTML.ItemClick,
    bbiExportToMHT.ItemClick,
    bbiExportToRTF.ItemClick,
    bbiExportToText.ItemClick,
    bbiExportToXLS.ItemClick,
    bbiExportToXLSX.ItemClick

        c_grid.Export(gcBereich, gvBereich, e.Item)
    End Sub
#End Region

#Region ".. Drucken .."
    Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Opens a print preview of the grid, titled with the form caption.
        C_PrintXtra.DruckPreview(gcBereich, Me.Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export group's caption button opens the export menu at the cursor.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub
#End Region


    ''' <summary>
    ''' A double-click starts editing only when Edit is enabled and visible and the hit test lands
    ''' on a row, not on a header or empty space.
    ''' </summary>
    Private Sub gvBereich_DoubleClick(sender As Object, e As EventArgs) Handles gvBereich.DoubleClick
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim VS As GridView = CType(sender, GridView)
            Dim RH As GridHitInfo
            Dim pt As Point = VS.GridControl.PointToClient(Control.MousePosition)
            RH = VS.CalcHitInfo(pt)
            If RH.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' When the row count changes and the focused handle still maps to a data row, the editors are
    ''' refilled from it.
    ''' </summary>
    Private Sub gvBereich_RowCountChanged(sender As Object, e As EventArgs) Handles gvBereich.RowCountChanged
        If Not IsNothing(gvBereich.GetDataRow(gvBereich.FocusedRowHandle)) Then
            gvBereich_FocusedRowChanged(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Choosing another KLR table reloads the grid with no row selected; an empty selection is
    ''' ignored.
    ''' </summary>
    Private Sub uchKLRTable_ValueChanged() Handles uchKLRTable.ValueChanged
        'Ak rouxmenime tabelu nacitame zoznam
        If uchKLRTable.ValueID = "" Then Exit Sub
        RefreshGrid(Nothing)
    End Sub
End Class
