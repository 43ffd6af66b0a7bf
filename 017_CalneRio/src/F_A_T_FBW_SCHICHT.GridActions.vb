' Maintains the T_FBW_SCHICHT table through a grid that lists every row and a set of editors
' inside gcMain that show the focused row. Selecting a row copies its values into the editors. New
' and Edit put the form into edit mode, and bbiNeu.Tag records which mode it is ("NEW" or empty).
' Save then checks the input, writes the row, and calls RefreshGrid to reload the table and
' refocus the saved ID. Delete, Cancel and form closing also return the form to browse mode
' through EnableButtons and RefreshGrid.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DorlaVex
Imports LanviVo

Partial Public Class F_A_T_FBW_SCHICHT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads the whole table and refocuses the row whose ID is pSelID, where 0 means no row is
    ''' refocused. Column captions come from the matching editor controls, and any returned column
    ''' not listed below is hidden.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        Dim rowhandle As Integer

        Dim q As String = " " _
        & "SELECT " _
        & "T_FBW_SCHICHT.ID, " _
        & "T_FBW_SCHICHT.NUMMER, " _
        & "T_FBW_SCHICHT.KURZ, " _
        & "T_FBW_SCHICHT.LANG, " _
        & "T_FBW_SCHICHT.GRUPPE, " _
        & "T_FBW_SCHICHT.LDNR, " _
        & "T_FBW_SCHICHT.STANDART, " _
        & " T_FBW_SCHICHT.UNZULASSIG " _
        & "FROM T_FBW_SCHICHT  " _
        & " ORDER BY T_FBW_SCHICHT.ID "

        gcData.DataSource = C_DATA.Table(q)

        With gvData
            Dim i As Integer
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID" : .Columns(i).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER" : .Columns(i).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ" : .Columns(i).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG" : .Columns(i).Caption = uctTabelleLang.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART" : .Columns(i).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccTabelleUnzulassig.ValueCaption
                    Case "GRUPPE" : .Columns(i).Caption = uctGruppe.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvData.ClearGrouping()

        ' Forces the grid to build its rows now, so the search below can find the ID in data that
        ' was just assigned.
        gcData.ForceInitialize()

        gvData.OptionsSelection.EnableAppearanceFocusedCell = False
        If pSelID <> 0 Then
            ' Starts from row handle 0 because rowhandle has not been assigned yet. A miss is
            ' reported as Integer.MinValue.
            rowhandle = gvData.LocateByDisplayText(rowhandle, gvData.Columns("ID"), CStr(pSelID))
            If rowhandle <> Integer.MinValue Then
                gvData.FocusedRowHandle = rowhandle
                ' Loads the editors straight from the row that was just located.
                gvGrid_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ucnTabelleID.ValueLock() = True
    End Sub

    ''' <summary>
    ''' A negative handle, meaning no focused row or a group row, clears every editor in gcMain.
    ''' Otherwise each field of the focused DataRow is copied into its editor, and the two
    ''' checkboxes receive the raw field values.
    ''' </summary>
    Private Sub gvGrid_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        Dim row As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)

        If gvData.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        Else
            ucnTabelleID.Value = row("ID").ToString
            uctTabelleNummer.Value = row("NUMMER").ToString
            uctTabelleKurz.Value = row("KURZ").ToString
            uctTabelleLang.Value = row("LANG").ToString
            ucnTabelleLDNR.Value = row("LDNR").ToString
            uccTabelleUnzulassig.ValueChecked = row("UNZULASSIG")
            uccTabelleStandart.ValueChecked = row("STANDART")
            uctGruppe.Value = row("GRUPPE").ToString
        End If
        row = Nothing
        EnableButtons(True)
    End Sub

    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' Clears the editors and fills in the next free ID, which is MAX(ID)+1, or 1 on an empty
        ' table. For example, with existing IDs 3 and 7 the proposed ID is 8. The ID editor is
        ' unlocked so the user can change that number.
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        Dim q As String = " " _
        & "SELECT " _
        & " CASE WHEN " _
        & " MAX(T_FBW_SCHICHT.ID) IS NULL THEN 1" _
        & " ELSE MAX(T_FBW_SCHICHT.ID)+1 END AS NEW_ID " _
        & " FROM T_FBW_SCHICHT "

        ucnTabelleID.Value = C_DATA.Table(q).Rows(0).Item("NEW_ID")
        ucnTabelleID.ValueLock() = False
        ucnTabelleID.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty Tag marks edit mode, so Save and the uniqueness checks exclude the focused
        ' row's own ID.
        bbiNeu.Tag = ""
        uctTabelleNummer.Focus()
    End Sub

    ''' <summary>
    ''' Save stops at the first failing check: required fields, then a duplicate KURZ, then a
    ''' duplicate ID.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then Exit Sub

        'unique check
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

        Dim ID As Integer
        If bbiNeu.Tag = "NEW" Then
            ' A new row is first inserted with only ID, KURZ and UNZULASSIG. The full column
            ' update below then fills in the remaining fields, and it runs for both new and edited
            ' rows.
            C_DATA.ExecuteSQL("INSERT INTO T_FBW_SCHICHT (ID,KURZ,UNZULASSIG) VALUES (@ID,@KURZ,@UNZULASSIG) ", _
            C_DATA.ParBindInt32("ID", ucnTabelleID.Value), _
                      C_DATA.ParBindNVarCh("KURZ", uctTabelleKurz.ValueMaxLenght, uctTabelleKurz.Value), _
                      C_DATA.ParBindBit("UNZULASSIG", uccTabelleUnzulassig.ValueChecked) _
                      )
            ID = ucnTabelleID.Value
        Else
            ID = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
        End If

        Dim IDx As String = ID
        ' Every listed column is written from its editor for the row whose ID is IDx. IDx is read
        ' back into ID afterwards and used to clear STANDART and refocus the grid.
        LanviVo.C_Layout.ExecuteFormatSQL("T_FBW_SCHICHT", "ID", IDx, {{"ID", ucnTabelleID}, {"NUMMER", uctTabelleNummer}, {"KURZ", uctTabelleKurz}, {"LANG", uctTabelleLang}, {"LDNR", ucnTabelleLDNR}, {"GRUPPE", uctGruppe}, {"STANDART", uccTabelleStandart}, {"UNZULASSIG", uccTabelleUnzulassig}})
        ID = CInt(IDx)

        ' When this row is marked STANDART, the flag is cleared on all other rows in the table.
        If uccTabelleStandart.ValueChecked Then C_DATA.ExecuteSQL("UPDATE T_FBW_SCHICHT SET STANDART = 0 WHERE ID <> " & ID)

        EnableButtons(True)
        RefreshGrid(ID)
    End Sub

    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The deleted row is also removed from the grid's data source. DoEvents lets the grid move
        ' its focus, and the newly focused row's ID, or 0 if no row remains, is then refocused
        ' after the reload.
        Dim ID As Integer = CInt(gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString)
        If Delete(CStr(ID)) = True Then
            gvData.GetFocusedDataRow.Delete()
            Application.DoEvents()

            Dim row As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)
            If gvData.FocusedRowHandle < 0 Then
                ID = 0
            Else
                ID = row("ID").ToString
            End If
            row = Nothing

            RefreshGrid(ID)
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Asks once for confirmation, then deletes each ID in the comma-separated list inside its own
    ''' transaction. A failing ID shows the error text and is rolled back, and the remaining IDs are
    ''' still processed. Declining the confirmation returns False.
    ''' </summary>
    Private Function Delete(ByVal pIDs As String) As Boolean
        Dim back As Boolean = True
        If back Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
                Dim IDs() As String
                IDs = Split(pIDs, ",")

                If back Then
                    For i As Integer = 0 To UBound(IDs)
                        C_DATA.BeginTransaction()
                        Try
                            ' The ID text is appended after a literal 0, so an ID of 5 becomes the
                            ' SQL "ID=05", which compares numerically as 5.
                            C_DATA.ExecuteSQL("DELETE FROM T_FBW_SCHICHT WHERE ID=0" & IDs(i))
                            back = True
                            C_DATA.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}")
                            C_DATA.Rollback()
                            Delete = False
                        End Try
                    Next
                End If
            Else
                back = False
            End If
        End If

        Return back
    End Function

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Discards unsaved edits by reloading the editors from the focused row, then locks the ID
        ' editor again.
        gvGrid_FocusedRowChanged(Nothing, Nothing)
        ucnTabelleID.ValueLock() = True
        EnableButtons(True)
    End Sub

    Private Sub gv_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        ' The user can move to another row only while bbiClose is enabled.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means unsaved edits may exist. Yes runs Save, and closing is
        ' cancelled if the Save button is still enabled afterwards. No discards the edits, and
        ' Cancel keeps the form open.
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

        ' The grid layout is saved only when the form actually closes.
        C_Position.SaveFormDX(Me, {gcData})
    End Sub

    ''' <summary>
    ''' Returns True when another row already has the same KURZ together with the same UNZULASSIG
    ''' value. Any count of 1 or more becomes True. An empty KURZ or no focused row skips the check
    ''' and returns False. In edit mode the row being edited is excluded.
    ''' </summary>
    Private Function UniqueValue() As Boolean
        UniqueValue = False
        If uctTabelleKurz.Value = "" Or gvData.FocusedRowHandle < 0 Then Exit Function

        Dim ID As String
        If bbiNeu.Tag = "NEW" Then
            ID = ""
        Else
            ID = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
        End If

        Dim q As String = _
         "SELECT COUNT(TBL.KURZ) AS POCET " _
        & " FROM T_FBW_SCHICHT  TBL" _
        & " WHERE TBL.KURZ ='" & Replace(uctTabelleKurz.Value, "'", "''") & "'" _
                    & " AND TBL.UNZULASSIG = " & IIf(uccTabelleUnzulassig.ValueChecked, 1, 0) _
                    & ID

        Return CBool(C_Data.Table(q).Rows(0).Item("POCET"))
    End Function

    ''' <summary>
    ''' Returns True when the entered ID already exists on another row. It follows the same early
    ''' exits and edit-mode exclusion as UniqueValue.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False
        If ucnTabelleID.Value = "" Or gvData.FocusedRowHandle < 0 Then Exit Function

        Dim ID As String
        If bbiNeu.Tag = "NEW" Then
            ID = ""
        Else
            ID = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
        End If

        Dim q As String = _
         "SELECT COUNT(TBL.ID) AS POCET " _
        & " FROM T_FBW_SCHICHT TBL " _
        & " WHERE TBL.ID =" & ucnTabelleID.Value _
                & ID

        Return CBool(C_Data.Table(q).Rows(0).Item("POCET"))
    End Function

    ''' <summary>
    ''' A single handler serves every export format; e.Item tells c_grid.Export which button was
    ''' clicked.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcData, gvData, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        JalviVia.C_PrintXtra.DruckPreview(gcData, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvAbfuhrStatus_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvData.DoubleClick
        ' A double-click starts editing only when Edit is available and the hit test, after
        ' converting the screen mouse position to grid coordinates, lands on a data row rather
        ' than a header or empty area.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView
            gv = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim screenPoint As Point = gv.GridControl.PointToClient(MousePosition)
            Dim hInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = gv.CalcHitInfo(screenPoint)
            If hInfo.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvAbfuhrStatus_RowCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvData.RowCountChanged
        Dim rR As Object
        ' sender is accessed late-bound. The editors are refreshed only when the focused handle
        ' still maps to a data row.
        rR = sender.GetDataRow(sender.FocusedRowHandle)
        If Not IsNothing(rR) Then
            gvGrid_FocusedRowChanged(gvData, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Only the digits 0 to 9 reach the Nummer editor. Every other key, including control
    ''' characters, is marked handled and dropped.
    ''' </summary>
    Private Sub uctNummer_ValueKeyPress(ByRef e As System.Windows.Forms.KeyPressEventArgs) Handles uctTabelleNummer.ValueKeyPress
        Select Case e.KeyChar
            Case "0"c
            Case "1"c
            Case "2"c
            Case "3"c
            Case "4"c
            Case "5"c
            Case "6"c
            Case "7"c
            Case "8"c
            Case "9"c
            Case Else
                e.Handled = True
        End Select
    End Sub
End Class
