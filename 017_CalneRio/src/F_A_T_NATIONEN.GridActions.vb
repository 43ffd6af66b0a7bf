' Maintains the T_NATIONEN records through a grid that lists the rows and a set of editor controls
' that show the focused row. Changing the focused row copies its values into the editors. The New
' and Edit buttons start an edit, and bbiNeu.Tag marks it as an insert ("NEW") or an update
' (empty). Save or Cancel ends the edit, and after a save the grid is reloaded with the saved ID
' focused. While an edit is pending, row changes and closing the form are gated on the enabled
' state of bbiClose and bbiSpeichern.
Imports LanviVo
Imports DorlaVex
Imports JalviVia

Partial Public Class F_A_T_NATIONEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads the grid from wfp_T_NATIONEN_SEL and refocuses the row whose ID is pSelID. A pSelID
    ''' of 0 equals Nothing for an Integer, so no row is located, which is the case after the last
    ''' row is deleted.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        gcNationen.DataSource = C_Data.Table("wfp_T_NATIONEN_SEL")

        With gvNationen

            ' Each known column takes its header from the matching editor's ValueCaption, so the
            ' grid and the form labels read the same. Any other column returned by the procedure
            ' is hidden.
            For tmp_int As Integer = 0 To .Columns.Count - 1


                Select Case .Columns(tmp_int).FieldName
                    Case "ID" : .Columns(tmp_int).Caption = ucnId.ValueCaption                                  ' IDENTIFIKATOR
                    Case "KURZ_INTER" : .Columns(tmp_int).Caption = uctKurzInternational.ValueCaption              ' ZKRATKA INTERN
                    Case "KURZ_NATIO" : .Columns(tmp_int).Caption = uctKurzNational.ValueCaption
                    Case "LANG" : .Columns(tmp_int).Caption = uctLang.ValueCaption
                    Case "LDNR" : .Columns(tmp_int).Caption = ucnLdNr.ValueCaption
                    Case "STANDART" : .Columns(tmp_int).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(tmp_int).Caption = uccUnzulassig.ValueCaption
                    Case "INNLAND" : .Columns(tmp_int).Caption = uccInLand.ValueCaption
                    Case "EU" : .Columns(tmp_int).Caption = uccEU.ValueCaption
                    Case "TLD" : .Columns(tmp_int).Caption = uctTLD.ValueCaption
                    Case "IOC" : .Columns(tmp_int).Caption = uctIOC.ValueCaption
                    Case "NUMERISCH" : .Columns(tmp_int).Caption = ucnNumerisch.ValueCaption
                    Case Else : .Columns(tmp_int).Visible = False
                End Select

            Next tmp_int

        End With

        gvNationen.ClearGrouping()
        gcNationen.ForceInitialize()

        gvNationen.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> Nothing Then

            ' tmp_RowHandle starts at 0, so the search begins at the first row. A result of
            ' Integer.MinValue means no row shows that ID.
            Dim tmp_RowHandle As Integer
            tmp_RowHandle = gvNationen.LocateByDisplayText(tmp_RowHandle, gvNationen.Columns("ID"), pSelID)
            If tmp_RowHandle <> Integer.MinValue Then

                gvNationen.FocusedRowHandle = tmp_RowHandle
                ' The handler is called directly with Nothing arguments because it reads neither
                ' of them, so the editors always reflect the newly focused row.
                Call gvNationen_FocusedRowChanged(Nothing, Nothing)

            End If

        End If

        ' ID stays read-only in browse and edit mode; only the New button unlocks it.
        ucnId.ValueLock = True

    End Sub

    ''' <summary>
    ''' A negative handle, such as an empty grid or no focused data row, clears every editor and
    ''' unchecks every box. Otherwise each field is copied from the row, with text values converted
    ''' through ToString.
    ''' </summary>
    Private Sub gvNationen_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvNationen.FocusedRowChanged

        Dim dr As DataRow = gvNationen.GetDataRow(gvNationen.FocusedRowHandle)

        If gvNationen.FocusedRowHandle < 0 Then

            ucnId.Value = ""
            uctKurzInternational.Value = ""
            uctKurzNational.Value = ""
            uctLang.Value = ""
            ucnLdNr.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
            uccInLand.ValueChecked = False
            uccEU.ValueChecked = False
            uctTLD.Value = ""
            uctIOC.Value = ""
            ucnNumerisch.Value = ""

        Else

            ucnId.Value = dr("ID").ToString
            uctKurzInternational.Value = dr("KURZ_INTER").ToString
            uctKurzNational.Value = dr("KURZ_NATIO").ToString
            uctLang.Value = dr("LANG").ToString
            ucnLdNr.Value = dr("LDNR").ToString
            uccUnzulassig.ValueChecked = dr("UNZULASSIG")
            uccStandart.ValueChecked = dr("STANDART")
            uccInLand.ValueChecked = dr("INNLAND")
            uccEU.ValueChecked = dr("EU")
            uctTLD.Value = dr("TLD").ToString
            uctIOC.Value = dr("IOC").ToString
            ucnNumerisch.Value = dr("NUMERISCH").ToString

        End If

        dr = Nothing
        EnableButtons(True)

    End Sub


    ''' <summary>
    ''' Proposes the next ID as MAX(ID)+1, so 42 gives 43 and an empty table gives 1. The editors
    ''' are then blanked for a new record.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        EnableButtons(False)
        ' Setting the tag to "NEW" makes Save, UniqueKurz and UniqueID take the insert path, which
        ' has no excluded current ID.
        bbiNeu.Tag = "NEW"

        Dim NewID As String = " SELECT  CASE WHEN  MAX(T_NATIONEN.ID) IS NULL THEN 1 ELSE MAX(T_NATIONEN.ID)+1 END AS NEW_ID " & _
                                " FROM T_NATIONEN "

        Dim dt_Result As DataTable

        dt_Result = C_Data.Table(NewID)

        ucnId.Value = CStr(dt_Result.Rows(0)("NEW_ID"))
        uctKurzInternational.Value = ""
        uctKurzNational.Value = ""
        uctLang.Value = ""
        ucnLdNr.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        uccInLand.ValueChecked = False
        uccEU.ValueChecked = False
        uctTLD.Value = ""
        uctIOC.Value = ""
        ucnNumerisch.Value = ""

        ' The proposed ID is unlocked so the user can change it, and ucnID_ValueChanged checks
        ' each change for a duplicate.
        ucnId.ValueLock = False
        ucnId.Focus()


    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)
        ' An empty tag selects the update path on Save. The ID editor keeps the lock set by
        ' RefreshGrid.
        bbiNeu.Tag = String.Empty

        ucnNumerisch.Focus()

    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' The required fields in gcMain are checked first. Then the short-code and ID duplicate
        ' checks run in that order, and the first one to fail shows its message and moves focus.
        ' Nothing is written unless all of them pass.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then

            If UniqueKurz() Then

                C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Fehler, "", "")
                uctKurzInternational.Focus()

            ElseIf UniqueID() Then

                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
                ucnId.Focus()

            Else

                Dim tmp_NewID As Integer

                If bbiNeu.Tag = "NEW" Then

                    Dim lsSQL As String = "wfp_T_NATIONEN_INS"
                    ' The checkboxes are sent as decimal(1,0) values of 1 or 0. An empty LdNr text
                    ' is replaced with Nothing before conversion.
                    Dim lpPara As Microsoft.Data.SqlClient.SqlParameter() = {C_Data.ParBindInt32("pId", ucnId.Value),
                                                              C_Data.ParBindNVarCh("pKurzInternational", uctKurzInternational.ValueMaxLenght, uctKurzInternational.Value),
                                                              C_Data.ParBindNVarCh("pKurzNational", uctKurzNational.ValueMaxLenght, uctKurzNational.Value),
                                                              C_Data.ParBindNVarCh("pLang", uctLang.ValueMaxLenght, uctLang.Value),
                                                              C_Data.ParBindDec("pLdNr", 5, 0, CStr(IIf(ucnLdNr.Value = "", Nothing, ucnLdNr.Value))),
                                                              C_Data.ParBindDec("pStandart", 1, 0, CStr(IIf(uccStandart.ValueChecked = True, 1, 0))),
                                                              C_Data.ParBindDec("pInland", 1, 0, CStr(IIf(uccInLand.ValueChecked = True, 1, 0))),
                                                              C_Data.ParBindDec("pEU", 1, 0, CStr(IIf(uccEU.ValueChecked = True, 1, 0))),
                                                              C_Data.ParBindNVarCh("@pTLD", uctTLD.ValueMaxLenght, uctTLD.Value),
                                                              C_Data.ParBindNVarCh("@pIOC", uctIOC.ValueMaxLenght, uctIOC.Value),
                                                              C_Data.ParBindDec("pNummerisch", ucnNumerisch.ValueSize, 0, ucnNumerisch.Value),
                                                              C_Data.ParBindDec("pUnzulassig", 1, 0, CStr(IIf(uccUnzulassig.ValueChecked = True, 1, 0)))}

                    C_Data.Table(lsSQL, lpPara)

                    ' After an insert, the grid is refocused on the ID the user entered.
                    tmp_NewID = CInt(ucnId.Value)

                Else

                    ' The update key is the ID of the grid row, not the editor value, so the row
                    ' being edited is the one that is updated.
                    tmp_NewID = CInt(gvNationen.GetDataRow(gvNationen.FocusedRowHandle)("ID").ToString)

                    ''EXECUTE SQL 
                    LanviVo.C_Layout.ExecuteFormatSQL("T_NATIONEN",
                                     "ID",
                                     tmp_NewID,
                        New Object(,) {{"ID", ucnId},
                            {"KURZ_INTER", uctKurzInternational},
                            {"KURZ_NATIO", uctKurzNational.Value},
                            {"LANG", uctLang},
                            {"LDNR", ucnLdNr},
                            {"STANDART", uccStandart},
                            {"INNLAND", uccInLand},
                            {"EU", uccEU},
                            {"TLD", uctTLD},
                            {"IOC", uctIOC},
                            {"NUMERISCH", ucnNumerisch},
                            {"UNZULASSIG", uccUnzulassig}})


                    ' After the update, checking STANDART clears that flag on every other row, so
                    ' only the edited row keeps it. For example, saving ID 7 as standard runs SET
                    ' STANDART = 0 WHERE ID <> 7.
                    If uccStandart.ValueChecked Then

                        Dim tmp_Sql As String
                        tmp_Sql = "UPDATE T_NATIONEN " &
                                  "SET STANDART = 0 WHERE ID <> " & tmp_NewID

                        C_Data.ExecuteSQL(tmp_Sql)

                    End If

                End If

                EnableButtons(True)
                RefreshGrid(tmp_NewID)

            End If

        End If

    End Sub

    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        ' Deletes the focused record through C_Delete.T_NATIONEN and removes its row from the grid
        ' only if that call returns True.
        Dim tmp_NewID As Integer = CInt(gvNationen.GetDataRow(gvNationen.FocusedRowHandle)("ID").ToString)

        If C_Delete.T_NATIONEN(CStr(tmp_NewID)) Then

            gvNationen.GetFocusedDataRow.Delete()
            ' DoEvents lets the grid process the removed row before the new focused row is read.
            System.Windows.Forms.Application.DoEvents()

            Dim dr As DataRow = gvNationen.GetDataRow(gvNationen.FocusedRowHandle)

            ' If no row is left, the ID becomes 0, so RefreshGrid focuses nothing.
            If gvNationen.FocusedRowHandle < 0 Then
                tmp_NewID = 0
            Else
                tmp_NewID = CInt(dr("ID").ToString)
            End If

            dr = Nothing

            RefreshGrid(tmp_NewID)
            EnableButtons(True)

        End If

    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub

    ''' <summary>
    ''' Discards the typed values by reloading the editors from the focused grid row and relocks the
    ''' ID.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        gvNationen_FocusedRowChanged(Nothing, Nothing)
        ucnId.ValueLock = True

        EnableButtons(True)

    End Sub

    Private Sub gvNationen_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvNationen.BeforeLeaveRow

        ' While bbiClose is disabled, the focus cannot leave the current row.
        e.Allow = bbiClose.Enabled

    End Sub

    Private Sub F_A_T_NATIONEN_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button is treated as a pending edit. Yes saves, but if Save is still
        ' enabled afterward (for example, a duplicate was found), the close is cancelled. No
        ' cancels the edit and closes, and Cancel keeps the form open.
        If bbiSpeichern.Enabled = True Then
            Dim lsMsgBoxVal As MsgBoxResult = C_MsgboxMeldung.Show("SI-GL-22")
            Select Case lsMsgBoxVal
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then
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

        ' The form and grid layout are stored only when the form actually closes.
        C_Position.SaveFormDX(Me, {gcNationen})

    End Sub

    ''' <summary>
    ''' Returns True when a conflicting KURZ_INTER already exists, counting only rows with the same
    ''' UNZULASSIG flag. For example, editing ID 7 with code DE and the box unchecked counts rows
    ''' where KURZ_INTER = 'DE' AND UNZULASSIG = 0 AND ID &lt;&gt; 7.
    ''' </summary>
    Private Function UniqueKurz() As Boolean

        UniqueKurz = False


        ' The check is skipped when the code is empty or no grid row is focused.
        If uctKurzInternational.Value <> "" And gvNationen.FocusedRowHandle >= 0 Then  'ONLY WHEN EDIT  or  NEW and value <> EMPTY

            Dim tmp_SQL As String
            Dim tmp_ID As String

            If bbiNeu.Tag = "NEW" Then

                tmp_ID = String.Empty

            Else

                tmp_ID = " AND T_NATIONEN.ID <> " & gvNationen.GetDataRow(gvNationen.FocusedRowHandle)("ID").ToString

            End If

            tmp_SQL = "SELECT COUNT(T_NATIONEN.KURZ_INTER) AS POCET " &
                      " FROM T_NATIONEN " &
                      " WHERE T_NATIONEN.KURZ_INTER ='" & Replace(uctKurzInternational.Value, "'", "''") & "' AND T_NATIONEN.UNZULASSIG = " &
                      IIf(uccUnzulassig.ValueChecked, 1, 0) & tmp_ID

            ' CBool turns any count above zero into True.
            UniqueKurz = CBool(C_Data.Table(tmp_SQL).Rows(0)("POCET"))

        End If

        Return UniqueKurz

    End Function

    Private Sub uctKurzInternational_ValueChanged() Handles uctKurzInternational.ValueChanged

        If UniqueKurz() Then

            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Fehler, "", "")
            uctKurzInternational.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Returns True when another row already has the entered ID. In edit mode the current row's ID
    ''' is excluded, and the ID is compared as a quoted literal.
    ''' </summary>
    Private Function UniqueID() As Boolean

        UniqueID = False

        If ucnId.Value <> "" And gvNationen.FocusedRowHandle >= 0 Then 'ONLY WHEN EDIT  or  NEW and value <> EMPTY

            Dim tmp_SQL As String
            Dim tmp_ID As String

            If bbiNeu.Tag = "NEW" Then

                tmp_ID = ""

            Else

                tmp_ID = " AND T_NATIONEN.ID <> " & gvNationen.GetDataRow(gvNationen.FocusedRowHandle)("ID").ToString

            End If

            tmp_SQL = "SELECT COUNT(T_NATIONEN.ID) AS POCET" & _
                      " FROM T_NATIONEN" & _
                      " WHERE T_NATIONEN.ID ='" & Replace(ucnId.Value, "'", "''") & "'" & tmp_ID

            UniqueID = CBool(C_Data.Table(tmp_SQL).Rows(0)("POCET"))

        End If

    End Function

    ''' <summary>
    ''' Runs on every change to the ID editor, including the values set by row focus and New, and
    ''' reports a duplicate immediately.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnId.ValueChanged

        If UniqueID() Then

            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
            ucnId.Focus()

        End If

    End Sub

    ''' <summary>
    ''' One handler serves all the export buttons and passes the clicked item, so c_grid.Export can
    ''' tell which format was chosen.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, _
                                             bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick

        c_grid.Export(gcNationen, gvNationen, e.Item)

    End Sub


    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        C_PrintXtra.DruckPreview(gcNationen, Me.Text, 1)
    End Sub

    ''' <summary>
    ''' Opens the export popup menu at the mouse position when the group caption button is clicked.
    ''' </summary>
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick

        pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' A double-click starts an edit only when the Edit button is enabled and visible and the hit
    ''' test lands on a data row rather than a header or empty area.
    ''' </summary>
    Private Sub gvKalamitaet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvNationen.DoubleClick

        If Me.bbiBearbeiten.Enabled = True And Me.bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then

            Dim tmp_View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim tmp_ViewInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            Dim tmp_Point As Point = tmp_View.GridControl.PointToClient(MousePosition)
            tmp_ViewInfo = tmp_View.CalcHitInfo(tmp_Point)

            If tmp_ViewInfo.InRow Then

                bbiBearbeiten.PerformClick()

            End If

        End If

    End Sub

    ''' <summary>
    ''' sender is late-bound here. The editors are reloaded only when the focused handle still maps
    ''' to a data row, so a count change that leaves no focused row keeps the current editor values.
    ''' </summary>
    Private Sub gvNationen_RowCountChanged(sender As Object, e As System.EventArgs) Handles gvNationen.RowCountChanged

        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            Call gvNationen_FocusedRowChanged(gvNationen, Nothing)
        End If

    End Sub

End Class
