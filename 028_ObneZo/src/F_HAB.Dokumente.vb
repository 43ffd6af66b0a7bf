' Handles the document and status actions of the F_HAB ribbon form. It deletes the focused
' document on the header, HAB-data or lot tab, and shows the document ribbon buttons only while a
' document sub-tab is open. It previews the focused document, recalculates single-trunk values
' when the wood species changes, and toggles the locked, released and closed flags. Each delete
' first removes the record in the database and only then touches the grid, refresh and the shared
' flags bolChange and EnableButtons. Handlers driven by check items skip work while
' changedInCodeExc is set.
Imports System.Linq
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports JalviVia
Imports JalviVia.c_convertFile
Imports ObraBex
Imports DorlaVex
Imports WfpNGcHAB

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Popups"

    ''' <summary>
    ''' Deletes the focused document of whichever main tab is active. A read-only form is rejected
    ''' first. The database delete asks for confirmation and returns False on cancel or error, and
    ''' the grid row is removed only when it returns True, so a failed delete leaves the grid
    ''' unchanged. The Polter tab hands the whole action to ucTabPolter and only updates buttons and
    ''' bolChange on success.
    ''' </summary>
    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Critical)
            Exit Sub
        End If

        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpKopfdaten.Name '"xtpKopfdaten"

                ' Without a focused document row there is nothing to delete, so the handler stops
                ' with a message.
                If gvKopfDoc.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical)
                    Exit Sub
                End If

                ' The ID comes from the document grid's focused row, not from the header record.
                Dim idHabKopfMate As Integer = gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)("ID")
                If deleteKopfDoc(idHabKopfMate) Then
                    gvKopfDoc.GetFocusedDataRow.Delete()
                    ' DoEvents lets pending UI messages run after the local row delete and before
                    ' the document list is reloaded.
                    Application.DoEvents()
                    RefreshHabKopfDoc()
                    EnableButtons(True)
                    bolChange = True
                End If

            Case xtpHabdaten.Name '"xtpHabdaten"
                If gvHabdaten.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical)
                    Exit Sub
                End If

                ' Both the HAB row and the document row must be focused, because the document's ID
                ' is deleted while the HAB row's ID is needed to reload its document list.
                If gvHabDoc.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical)
                    Exit Sub
                End If

                Dim idHab As Integer = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID")
                ' deleteHDSDoc is Shared, so it is called through the class name; the integer ID
                ' is passed to its String parameter.
                If F_HAB.deleteHDSDoc(CInt(gvHabDoc.GetDataRow(gvHabDoc.FocusedRowHandle)("ID"))) Then
                    gvHabDoc.GetFocusedDataRow.Delete()
                    Application.DoEvents()
                    RefreshHabDoc(idHab)
                    EnableButtons(True)
                    bolChange = True
                End If


            Case xtpLosdaten.Name '"xtpLosdaten"
                If gvLosdaten.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical)
                    Exit Sub
                End If

                ' As on the HAB tab, the lot row supplies the ID for the reload and the document
                ' row supplies the ID to delete.
                If gvLosDoc.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical)
                    Exit Sub
                End If

                Dim ID_HAB_LOS As Integer = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID")
                Dim idHabLosKopfDoc As Integer = gvLosDoc.GetDataRow(gvLosDoc.FocusedRowHandle)("ID")
                If deleteLosDoc(idHabLosKopfDoc) Then
                    gvLosDoc.GetFocusedDataRow.Delete()
                    Application.DoEvents()
                    RefreshLosDoc(ID_HAB_LOS)
                    EnableButtons(True)
                    bolChange = True
                End If

            Case xtpPolterdaten.Name '"xtpPolterdaten"

                ' The Polter control returns whether it deleted something; the form only marks
                ' itself changed in that case.
                If ucTabPolter.OnActionPolterDocDelete() Then
                    EnableButtons(True)
                    bolChange = True
                End If


        End Select

    End Sub

    ''' <summary>
    ''' Returns True only after the user answers Yes and the delete procedure has been committed. A
    ''' No answer returns False without touching the database. Any exception from the procedure or
    ''' the commit shows an error message and rolls the transaction back, so the caller keeps the
    ''' grid row.
    ''' </summary>
    Private Function deleteKopfDoc(ByVal pIdHabKopfDokumente As Integer) As Boolean
        Dim bolDocDeleted = False
        If C_MssgBox.Meldung("SI-GL-02") = MsgBoxResult.Yes Then
            C_Data.BeginTransaction()
            Try
                C_Data.ExecuteSQL("wfp_HAB_KOPF_DOKUMENTE_DEL",
                                  C_Data.ParBindInt32("ID", pIdHabKopfDokumente))
                C_Data.Commit()
                bolDocDeleted = True
            Catch ex As Exception
                ' The exception text is appended in braces after the message code, on its own
                ' line, before the rollback runs.
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.Critical)
                C_Data.Rollback()
            End Try
        End If
        deleteKopfDoc = bolDocDeleted
    End Function

    ''' <summary>
    ''' Works the same way as deleteKopfDoc, but calls the lot-document delete procedure.
    ''' </summary>
    Private Function deleteLosDoc(ByVal pIdHabLosKopfDokumente As Integer) As Boolean
        Dim bolDocDeleted = False
        If C_MssgBox.Meldung("SI-GL-02") = MsgBoxResult.Yes Then
            C_Data.BeginTransaction()
            Try
                C_Data.ExecuteSQL("wfp_HAB_LOS_KOPF_DOKUMENTE_DEL",
                                  C_Data.ParBindInt32("ID", pIdHabLosKopfDokumente))
                C_Data.Commit()
                bolDocDeleted = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.Critical)
                C_Data.Rollback()
            End Try
        End If
        deleteLosDoc = bolDocDeleted
    End Function

    ''' <summary>
    ''' Works the same way as deleteKopfDoc for HAB-data documents. Because it is Shared, it uses no
    ''' form state, only C_MssgBox and C_Data.
    ''' </summary>
    Public Shared Function deleteHDSDoc(ByVal ID As String) As Boolean
        Dim bolDocDeleted = False
        If C_MssgBox.Meldung("SI-GL-02") = MsgBoxResult.Yes Then
            C_Data.BeginTransaction()
            Try
                C_Data.ExecuteSQL("wfp_HAB_DOKUMENTE_DEL",
                                  C_Data.ParBindInt32("ID", ID))
                C_Data.Commit()
                bolDocDeleted = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.Critical)
                C_Data.Rollback()
            End Try
        End If
        deleteHDSDoc = bolDocDeleted
    End Function

#End Region

#Region "XtraTabControl xtcKopfdaten/xtcHabdaten"

    Private Sub xtcKopfdaten_Click(sender As Object, e As EventArgs) Handles xtcKopfdaten.Click
        ' The document ribbon group and its New, Open and Delete buttons are shown only while the
        ' header document sub-tab is selected. Clicking any other sub-tab hides them again.
        rpgDokumenten.Visible = IIf(xtcKopfdaten.SelectedTabPage.Name = xtpKopfDoc.Name, True, False)
        bbiDocNeu.Visibility = IIf(xtcKopfdaten.SelectedTabPage.Name = xtpKopfDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiDocOpen.Visibility = IIf(xtcKopfdaten.SelectedTabPage.Name = xtpKopfDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiDocLoschen.Visibility = IIf(xtcKopfdaten.SelectedTabPage.Name = xtpKopfDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)
    End Sub

    Private Sub xtcLosdaten_Click(sender As Object, e As EventArgs) Handles xtcLosdaten.Click
        ' Same visibility rule for the lot tab, keyed on the lot document sub-tab.
        rpgDokumenten.Visible = IIf(xtcLosdaten.SelectedTabPage.Name = xtpLosDoc.Name, True, False)
        bbiDocNeu.Visibility = IIf(xtcLosdaten.SelectedTabPage.Name = xtpLosDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        bbiDocOpen.Visibility = IIf(xtcLosdaten.SelectedTabPage.Name = xtpLosDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiDocLoschen.Visibility = IIf(xtcLosdaten.SelectedTabPage.Name = xtpLosDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)
    End Sub

    Private Sub xtcHabdaten_Click(sender As Object, e As EventArgs) Handles xtcHabdaten.Click
        ' Same rule for the HAB-data tab, keyed on xtpHolzDoc.
        rpgDokumenten.Visible = IIf(xtcHabdaten.SelectedTabPage.Name = xtpHolzDoc.Name, True, False)
        bbiDocNeu.Visibility = IIf(xtcHabdaten.SelectedTabPage.Name = xtpHolzDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)


        bbiDocOpen.Visibility = IIf(xtcHabdaten.SelectedTabPage.Name = xtpHolzDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiDocLoschen.Visibility = IIf(xtcHabdaten.SelectedTabPage.Name = xtpHolzDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        ' The certificate add and delete buttons depend on a different sub-tab, xtpHabZert. EUDR
        ' button states are then re-evaluated for the new sub-tab.
        bbiHabZertAdd.Visibility = If(xtcHabdaten.SelectedTabPage.Name = xtpHabZert.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiHabZertDelete.Visibility = If(xtcHabdaten.SelectedTabPage.Name = xtpHabZert.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        EnableButtonsEUDR()
    End Sub

    ''' <summary>
    ''' A double-click on a document row runs the same path as the Open button.
    ''' </summary>
    Private Sub gvLosDoc_DoubleClick(sender As Object, e As EventArgs) Handles gvLosDoc.DoubleClick
        bbiDocOpen.PerformClick()
    End Sub

    Private Sub gvKopfDoc_DoubleClick(sender As Object, e As EventArgs) Handles gvKopfDoc.DoubleClick
        bbiDocOpen.PerformClick()
    End Sub

    Private Sub gvHabDoc_DoubleClick(sender As Object, e As EventArgs) Handles gvHabDoc.DoubleClick
        bbiDocOpen.PerformClick()
    End Sub

#End Region

#Region "Methoden Einzelstamm"

    Private Sub uchHolzart_ValueChanged() Handles uchHolzart.ValueChanged

        ' In single-trunk calculation mode, bark is recalculated first, because the volume formula
        ' uses ucnRindeWert. The volume then uses a piece count of 1 when the class ID equals
        ' IdKlstFstuck, and ucnStk otherwise, with the set rounding.
        If Erfassungsart_EINZELSTAMM_CALC Then

            'Wenn Holzart geändert, Rindungs%zahl mit Standardwert aufüllen
            cl_HabDll.CalculateRinde(uchRindenkennz.ValueID,
                                     ucnRindeWert.Value,
                                     uchHolzart.ValueID,
                                     tsRindeProzent.IsOn,
                                     ucnDm.Value,
                                     CStr(ucHabKopf.ucdHab.Value))

            'Menge
            ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(CStr(IIf(uchKlst.ValueID = IdKlstFstuck, 1, ucnStk.Value)),
                                                                 ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value,
                                                                 tsRindeProzent.IsOn, MengeRundungEinzel)
            ' Called directly so that values depending on the quantity follow the new volume.
            ucnMenge_ValueChanged()

        End If

        'Wenn Holzart geändert, Rindungskennzahl mit Standardwert aufüllen
        If uchHolzart.ValueID <> "" Then
            Dim idHolzart As Integer
            ' A species ID that is not an integer skips the lookup. After a successful parse, only
            ' the parsed number is placed in the SQL text.
            If Integer.TryParse(uchHolzart.ValueID, idHolzart) Then
                'ISNULL(T_RINDENKENNZ.UNZULASSIG, 0) = 0 AND (Nicht zulässige Rindenkennzahl soll nie angezeigt werden)
                Dim dbTab As DataTable = C_Data.Table("SELECT T_HOLZART.ID_T_RINDENKENNZ,T_RINDENKENNZ.KURZ,T_RINDENKENNZ.LANG  FROM T_HOLZART LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = T_HOLZART.ID_T_RINDENKENNZ WHERE ISNULL(T_RINDENKENNZ.UNZULASSIG,0)=0 AND T_HOLZART.ID = " & idHolzart.ToString())
                ' No row comes back when the species does not exist or its bark code is flagged
                ' UNZULASSIG. A species with no bark code still returns a row, because ISNULL
                ' turns the missing flag into 0, but its ID_T_RINDENKENNZ is empty and the next
                ' check skips it.
                If dbTab.Rows.Count > 0 Then
                    If dbTab.Rows(0)("ID_T_RINDENKENNZ").ToString() <> "" Then

                        ' ID, short text and long text are set together, and ValueCheck then
                        ' validates them against the control's list.
                        uchRindenkennz.ValueID = dbTab.Rows(0)("ID_T_RINDENKENNZ").ToString
                        uchRindenkennz.Value = dbTab.Rows(0)("KURZ").ToString
                        uchRindenkennz.ValueLong = dbTab.Rows(0)("LANG").ToString
                        uchRindenkennz.ValueCheck()

                        ' If validation cleared the short text, the control's default entry is
                        ' used and checked again.
                        If uchRindenkennz.Value = "" Then
                            uchRindenkennz.ValueFillDefaultOne()
                            uchRindenkennz.ValueCheck()
                        End If
                        ' Called explicitly so that the bark-code handler runs for the value set
                        ' here.
                        uchRindenkennz_ValueChanged()
                    End If

                End If
                dbTab = Nothing
            End If

        End If

    End Sub

    Private Sub bciGesperrt_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciGesperrt.ItemClick
        ' changedInCodeExc blocks this handler while code sets the check state. By this point,
        ' Checked already holds the state the user clicked to.
        If Not changedInCodeExc Then
            Dim bolGesperrt = bciGesperrt.Checked

            Dim strTable As String
            Dim intId As Integer
            ' The header tab locks the current HAB_KOPF; the lot tab locks the focused
            ' HAB_LOS_KOPF row. Any other tab does nothing.
            If xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Then
                strTable = "HAB_KOPF"
                intId = IdHabKopf
            ElseIf xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name Then
                strTable = "HAB_LOS_KOPF"
                If gvLosdaten.FocusedRowHandle < 0 Then
                    Exit Sub
                End If
                ' Prefixing "0" keeps the conversion numeric. ID 15 gives "015", which becomes 15,
                ' and an empty ID gives "0", which becomes 0.
                intId = "0" & gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID").ToString
            Else
                Exit Sub
            End If

            ' runCustProc decides whether the lock may change. Its result is kept while the record
            ' is reloaded.
            Dim bolSuccess = runCustProc(strTable, "GESPERRT", intId)

            If xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Then
                RefreshHabKopf()
            ElseIf xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name Then
                RefreshHabLosKopf(intId)
            Else
                Exit Sub
            End If

            If bolSuccess = False Then
                ' A refused change puts the check item back to its state before the click.
                bciGesperrt.Checked = Not bolGesperrt
            Else
                Dim strSQL As String
                If xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Then
                    If bolGesperrt Then
                        ' Locking the header writes the current time and user into HAB_KOPF_DEF,
                        ' keyed by ID_HAB_KOPF. Unlocking clears both columns.
                        strSQL = "UPDATE HAB_KOPF_DEF SET DATUM_GESPERRT = GETDATE(), ID_USERS_GESPERRT = " & C_SharedData.ID_User & " WHERE ID_HAB_KOPF = " & IdHabKopf
                    Else
                        strSQL = "UPDATE HAB_KOPF_DEF SET DATUM_GESPERRT = NULL, ID_USERS_GESPERRT = NULL WHERE  ID_HAB_KOPF = " & IdHabKopf
                    End If
                Else
                    If bolGesperrt Then
                        ' Lot locks are stored on HAB_LOS_KOPF itself, keyed by its own ID.
                        strSQL = "UPDATE HAB_LOS_KOPF SET DATUM_GESPERRT = GETDATE(), ID_USERS_GESPERRT = " & C_SharedData.ID_User & " WHERE ID = " & intId
                    Else
                        strSQL = "UPDATE HAB_LOS_KOPF SET DATUM_GESPERRT = NULL, ID_USERS_GESPERRT = NULL WHERE ID = " & intId
                    End If
                End If

                C_Data.ExecuteSQL(strSQL)

            End If

            ' A second refresh loads the lock date and user just written, so the view and buttons
            ' show the final state.
            If xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Then RefreshHabKopf() Else RefreshHabLosKopf(intId)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bciFreigaben_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciFreigaben.ItemClick
        If Not changedInCodeExc Then
            ' On the header tab the record ID and IdHabKopf are the same value. On the lot tab the
            ' focused lot ID is used, with the same "0" prefix conversion as the lock handler.
            Dim bolFreigabeAN As Boolean = bciFreigaben.Checked
            Dim intLosId As Integer

            If xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Then
                intLosId = IdHabKopf
            ElseIf xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name Then
                If gvLosdaten.FocusedRowHandle < 0 Then Exit Sub
                intLosId = "0" & gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID").ToString
            Else
                Exit Sub
            End If

            ' The check item takes the state returned by c_hab, not the state that was clicked, so
            ' a refused release resets it.
            bciFreigaben.Checked = c_hab.OnFreigaben_ItemClick(xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name, IdHabKopf, intLosId, bolFreigabeAN)

            If xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Then RefreshHabKopf() Else RefreshHabLosKopf(intLosId)

            EnableButtons(True)
        End If
    End Sub

    Private Sub bciAbgeschlossen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciAbgeschlossen.ItemClick
        If Not changedInCodeExc Then
            ' Closing applies only to the header record. As with release, the returned state
            ' replaces the clicked one.
            bciAbgeschlossen.Checked = c_hab.OnAbgeschlossen_ItemClick(IdHabKopf, bciAbgeschlossen.Checked)

            RefreshHabKopf()

            EnableButtons(True)
        End If
    End Sub

#Region "GRID Double Click--> Bearbeitung aufrufen "

    Private Sub gvLosdaten_DoubleClick(sender As Object, e As EventArgs) Handles gvLosdaten.DoubleClick

        ' Editing opens only when the Edit button is both enabled and visible. Because And is not
        ' short-circuiting, bbiBearbeitenEnabled runs on every double-click.
        If bbiBearbeitenEnabled() And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub gvHabdaten_DoubleClick(sender As Object, e As EventArgs) Handles gvHabdaten.DoubleClick
        If bbiBearbeitenEnabled() And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            bbiBearbeiten.PerformClick()
        End If

    End Sub


    ''' <summary>
    ''' Assignment rows use the same double-click rule as the lot and HAB grids.
    ''' </summary>
    Private Sub gvVermZuord_DoubleClick(sender As Object, e As EventArgs) Handles gvVermZuord.DoubleClick
        If bbiBearbeitenEnabled() And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            bbiBearbeiten.PerformClick()
        End If
    End Sub

#End Region

#Region "GRID FocusedRowChanged"

    ''' <summary>
    ''' Shows a preview of the focused header document. ToImage receives the stored DOKUMENT text
    ''' and the DOKUMENT_FILE content, and the preview is cleared when no row is focused.
    ''' </summary>
    Private Sub gvKopfDoc_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKopfDoc.FocusedRowChanged
        Dim row As DataRow = gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)
        If gvKopfDoc.FocusedRowHandle < 0 Then
            peKopfDoc.EditValue = Nothing
        Else
            peKopfDoc.EditValue = ToImage(row("DOKUMENT").ToString(), row("DOKUMENT_FILE"))
        End If
        row = Nothing
    End Sub

    ''' <summary>
    ''' Same preview logic for lot documents.
    ''' </summary>
    Private Sub gvLosDoc_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvLosDoc.FocusedRowChanged
        Dim row As DataRow = gvLosDoc.GetDataRow(gvLosDoc.FocusedRowHandle)
        If gvLosDoc.FocusedRowHandle < 0 Then
            peLosDoc.EditValue = Nothing
        Else
            peLosDoc.EditValue = ToImage(row("DOKUMENT").ToString(), row("DOKUMENT_FILE"))
        End If
        row = Nothing
    End Sub

    ''' <summary>
    ''' Same preview logic for HAB-data documents.
    ''' </summary>
    Private Sub gvHabDoc_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvHabDoc.FocusedRowChanged
        Dim row As DataRow = gvHabDoc.GetDataRow(gvHabDoc.FocusedRowHandle)
        If gvHabDoc.FocusedRowHandle < 0 Then
            peHabDoc.EditValue = Nothing
        Else
            peHabDoc.EditValue = ToImage(row("DOKUMENT").ToString(), row("DOKUMENT_FILE"))
        End If
        row = Nothing
    End Sub

#End Region

#End Region

End Class
