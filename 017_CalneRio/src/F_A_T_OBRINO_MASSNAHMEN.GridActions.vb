' Maintains the T_OBRINO_MASSNAHMEN table through one form: a grid lists every row, and a group
' box of input controls shows and edits the focused row. RefreshGrid loads the grid and refocuses
' a row by ID, and gvGrid_FocusedRowChanged copies that row into the inputs. New and Bearbeiten
' enter edit mode, with bbiNeu.Tag = "NEW" marking an insert that the save and uniqueness checks
' read. Speichern validates, writes and reloads, while Abbrechen and FormClosing leave edit mode.
' Deletes run one transaction per ID after a yes/no prompt.
Imports LanviVo
Imports DorlaVex
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia

Partial Public Class F_A_T_OBRINO_MASSNAHMEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Grid"

    ''' <summary>
    ''' Reloads the whole table ordered by ID and focuses the row whose ID equals pSelID; pSelID = 0
    ''' leaves the grid's default focus.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim sSql As String
        Dim PosIndex As Integer
        Dim PosLoc As Integer
        sSql = " SELECT T_OBRINO_MASSNAHMEN.ID, T_OBRINO_MASSNAHMEN.GUID, T_OBRINO_MASSNAHMEN.NUMMER, T_OBRINO_MASSNAHMEN.KURZ, T_OBRINO_MASSNAHMEN.LANG, T_OBRINO_MASSNAHMEN.LDNR, T_OBRINO_MASSNAHMEN.IST_HOLZEINSCHLAG, T_OBRINO_MASSNAHMEN.IST_PFLANZUNG, T_OBRINO_MASSNAHMEN.IST_PFLEGE, T_OBRINO_MASSNAHMEN.IST_KAEFER, T_OBRINO_MASSNAHMEN.IST_SONSTIGES, T_OBRINO_MASSNAHMEN.STANDART, T_OBRINO_MASSNAHMEN.UNZULASSIG FROM T_OBRINO_MASSNAHMEN  " +
                   " ORDER BY T_OBRINO_MASSNAHMEN.ID "

        gcData.DataSource = C_Data.Table(sSql)

        With gvData
            ' Each grid column takes its caption from the matching input control so grid and
            ' editor use the same labels; any column not listed, such as GUID, is hidden.
            For PosIndex = 0 To .Columns.Count - 1
                Select Case CType(gvData.Columns(PosIndex), GridColumn).FieldName
                    Case "ID"
                        gvData.Columns(PosIndex).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER"
                        gvData.Columns(PosIndex).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ"
                        gvData.Columns(PosIndex).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG"
                        gvData.Columns(PosIndex).Caption = uctTabelleLang.ValueCaption
                    Case "LDNR"
                        gvData.Columns(PosIndex).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART"
                        gvData.Columns(PosIndex).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG"
                        gvData.Columns(PosIndex).Caption = uccTabelleUnzulassig.ValueCaption
                    Case "IST_HOLZEINSCHLAG"
                        gvData.Columns(PosIndex).Caption = uccIstHolz.ValueCaption
                    Case "IST_PFLANZUNG"
                        gvData.Columns(PosIndex).Caption = uccIstPflanz.ValueCaption
                    Case "IST_PFLEGE"
                        gvData.Columns(PosIndex).Caption = uccIstPflege.ValueCaption
                    Case "IST_KAEFER"
                        gvData.Columns(PosIndex).Caption = uccIstKaefer.ValueCaption
                    Case "IST_SONSTIGES"
                        gvData.Columns(PosIndex).Caption = uccIstSonst.ValueCaption
                    Case Else
                        gvData.Columns(PosIndex).Visible = False
                End Select
            Next
        End With

        gvData.ClearGrouping()
        gcData.ForceInitialize()

        ' PosLoc is never assigned, so the search starts at row handle 0; LocateByDisplayText
        ' returns Integer.MinValue (the grid's invalid handle) when no row shows that ID text.
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False
        If pSelID <> 0 Then
            PosIndex = gvData.LocateByDisplayText(PosLoc, gvData.Columns("ID"), CStr(pSelID))
            If PosIndex <> Integer.MinValue Then
                gvData.FocusedRowHandle = PosIndex

                ' Called directly so the inputs are filled even when setting the focused handle
                ' raises no event, for example when that row was already focused.
                gvGrid_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID input stays read-only outside of New.
        ucnTabelleID.ValueLock = True
    End Sub

    ''' <summary>
    ''' Copies the focused row into the inputs, or clears them when no data row is focused (handle
    ''' below 0); the With expression is evaluated first but its members are only read in the Else
    ''' branch.
    ''' </summary>
    Private Sub gvGrid_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        With gvData.GetDataRow(gvData.FocusedRowHandle)

            If gvData.FocusedRowHandle < 0 Then
                JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
            Else
                '' Eingabeelement füllen
                ucnTabelleID.Value = .Item("ID").ToString
                uctTabelleNummer.Value = .Item("NUMMER").ToString
                uctTabelleKurz.Value = .Item("KURZ").ToString
                uctTabelleLang.Value = .Item("LANG").ToString
                ucnTabelleLDNR.Value = .Item("LDNR").ToString
                uccTabelleUnzulassig.ValueChecked = CBool(.Item("UNZULASSIG"))
                uccTabelleStandart.ValueChecked = CBool(.Item("STANDART"))

                uccIstHolz.ValueChecked = CBool(.Item("IST_HOLZEINSCHLAG"))
                uccIstPflanz.ValueChecked = CBool(.Item("IST_PFLANZUNG"))
                uccIstPflege.ValueChecked = CBool(.Item("IST_PFLEGE"))
                uccIstKaefer.ValueChecked = CBool(.Item("IST_KAEFER"))
                uccIstSonst.ValueChecked = CBool(.Item("IST_SONSTIGES"))

            End If
        End With
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Starts an insert: empties the inputs and proposes the next ID, which the user may still
    ''' change because the ID input is unlocked.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim sSql As String

        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)

        ' Yields 1 for an empty table, otherwise the highest ID plus one, e.g. highest 7 gives 8.
        sSql = " SELECT  CASE WHEN  MAX(T_OBRINO_MASSNAHMEN.ID) IS NULL THEN 1 ELSE MAX(T_OBRINO_MASSNAHMEN.ID)+1 END AS NEW_ID " +
               " FROM T_OBRINO_MASSNAHMEN "
        ucnTabelleID.Value = CStr(C_Data.Table(sSql).Rows(0).Item("NEW_ID"))
        ucnTabelleID.ValueLock = False
        Me.ucnTabelleID.Focus()
    End Sub

    ''' <summary>
    ''' Clearing the Tag makes save and the uniqueness checks treat the input as an update of the
    ''' focused row.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        Me.bbiNeu.Tag = ""
        Me.uctTabelleNummer.Focus()
    End Sub

    ''' <summary>
    ''' Saves in order: required fields, unique KURZ, unique ID, then writing, so any failed check
    ''' leaves edit mode active.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim ID As Integer
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = False Then
            Exit Sub
        End If

        If UniqueValue() Then
            C_MssgBox.Meldung("FE-SD-01{" & uctTabelleKurz.ValueCaption & "}")
            uctTabelleKurz.Focus()
            Exit Sub
        End If

        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03")
            ucnTabelleID.Focus()
            Exit Sub
        End If

        ' For a new record only ID, KURZ, LANG and UNZULASSIG are inserted; the full set of
        ' columns is then handed to ExecuteFormatSQL with the ID as key, the same as for an edit.
        If bbiNeu.Tag = "NEW" Then
            C_Data.ExecuteSQL("INSERT INTO T_OBRINO_MASSNAHMEN (ID,KURZ,LANG,UNZULASSIG) " +
                      "VALUES (@ID,@KURZ,@LANG,@UNZULASSIG) ",
                      C_Data.ParBindInt32("ID", ucnTabelleID.Value),
                      C_Data.ParBindNVarCh("KURZ", uctTabelleKurz.ValueMaxLenght, uctTabelleKurz.Value),
                      C_Data.ParBindNVarCh("LANG", uctTabelleLang.ValueMaxLenght, uctTabelleLang.Value),
                      C_Data.ParBindBit("UNZULASSIG", uccTabelleUnzulassig.ValueChecked))

            ID = CInt(ucnTabelleID.Value)
        Else
            ' In edit mode the key comes from the focused grid row, not from the ID input.
            ID = CInt(gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString)
        End If

        LanviVo.C_Layout.ExecuteFormatSQL("T_OBRINO_MASSNAHMEN", "ID", ID,
                                  New Object(,) {
                                                 {"ID", ucnTabelleID},
                                                 {"NUMMER", uctTabelleNummer},
                                                 {"KURZ", uctTabelleKurz},
                                                 {"LANG", uctTabelleLang},
                                                 {"LDNR", ucnTabelleLDNR},
                                                 {"IST_HOLZEINSCHLAG", uccIstHolz},
                                                 {"IST_PFLANZUNG", uccIstPflanz},
                                                 {"IST_PFLEGE", uccIstPflege},
                                                 {"IST_KAEFER", uccIstKaefer},
                                                 {"IST_SONSTIGES", uccIstSonst},
                                                 {"STANDART", uccTabelleStandart},
                                                 {"UNZULASSIG", uccTabelleUnzulassig}
                                                 })

        ' Keeps STANDART on at most this one row: every other row is reset to 0 when this one is
        ' saved as standard.
        If uccTabelleStandart.ValueChecked Then
            C_Data.ExecuteSQL("UPDATE T_OBRINO_MASSNAHMEN SET STANDART = 0 WHERE ID <> " & ID)
        End If

        EnableButtons(True)
        RefreshGrid(ID)
        ' Marks that the table was changed while the form was open.
        isChange = True

    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim ID As Integer
        ' Reads the focused row's ID before deleting.
        ID = CInt(gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString)
        If Delete(CStr(ID)) Then
            isChange = True

            ' Removes the row from the grid's data too, and DoEvents lets the grid move its focus
            ' before the next focused row is read.
            gvData.GetFocusedDataRow.Delete()
            Windows.Forms.Application.DoEvents()
            '' ergibt refresch
            With gvData.GetDataRow(gvData.FocusedRowHandle)

                ' With no row left to focus the ID becomes 0, so RefreshGrid skips refocusing.
                If gvData.FocusedRowHandle < 0 Then
                    ID = 0
                Else
                    ID = CInt(.Item("ID").ToString)
                End If
            End With
            RefreshGrid(ID)
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Takes a comma-separated list of IDs and returns False when the user answers No; otherwise
    ''' each ID is deleted in its own transaction.
    ''' </summary>
    Private Function Delete(ByVal IDs As String) As Boolean

        Delete = True
        Dim IDList() As String

        If Delete Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein) = vbYes Then

                IDList = Split(IDs, ",")

                'Löschen Freigabe
                For Pos As Integer = 0 To UBound(IDList)


                Next

                'erneutes Löschen
                If Delete Then
                    For Pos As Integer = 0 To UBound(IDList)
                        C_Data.BeginTransaction()
                        Try
                            ' The literal 0 is prefixed to the ID, so "5" gives the condition
                            ' ID=05, which the database compares as 5.
                            C_Data.ExecuteSQL("DELETE FROM T_OBRINO_MASSNAHMEN WHERE ID=0" & IDList(Pos))

                            ' The result follows the last ID processed: with "5,6", a failure on 5
                            ' followed by success on 6 ends as True.
                            Delete = True
                            C_Data.Commit()

                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}")
                            C_Data.Rollback()
                            Delete = False
                        End Try
                    Next
                End If
            Else
                Delete = False
            End If
        End If
    End Function

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads the focused row's stored values into the inputs, discarding edits, and relocks the
    ''' ID.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        gvGrid_FocusedRowChanged(Nothing, Nothing)
        ucnTabelleID.ValueLock = True
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' The grid's focus may only move while the close button is enabled, so rows cannot be switched
    ''' during an edit.
    ''' </summary>
    Private Sub gv_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        e.Allow = Me.bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' With save enabled an edit is open, so the user chooses between saving, discarding and
    ''' staying; the layout is stored only when the form actually closes.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case vbYes
                    bbiSpeichern.PerformClick()
                    ' Save still being enabled means a check in save stopped it, so the form stays
                    ' open to show the problem.
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case vbNo

                    bbiAbbrechen.PerformClick()

                Case vbCancel
                    e.Cancel = True
                    Exit Sub

            End Select
        End If
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcData})
    End Sub

    ''' <summary>
    ''' Returns True when another row already has the same KURZ with the same UNZULASSIG value; the
    ''' check is skipped when KURZ is empty or no row is focused.
    ''' </summary>
    Private Function UniqueValue() As Boolean
        Dim sSql As String
        Dim sStmTab As String

        UniqueValue = False

        If Not (uctTabelleKurz.Value = "" Or gvData.FocusedRowHandle < 0) Then

            If bbiNeu.Tag = "NEW" Then
                sStmTab = ""
            Else
                ' When editing, the record's own row is excluded so it does not count as its own
                ' duplicate.
                sStmTab = " AND TBL.ID <> " + gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
            End If

            sSql = "SELECT COUNT(TBL.KURZ) AS POCET " +
                   " FROM T_OBRINO_MASSNAHMEN  TBL" +
                   " WHERE TBL.KURZ ='" & Replace(uctTabelleKurz.Value, "'", "''") & "'" +
                   " AND TBL.UNZULASSIG = " & IIf(uccTabelleUnzulassig.ValueChecked, 1, 0) & sStmTab
            UniqueValue = CBool(C_Data.Table(sSql).Rows(0).Item("POCET"))
        End If
    End Function

    ''' <summary>
    ''' Returns True when the entered ID already exists on another row, using the same skip and
    ''' self-exclusion rules as UniqueValue.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim sSql As String
        Dim sStmTab As String

        UniqueID = False

        If Not (ucnTabelleID.Value = "" Or gvData.FocusedRowHandle < 0) Then

            If bbiNeu.Tag = "NEW" Then
                sStmTab = ""
            Else
                sStmTab = " AND TBL.ID <> " + gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
            End If

            sSql = "SELECT COUNT(TBL.ID) AS POCET " +
                   " FROM T_OBRINO_MASSNAHMEN TBL " +
                   " WHERE TBL.ID =" & ucnTabelleID.Value & sStmTab
            UniqueID = CBool(C_Data.Table(sSql).Rows(0).Item("POCET"))

        End If
    End Function

#End Region

#Region "PrintExport"

    ''' <summary>
    ''' One handler serves all seven export buttons; the clicked item tells C_grid.Export which
    ''' format to write.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToText.ItemClick, bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        C_grid.Export(gcData, gvData, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(Me.gcData, Me.Text, 1)
    End Sub

    ''' <summary>
    ''' The export group's caption button opens the export menu at the mouse cursor.
    ''' </summary>
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Windows.Forms.Control.MousePosition)
    End Sub

    ''' <summary>
    ''' Double-clicking starts editing only when the edit button is enabled and visible and the
    ''' click hits a data row, not a header or empty area.
    ''' </summary>
    Private Sub gvAbfuhrStatus_DoubleClick(sender As Object, e As EventArgs) Handles gvData.DoubleClick
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view As GridView = CType(sender, GridView)
            Dim pt As Point = view.GridControl.PointToClient(Windows.Forms.Control.MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow = True Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' sender is late-bound here; when a data row is focused after the row count changes, its
    ''' values are copied into the inputs again.
    ''' </summary>
    Private Sub gvAbfuhrStatus_RowCountChanged(sender As Object, e As EventArgs) Handles gvData.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvGrid_FocusedRowChanged(gvData, Nothing)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Only the digits 0 to 9 reach the NUMMER input; every other key is marked handled and so
    ''' discarded.
    ''' </summary>
    Private Sub uctNummer_ValueKeyPress(ByRef e As KeyPressEventArgs) Handles uctTabelleNummer.ValueKeyPress
        Select Case e.KeyChar
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
            Case Else
                e.Handled = True
        End Select
    End Sub
End Class
