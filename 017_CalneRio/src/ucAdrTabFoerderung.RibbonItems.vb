' Handles the ribbon buttons of the address funding tab. New, edit, save, cancel and delete pass
' to the Action methods, while export and print work on the funding grid. The document buttons
' store, open or clear a file held in the DOKUMENT columns of ADR_FOERDER. Most record actions
' take the record ID from the focused row of gvFoerderung and check IsReadOnly first. After a
' document change, RefreshData reloads the grid, and gvFoerderung_FocusedRowChanged is then called
' by hand so that the controls bound to the row, such as uctFoerderungDokument, show the new
' state.
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class ucAdrTabFoerderung
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls


#Region "Funktionen für AuftragTab"


    ''' <summary>
    ''' Asks the custom procedure whether a button action may go ahead, but only while the header
    ''' tab is selected; on any other tab it returns True without a query. The returned row decides
    ''' the result: INFO shows a note and allows, FEHLER shows an error and blocks, SICHER allows
    ''' only on Yes. An empty result, or any other MSG_TYPE, allows the action silently.
    ''' </summary>
    Private Function runCustProc(pButton As String) As Boolean
        Dim cRet As Boolean = True
        If xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name Then
            Dim ln As Integer = 0
            Select Case pButton
                ' A new record has no ID yet, so 0 is sent.
                Case "NEU"
                Case "BEARBEITEN", "LOSCHEN"
                    ln = gvFoerderung.GetDataRow(gvFoerderung.FocusedRowHandle)("ID")
                ' Any other value is read as a record ID and sent as a save check, e.g.
                ' runCustProc("42") sends pIdAdrFoerder 42 with pButton "SPEICHERN".
                Case Else
                    ln = pButton
                    pButton = "SPEICHERN"
            End Select
            Dim _dt As System.Data.DataTable = C_Data.Table("cust_midetor_FOERDER_ADR_BUTTON_PRUEF",
                                               C_Data.ParBindInt32("pIdAdrFoerder", ln),
                                               C_Data.ParBindInt32("pIdUsers", ID_User),
                                               C_Data.ParBindInt32("pIdAdr", IdAdr),
                                               C_Data.ParBindNVarCh("pButton", 12, pButton))
            If _dt.Rows.Count > 0 Then
                Select Case _dt.Rows(0)("MSG_TYPE").ToString
                    Case "INFO"
                        C_MssgBox.ucMssgBox(_dt.Rows(0)("MSG_TEXT").ToString, ucMssgBoxTyp.OK_Information)
                    Case "FEHLER"
                        C_MssgBox.ucMssgBox(_dt.Rows(0)("MSG_TEXT").ToString, ucMssgBoxTyp.OK_Error)
                        cRet = False
                    Case "SICHER"
                        cRet = C_MssgBox.ucMssgBox(_dt.Rows(0)("MSG_TEXT").ToString, ucMssgBoxTyp.YesNo_Warning) = MsgBoxResult.Yes
                End Select
            End If
            _dt = Nothing
        End If

        Return cRet
    End Function

    ''' <summary>
    ''' And binds tighter than Or, so editing is allowed on the header tab only when a data row is
    ''' focused (handle &gt;= 0), and on the Frei tab with no row needed; in both cases the button
    ''' must be enabled and the control not read-only.
    ''' </summary>
    Private Function bbiBearbeitenEnabled() As Boolean
        Return bbiBearbeiten.Enabled AndAlso
            Not IsReadOnly AndAlso
            (xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name And gvFoerderung.FocusedRowHandle >= 0 Or
               xtcFOERDER.SelectedTabPage.Name = xtpForderungFrei.Name)
    End Function
#End Region


#Region "Form Events"
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub
    ''' <summary>
    ''' The control is closed only if bbiSpeichern is disabled after the save has run; if it stays
    ''' enabled, the control stays open.
    ''' </summary>
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        If Not bbiSpeichern.Enabled Then bbiClose.PerformClick()
    End Sub
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
    End Sub
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' A subscriber to OnButtonCloseClick handles the close; otherwise the hosting form is
        ' closed, and the null-conditional call does nothing when there is no parent form.
        If OnButtonCloseClickEvent IsNot Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            ParentForm?.Close()
        End If
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick,
        bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        ' The clicked item is passed on so that the shared export routine can pick the format from
        ' it.
        c_grid.Export(gcFoerderung, gcFoerderung.MainView, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcFoerderung, Text & "      ", 1)
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim _f As New F_Alert
        _f.RunInForm("ADR", IdAdr)
        _f.Dispose()
    End Sub

    ''' <summary>
    ''' Replaces the focused record's document with a file the user picks; cancelling the dialog
    ''' changes nothing.
    ''' </summary>
    Private Sub bbiDocNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25")
            Return
        End If
        If gvFoerderung.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-50")
            Return
        End If


        Dim _OpenFileDialog As New OpenFileDialog
        Dim _fs As System.IO.FileStream
        Dim _fsFileInfo As System.IO.FileInfo
        If _OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            _fs = New System.IO.FileStream(_OpenFileDialog.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            _fsFileInfo = New System.IO.FileInfo(_OpenFileDialog.FileName)
            ' VB array bounds are inclusive, so Length - 1 gives exactly Length bytes; an empty
            ' file yields an empty array.
            Dim _byte(_fs.Length - 1) As Byte
            _fs.ReadExactly(_byte, 0, CInt(_fs.Length))
            _fs.Close()
            Dim _IdAdr As Integer = gvFoerderung.GetFocusedRowCellValue("ID")
            ' The file name is embedded with single quotes doubled, while the file content goes in
            ' as a varbinary parameter.
            C_Data.ExecuteSQL("UPDATE ADR_FOERDER SET " &
                " DOKUMENT=N'" & Replace(_fsFileInfo.Name, "'", "''") & "' ," &
                " DOKUMENT_FILE= @pDOKUMENT ," &
                " ID_USERS_ANDERUNG =" & ID_User & " ," &
                " DATUM_ANDERUNG = GETDATE()" &
                " WHERE ID =" & _IdAdr, C_Data.ParBindVarBinary("@pDOKUMENT", _byte))
            RefreshData(_IdAdr)
            gvFoerderung_FocusedRowChanged(Nothing, Nothing)
            C_MssgBox.Meldung("IN-AD-03", ucMssgBoxTyp.OK_Information)

        End If
    End Sub

    Private Sub bbiDocOpen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        ' Writes the stored document to the temp folder under its stored name and opens it from
        ' there.
        Dim _strPath As String = WindowsTempPath
        If gvFoerderung.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-50")
            Return
        End If
        If uctFoerderungDokument.Value = "" Then C_MssgBox.Meldung("FE-AD-21") : Return

        If _strPath = "" Or Not IO.Directory.Exists(_strPath) Then C_MssgBox.Meldung("FE-GL-47{" & _strPath & "}") : Return
        _strPath = IO.Path.Combine(_strPath, uctFoerderungDokument.Value)
        Try
            ' An older copy that can't be deleted, for example because it is still open, is
            ' reported and the open is abandoned.
            If IO.File.Exists(_strPath) Then
                IO.File.Delete(_strPath)
            End If
        Catch ex As Exception
            C_MssgBox.Meldung("FE-AD-07{" & uctFoerderungDokument.Value & "}{" & ex.Message & "}")
            Return
        End Try
        ' When the query returns Nothing, no file is written and no message is shown.
        Dim _byteDokument As Byte() = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM ADR_FOERDER WHERE ID = " & gvFoerderung.GetFocusedRowCellValue("ID"))

        If _byteDokument IsNot Nothing Then
            Try
                ' FileMode.Create overwrites any file of the same name.
                Dim _fsout As New System.IO.FileStream(_strPath, IO.FileMode.Create, IO.FileAccess.Write)
                _fsout.Write(_byteDokument, 0, _byteDokument.Length)
                _fsout.Close()
                C_PrintXtra.OpenFile(_strPath)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-AD-07{" & uctFoerderungDokument.Value & "}{" & ex.Message & "}")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Clears both the file name and the stored content of the focused record after a Yes/No
    ''' confirmation.
    ''' </summary>
    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25")
            Return
        End If
        If gvFoerderung.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-50")
            Return
        End If
        If uctFoerderungDokument.Value = "" Then C_MssgBox.Meldung("FE-AD-21") : Return
        If C_MssgBox.Meldung("SI-GL-20{}", ucMssgBoxTyp.YesNo_Warning) = MsgBoxResult.Yes Then
            ' The ID is appended after a literal 0, so ID 42 becomes "WHERE ID =042", which still
            ' compares numerically as 42.
            C_Data.ExecuteSQL("UPDATE ADR_FOERDER SET " &
                " DOKUMENT= NULL ," &
                " DOKUMENT_FILE= NULL ," &
                " ID_USERS_ANDERUNG =" & ID_User & " ," &
                " DATUM_ANDERUNG = GETDATE()" &
                " WHERE ID =0" & gvFoerderung.GetFocusedRowCellValue("ID"))

            RefreshData(gvFoerderung.GetFocusedRowCellValue("ID"))
            gvFoerderung_FocusedRowChanged(Nothing, Nothing)

        End If
    End Sub

    Private Sub bbiExportLeistKalkul_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportLeistKalkul.ItemClick
        ' Always exports the calculation grid as XLSX, by passing the XLSX button as the format
        ' item.
        c_grid.Export(gcLeistKalkul, gvLeistKalkul, bbiExportToXLSX)
    End Sub


    Private Sub bbiCalcMengeIst_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCalcMengeIst.ItemClick
        ' Runs the calculation procedure for the whole address, then reloads the calculation grid
        ' to show its results.
        C_Data.ExecuteSQL("cust_midetor_ADR_FORDER_LEISTUNGSKALKULATION", C_Data.ParBindInt32("pID_ADR", IdAdr))
        RefreshGrid_LeistKalkul()
    End Sub

#End Region


End Class
