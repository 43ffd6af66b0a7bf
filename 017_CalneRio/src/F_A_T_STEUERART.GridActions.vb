' Maintains the T_STEUERART table through a grid and a set of edit controls on a ribbon form.
' RefreshGrid reloads the grid and refocuses a row by ID, and gvSteuer_FocusedRowChanged copies
' that row into the edit controls. The new, edit, save, cancel and delete buttons share
' bbiNeu.Tag: "NEW" marks an insert and "" marks an update. UniqueKurz and UniqueID check for
' duplicates both while the user types and again before saving. EnableButtons toggles the buttons
' between browsing and editing.
Imports JalviVia.C_PrintXtra
Imports LanviVo
Imports DorlaVex
Imports JalviVia
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox

Partial Public Class F_A_T_STEUERART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Subs "
    ''' <summary>
    ''' Reloads the whole table, then refocuses the row whose ID equals pSelID. A pSelID of 0 skips
    ''' the refocus, which is how callers signal that there is no row to select.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        gcSteuer.DataSource = DorlaVex.C_Data.Table("wfp_T_STEUERART_SEL")
        With gvSteuer
            ' Only the seven known fields are shown, each captioned from its matching edit
            ' control; any other column the procedure returns is hidden.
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
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        gvSteuer.ClearGrouping()
        gcSteuer.ForceInitialize()

        gvSteuer.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID Then
            Dim i As Integer
            ' A result of Integer.MinValue means no row shows that ID as its display text, so
            ' focus is left where it is.
            i = gvSteuer.LocateByDisplayText(i, gvSteuer.Columns("ID"), pSelID)
            If i <> Integer.MinValue Then
                gvSteuer.FocusedRowHandle = i
                ' Called directly so the edit controls show the refocused row.
                gvSteuer_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID stays read-only outside new-record mode; bbiNeu_ItemClick is the only place in
        ' this file that unlocks it.
        ucnID.ValueLock = True
    End Sub
#End Region

#Region " Events "
    Private Sub gvSteuer_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvSteuer.FocusedRowChanged
        Dim Row As DataRow = gvSteuer.GetDataRow(gvSteuer.FocusedRowHandle)

        ' A negative handle means nothing is focused (for example, an empty grid), so the controls
        ' are cleared rather than reading from a row.
        If gvSteuer.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            ucnID.Value = Row("ID").ToString
            ucnNummer.Value = Row("NUMMER").ToString
            uctKurz.Value = Row("KURZ").ToString
            uctLang.Value = Row("LANG").ToString
            ucnLDNR.Value = Row("LDNR").ToString
            uccUnzulassig.ValueChecked = CBool(Row("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(Row("STANDART"))
        End If
        Row = Nothing
        EnableButtons(True)
    End Sub
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        ' Makes bbiSpeichern insert instead of update, and tells both uniqueness checks not to
        ' exclude the focused row.
        bbiNeu.Tag = "NEW"
        ' Proposes the next ID as MAX+1, or 1 when the table is empty. For example, a highest ID
        ' of 7 gives 8. The user may still overwrite it while ID is unlocked.
        Dim SQL = " SELECT  CASE WHEN  MAX(T_STEUERART.ID) IS NULL THEN 1 ELSE MAX(T_STEUERART.ID)+1 END AS NEW_ID  FROM T_STEUERART "
        ucnID.Value = DorlaVex.C_Data.Table(SQL).Rows(0)("NEW_ID")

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
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Stops before any database work when a required control in gcSteuerart is empty.
        ' EnableButtons(True) is then never reached, so the form stays in edit mode.
        If RequiredCheckDX("", gcSteuerart) = False Then Exit Sub

        If UniqueKurz() Then
            Meldung("FE-GL-05")
            uctKurz.Focus()
            Exit Sub
        End If

        If UniqueID() Then
            Meldung("FE-GL-03")
            ucnID.Focus()
            Exit Sub
        End If
        Dim NewId As Integer
        ' In insert mode the new row's ID is the one typed in ucnID. In edit mode the key is the
        ' ID of the focused grid row.
        If bbiNeu.Tag = "NEW" Then
            Dim SQL As String = "wfp_T_STEUERART_INS"
            Dim pars = {
                 C_Data.ParBindInt32("ID", ucnID.Value),
                 C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value),
                 C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value),
                 C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value),
                 C_Data.ParBindDec("LDNR", 10, 0, CStr(IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value))),
                 C_Data.ParBindDec("STANDART", 1, 0, CStr(IIf(uccStandart.ValueChecked, 1, 0))),
                 C_Data.ParBindDec("UNZULASSIG", 1, 0, CStr(IIf(uccUnzulassig.ValueChecked, 1, 0)))
                                        }
            C_Data.Table(SQL, pars)

            NewId = CInt(ucnID.Value)
        Else
            NewId = CInt(gvSteuer.GetDataRow(gvSteuer.FocusedRowHandle)("ID").ToString)
            ' Updates the row keyed by NewId, writing each listed column from its paired control.
            LanviVo.C_Layout.ExecuteFormatSQL(
                     "T_STEUERART",
                     "ID",
                     NewId,
                    {{"ID", ucnID}, {"NUMMER", ucnNummer}, {"KURZ", uctKurz},
                     {"LANG", uctLang}, {"LDNR", ucnLDNR}, {"STANDART", uccStandart}, {"UNZULASSIG", uccUnzulassig}})
            ' Keeps STANDART set on at most this row after an update by clearing it on every other
            ' row.
            If uccStandart.ValueChecked Then
                C_Data.ExecuteSQL($"UPDATE T_STEUERART SET STANDART = 0 WHERE ID <> {NewId}")
            End If
        End If

        EnableButtons(True)
        bbiNeu.Tag = ""

        ' Reloads the grid so it shows the saved data, and refocuses the saved row.
        RefreshGrid(NewId)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim NewId = CInt(gvSteuer.GetDataRow(gvSteuer.FocusedRowHandle)("ID").ToString)
        ' The local row is removed only when C_Delete reports success; otherwise nothing changes.
        If C_Delete.T_STEUERART(NewId) = True Then

            gvSteuer.GetFocusedDataRow().Delete()
            ' Lets the grid settle its new focused row before that row's ID is read.
            Application.DoEvents()
            Dim myDataRow = gvSteuer.GetDataRow(gvSteuer.FocusedRowHandle)
            If gvSteuer.FocusedRowHandle < 0 Then
                ' With no row left, 0 makes RefreshGrid skip refocusing.
                NewId = 0
            Else
                NewId = CInt(myDataRow("ID").ToString)
            End If
            myDataRow = Nothing
            RefreshGrid(NewId)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        ' Discards unsaved input by reloading the controls from the focused row.
        gvSteuer_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub gvSteuer_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvSteuer.BeforeLeaveRow
        ' The focused row can only change while bbiClose is enabled. That enabled state is set
        ' through EnableButtons.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_STEUERART_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button is treated as pending edits, so the user is asked whether to
        ' save, discard or stay.
        If bbiSpeichern.Enabled Then
            Select Case Meldung("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If save is still enabled after the click, the save stopped early on a check,
                    ' so closing is cancelled.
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

        ' Reached only when the form really closes, so the layout is stored once.
        C_Position.SaveFormDX(Me, {gcSteuer})

    End Sub
#End Region

    ''' <summary>
    ''' Returns True when a duplicate exists, because a nonzero count converts to True. Returns
    ''' False when KURZ is empty or no row is focused.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        UniqueKurz = False
        If uctKurz.Value = "" Or gvSteuer.FocusedRowHandle < 0 Then Exit Function
        Dim Und As String
        If bbiNeu.Tag = "NEW" Then
            Und = ""
        Else
            ' When updating, the row being edited is excluded so that it does not count as its own
            ' duplicate.
            Und = " AND T_STEUERART.ID <> " & gvSteuer.GetDataRow(gvSteuer.FocusedRowHandle)("ID").ToString
        End If

        ' Rows only clash when UNZULASSIG also matches. For example, KURZ "A" with the flag off
        ' does not clash with an existing "A" whose flag is on. Single quotes are doubled inside
        ' the literal.
        Return DorlaVex.C_Data.Table("SELECT COUNT(T_STEUERART.KURZ) AS POCET " &
                        " FROM T_STEUERART " &
                        " WHERE T_STEUERART.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "' AND T_STEUERART.UNZULASSIG = " & CStr(IIf(uccUnzulassig.ValueChecked, 1, 0)) & Und).Rows(0)("POCET")
    End Function

    ''' <summary>
    ''' Warns while typing. bbiSpeichern repeats the check because this warning does not block
    ''' input.
    ''' </summary>
    Private Sub uctSteuerKurz_ValueChanged() Handles uctKurz.ValueChanged
        If UniqueKurz() Then
            Meldung("FE-GL-05", ucMssgBoxTyp.Critical, "", "")
            uctKurz.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Exiting early returns False, the Boolean default. This covers an empty or non-numeric ID and
    ''' the case where no row is focused.
    ''' </summary>
    Private Function UniqueID() As Boolean
        If ucnID.Value = "" Or gvSteuer.FocusedRowHandle < 0 Then Exit Function
        Dim IdValue As Long
        If Not Long.TryParse(ucnID.Value, IdValue) Then Exit Function
        Dim Und As String
        If bbiNeu.Tag = "NEW" Then
            Und = ""
        Else
            Und = " AND T_STEUERART.ID <> " & gvSteuer.GetDataRow(gvSteuer.FocusedRowHandle)("ID").ToString
        End If

        ' A nonzero count converts to True, meaning the ID is already taken by another row.
        Return DorlaVex.C_Data.Table("SELECT COUNT(T_STEUERART.ID) AS POCET " &
                        " FROM T_STEUERART " &
                        " WHERE T_STEUERART.ID =" & IdValue & Und).Rows(0)("POCET")
    End Function

    Private Sub ucnSteuerID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
        End If
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiexportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        C_grid.Export(gcSteuer, gvSteuer, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        DruckPreview(gcSteuer, Me.Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' Opens edit mode only when the edit button is enabled and visible and the double-click landed
    ''' on a data row, not a header or empty space.
    ''' </summary>
    Private Sub gvSteuer_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvSteuer.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim gvView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim ptGrid = gvView.GridControl.PointToClient(MousePosition)
            Dim hitInfo = gvView.CalcHitInfo(ptGrid)
            If hitInfo.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvSteuer_RowCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvSteuer.RowCountChanged
        ' Refills the edit controls whenever the row count changes and a data row is still
        ' focused.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvSteuer_FocusedRowChanged(gvSteuer, Nothing)
        End If
    End Sub

End Class
