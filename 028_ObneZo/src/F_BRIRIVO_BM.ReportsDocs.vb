' Builds the report-template choices from the template folder, exports the shown picture as a
' JPEG, and passes ribbon clicks for sending, cancelling, creating templates, EUDR relations and
' documents on to helper classes and user controls. InitReportsList fills bsiRepTemplate first and
' selects one entry through RepTemplate_Changed. It then copies those entries into pmReport, so
' the preview button either drops down a list or carries the single template path in its Tag. The
' send and cancel handlers refresh status and buttons only when the helper call returns True.
Imports System.IO
Imports DevExpress.XtraBars
Imports LanviVo
Imports JalviVia

Partial Public Class F_BRIRIVO_BM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitReportsList()
        ' This runs before Clear so the previous buttons can still be reached through the links
        ' when they are passed to DisposeItems.
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf RepTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()
        Dim strReportPath As String = C_BririvoBereitstellung.ReportTemplateBM(ID_BereitsMeldung)
        Dim EmptyR As Boolean
        ' If the folder is missing, no entry is added, the selector is hidden and the preview
        ' button keeps an empty Tag.
        If Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim dirinfo As New DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim dateiinfos() As FileInfo = dirinfo.GetFiles("BRIRIVO_BM_*.repx")
            Dim i As BarItem
            ' A stored template path that is empty or no longer exists on disk is dropped. The
            ' placeholder entry with an empty Tag is added only when the folder also holds no
            ' BRIRIVO_BM_*.repx file.
            If strReportPath = "" OrElse Not File.Exists(strReportPath) Then
                strReportPath = ""
                If dateiinfos.Length = 0 Then
                    i = New DevExpress.XtraBars.BarButtonItem(rcBereitsMeldung.Manager, ColString("1419"), 85)
                    i.Name = "bbiR_" & i.Caption
                    i.Tag = ""
                    AddHandler i.ItemClick, AddressOf RepTemplate_Changed
                    bsiRepTemplate.AddItem(i)
                End If
            Else
                i = New BarButtonItem(rcBereitsMeldung.Manager, Path.GetFileNameWithoutExtension(strReportPath), 85)
                i.Name = "bbiR_" & i.Caption
                i.Tag = strReportPath
                AddHandler i.ItemClick, AddressOf RepTemplate_Changed
                bsiRepTemplate.AddItem(i)
            End If
            ' The stored template was already added first, so it is skipped here by comparing full
            ' paths. For example, a stored A.repx and a folder holding A and B give the order A,
            ' B.
            For Each dts As FileInfo In dateiinfos
                If strReportPath <> dts.FullName Then
                    i = New DevExpress.XtraBars.BarButtonItem(rcBereitsMeldung.Manager, Path.GetFileNameWithoutExtension(dts.FullName), 85)
                    i.Name = "bbiR_" & i.Caption
                    i.Tag = dts.FullName
                    AddHandler i.ItemClick, AddressOf RepTemplate_Changed
                    bsiRepTemplate.AddItem(i)
                End If
            Next
        End If
        ' Reselects the entry whose Tag equals the stored path. Despite its name, EmptyR records
        ' that such a match was found.
        If strReportPath <> "" Then
            For i As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
                If bsiRepTemplate.ItemLinks.Item(i).Item.Tag = strReportPath Then
                    RepTemplate_Changed(bsiRepTemplate.ItemLinks.Item(i), Nothing)
                    EmptyR = True
                    Exit For
                End If
            Next
        End If
        ' With no match, the first entry is applied instead. When the list is empty, no entry is
        ' applied.
        If Not EmptyR And bsiRepTemplate.ItemLinks.Count > 0 Then
            RepTemplate_Changed(bsiRepTemplate.ItemLinks.Item(0), Nothing)
        End If
        ' The selector is shown only when there is an actual choice, meaning two or more entries.
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)

        CalneRio.C_Menu.DisposeItems(pmReport.ItemLinks, AddressOf bbiRepPreview_ItemClick)

        pmReport.ItemLinks.Clear()
        ' The handler is removed before the next steps. It is added back only on the path with one
        ' entry or none, so with several entries, clicks go through the drop-down items.
        RemoveHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        bbiReportPreview.Tag = ""
        For i As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
            Dim bbi As BarItem
            bbi = New DevExpress.XtraBars.BarButtonItem(rcBereitsMeldung.Manager, bsiRepTemplate.ItemLinks.Item(i).Caption, 85)
            bbi.Tag = bsiRepTemplate.ItemLinks.Item(i).Item.Tag
            AddHandler bbi.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReport.ItemLinks.Add(bbi)
        Next
        ' Each drop-down item in pmReport carries the same Tag as its matching template entry, so
        ' the preview can use the chosen path directly.
        If bsiRepTemplate.ItemLinks.Count > 1 Then
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
            Exit Sub
        End If
        bbiReportPreview.ButtonStyle = BarButtonStyle.Default
        If bsiRepTemplate.ItemLinks.Count = 1 Then
            ' With one entry, its Tag becomes the button's Tag. For the placeholder entry, that
            ' Tag is empty.
            bbiReportPreview.Tag = bsiRepTemplate.ItemLinks.Item(0).Item.Tag
        End If
        AddHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
    End Sub

    Private Sub bbiBildExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBildExport.ItemClick
        Dim bol As Boolean = False
        Dim dlg As SaveFileDialog = Nothing
        Dim strExp As String = ""
        Dim strFileName As String = "Bild_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".jpg"

        ' Exporting requires both a bound value and a loaded image. Otherwise the error message is
        ' shown and nothing is saved.
        If peBilder.EditValue IsNot Nothing AndAlso peBilder.Image IsNot Nothing Then
            bol = True
        End If
        If bol = False Then
            C_MssgBox.Meldung("FE-LG-14", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Try
            dlg = New SaveFileDialog
            dlg.AddExtension = True
            dlg.DefaultExt = "jpg"
            dlg.ValidateNames = True
            dlg.FileName = strFileName
            dlg.InitialDirectory = C_SharedData.PathPrintTemp
            dlg.Filter = "Bild (*.jpg)|*.jpg"

            ' If the dialog is cancelled, strExp stays empty and the prompt to open the file below
            ' is skipped.
            If dlg.ShowDialog() = DialogResult.OK Then
                strExp = dlg.FileName()
                peBilder.Image.Save(strExp, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If

            If strExp <> "" Then
                If C_MssgBox.Meldung("SI-G1-04", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                    C_PrintXtra.OpenFile(strExp)
                End If
            End If

        Catch ex As Exception
            ' Errors from the dialog, from saving or from opening the file all end up here.
            ' Finally disposes the dialog in every case.
            C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & ex.Message, ucMssgBoxTyp.Critical, "", "")
        Finally
            If dlg IsNot Nothing Then
                dlg.Dispose()
            End If
        End Try
    End Sub
    Private Sub bbiSenden_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSenden.ItemClick
        Dim strFehler As String = ""
        ' On failure, the text in strFehler is placed inside braces after the message key.
        If C_BririvoBereitstellung.send_JALVEVIA_Email(Me, ID_BereitsMeldung, False, strFehler) Then
            RefreshStatus()
            EnableButtons(True)
        Else
            C_MssgBox.Meldung("FE-GL-62{" & strFehler & "}", ucMssgBoxTyp.Critical, "", "")
        End If
    End Sub
    Private Sub bbiStorno_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiStorno.ItemClick
        ' bolChange, the refreshes and the check mark are set only when cancelling succeeds.
        If C_BririvoBereitstellung.StornoBereitsMeldung(Me, ID_BereitsMeldung) Then
            bolChange = True
            RefreshStatus()
            EnableButtons(True)
            bciStorniert.Checked = True
        End If
    End Sub

    Private Sub bbiCreateVorlage_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCreateVorlage.ItemClick
        ' The confirmation is shown only when the returned value is positive.
        If C_BririvoBereitstellung.CreateBereitsMeldungVorlage(ID_BereitsMeldung) > 0 Then
            C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Information, "", "")
        End If
    End Sub

#Region "Buttons EUDR"
    Private Sub bbiEUDR_Add_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_Add.ItemClick
        ' Adding a relation needs a record with a nonzero ID. Removing one does not check this.
        If ID_BereitsMeldung = 0 Then
            Exit Sub
        End If
        ucEudrData.RelationEUDR_Add()
    End Sub

    Private Sub bbiEUDR_Del_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_Del.ItemClick
        ucEudrData.RelationEUDR_Remove()
    End Sub

    Private Sub bbiEUDR_New_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_New.ItemClick
        ' The read-only state is checked before the ID, so a read-only form shows the error even
        ' when the ID is zero.
        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If ID_BereitsMeldung = 0 Then
            Exit Sub
        End If

        ucEudrData.RelationEUDR_CreateAdd()
    End Sub
#End Region

#Region "Insert-/Upload/Delete-Document"
    Private Sub bbiDocNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        ucControlsBM.OnDocAdd()
    End Sub
    Private Sub bbiDocOpen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        ucControlsBM.OnDocOpen()
    End Sub
    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        ucControlsBM.OnDocDel()
    End Sub
#End Region

    Private ReadOnly Property MapTooltipVisibility As Boolean
        Get
            ' Returns whatever SetTooltipVisibility gives back for the map control's current
            ' tooltip state.
            Return CalneRio.C_Map.SetTooltipVisibility(ucMapTA.IsTooltipVisible)
        End Get
    End Property

End Class
