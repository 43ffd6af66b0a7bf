' Runs the maintenance form for T_GESCHAEFTSFALL rows: a grid lists the records, and a set of
' editor controls shows the focused one. A focus change copies that row into the editors. The New
' and Edit buttons switch to editing mode, and bbiNeu.Tag records which of the two is active. Save
' either calls an insert procedure or a generic update, then reloads the grid and refocuses the
' saved ID. BeforeLeaveRow and FormClosing read the button state set by EnableButtons to block row
' changes and to offer saving pending edits, and two count queries flag duplicate IDs and short
' names.
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports JalviVia
Imports DorlaVex

Partial Public Class F_A_T_GESCHAEFTSFALL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads the whole table and, when pSelID is not 0, refocuses the row whose ID shows that
    ''' text; passing 0 leaves the grid's own focus. Column captions come from the matching editor's
    ''' ValueCaption, so the grid and the editors show the same labels, and every column not listed
    ''' is hidden.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        gcGeschaeftsfall.DataSource = C_Data.Table("wfp_T_GESCHAEFTSFALL_SEL")

        With gvGeschaeftsfall
            For I As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(I).FieldName
                    Case "ID"
                        .Columns.Item(I).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns.Item(I).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns.Item(I).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns.Item(I).Caption = uctLang.ValueCaption
                    Case "LDNR"
                        .Columns.Item(I).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns.Item(I).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns.Item(I).Caption = uccUnzulassig.ValueCaption
                    Case "IST_VERMITTLUNG"
                        .Columns.Item(I).Caption = uccIstVermittlung.ValueCaption
                    Case "IST_HANDEL"
                        .Columns.Item(I).Caption = uccIstHandel.ValueCaption
                    Case Else
                        .Columns.Item(I).Visible = False
                End Select
            Next
        End With

        gvGeschaeftsfall.ClearGrouping()
        gcGeschaeftsfall.ForceInitialize()
        gvGeschaeftsfall.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            Dim FocusedHandle As Integer
            ' FocusedHandle is still 0 here, so the search starts at row handle 0; a miss returns
            ' Int32.MinValue, which is checked below.
            FocusedHandle = gvGeschaeftsfall.LocateByDisplayText(FocusedHandle, gvGeschaeftsfall.Columns("ID"), pSelID)
            If FocusedHandle <> Int32.MinValue Then
                gvGeschaeftsfall.FocusedRowHandle = FocusedHandle
                ' Called directly so the editors and buttons follow the new focus whether or not
                ' the view raised the event itself.
                gvGeschaeftsfall_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' The ID editor stays locked while browsing; only New unlocks it.
        ucnID.ValueLock = True
    End Sub

    ''' <summary>
    ''' Copies the focused row into the editors, or clears them when the handle is negative (no data
    ''' row, such as in an empty grid), then puts the buttons back into browsing state. The sender
    ''' and e arguments are never read, which is why other methods call it with Nothing.
    ''' </summary>
    Private Sub gvGeschaeftsfall_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvGeschaeftsfall.FocusedRowChanged
        Dim dr As DataRow
        dr = gvGeschaeftsfall.GetDataRow(gvGeschaeftsfall.FocusedRowHandle)
        If gvGeschaeftsfall.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccUnzulassig.ValueChecked = False
            uccStandart.ValueChecked = False
            uccIstVermittlung.ValueChecked = False
            uccIstHandel.ValueChecked = False
        Else
            ucnID.Value = dr.Item("ID").ToString
            ucnNummer.Value = dr.Item("NUMMER").ToString
            uctKurz.Value = dr.Item("KURZ").ToString
            uctLang.Value = dr.Item("LANG").ToString
            ucnLDNR.Value = dr.Item("LDNR").ToString
            ' CBool needs non-null flag values here: 1 gives True and 0 gives False.
            uccUnzulassig.ValueChecked = CBool(dr.Item("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(dr.Item("STANDART"))
            uccIstVermittlung.ValueChecked = CBool(dr.Item("IST_VERMITTLUNG"))
            uccIstHandel.ValueChecked = CBool(dr.Item("IST_HANDEL"))
        End If
        dr = Nothing

        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Starts a new record. Tag "NEW" makes Save insert and makes the uniqueness checks compare
    ''' against every existing row.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        Dim cmdT_GESCHAEFTSFALL As String

        ' Proposes the current maximum ID plus one. For example, a maximum of 7 gives 8, and an
        ' empty table gives 1 because MAX returns NULL.
        cmdT_GESCHAEFTSFALL = " SELECT  CASE WHEN  MAX(T_GESCHAEFTSFALL.ID) IS NULL THEN 1 ELSE MAX(T_GESCHAEFTSFALL.ID)+1 END AS NEW_ID " & _
                              " FROM T_GESCHAEFTSFALL"

        ucnID.Value = C_Data.Table(cmdT_GESCHAEFTSFALL).Rows(0).Item("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        uccIstVermittlung.ValueChecked = False
        uccIstHandel.ValueChecked = False

        ' Unlocked so the proposed ID can be overwritten; ucnID_ValueChanged then checks the typed
        ' value.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)

        bbiNeu.Tag = "" 'zistenie, ci je to zaznam EDIT alebo NEW
        ucnNummer.Focus()
    End Sub

    ''' <summary>
    ''' Saves the editors only when RequiredCheckDX passes for gcKJournal. Both duplicate checks run
    ''' again here because the ValueChanged warnings do not stop the user from saving.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If LanviVo.C_Layout.RequiredCheckDX("", gcKJournal) Then
            If UniqueKurz() Then
                C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Ok, "", "")
                uctKurz.Focus()
                Exit Sub
            End If
            If UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Ok, "", "")
                ucnID.Focus()
                Exit Sub
            End If

            Dim LastID As Integer

            If bbiNeu.Tag = "NEW" Then 'NEW ZAZNAM->INSERT
                Dim cmdINS As String
                Dim Params() As SqlParameter
                cmdINS = "wfp_T_GESCHAEFTSFALL_INS"
                ' ReDim Params(8) gives nine slots, indexes 0 to 8, one for each procedure
                ' parameter.
                ReDim Params(8)

                Params(0) = C_Data.ParBindInt32("pID", ucnID.Value)
                Params(1) = C_Data.ParBindDec("pNUMMER", 5, 0, ucnNummer.Value)
                Params(2) = C_Data.ParBindNVarCh("pKURZ", 3, uctKurz.Value)
                Params(3) = C_Data.ParBindNVarCh("pLANG", 100, uctLang.Value)
                ' An empty LDNR editor is passed as Nothing; the flags below become 1 or 0 to fit
                ' their decimal(1,0) parameters.
                Params(4) = C_Data.ParBindDec("pLDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value))
                Params(5) = C_Data.ParBindDec("pSTANDART", 1, 0, IIf(uccStandart.ValueChecked(), 1, 0))
                Params(6) = C_Data.ParBindDec("pUNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked(), 1, 0))
                Params(7) = C_Data.ParBindDec("pIST_VERMITTLUNG", 1, 0, IIf(uccIstVermittlung.ValueChecked(), 1, 0))
                Params(8) = C_Data.ParBindDec("pIST_HANDEL", 1, 0, IIf(uccIstHandel.ValueChecked(), 1, 0))

                C_Data.Table(cmdINS, Params)
                LastID = ucnID.Value
            Else
                ' The key comes from the focused grid row, not from ucnID, because the ID editor
                ' may hold a changed value; LastID is passed as the key value for the ID column.
                LastID = CInt(gvGeschaeftsfall.GetDataRow(gvGeschaeftsfall.FocusedRowHandle).Item("ID").ToString)

                LanviVo.C_Layout.ExecuteFormatSQL("T_GESCHAEFTSFALL", "ID",
                                                LastID, New Object(,) {{"ID", ucnID},
                                                                             {"NUMMER", ucnNummer},
                                                                             {"KURZ", uctKurz},
                                                                             {"LANG", uctLang},
                                                                             {"LDNR", ucnLDNR},
                                                                             {"STANDART", uccStandart},
                                                                             {"UNZULASSIG", uccUnzulassig},
                                                                             {"IST_VERMITTLUNG", uccIstVermittlung},
                                                                             {"IST_HANDEL", uccIstHandel}})

                ' After an edit, at most this row keeps STANDART set: when it is checked, every
                ' other row's flag is cleared. The insert branch has no such step.
                If uccStandart.ValueChecked Then
                    C_Data.ExecuteSQL("UPDATE T_GESCHAEFTSFALL SET STANDART = 0 WHERE ID <> " & LastID)
                End If
            End If

            EnableButtons(True)
            ' Reloading with LastID refocuses the saved row, which also refills the editors.
            RefreshGrid(LastID)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused record through C_Delete. On success it removes the DataRow from the grid
    ''' source, then reloads and focuses whatever row the grid moved to, or nothing when no row is
    ''' left.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim SelID As Integer
        SelID = CInt(gvGeschaeftsfall.GetDataRow(gvGeschaeftsfall.FocusedRowHandle).Item("ID").ToString)

        'vymazanie zaznamu
        If C_Delete.T_GESCHAEFTSFALL(CStr(SelID)) Then
            'vymazanie dataRow z DataSource gridu
            gvGeschaeftsfall.GetFocusedDataRow.Delete()
            ' Lets the grid process the removal so that FocusedRowHandle below points at the row
            ' it moved to.
            Application.DoEvents()

            Dim dr_SelID As DataRow = gvGeschaeftsfall.GetDataRow(gvGeschaeftsfall.FocusedRowHandle)

            If gvGeschaeftsfall.FocusedRowHandle < 0 Then
                ' 0 makes RefreshGrid skip the row search.
                SelID = 0
            Else
                SelID = CInt(dr_SelID.Item("ID").ToString)
            End If
            dr_SelID = Nothing

            RefreshGrid(SelID)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Discards edits by refilling the editors from the focused row and relocking the ID editor.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        'Aktualizace dat
        gvGeschaeftsfall_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub gvGeschaeftsfall_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvGeschaeftsfall.BeforeLeaveRow
        ' Row changes are allowed only while the close button is enabled, which ties grid
        ' navigation to the state EnableButtons sets.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_GESCHAEFTSFALL_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button marks a pending edit. Yes saves it, No discards it through
        ' Abbrechen, and Cancel keeps the form open.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        'zmena sa nepodarila--->nezatvaram formular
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

        ' Runs on every close that is not cancelled.
        C_Position.SaveFormDX(Me, gcGeschaeftsfall)
    End Sub

    ''' <summary>
    ''' Returns True when a duplicate exists. The query counts rows with the same KURZ and the same
    ''' UNZULASSIG flag, and the count becomes a Boolean, so 0 gives False and any positive count
    ''' gives True. An empty KURZ or a negative focused handle returns False without querying. In
    ''' edit mode the row being edited is excluded by its grid ID.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        UniqueKurz = False
        Dim CmdUniq As String

        If uctKurz.Value = "" Or gvGeschaeftsfall.FocusedRowHandle < 0 Then Return UniqueKurz

        If bbiNeu.Tag = "NEW" Then
            CmdUniq = ""
        Else
            CmdUniq = " AND T_GESCHAEFTSFALL.ID <> " & gvGeschaeftsfall.GetDataRow(gvGeschaeftsfall.FocusedRowHandle).Item("ID").ToString
        End If

        ' Example: KURZ "AB" with UNZULASSIG unchecked counts only rows where KURZ = 'AB' and
        ' UNZULASSIG = 0, so one short name can appear once per flag value. Single quotes are
        ' doubled to keep the literal intact.
        UniqueKurz = C_Data.Table("SELECT COUNT(T_GESCHAEFTSFALL.KURZ) AS POCET " & _
                                  " FROM T_GESCHAEFTSFALL " & _
                                  " WHERE T_GESCHAEFTSFALL.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "' AND T_GESCHAEFTSFALL.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) & CmdUniq).Rows(0).Item("POCET")
    End Function

    ''' <summary>
    ''' Warns as soon as the short name changes; the typed value is kept.
    ''' </summary>
    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Ok, "", "")
            uctKurz.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same pattern as UniqueKurz for the ID: it returns True when another row already has
    ''' the typed ID. CInt requires ucnID to hold a number.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False
        Dim CmdUniq As String

        If ucnID.Value = "" Or gvGeschaeftsfall.FocusedRowHandle < 0 Then Exit Function
        If bbiNeu.Tag = "NEW" Then
            CmdUniq = ""
        Else
            CmdUniq = " AND T_GESCHAEFTSFALL.ID <> " & gvGeschaeftsfall.GetDataRow(gvGeschaeftsfall.FocusedRowHandle).Item("ID").ToString
        End If

        UniqueID = C_Data.Table("SELECT COUNT(T_GESCHAEFTSFALL.ID) AS POCET " & _
                                " FROM T_GESCHAEFTSFALL " & _
                                " WHERE T_GESCHAEFTSFALL.ID =" & CInt(ucnID.Value) & CmdUniq).Rows(0).Item("POCET")
    End Function
    ''' <summary>
    ''' Warns on each change of the ID editor, including the value that New proposes.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Ok, "", "")
            ucnID.Focus()
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all seven export items; c_grid.Export receives the clicked item.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
        bbiexportToText.ItemClick, bbiExportToHTML.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick,
        bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        c_grid.Export(gcGeschaeftsfall, gvGeschaeftsfall, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Previews the grid with the form's caption as the title.
        C_PrintXtra.DruckPreview(gcGeschaeftsfall, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export popup menu at the cursor position.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    Private Sub gvGeschaeftsfall_RowCountChanged(sender As Object, e As EventArgs) Handles gvGeschaeftsfall.RowCountChanged
        'pri refreshi Gridu sa FocusedRowHandle.Sender vlaastnost nastrani na 0
        'ma to vplyv na vlastnost ReadOnly a namiesto prvikrat kliknuteho riadka povoli editovat prvy riadok
        'znovu vyvolam event FocusedRowChanged

        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            ' Runs only when the focused handle maps to a data row, and passes the grid itself as
            ' sender.
            gvGeschaeftsfall_FocusedRowChanged(gvGeschaeftsfall, Nothing)
        End If
    End Sub

End Class
