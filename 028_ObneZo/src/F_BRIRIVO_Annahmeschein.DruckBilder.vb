' Handles the ribbon actions of the acceptance slip form: printing, report preview and template
' choice, sending, cancelling, the picture grid, articles, EUDR relations and documents.
' InitReportsList builds the template submenu and the preview popup from the same list of template
' paths. RepTemplate_Changed copies the chosen template's path into bbiDruck.Tag, which is how the
' print button learns which template to use. Most actions check or use IdAnnahmeSchein and finish
' with RefreshStatus, EnableButtons or RefreshBilder so the form reflects the new state.
Imports System.ComponentModel
Imports System.IO
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports DevExpress.XtraBars
Imports MidetorNGrep
Imports DevExpress.XtraReports.UI
Imports LanviVo.C_MssgBox
Imports CylaRa

Partial Public Class F_BRIRIVO_Annahmeschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Prints with the template path stored in bbiDruck.Tag by RepTemplate_Changed; an empty tag
    ''' passes "" on to DruckAnnahmeschein.
    ''' </summary>
    Private Sub bbiDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDruck.ItemClick
        Dim ReportFileName As String = ""
        If bbiDruck.Tag <> "" Then
            Dim fi As New FileInfo(CType(bbiDruck.Tag, String))
            ' A template that has vanished since the menu was built stops the print with an error
            ' naming the path and the button caption.
            If fi.Exists Then
                ReportFileName = CType(bbiDruck.Tag, String)
            Else
                Meldung("FE-GL-25 {" & bbiDruck.Tag & "}{" & bbiDruck.Caption & "}", ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End If
        End If
        ' DruckAnnahmeschein returns the path of the produced file, and that file is opened only
        ' if it really exists.
        Dim FileTemp As String = C_BririvoAnnahmeschein.DruckAnnahmeschein(IdAnnahmeSchein, ReportFileName)
        If File.Exists(FileTemp) Then
            Try
                C_PrintXtra.OpenFile(FileTemp)
            Catch ex As Exception
                Meldung("FE-GL-66{" & FileTemp & "}{" + vbCrLf & ex.ToString & "}", ucMssgBoxTyp.Fehler, "", "")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause; InitReportsList attaches it to each preview popup item and, when
    ''' there is at most one template, to bbiReportPreview itself.
    ''' </summary>
    Private Sub bbiRepPreview_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim r As New XtraReport
        Dim JALVEVIA As New SoltaRo.C_JALVEVIA_AN
        ' An existing file in the tag wins. A click on the main preview button with no usable file
        ' gets "" as the template. Any other item passes its tag text on.
        If Not e.Item.Tag Is Nothing AndAlso File.Exists(e.Item.Tag) Then
            r = JALVEVIA.GenerateReport(IdAnnahmeSchein, e.Item.Tag)
        ElseIf e.Item.Name = bbiReportPreview.Name Then
            r = JALVEVIA.GenerateReport(IdAnnahmeSchein, "")
        Else
            r = JALVEVIA.GenerateReport(IdAnnahmeSchein, e.Item.Tag.ToString)
        End If

        Dim PrintForm As New F_R_PrintRibb()
        ' The dialog is modal, so the menus are rebuilt only after it closes.
        PrintForm.PrintReport(r)
        PrintForm.ShowDialog()
        PrintForm.Dispose()
        InitReportsList()
    End Sub

    ''' <summary>
    ''' Rebuilds the template submenu. The slip's stored template comes first, then every other
    ''' BRIRIVO_ANH_*.repx in the template folder. If the folder is missing, the menu stays empty.
    ''' </summary>
    Private Sub InitReportsList()
        ' Detaches RepTemplate_Changed from the old items and disposes them before clearing, so a
        ' rebuild leaves no old items or handlers behind.
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf RepTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()

        'Template
        Dim ReportFileName As String = C_BririvoAnnahmeschein.ReportTemplateAnnahmeschein(IdAnnahmeSchein)
        Dim boll_default_ReportFile_found As Boolean
        If Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim di As New DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim fiArr As FileInfo() = di.GetFiles("BRIRIVO_ANH_*.repx")
            ' A stored template that is empty or missing is forgotten. If the folder also holds no
            ' templates, a single placeholder item with an empty tag is added so there is still
            ' something to select.
            If ReportFileName = "" OrElse Not File.Exists(ReportFileName) Then
                ReportFileName = ""
                If fiArr.Length = 0 Then
                    Dim b As BarItem = New BarButtonItem(rcAN.Manager, ColString("1419"), 85)
                    b.Name = "bbiR_" & b.Caption
                    b.Tag = ""
                    AddHandler b.ItemClick, AddressOf RepTemplate_Changed
                    bsiRepTemplate.AddItem(b)
                End If
            Else
                Dim b As BarItem = New BarButtonItem(rcAN.Manager, Path.GetFileNameWithoutExtension(ReportFileName), 85)
                b.Name = "bbiR_" & b.Caption
                b.Tag = ReportFileName
                AddHandler b.ItemClick, AddressOf RepTemplate_Changed
                bsiRepTemplate.AddItem(b)
            End If
            For Each fi As FileInfo In fiArr
                ' Skips the stored template so it is not listed twice. For example, with A and B
                ' in the folder and B stored, the order is B, A.
                If ReportFileName <> fi.FullName Then
                    Dim b As BarItem = New BarButtonItem(rcAN.Manager, Path.GetFileNameWithoutExtension(fi.FullName), 85)
                    b.Name = "bbiR_" & b.Caption
                    b.Tag = fi.FullName
                    AddHandler b.ItemClick, AddressOf RepTemplate_Changed
                    bsiRepTemplate.AddItem(b)
                End If
            Next
        End If

        ' Selects the stored template if it is in the list. Otherwise, or when nothing is stored,
        ' it selects the first item. Both paths go through RepTemplate_Changed with e = Nothing.
        If ReportFileName <> "" Then
            For i As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
                If bsiRepTemplate.ItemLinks(i).Item.Tag = ReportFileName Then
                    RepTemplate_Changed(bsiRepTemplate.ItemLinks(i), Nothing)
                    boll_default_ReportFile_found = True
                    Exit For
                End If
            Next
        End If
        If Not boll_default_ReportFile_found And bsiRepTemplate.ItemLinks.Count > 0 Then
            RepTemplate_Changed(bsiRepTemplate.ItemLinks(0), Nothing)
        End If
        ' The submenu is shown only when there is a real choice. With zero or one item it is
        ' hidden.
        If bsiRepTemplate.ItemLinks.Count > 1 Then
            bsiRepTemplate.Visibility = BarItemVisibility.Always
        Else
            bsiRepTemplate.Visibility = BarItemVisibility.Never
        End If

        CalneRio.C_Menu.DisposeItems(pmReport.ItemLinks, AddressOf bbiRepPreview_ItemClick)

        pmReport.ItemLinks.Clear()
        ' The handler is removed first because this method runs again after every preview, and
        ' adding it each time would fire the preview more than once per click.
        RemoveHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        bbiReportPreview.Tag = ""
        ' Mirrors every template item into the preview popup with the same caption and tag.
        For i As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
            Dim bb As New BarButtonItem(rcAN.Manager, bsiRepTemplate.ItemLinks(i).Caption, 85)
            bb.Tag = bsiRepTemplate.ItemLinks(i).Item.Tag
            AddHandler bb.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReport.ItemLinks.Add(bb)
        Next
        ' With several templates the preview button becomes a drop-down. With one, it carries that
        ' item's tag. With none, the tag stays "" and the preview runs without a template.
        If bsiRepTemplate.ItemLinks.Count > 1 Then
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportPreview.ButtonStyle = BarButtonStyle.Default
            If bsiRepTemplate.ItemLinks.Count = 1 Then
                bbiReportPreview.Tag = bsiRepTemplate.ItemLinks(0).Item.Tag
            End If
            AddHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        End If

    End Sub
    ''' <summary>
    ''' When called from code, e is Nothing and sender is an item link whose Item is read
    ''' late-bound. When called from a click, the item comes from e.
    ''' </summary>
    Private Sub RepTemplate_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If

        ' The submenu shows the current choice, and bbiDruck.Tag holds the path that
        ' bbiDruck_ItemClick prints with.
        bbiDruck.Tag = bsiRepTemplate.Tag
    End Sub

    Private Sub bbiSenden_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSenden.ItemClick
        Dim Errormessage As String = ""
        ' On success the status and buttons are refreshed. On failure the error code is shown
        ' together with Errormessage.
        If C_BririvoAnnahmeschein.send_JALVEVIA_Email(Me, IdAnnahmeSchein, False, Errormessage) Then
            RefreshStatus()
            EnableButtons(True)
        Else
            Meldung("FE-GL-62{" & Errormessage & "}", ucMssgBoxTyp.Fehler, "", "")
        End If

    End Sub

    Private Sub bbiStorno_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiStorno.ItemClick
        If C_BririvoAnnahmeschein.StornoAnnahmeschein(Me, IdAnnahmeSchein) Then
            ' Marks the form as changed after a successful cancellation.
            bolChange = True
            RefreshStatus()
            EnableButtons(True)

        End If
    End Sub

    Private Sub gvBilder_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvBilder.FocusedRowChanged
        ' The row is read before the handle is checked. A negative handle, meaning no data row is
        ' focused, clears the picture and its name.
        Dim dr As DataRow = gvBilder.GetDataRow(gvBilder.FocusedRowHandle)
        If gvBilder.FocusedRowHandle < 0 Then
            Me.peBilder.Tag = ""
            peBilder.EditValue = Nothing
        Else
            ' A row without picture data also clears the editor, so no earlier image stays on
            ' screen.
            If IsDBNull(dr("BILD")) = False Then
                Try
                    Me.peBilder.Tag = dr("BILD_NAME")
                    peBilder.EditValue = dr("BILD")
                Catch ex As Exception
                    Meldung("FE-AD-07{" & vbCrLf & "}{" & ex.Message & "}", ucMssgBoxTyp.Fehler, "", "")
                End Try
            Else
                Me.peBilder.Tag = ""
                peBilder.EditValue = Nothing
            End If
        End If

        dr = Nothing
        EnableButtons(True)

    End Sub

    Private Sub bbiBildDel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBildDel.ItemClick
        'Löschen Ascan Bild
        If gvBilder.FocusedRowHandle < 0 Then Exit Sub

        ' The leading "0" turns an empty ID into 0; for example "" becomes "0" and "17" becomes
        ' "017", which gives 0 and 17.
        Dim idPCT As Integer = CInt("0" & gvBilder.GetDataRow(gvBilder.FocusedRowHandle).Item("ID").ToString)
        If Meldung("SI-GL-01", ucMssgBoxTyp.Frage, "", "") = vbYes Then
            Try
                ' The database row is deleted first. If that fails, the method exits and the grid
                ' row is kept.
                C_Data.ExecuteSQL("DELETE FROM  JALVEVIA_PICTURE WHERE ID=0" & idPCT)
            Catch ex As Exception
                Meldung("FE-GL-34{" + vbCrLf & ex.Message & "}", ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End Try
            ' Removes the row from the grid locally, lets pending UI messages run, then reloads
            ' the pictures and button states.
            gvBilder.GetFocusedDataRow.Delete()
            Application.DoEvents()
            RefreshBilder(0)
            EnableButtons(True)
        End If
    End Sub
    Private Sub bbiBildExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBildExport.ItemClick
        Dim VorlBild As Boolean = False
        ' Export needs both an edit value and a rendered image.
        If Not peBilder.EditValue Is Nothing AndAlso Not peBilder.Image Is Nothing Then VorlBild = True
        If Not VorlBild Then
            Meldung("FE-LG-14", ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If

        Dim dt As Date = Date.Now
        ' Suggests a timestamped name of the form Bild_yyyyMMdd_HHmmss.jpg.
        Dim strIniName As String = "Bild_" & dt.ToString("yyyyMMdd_HHmmss") & ".jpg"
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.DefaultExt = "jpg"
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.FileName = strIniName
            SaveFileDialog1.InitialDirectory = C_SharedData.PathPrintTemp
            SaveFileDialog1.Filter = "Bild (*.jpg)|*.jpg"
            Dim bUp As String = ""
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                bUp = SaveFileDialog1.FileName
                ' Always written as JPEG, whatever extension the user types.
                peBilder.Image.Save(bUp, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
            SaveFileDialog1.Dispose()
            ' bUp stays "" when the dialog is cancelled, so the open prompt appears only after a
            ' save.
            If bUp <> "" Then
                If Meldung("SI-G1-04", ucMssgBoxTyp.Frage, "", "") = vbYes Then
                    C_PrintXtra.OpenFile(bUp)
                End If
            End If

        Catch ex As Exception
            ucMssgBox("Fehler: " & vbCrLf & ex.Message, ucMssgBoxTyp.Fehler, "", "")
        End Try


    End Sub

    Private Sub bbiCreateVorlage_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCreateVorlage.ItemClick

        ' Confirms only when CreateAnnahmescheinVorlage returns a positive value; otherwise
        ' nothing is shown.
        If C_BririvoAnnahmeschein.CreateAnnahmescheinVorlage(IdAnnahmeSchein) > 0 Then
            Meldung("IN-GL-32", ucMssgBoxTyp.OK, "", "")
        End If

    End Sub

    Private Sub bbiAddArtikel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddArtikel.ItemClick
        Dim IdArt As String = ""
        Dim F As New CalneRio.F_WarenKatalog_Suchen
        ' The catalog search uses the slip's ID_ACL_ORG when one is stored and non-null, and
        ' otherwise falls back to the shared ID_ACL.
        Dim ID_ACL_ORG As Integer = C_SharedData.ID_ACL
        Dim d As DataTable = C_DATA.Table("SELECT ID_ACL_ORG FROM ANNAHMESCHEIN WHERE ID = " & IdAnnahmeSchein)
        If d.Rows.Count > 0 AndAlso Not IsDBNull(d.Rows(0)(0)) Then ID_ACL_ORG = CInt(d.Rows(0)(0))
        d = Nothing
        If F.Run(True, ID_ACL_ORG.ToString, IdArt, 0) = True Then
            ' Adds the article only when the search returned a positive ID; an empty IdArt becomes
            ' 0 through the "0" prefix.
            If CInt("0" & IdArt) > 0 Then
                ucControlsAN.AddArtikel(CInt("0" & IdArt))
            End If
        End If
    End Sub

    Private Sub bbiEUDR_Add_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_Add.ItemClick
        ' Relations can be added only to a slip that already has an ID.
        If IdAnnahmeSchein = 0 Then Exit Sub
        ucEudrData.RelationEUDR_Add()
    End Sub

    Private Sub bbiEUDR_Del_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_Del.ItemClick
        ucEudrData.RelationEUDR_Remove()
    End Sub

    Private Sub bbiEUDR_New_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_New.ItemClick

        ' The read-only check runs first so the user gets a message, while an unsaved slip below
        ' is skipped silently.
        If bolReadonly Then
            Meldung("FE-G1-25", ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If

        If IdAnnahmeSchein = 0 Then Exit Sub
        ucEudrData.RelationEUDR_CreateAdd()
    End Sub

    Private Sub bbiDocNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        ' Document actions are passed straight to ucControlsAN.
        ucControlsAN.OnDocAdd()
    End Sub

    Private Sub bbiDocOpen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        ucControlsAN.OnDocOpen()
    End Sub

    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        ucControlsAN.OnDocDel()
    End Sub

End Class
