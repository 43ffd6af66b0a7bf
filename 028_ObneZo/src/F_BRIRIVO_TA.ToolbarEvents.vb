' Runs the ribbon and grid events of the transport order form, all keyed by IdTranspAuftrag, where
' 0 means the order has not been saved yet. Picture and delivery-note grids are reloaded from
' stored procedures. After each reload the grid hides the helper columns and puts focus back on a
' row found by its ID. Status toggles, sending, cancelling and printing go through helper classes
' or direct SQL, then refresh the form and set bolChange. Edit versus view mode is switched only
' through EnableButtons, and save-and-close depends on bbiSpeichern setting bolSaveOK.
Imports System.IO
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports SoltaRo
Imports CalneRio
Imports MidetorNGrep
Imports CylaRa

Partial Public Class F_BRIRIVO_TA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' With no saved order there is nothing to reload, so cancelling closes the form. Otherwise the
    ''' buttons return to view mode and the current data is reloaded, which drops unsaved edits.
    ''' Only the selected certificate tab reloads just its own grid.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        'Speicherung/Einladen abbrechen
        If IdTranspAuftrag = 0 Then
            EnableButtons(True)
            bbiClose.PerformClick()
        Else
            EnableButtons(True)

            If xtcTransAuft.SelectedTabPage.Name = xtpZert.Name Then
                ucZert.RefreshGrid()
            Else
                RefreshData()
            End If
        End If
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reloads the pictures of the current order, with the table name taken from
    ''' JalveviaType.Transport. pSelID is the picture ID to refocus; 0 leaves the grid's default
    ''' focus.
    ''' </summary>
    Private Sub RefreshBilder(ByVal pSelID As Integer)
        Dim pRow As Integer
        gcBilder.DataSource = C_Data.Table("midetor_BRIRIVO_JALVEVIA_PICTURE_SEL", {C_Data.ParBindInt32("pID_KOPF", IdTranspAuftrag), C_Data.ParBindNVarCh("pTABLE", 50, SoltaRo.JalveviaType.Transport.Table)})


        With gvBilder
            ' Only status and date stay visible, captioned like the detail editors. Hidden columns
            ' such as ID, BILD and BILD_NAME are still read through GetDataRow.
            For ColInt As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(ColInt).FieldName
                    Case "STATUS_GER"
                        .Columns(ColInt).Caption = uchStatus.ValueCaption
                    Case "DATUM_BILDER"
                        .Columns(ColInt).Caption = ucdDatum.ValueCaption
                    Case Else
                        .Columns(ColInt).Visible = False
                End Select
            Next
        End With
        gvBilder.ClearGrouping()
        ' Forces the grid to build its columns and rows now, so the search below finds data.
        gcBilder.ForceInitialize()
        gvBilder.OptionsSelection.EnableAppearanceFocusedCell = False
        If pSelID <> 0 Then
            ' Searches the ID column's display text for pSelID, starting at row handle pRow, which
            ' is still 0 here. Integer.MinValue is treated as not found, and the focus is then
            ' left unchanged.
            pRow = gvBilder.LocateByDisplayText(pRow, gvBilder.Columns.Item("ID"), pSelID)
            If pRow <> Integer.MinValue Then
                gvBilder.FocusedRowHandle = pRow
                ' Called directly so the detail editors show the located row even if the focus did
                ' not actually move.
                gvBilder_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
    End Sub
    Private Sub RefreshStatus()
        ucLogistikStatus.RefreshGrid()
    End Sub
    ''' <summary>
    ''' Same pattern as RefreshBilder, but with fixed German captions and a date-time editor on
    ''' DATUM. The detail editors are not updated after refocusing.
    ''' </summary>
    Private Sub RefreshLieferschein(ByVal pSelID As Integer)
        Dim pRow As Integer
        gcLieferschein.DataSource = C_Data.Table("midetor_BRIRIVO_TRANSPORTAUFTRAG_LFSCH_SEL",
                                                  {C_Data.ParBindInt32("pID_TRANSPORTAUFTRAG", IdTranspAuftrag)})

        With gvLieferschein
            For ColInt As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(ColInt).FieldName
                    Case "DATUM"
                        .Columns(ColInt).Caption = "Datum"
                        .Columns(ColInt).ColumnEdit = C_GridDX.FormatColDateTime()
                    Case "STATUS_GER"
                        .Columns(ColInt).Caption = "Status"
                    Case "USERS_KURZ"
                        .Columns(ColInt).Caption = "Benutzer"
                    Case "FILENAME"
                        .Columns(ColInt).Caption = "Filename"
                    Case Else
                        .Columns(ColInt).Visible = False
                End Select
            Next
        End With
        gvLieferschein.ClearGrouping()
        gcLieferschein.ForceInitialize()
        gvLieferschein.OptionsSelection.EnableAppearanceFocusedCell = False
        If pSelID <> 0 Then
            pRow = gvLieferschein.LocateByDisplayText(pRow, gvLieferschein.Columns.Item("ID"), pSelID)
            If pRow <> Integer.MinValue Then
                gvLieferschein.FocusedRowHandle = pRow
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the focused picture row into the detail editors, with the file name kept in
    ''' peBilder.Tag next to the image bytes. A negative handle, as on an empty grid, clears every
    ''' editor, and the row fetched above is then not used.
    ''' </summary>
    Private Sub gvBilder_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvBilder.FocusedRowChanged
        Dim pRow = gvBilder.GetDataRow(gvBilder.FocusedRowHandle)
        If gvBilder.FocusedRowHandle < 0 Then
            uchStatus.ValueID = ""
            uchStatus.Value = ""
            ucdDatum.Value = ""
            peBilder.Tag = ""
            peBilder.EditValue = Nothing
        Else
            uchStatus.ValueID = pRow("ID_T_JALVEVIA_STATUS").ToString
            uchStatus.Value = pRow("STATUS_GER").ToString
            ucdDatum.Value = pRow("DATUM_BILDER")
            peBilder.Tag = pRow("BILD_NAME")
            peBilder.EditValue = pRow("BILD")
        End If
        pRow = Nothing
        ' Every focus change puts the toolbar back into view mode.
        EnableButtons(True)
    End Sub
    ''' <summary>
    ''' A new order opens straight in edit mode, but only if Bearbeiten is enabled.
    ''' </summary>
    Private Sub F_TransAuft_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If IdTranspAuftrag = 0 Then
            If bbiBearbeiten.Enabled = True Then bbiBearbeiten.PerformClick()
        End If
    End Sub
    Private Sub bbiKoordinaten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKoordinaten.ItemClick
        ucControlsTA.ShowCoordinate()
    End Sub

    ''' <summary>
    ''' Loads the chosen file into the picture editor as a byte array. The file is opened read-only
    ''' and the Tag gets the bare file name without its folder.
    ''' </summary>
    Private Sub bbiBildAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBildAdd.ItemClick
        'Auftragsbild hinzufügen
        If ofdDatei.ShowDialog = DialogResult.OK Then
            Dim file As New FileStream(ofdDatei.FileName, FileMode.Open, FileAccess.Read)
            Dim reader As New BinaryReader(file)
            Dim info As New FileInfo(ofdDatei.FileName)
            Dim vContent(CInt(info.Length)) As Byte
            ' ReadBytes returns its own array of the bytes read, and that array replaces the one
            ' declared above.
            vContent = reader.ReadBytes(info.Length)
            reader.Close()
            file.Close()
            Me.peBilder.EditValue = vContent
            peBilder.Tag = info.Name.ToString
        End If
    End Sub
    ''' <summary>
    ''' Only clears the editor's image; the Tag with the file name is not touched.
    ''' </summary>
    Private Sub bbiBildDel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBildDel.ItemClick
        Me.peBilder.EditValue = Nothing
    End Sub
    ''' <summary>
    ''' Export needs both raw data and a decoded Image; otherwise message FE-LG-14 is shown. The
    ''' suggested name uses the pattern yyyyMMdd_HHmmss, so it changes every second, and the dialog
    ''' opens in the print temp folder.
    ''' </summary>
    Private Sub bbiBildExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBildExport.ItemClick
        Dim pBildValid As Boolean = False
        If peBilder.EditValue IsNot Nothing AndAlso peBilder.Image IsNot Nothing Then pBildValid = True

        If Not pBildValid Then
            C_MssgBox.Meldung("FE-LG-14", ucMssgBoxTyp.E)
            Exit Sub
        End If

        Dim pFilename As String = "Bild_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".jpg"

        Try
            With New SaveFileDialog
                .AddExtension = True
                .DefaultExt = "jpg"
                .ValidateNames = True
                .FileName = pFilename
                .InitialDirectory = C_SharedData.PathPrintTemp
                .Filter = "Bild (*.jpg)|*.jpg"

                Dim pfilepath As String = ""
                If .ShowDialog = DialogResult.OK Then
                    pfilepath = .FileName
                    peBilder.Image.Save(pfilepath) 'Speichert immer in .png ??
                End If

                ' pfilepath stays empty when the dialog is cancelled, so the open-file question
                ' SI-G1-04 is asked only after a real save.
                If pfilepath <> "" Then
                    If C_MssgBox.Meldung("SI-G1-04", ucMssgBoxTyp.YN) = MsgBoxResult.Yes Then
                        C_PrintXtra.OpenFile(pfilepath)
                    End If
                End If
            End With
        Catch ex As Exception
            C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & ex.Message, ucMssgBoxTyp.E)
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new picture entry: edit mode on, Tag set to "NEW", editors cleared. The file dialog
    ''' opens at once through bbiBildAdd, and focus then moves to the date.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        peBilder.EditValue = Nothing
        ucdDatum.Value = ""
        uchStatus.ValueID = ""
        uchStatus.Value = ""
        bbiBildAdd.PerformClick()
        ucdDatum.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the focused picture in the database first; the grid changes only if that succeeds.
    ''' After the DataRow is removed, DoEvents lets the grid move its focus, and the newly focused
    ''' row's ID is used to refocus after the reload.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim pSelID As String = gvBilder.GetDataRow(gvBilder.FocusedRowHandle).Item("ID").ToString
        If C_BririvoTransport.deleteBilder(pSelID) Then
            gvBilder.GetFocusedDataRow.Delete()
            Application.DoEvents()
            Dim pRow = gvBilder.GetDataRow(gvBilder.FocusedRowHandle)
            If gvBilder.FocusedRowHandle < 0 Then
                ' pSelID is a String here, so 0 becomes "0". It is converted back to Integer when
                ' passed to RefreshBilder, which then skips refocusing.
                pSelID = 0
            Else
                pSelID = pRow.Item("ID").ToString
            End If
            pRow = Nothing
            Me.RefreshBilder(pSelID)
            EnableButtons(True)
        End If
    End Sub
    ''' <summary>
    ''' A click on the tab control in view mode, where Speichern is disabled, recalculates the
    ''' buttons for the tab now shown.
    ''' </summary>
    Public Sub xtcAdr_Click(sender As Object, e As EventArgs) Handles xtcTransAuft.Click
        If Not bbiSpeichern.Enabled Then
            EnableButtons(True)
        End If
    End Sub
    ''' <summary>
    ''' On success the status grid and buttons are refreshed. On failure the text in pMssg is placed
    ''' in the braces of message FE-GL-62.
    ''' </summary>
    Private Sub bbiSenden_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSenden.ItemClick
        ''Status FINISH soll abgeschickt werden
        Dim pMssg As String = ""
        If C_BririvoTransport.send_JALVEVIA_Email(Me, IdTranspAuftrag, False, pMssg) Then
            RefreshStatus()
            EnableButtons(True)
        Else
            C_MssgBox.Meldung("FE-GL-62{" & pMssg & "}", ucMssgBoxTyp.E)
        End If
    End Sub
    ''' <summary>
    ''' A successful cancellation marks the order as cancelled, flags a change and reloads both the
    ''' order data and the logistics status.
    ''' </summary>
    Private Sub bbiStorno_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStorno.ItemClick
        ''Status CANCLE soll abgeschickt werden
        If C_BririvoTransport.StornoTransport(Me, IdTranspAuftrag) Then
            bciStorniert.Checked = True
            bolChange = True
            RefreshData()
            RefreshStatus()
            EnableButtons(True)
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Checked already holds the toggled state. A negative result from the check flips it back and
    ''' nothing is written. Otherwise the current user and server time GETDATE are stored, or both
    ''' are set to NULL when unchecked. Example: unchecked to checked with a result of 0 stores
    ''' C_SharedData.ID_User.
    ''' </summary>
    Private Sub bciFreigaben_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFreigaben.ItemClick
        If C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(IdTranspAuftrag, "TRANSPORTAUFTRAG", "FREIGABE") < 0 Then
            bciFreigaben.Checked = Not bciFreigaben.Checked
        Else
            If bciFreigaben.Checked Then
                C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET ID_USERS_FREIGABE = " & C_SharedData.ID_User & ", DATUM_FREIGABE = GETDATE() WHERE ID = " & IdTranspAuftrag)
            Else
                C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET ID_USERS_FREIGABE = NULL, DATUM_FREIGABE = NULL WHERE ID = " & IdTranspAuftrag)
            End If
            RefreshData()
            bolChange = True
        End If
    End Sub
    ''' <summary>
    ''' Same toggle logic as Freigaben, applied to the ABGESCHLOSSEN user and date columns.
    ''' </summary>
    Private Sub BciAbgeschlossen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciAbgeschlossen.ItemClick
        If C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(IdTranspAuftrag, "TRANSPORTAUFTRAG", "ABGESCHLOSSEN") < 0 Then
            bciAbgeschlossen.Checked = Not bciAbgeschlossen.Checked
        Else
            If bciAbgeschlossen.Checked Then
                C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET ID_USERS_ABGESCHLOSSEN = " & C_SharedData.ID_User & ", DATUM_ABGESCHLOSSEN = GETDATE() WHERE ID = " & IdTranspAuftrag)
            Else
                C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET ID_USERS_ABGESCHLOSSEN = NULL, DATUM_ABGESCHLOSSEN = NULL WHERE ID = " & IdTranspAuftrag)
            End If
            RefreshData()
            bolChange = True
        End If
    End Sub
    ''' <summary>
    ''' bbiDruck.Tag may hold a template path. If it is set, the file must exist, or error FE-GL-25
    ''' names the path and button and the print stops. An empty template is passed on as "" to
    ''' DruckTransport. The returned file is opened only if it exists, and opening errors are shown
    ''' with the full exception.
    ''' </summary>
    Private Sub bbiDruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDruck.ItemClick
        ''bestehende TPA online
        Dim pFileTemplateClick As String = ""
        If bbiDruck.Tag <> "" Then
            If New FileInfo(bbiDruck.Tag).Exists Then
                pFileTemplateClick = bbiDruck.Tag
            Else
                C_MssgBox.Meldung("FE-GL-25 {" & bbiDruck.Tag & "}{" & bbiDruck.Caption & "}", ucMssgBoxTyp.E)
                Exit Sub
            End If
        End If
        Dim pFilePrint As String = C_BririvoTransport.DruckTransport(IdTranspAuftrag, pFileTemplateClick)
        If File.Exists(pFilePrint) Then
            Try
                C_PrintXtra.OpenFile(pFilePrint)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-66{" & pFilePrint & "}{" & vbCrLf & ex.ToString & "}", ucMssgBoxTyp.E)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Shows the modal detail info for this record and table, then disposes the dialog.
    ''' </summary>
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        With New F_DetailInfo
            .Run(IdTranspAuftrag, "TRANSPORTAUFTRAG")
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The hit test at the current mouse position ignores double-clicks on the header or empty grid
    ''' space. ID_LIEFERSCHEIN gets a "0" prefix before CInt, so an empty value gives 0 and "57"
    ''' becomes "057", which is 57. A value of 0 means no linked delivery note, and the error names
    ''' the tab.
    ''' </summary>
    Private Sub gvLieferschein_DoubleClick(sender As Object, e As EventArgs) Handles gvLieferschein.DoubleClick
        'Lieferschein mit Transportauftrag verknüpfen
        Dim gnr As DevExpress.XtraGrid.Views.Grid.GridView = sender
        Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = gnr.CalcHitInfo(gnr.GridControl.PointToClient(System.Windows.Forms.Control.MousePosition))
        If (hitInfo.InRow) Then
            With gvLieferschein
                If .FocusedRowHandle >= 0 Then
                    Dim pLieferID As Integer = CInt("0" & .GetDataRow(.FocusedRowHandle).Item("ID_LIEFERSCHEIN").ToString)
                    If pLieferID > 0 Then
                        c_mdiRun.RunF_BRIRIVO_LSCH(Me, pLieferID, "LIEFERSCHEIN")
                    Else
                        C_MssgBox.Meldung("FE-LG-11{[" & xtpLieferschein.Text & "]}", ucMssgBoxTyp.E)
                    End If
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Opens the linked readiness notice only if its lookup has an ID; otherwise the error names
    ''' that field.
    ''' </summary>
    Private Sub bbiAbfrachtungsmeldung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbfrachtungsmeldung.ItemClick
        'Abfrachtungsmeldung öffnen
        If ucControlsTA.uchBereitsmeldungNr.ValueID = "" Then
            C_MssgBox.Meldung("FE-LG-11{[" & ucControlsTA.uchBereitsmeldungNr.ValueCaption & "]}", ucMssgBoxTyp.E)
        Else
            c_mdiRun.RunF_BRIRIVO_BM(Me, ucControlsTA.uchBereitsmeldungNr.ValueID, "BER_MEL")
        End If
    End Sub
    ''' <summary>
    ''' Same check for the delivery confirmation lookup before opening its form.
    ''' </summary>
    Private Sub bbiAnlieferbestetigung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAnlieferbestetigung.ItemClick
        'Anlieferbestätigung öffnen
        If ucControlsTA.uchAnlieferung.ValueID = "" Then
            C_MssgBox.Meldung("FE-LG-11{[" & ucControlsTA.uchAnlieferung.ValueCaption & "]}", ucMssgBoxTyp.E)
        Else
            c_mdiRun.RunF_BRIRIVO_Anlieferbestatig(Me, ucControlsTA.uchAnlieferung.ValueID, "ANLIEFERBESTAETIGUNG")
        End If
    End Sub

    ''' <summary>
    ''' Renders the status map to an image file in the Windows temp folder, named with the order
    ''' number and a timestamp. Render errors are only reported, and the file check below decides
    ''' whether anything is written.
    ''' </summary>
    Private Sub bbiExportMap_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim map_File_name As String = ucControlsTA.uctTANr.Value & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".jpg"
        Dim map_File_path As String = Path.Combine(C_SharedData.WindowsTempPath, map_File_name)
        Try
            'CameraMap überbrücken
            Dim map_Image As System.Drawing.Image = ucLogistikStatus.MapControl.ToImage
            If map_Image IsNot Nothing Then
                map_Image.Save(map_File_path)
            End If
        Catch ex As Exception
            C_MssgBox.Meldung("FE-GM-01{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.E)
        End Try

        If File.Exists(map_File_path) Then
            'Image speichern
            Dim map_FileStream As New FileStream(map_File_path, FileMode.Open, FileAccess.Read)
            Dim pFile As New FileInfo(map_File_path)
            ' An upper bound of Length - 1 gives exactly Length bytes, and ReadExactly fills them
            ' all or throws.
            Dim map_Bytes(CInt(map_FileStream.Length) - 1) As Byte
            map_FileStream.ReadExactly(map_Bytes, 0, CInt(map_FileStream.Length))
            map_FileStream.Close()
            ' MAP receives the file name, with the parameter length equal to the name length, and
            ' MAP_FILE receives the bytes. With IdTranspAuftrag 42 the clause reads ID =042, which
            ' compares equal to 42.
            C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET  MAP = @MAP, MAP_FILE = @DOKUMENT_FILE WHERE ID =0" & IdTranspAuftrag, C_Data.ParBindNVarCh("@MAP", map_File_name.Length, map_File_name), C_Data.ParBindVarBinary("@DOKUMENT_FILE", map_Bytes))
        End If
    End Sub

    ''' <summary>
    ''' Relies on the Speichern handler finishing synchronously and setting bolSaveOK; the form
    ''' closes only after a successful save.
    ''' </summary>
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        If bolSaveOK Then bbiClose.PerformClick()
    End Sub
    ''' <summary>
    ''' The report source comes from the clicked item. An existing file in Tag is used as the
    ''' template, the standard preview item uses "", and any other item passes its Tag text. The
    ''' report is shown in a modal print dialog, after which the report list is rebuilt.
    ''' </summary>
    Private Sub bbiRepPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim newrep As New DevExpress.XtraReports.UI.XtraReport
        Dim jalveviaGen As New C_JALVEVIA_TO

        If e.Item.Tag IsNot Nothing AndAlso File.Exists(e.Item.Tag) Then
            With e.Item
                newrep = jalveviaGen.GenerateReport(IdTranspAuftrag, .Tag)
            End With
        ElseIf e.Item.Name = bbiReportPreview.Name Then
            newrep = jalveviaGen.GenerateReport(IdTranspAuftrag, "")
        Else
            newrep = jalveviaGen.GenerateReport(IdTranspAuftrag, e.Item.Tag.ToString)
        End If
        With New F_R_PrintRibb
            .PrintReport(newrep)
            .ShowDialog()
            .Dispose()
        End With
        InitReportsList()
    End Sub
End Class
