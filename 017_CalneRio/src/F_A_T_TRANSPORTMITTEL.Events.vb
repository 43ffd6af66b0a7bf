' Maintains transport-means records: a grid lists every row with the short names of its three
' groups joined in, and focusing a row copies it into the edit controls in gcMain. The toolbar
' switches between browsing and editing through EnableButtons, and bbiNeu.Tag marks insert mode
' ("NEW") versus edit mode (""). Saving runs the required-field and uniqueness checks, inserts a
' stub row when new, writes every field by ID, then reloads the grid and refocuses the saved row.
' bbiNeu.Tag and the focused row handle are the state that saving, the unique checks and
' cancelling all read.
Imports LanreTo
Imports MidetorNGgen
Imports LanviVo
Imports DorlaVex

Partial Public Class F_A_T_TRANSPORTMITTEL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads the grid, sets column captions and refocuses the row whose ID is pSelID; a pSelID of
    ''' 0 reloads without selecting anything.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim RowHandle As Integer
        ' The group table is joined three times under different aliases so each of the three group
        ' IDs gets its own KURZ column; LEFT joins keep rows with no group set.
        Dim strSQL As String = "SELECT T_TRANSPORTMITTEL.ID, T_TRANSPORTMITTEL.NUMMER, T_TRANSPORTMITTEL.KURZ, T_TRANSPORTMITTEL.LANG, T_TRANSPORTMITTEL.LDNR, T_TRANSPORTMITTEL.STANDART, T_TRANSPORTMITTEL.UNZULASSIG, T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR, T_TRANSPORTMITTEL_GR.KURZ T_TRANSPORTMITTEL_GRKURZ ,T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR2, T_TRANSPORTMITTEL_GR2.KURZ T_TRANSPORTMITTEL_GR2KURZ ,T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR3, T_TRANSPORTMITTEL_GR3.KURZ T_TRANSPORTMITTEL_GR3KURZ ,T_TRANSPORTMITTEL.IST_LKW_ZUG FROM T_TRANSPORTMITTEL LEFT JOIN T_TRANSPORTMITTEL_GR ON T_TRANSPORTMITTEL_GR.ID = T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR LEFT JOIN T_TRANSPORTMITTEL_GR T_TRANSPORTMITTEL_GR2 ON T_TRANSPORTMITTEL_GR2.ID = T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR2 LEFT JOIN T_TRANSPORTMITTEL_GR T_TRANSPORTMITTEL_GR3 ON T_TRANSPORTMITTEL_GR3.ID = T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR3 ORDER BY T_TRANSPORTMITTEL.ID"

        gcKostenart.DataSource = C_Data.Table(strSQL)


        'original Caption for localization
        With Me.gvKostenart
            ' Headers take the captions of the matching edit controls so grid and form show the
            ' same labels; every other column, such as the raw group IDs, is hidden.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID" : .Columns(i).Caption = Me.ucnID.ValueCaption
                    Case "NUMMER" : .Columns(i).Caption = Me.ucnNummer.ValueCaption
                    Case "KURZ" : .Columns(i).Caption = Me.uctKurz.ValueCaption
                    Case "LANG" : .Columns(i).Caption = Me.uctLang.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = Me.ucnLDNR.ValueCaption
                    Case "STANDART" : .Columns(i).Caption = Me.uccStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = Me.uccUnzulassig.ValueCaption
                    Case "T_TRANSPORTMITTEL_GRKURZ" : .Columns(i).Caption = Me.uchGruppe.ValueCaption
                    Case "T_TRANSPORTMITTEL_GR2KURZ" : .Columns(i).Caption = Me.uchGruppe2.ValueCaption
                    Case "T_TRANSPORTMITTEL_GR3KURZ" : .Columns(i).Caption = Me.uchGruppe3.ValueCaption
                    Case "IST_LKW_ZUG" : .Columns(i).Caption = Me.uccLKW.ValueCaption
                    Case Else : .Columns(i).Visible = False
                End Select
            Next
        End With
        gvKostenart.ClearGrouping()


        ' The view must hold its rows before LocateByDisplayText can search them.
        Call Me.gcKostenart.ForceInitialize()


        gvKostenart.OptionsSelection.EnableAppearanceFocusedCell = False

        'ID 
        If pSelID Then
            ' RowHandle is still 0 here, so the search starts at the first row and compares the ID
            ' column's display text with pSelID; Integer.MinValue means no row matched.
            RowHandle = Me.gvKostenart.LocateByDisplayText(RowHandle, Me.gvKostenart.Columns("ID"), pSelID)
            If RowHandle <> Integer.MinValue Then
                gvKostenart.FocusedRowHandle = RowHandle
                ' Called directly so the edit controls are filled even when the focus did not move
                ' and the event did not fire.
                gvKostenart_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' ID stays read-only while browsing; only the New button unlocks it.
        Me.ucnID.ValueLock = True
    End Sub

    ''' <summary>
    ''' Copies the focused row into the edit controls and returns to browse mode. It is also called
    ''' with Nothing arguments from RefreshGrid, cancel and RowCountChanged, so it must not use
    ''' sender or e.
    ''' </summary>
    Private Sub gvKostenart_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKostenart.FocusedRowChanged
        ' Get control current data row
        Dim r As DataRow = gvKostenart.GetDataRow(gvKostenart.FocusedRowHandle)

        'waiting after last row
        If gvKostenart.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        Else
            ' Get record detail
            Me.ucnID.Value = r("ID").ToString
            Me.ucnNummer.Value = r("NUMMER").ToString
            Me.uctKurz.Value = r("KURZ").ToString
            Me.uctLang.Value = r("LANG").ToString
            Me.ucnLDNR.Value = r("LDNR").ToString
            Me.uccUnzulassig.ValueChecked = r("UNZULASSIG")
            Me.uccStandart.ValueChecked = r("STANDART")

            ' Each group picker gets the ID that is saved and the short name that is shown; a
            ' missing group gives empty strings, since DBNull.ToString is empty.
            Me.uchGruppe.ValueID = r("ID_T_TRANSPORTMITTEL_GR").ToString
            Me.uchGruppe.Value = r("T_TRANSPORTMITTEL_GRKURZ").ToString
            Me.uchGruppe2.ValueID = r("ID_T_TRANSPORTMITTEL_GR2").ToString
            Me.uchGruppe2.Value = r("T_TRANSPORTMITTEL_GR2KURZ").ToString
            Me.uchGruppe3.ValueID = r("ID_T_TRANSPORTMITTEL_GR3").ToString
            Me.uchGruppe3.Value = r("T_TRANSPORTMITTEL_GR3KURZ").ToString
            Me.uccLKW.ValueChecked = r("IST_LKW_ZUG")
        End If
        r = Nothing
        Call EnableButtons(True)

    End Sub

#Region "Toolbar"

    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        ' Save, UniqueNummer and UniqueID read this tag to choose insert over update and to skip
        ' excluding the focused row's own ID.
        bbiNeu.Tag = "NEW"                       'bbiNeu.Tag = "NEW" or "" (for editing)
        Call JalviVia.C_Layout.ClearGroupBoxControlsValue(Me.gcMain)

        ' Proposes the highest ID plus one, or 1 for an empty table; with IDs 1, 2 and 7 the
        ' proposal is 8. The user may overwrite it because the ID is unlocked below.
        Dim strSQL As String = " SELECT  CASE WHEN  MAX(T_TRANSPORTMITTEL.ID) IS NULL THEN 1 ELSE MAX(T_TRANSPORTMITTEL.ID)+1 END AS NEW_ID  FROM T_TRANSPORTMITTEL "
        Me.ucnID.Value = C_Data.Table(strSQL).Rows(0)("NEW_ID")
        Me.ucnID.ValueLock = False
        Call Me.ucnID.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' Empty tag means save will update the focused row with the values already shown.
        bbiNeu.Tag = ""
        Call Me.ucnNummer.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcMain) Then
            Dim pID As Integer

            ' Unique Check
            If UniqueNummer() Then
                Call C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Fehler, "", "")
                Call Me.ucnNummer.Focus()
                Exit Sub
            End If
            ' Unique ID
            If UniqueID() Then
                Call C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
                Call Me.ucnID.Focus()
                Exit Sub
            End If
            If bbiNeu.Tag = "NEW" Then
                ' A minimal row with ID, KURZ and the first group is inserted first, so the
                ' following call, which writes by ID, has a row to update.
                C_Data.ExecuteSQL("INSERT INTO T_TRANSPORTMITTEL (ID,KURZ,ID_T_TRANSPORTMITTEL_GR) VALUES (" & Me.ucnID.Value & ",N'" & Replace(Me.uctKurz.Value, "'", "''") & "'," & Me.uchGruppe.ValueID & ")")
                pID = Me.ucnID.Value
            Else
                ' In edit mode the ID control stays locked, so the key comes from the focused grid
                ' row.
                pID = gvKostenart.GetDataRow(gvKostenart.FocusedRowHandle).Item("ID").ToString
            End If

            ' Writes all eleven columns, ID included, to the row whose ID is pID; each pair maps a
            ' column name to its control, except KURZ, which is passed as a value.
            LanviVo.C_Layout.ExecuteFormatSQL("T_TRANSPORTMITTEL", "ID", pID, {{"ID", Me.ucnID},
                                                                       {"NUMMER", Me.ucnNummer},
                                                                       {"KURZ", Me.uctKurz.Value},
                                                                       {"LANG", Me.uctLang},
                                                                       {"LDNR", Me.ucnLDNR},
                                                                       {"STANDART", Me.uccStandart},
                                                                       {"UNZULASSIG", Me.uccUnzulassig},
                                                                       {"ID_T_TRANSPORTMITTEL_GR", Me.uchGruppe},
                                                                       {"ID_T_TRANSPORTMITTEL_GR2", Me.uchGruppe2},
                                                                       {"ID_T_TRANSPORTMITTEL_GR3", Me.uchGruppe3},
                                                                       {"IST_LKW_ZUG", Me.uccLKW}})

            ' set standard to 0 erverything else
            If Me.uccStandart.ValueChecked Then
                ' Only one row may be the standard, so once this row is written every other row's
                ' flag is cleared.
                C_Data.ExecuteSQL("UPDATE T_TRANSPORTMITTEL SET STANDART = 0 WHERE ID <> " & pID)
            End If

            ' Leaves insert mode before reloading so the refreshed row is shown as a saved record.
            bbiNeu.Tag = ""
            Call EnableButtons(True)
            Call RefreshGrid(pID)

        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the focused record in a transaction; on failure the database
    ''' error is shown, the transaction is rolled back and the grid stays unchanged.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then


            Dim pID As Integer = gvKostenart.GetDataRow(gvKostenart.FocusedRowHandle).Item("ID").ToString
            C_Data.BeginTransaction()
            Try


                C_Data.ExecuteSQL("DELETE FROM T_TRANSPORTMITTEL WHERE ID = " & pID)
                C_Data.Commit()

            Catch ex As Exception
                Call C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Fehler, "", "")
                C_Data.Rollback()
                Exit Sub
            End Try

            ' Removing the row from the bound data as well moves focus to a neighbouring row;
            ' DoEvents lets the grid process that before the new focused handle is read.
            gvKostenart.GetFocusedDataRow().Delete()
            Application.DoEvents()

            ' The newly focused row's ID becomes the refocus target; with no row left it is 0, so
            ' RefreshGrid selects nothing.
            With gvKostenart.GetDataRow(gvKostenart.FocusedRowHandle)
                If gvKostenart.FocusedRowHandle < 0 Then
                    pID = 0
                Else
                    pID = .Item("ID").ToString
                End If
            End With
            Call RefreshGrid(pID)
            Call EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the focused row's stored values and locking the ID again.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        gvKostenart_FocusedRowChanged(Nothing, Nothing)
        Me.ucnID.ValueLock = True
        Call EnableButtons(True)
    End Sub
    Private Sub gvKostenart_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvKostenart.BeforeLeaveRow
        ' Focus cannot leave the row while bbiClose is disabled, so edits stay tied to the row
        ' being edited.
        e.Allow = Me.bbiClose.Enabled
    End Sub

#End Region


    ''' <summary>
    ''' While an edit is pending the user chooses to save, discard or stay; the grid layout is saved
    ''' on every path that lets the form close.
    ''' </summary>
    Private Sub F_A_T_TRANSPORTMITTEL_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes            ' Ukladat?
                    bbiSpeichern.PerformClick()
                    ' If the save stopped early, EnableButtons(True) was never reached and Save is
                    ' still enabled, so closing is cancelled.
                    If bbiSpeichern.Enabled Then e.Cancel = True : Exit Sub
                Case MsgBoxResult.No             ' Nechcu ukladat
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel         ' chcu se vratit k dialogu
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        Call C_Position.SaveFormDX(Me, {gcKostenart})
    End Sub

#Region "Unique check"
    ''' <summary>
    ''' True when another row has the same NUMMER and the same UNZULASSIG flag, so a number may
    ''' repeat between an allowed and a disallowed row. It returns False for an empty number or when
    ''' no row is focused. The count converts to Boolean: 0 is False, any other count True.
    ''' </summary>
    Private Function UniqueNummer() As Boolean
        UniqueNummer = False
        If Me.ucnNummer.Value = "" Or gvKostenart.FocusedRowHandle < 0 Then Exit Function
        Dim IDstringNovy As String
        If bbiNeu.Tag = "NEW" Then
            IDstringNovy = ""
        Else
            ' When editing ID 5, this adds "AND ID <> 5" so the row does not count itself as a
            ' duplicate.
            IDstringNovy = " AND T_TRANSPORTMITTEL.ID <> " & gvKostenart.GetDataRow(gvKostenart.FocusedRowHandle).Item("ID").ToString
        End If

        UniqueNummer = C_Data.Table("SELECT COUNT(T_TRANSPORTMITTEL.KURZ) AS POCET " &
                                    " FROM T_TRANSPORTMITTEL " &
                                    " WHERE T_TRANSPORTMITTEL.NUMMER ='" & Replace(ucnNummer.Value, "'", "''") & "' AND T_TRANSPORTMITTEL.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) & IDstringNovy).Rows(0).Item("POCET")

    End Function

    ''' <summary>
    ''' Warns as soon as the number changes, before any save is tried.
    ''' </summary>
    Private Sub ucnNummer_ValueChanged() Handles ucnNummer.ValueChanged
        If UniqueNummer() Then
            Call C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Fehler, "", "")
            Call Me.ucnNummer.Focus()
        End If
    End Sub

    ''' <summary>
    ''' True when another row already uses the entered ID; in insert mode nothing is excluded, so a
    ''' proposed 8 clashes with an existing 8. It returns False for an empty ID or when no row is
    ''' focused.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False
        If Me.ucnID.Value = "" Or gvKostenart.FocusedRowHandle < 0 Then Exit Function
        Dim IDstringNovy As String
        If bbiNeu.Tag = "NEW" Then
            IDstringNovy = ""
        Else
            IDstringNovy = " AND T_TRANSPORTMITTEL.ID <> " & gvKostenart.GetDataRow(gvKostenart.FocusedRowHandle).Item("ID").ToString
        End If

        UniqueID = C_Data.Table("SELECT COUNT(T_TRANSPORTMITTEL.ID) AS POCET " &
                                " FROM T_TRANSPORTMITTEL " &
                                " WHERE T_TRANSPORTMITTEL.ID =" & ucnID.Value & IDstringNovy).Rows(0).Item("POCET")
    End Function

    ''' <summary>
    ''' Warns as soon as the ID changes, which matters only in insert mode, where the ID is
    ''' editable.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            Call C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
            Call Me.ucnID.Focus()
        End If
    End Sub
#End Region

#Region "Export / Print"
    ''' <summary>
    ''' One handler serves all seven export buttons; the clicked item is passed on together with the
    ''' grid.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        c_grid.Export(gcKostenart, gvKostenart, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Call JalviVia.C_PrintXtra.DruckPreview(gcKostenart, Me.Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export group's caption button opens the export popup menu at the cursor.
        pmExport.ShowPopup(MousePosition)
    End Sub
#End Region

    ''' <summary>
    ''' A double-click acts as Edit only when Edit is enabled and visible, and only over a data row,
    ''' not over headers or empty space.
    ''' </summary>
    Private Sub gvKostenart_DoubleClick(sender As Object, e As EventArgs) Handles gvKostenart.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
            ' MousePosition is in screen coordinates and must be converted to the grid's client
            ' coordinates before hit testing.
            Dim pt As Point = view.GridControl.PointToClient(MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvKostenart_RowCountChanged(sender As Object, e As EventArgs) Handles gvKostenart.RowCountChanged
        ' Reloads the edit controls after rows are added or removed, but only when a data row is
        ' focused.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvKostenart_FocusedRowChanged(gvKostenart, Nothing)
        End If
    End Sub
End Class
