' Maintains the TSP_UFAKT_MWH rows, each keyed by ORDNUNG plus four lookup IDs (HA, HS, GKL, ME)
' and carrying four factors UFAKT1 to UFAKT4, through a grid and a set of editor controls.
' Focusing a grid row copies its values into the editors. The Neu, NeuUndKopie and Bearbeiten
' buttons put the form into edit mode, with bbiNeu.Tag marking insert ("NEW") versus update ("").
' Speichern validates the entry, checks it for duplicates, writes it and reloads the grid with the
' saved row focused. Closing with unsaved edits asks whether to save, discard or stay.
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports JalviVia
Imports ValvaLia
Imports ValvaLia.C_Focus
Imports LanviVo.C_Position
Imports JalviVia.C_PrintXtra
Imports DorlaVex
Imports WfpLocCore
Imports Microsoft.Data.SqlClient
Imports LanviVo.C_Comm
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox

Partial Public Class F_A_TSP_UFAKT_MWH
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Fills the four lookup editors with ID, KURZ and LANG, skipping rows flagged UNZULASSIG (a
    ''' NULL flag counts as allowed) and ordering by LDNR; units (T_ME) are further limited to those
    ''' with HOLZ = 1.
    ''' </summary>
    Private Sub ValueData()

        uchSQL(uchHA, "SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG " & _
            " FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0" & _
            " ORDER BY T_HOLZART.LDNR")

        uchSQL(uchHS, "SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " & _
            " FROM T_HOLZSORTE WHERE ISNULL(T_HOLZSORTE.UNZULASSIG,0)=0" & _
            " ORDER BY T_HOLZSORTE.LDNR")

        uchSQL(uchGKL, "SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG " & _
            " FROM T_GKL WHERE ISNULL(T_GKL.UNZULASSIG,0)=0" & _
            " ORDER BY T_GKL.LDNR")

        uchSQL(uchME, "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG " & _
            " FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND ISNULL(HOLZ,0) = 1" & _
            " ORDER BY T_ME.LDNR")

    End Sub

    Private Sub RefreshGrid(ByVal pSelID As Integer)

        ' Reloads the whole list from the selection procedure, so any unsaved grid changes are
        ' replaced.
        gcUfakt.DataSource = C_Data.Table("wfp_TSP_UFAKT_MWH_SEL")

        Dim l_cLoc As Collection = C_Loc.LoadColString(0, "262", "")

        With gvUfakt
            Dim h As Integer
            Dim i As Integer
            For i = 0 To .Columns.Count - 1
                ' Captions come from the matching editors so grid and form use the same labels;
                ' any column not listed here, such as the lookup IDs and LANG texts still needed
                ' by gvUfakt_FocusedRowChanged, is hidden but stays in the data.
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = CStr(l_cLoc("262"))
                    Case "ORDNUNG"
                        .Columns(i).Caption = ucnOrdnung.ValueCaption
                    Case "T_HOLZART_KURZ"
                        .Columns(i).Caption = uchHA.ValueCaption
                    Case "T_HOLZSORTE_KURZ"
                        .Columns(i).Caption = uchHS.ValueCaption
                    Case "T_GKL_KURZ"
                        .Columns(i).Caption = uchGKL.ValueCaption
                    Case "T_ME_KURZ"
                        .Columns(i).Caption = uchME.ValueCaption
                    Case "UFAKT1"
                        .Columns(i).Caption = ucnUfakt1.ValueCaption
                    Case "UFAKT2"
                        .Columns(i).Caption = ucnUfakt2.ValueCaption
                    Case "UFAKT3"
                        .Columns(i).Caption = ucnUfakt3.ValueCaption
                    Case "UFAKT4"
                        .Columns(i).Caption = ucnUfakt4.ValueCaption



                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
            .ClearGrouping()
            gcUfakt.ForceInitialize()

            gvUfakt.OptionsSelection.EnableAppearanceFocusedCell = False
            ' wenn entsprechende Zeile gewünscht, suchen, markieren und Focus-Event auslösen
            If pSelID Then
                ' h is still 0 here, so the search starts at the first row and matches the ID
                ' column's displayed text; if nothing matches the result is Int32.MinValue and
                ' focus is left as it is.
                h = .LocateByDisplayText(h, .Columns("ID"), CStr(pSelID))
                If h <> System.Int32.MinValue Then
                    .FocusedRowHandle = h
                    gvUfakt_FocusedRowChanged(Nothing, Nothing)     'cause .ExecuteSub not fire for empty Grid
                End If
            End If

        End With

    End Sub

    Private Sub gvUfakt_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvUfakt.FocusedRowChanged
        ' Copies the focused row into the editors, or blanks them all when no data row is focused;
        ' bbiAbbrechen and gvUfakt_RowCountChanged call this directly to reload the editors.
        With gvUfakt
            Dim dr As DataRow = .GetDataRow(.FocusedRowHandle)
            'wird unbedingt benötigt (bei sla),nicht löschen
            If .FocusedRowHandle < 0 Then
                ucnOrdnung.Value = ""
                uchHA.ValueID = ""
                uchHA.Value = ""
                uchHA.ValueLong = ""
                uchHS.ValueID = ""
                uchHS.Value = ""
                uchHS.ValueLong = ""
                uchGKL.ValueID = ""
                uchGKL.Value = ""
                uchGKL.ValueLong = ""
                uchME.ValueID = ""
                uchME.Value = ""
                uchME.ValueLong = ""
                ucnUfakt1.Value = ""
                ucnUfakt2.Value = ""
                ucnUfakt3.Value = ""
                ucnUfakt4.Value = ""
            Else
                ucnOrdnung.Value = dr("ORDNUNG").ToString()
                uchHA.ValueID = dr("ID_T_HOLZART").ToString
                uchHA.Value = dr("T_HOLZART_KURZ").ToString
                uchHA.ValueLong = dr("T_HOLZART_LANG").ToString
                uchHS.ValueID = dr("ID_T_HOLZSORTE").ToString
                uchHS.Value = dr("T_HOLZSORTE_KURZ").ToString
                uchHS.ValueLong = dr("T_HOLZSORTE_LANG").ToString
                uchGKL.ValueID = dr("ID_T_GKL").ToString
                uchGKL.Value = dr("T_GKL_KURZ").ToString
                uchGKL.ValueLong = dr("T_GKL_LANG").ToString
                uchME.ValueID = dr("ID_T_ME").ToString
                uchME.Value = dr("T_ME_KURZ").ToString
                uchME.ValueLong = dr("T_ME_LANG").ToString
                ucnUfakt1.Value = dr("UFAKT1").ToString
                ucnUfakt2.Value = dr("UFAKT2").ToString
                ucnUfakt3.Value = dr("UFAKT3").ToString
                ucnUfakt4.Value = dr("UFAKT4").ToString

            End If
            ' Any row change ends edit mode, so the buttons are always reset here.
            EnableButtons(True)
        End With
    End Sub

    ''' <summary>
    ''' Copy mode keeps the current editor values and only marks the save as an insert; if no key
    ''' field is changed, UniqueValue finds the source row (count 1) and the save is refused.
    ''' </summary>
    Private Sub bbiNeuUndKopie_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeuUndKopie.ItemClick
        EnableButtons(False)
        ' bbiNeu.Tag is the shared mode flag read by bbiSpeichern and UniqueValue: "NEW" inserts a
        ' row, "" updates the focused one.
        bbiNeu.Tag = "NEW"
        ' lastButton receives focus again after a successful save.
        lastButton = bbiNeuUndKopie
        ucnOrdnung.Focus()
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)

        bbiNeu.Tag = "NEW"
        lastButton = bbiNeu

        ucnOrdnung.Value = ""
        uchHA.ValueID = ""
        uchHA.Value = ""
        uchHA.ValueLong = ""
        uchHS.ValueID = ""
        uchHS.Value = ""
        uchHS.ValueLong = ""
        uchGKL.ValueID = ""
        uchGKL.Value = ""
        uchGKL.ValueLong = ""
        uchME.ValueID = ""
        uchME.Value = ""
        uchME.ValueLong = ""
        ucnUfakt1.Value = ""
        ucnUfakt2.Value = ""
        ucnUfakt3.Value = ""
        ucnUfakt4.Value = ""

        ucnOrdnung.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' Clearing the tag makes the save update the focused row and makes UniqueValue exclude
        ' that row from the duplicate check.
        bbiNeu.Tag = ""
        lastButton = bbiBearbeiten
        ucnOrdnung.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim l_iId As Integer

        ' Nothing is written unless every required field inside gcMain is filled.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            ' A nonzero count from UniqueValue means another row already has the same ORDNUNG and
            ' lookup combination.
            If UniqueValue() Then
                Meldung("FE-SD-01{" & _
                    ucnOrdnung.ValueCaption & " + " & _
                    uchHA.ValueCaption & " + " & _
                    uchHS.ValueCaption & " + " & _
                    uchGKL.ValueCaption & " + " & _
                    uchME.ValueCaption & "}", ucMssgBoxTyp.Warning, "", "")
                ucnOrdnung.Focus()
                Exit Sub
            End If

            If bbiNeu.Tag = "NEW" Then

                ' The insert procedure only gets ORDNUNG and the factors and returns the new ID.
                ' The lookup IDs are written afterwards by ExecuteFormatSQL, using that ID.
                l_iId = CInt(C_Data.Table("wfp_TSP_UFAKT_MWH_INS", New SqlParameter() {
                            C_Data.ParBindDec("ORDNUNG", ucnOrdnung.ValueSize, ucnOrdnung.ValueDecimal, ucnOrdnung.Value),
                            C_Data.ParBindDec("UFAKT1", ucnUfakt1.ValueSize, ucnUfakt1.ValueDecimal, ucnUfakt1.Value),
                            C_Data.ParBindDec("UFAKT2", ucnUfakt2.ValueSize, ucnUfakt2.ValueDecimal, ucnUfakt2.Value),
                            C_Data.ParBindDec("UFAKT3", ucnUfakt3.ValueSize, ucnUfakt3.ValueDecimal, ucnUfakt3.Value),
                            C_Data.ParBindDec("UFAKT4", ucnUfakt4.ValueSize, ucnUfakt4.ValueDecimal, ucnUfakt4.Value)}).Rows(0)(0))

            Else
                ' For an update the ID comes from the row that is still focused, since
                ' gvUfakt_BeforeLeaveRow only lets the focus move while bbiClose is enabled.
                l_iId = CInt(gvUfakt.GetDataRow(gvUfakt.FocusedRowHandle).Item("ID").ToString)

            End If

            ' Writes every editor value into the row with ID l_iId, for both insert and update,
            ' pairing each column name with its editor.
            ExecuteFormatSQL("TSP_UFAKT_MWH", "ID", l_iId, {{"ORDNUNG", ucnOrdnung},
                                               {"ID_T_HOLZART", uchHA},
                                               {"ID_T_HOLZSORTE", uchHS},
                                               {"ID_T_GKL", uchGKL},
                                               {"ID_T_ME", uchME},
                                               {"UFAKT1", ucnUfakt1},
                                               {"UFAKT2", ucnUfakt2},
                                               {"UFAKT3", ucnUfakt3},
                                               {"UFAKT4", ucnUfakt4}})

            EnableButtons(True)
            ' Reloading with the saved ID focuses that row, which refreshes the editors from the
            ' stored data.
            RefreshGrid(l_iId)
            SetFocus(Me, lastButton)
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The focused row's ID is read before deletion; C_Delete decides whether the delete
        ' happens and returns True only then.
        Dim l_iId As Integer = CInt(gvUfakt.GetDataRow(gvUfakt.FocusedRowHandle).Item("ID").ToString)
        If C_Delete.TSP_UFAKT_MWH(CStr(l_iId)) = True Then
            ' Removing the row from the grid's table lets the view move focus to a neighbouring
            ' row; DoEvents lets that focus change be processed before it is read.
            gvUfakt.GetFocusedDataRow.Delete()
            Application.DoEvents()
            Dim dr As DataRow = gvUfakt.GetDataRow(gvUfakt.FocusedRowHandle)
            ' With no row left the ID becomes 0, so RefreshGrid selects nothing.
            If gvUfakt.FocusedRowHandle < 0 Then
                l_iId = 0
            Else
                l_iId = CInt(dr.Item("ID").ToString)
            End If
            RefreshGrid(l_iId)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Cancelling reloads the editors from the focused row, discarding typed values.
        gvUfakt_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub gvUfakt_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvUfakt.BeforeLeaveRow
        ' Row changes are allowed only while bbiClose is enabled, which keeps the focused row
        ' fixed while an entry is open.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_TSP_UFAKT_MWH_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' An enabled Speichern button means unsaved edits.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If Speichern is still enabled after the click, the save did not finish (for
                    ' example a missing field or a duplicate), so the form stays open.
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
        ' The grid layout is stored on every close that is not cancelled.
        SaveFormDX(Me, gcUfakt)
    End Sub

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        ' One handler serves all seven export buttons; the clicked item is passed on to choose the
        ' format.
        c_grid.Export(gcUfakt, gvUfakt, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        DruckPreview(gcUfakt, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' Enter in the last factor field jumps straight to Speichern.
    ''' </summary>
    Private Sub ucnUfakt_ValuePressEnter() Handles ucnUfakt4.ValuePressEnter
        SetFocus(Me, bbiSpeichern)
    End Sub

    Private Sub ucnUfakt_ValuePressTab(forward As Boolean) Handles ucnUfakt4.ValuePressTab
        SetFocus(Me, bbiSpeichern)
    End Sub

    ''' <summary>
    ''' Counts rows matching the five key values, with an empty editor matched as IS NULL; the
    ''' Object count is used as a Boolean by bbiSpeichern, so 0 means unique.
    ''' </summary>
    Private Function UniqueValue()

        Dim objResult = C_Data.Table("SELECT COUNT(TSP_UFAKT_MWH.ID) AS POCET " & _
                                     " FROM TSP_UFAKT_MWH WHERE " & _
                                     "TSP_UFAKT_MWH.ID_T_ME " & If(uchME.ValueID = "", " IS NULL ", "= " & SqlLiteral(uchME.ValueID)) &
                                    " AND TSP_UFAKT_MWH.ID_T_GKL " & If(uchGKL.ValueID = "", " IS NULL ", "= " & SqlLiteral(uchGKL.ValueID)) &
                                    " AND TSP_UFAKT_MWH.ID_T_HOLZART " & If(uchHA.ValueID = "", " IS NULL ", "= " & SqlLiteral(uchHA.ValueID)) &
                                    " AND TSP_UFAKT_MWH.ID_T_HOLZSORTE " & If(uchHS.ValueID = "", " IS NULL ", "= " & SqlLiteral(uchHS.ValueID)) &
                                    " AND TSP_UFAKT_MWH.ORDNUNG " & If(ucnOrdnung.Value = "", " IS NULL ", "= " & SqlLiteral(ucnOrdnung.Value)) &
                                     If(bbiNeu.Tag = "NEW", "", "AND ID <> " & gvUfakt.GetDataRow(gvUfakt.FocusedRowHandle).Item("ID").ToString)).Rows(0)("POCET")

        Return objResult


    End Function

    ''' <summary>
    ''' Quotes a value for SQL by doubling embedded apostrophes, so O'Hara becomes 'O''Hara'.
    ''' </summary>
    Private Function SqlLiteral(ByVal pValue As String) As String
        Return "'" & Replace(pValue, "'", "''") & "'"
    End Function


    Private Sub gvUfakt_DoubleClick(sender As Object, e As EventArgs) Handles gvUfakt.DoubleClick
        ' Double-click acts as Bearbeiten only when that button is both enabled and visible.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim g As GridView = CType(sender, GridView)
            Dim p As Point = CType(g.GridControl, DevExpress.XtraGrid.GridControl).PointToClient(MousePosition)
            ' The hit test ignores double-clicks on headers or empty grid space.
            Dim ghi As GridHitInfo = g.CalcHitInfo(p)
            If ghi.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    '!!! for empty grid
    Private Sub gvUfakt_RowCountChanged(sender As Object, e As EventArgs) Handles gvUfakt.RowCountChanged
        ' sender is late-bound here; the editors are reloaded only when a data row is focused
        ' after the row count changes.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvUfakt_FocusedRowChanged(gvUfakt, Nothing)
        End If
    End Sub

End Class
