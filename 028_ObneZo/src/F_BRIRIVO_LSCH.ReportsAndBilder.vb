' Handles the delivery note form's report templates and preview, sending and cancelling, the
' note's pictures, reconciliation, custom checks, creating a template, adding articles, opening
' linked notes and the approval toggles. InitReportsList rebuilds two lists from the stored
' template and the BRIRIVO_LI_*.repx files: the bsiRepTemplate sub-menu, whose selected Tag is
' copied to bbiDruck, and the pmReport entries, which call bbiRepPreview_ItemClick. The preview
' handler calls InitReportsList again when its dialog closes. Pictures flow from the file dialog
' into a database row, then back through RefreshBilder into gvBilder and peBilder. Handlers that
' change data set bolChange.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports LanviVo
Imports DorlaVex
Imports JalviVia
Imports SoltaRo
Imports CalneRio
Imports MidetorNGrep
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports CylaRa

Partial Public Class F_BRIRIVO_LSCH
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Picks the template from the clicked item's Tag. A Tag naming an existing file is used as is.
    ''' The plain preview button with any other Tag gets "", so the default report is used. Any
    ''' other item passes its Tag through unchanged. With exactly one template, InitReportsList has
    ''' already put that path into bbiReportPreview.Tag, so the first branch handles it.
    ''' </summary>
    Private Sub bbiRepPreview_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)

        Dim _C_BRIRIVO_Report As New C_JALVEVIA_TDN
        Dim rptBeleg As New XtraReport
        If e.Item.Tag IsNot Nothing AndAlso IO.File.Exists(e.Item.Tag) Then
            rptBeleg = _C_BRIRIVO_Report.GenerateReport(ID_Lieferschein, e.Item.Tag)
        ElseIf e.Item.Name = bbiReportPreview.Name Then
            rptBeleg = _C_BRIRIVO_Report.GenerateReport(ID_Lieferschein, "")
        Else
            rptBeleg = _C_BRIRIVO_Report.GenerateReport(ID_Lieferschein, e.Item.tag)
        End If

        ' The report is shown in a modal print window, which is disposed once the dialog returns.
        Dim objF As New F_R_PrintRibb
        objF.PrintReport(rptBeleg)
        objF.ShowDialog()
        objF.Dispose()

        ' Rebuilding afterwards re-reads the stored template and the directory, so both menus
        ' match the state found after the dialog closes.
        Call InitReportsList()
    End Sub

    ''' <summary>
    ''' Has two callers. As an ItemClick handler, e carries the clicked item. InitReportsList calls
    ''' it directly with an item link as Sender and e = Nothing, and then Sender.Item is resolved
    ''' late-bound. Caption, Tag and Name are copied onto the sub-menu so its header shows the
    ''' chosen template.
    ''' </summary>
    Private Sub RepTemplate_Changed(ByVal Sender As Object, ByVal e As ItemClickEventArgs)

        If e Is Nothing Then
            Me.bsiRepTemplate.Caption = Sender.Item.Caption
            Me.bsiRepTemplate.Tag = Sender.Item.Tag
            Me.bsiRepTemplate.Name = Sender.Item.Name
        Else
            Me.bsiRepTemplate.Caption = e.Item.Caption
            Me.bsiRepTemplate.Tag = e.Item.Tag
            Me.bsiRepTemplate.Name = e.Item.Name
        End If
        ' Passing the Tag on makes printing use the same template as the sub-menu selection.
        Me.bbiDruck.Tag = Me.bsiRepTemplate.Tag
    End Sub

    Private Sub InitReportsList()
        ' Old items are handed to C_Menu.DisposeItems together with the handler they were wired
        ' to, before the links are cleared. Repeated rebuilds therefore start from an empty list.
        CalneRio.C_Menu.DisposeItems(Me.bsiRepTemplate.ItemLinks, AddressOf Me.RepTemplate_Changed)

        Me.bsiRepTemplate.ItemLinks.Clear()
        Dim lngChangeTo As String = ""
        ' The stored template path for this note. It is reset to "" below when it is empty or the
        ' file no longer exists.
        lngChangeTo = C_BririvoLieferschein.ReportTemplateLieferschein(ID_Lieferschein)

        Dim bolIndicated As Boolean

        ' If the template directory is missing, no items are added. The sub-menu is then hidden,
        ' the preview button keeps its default style and its Tag stays "".
        If IO.Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim di As New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim rfiles As IO.FileInfo() = di.GetFiles("BRIRIVO_LI_*.repx")

            If lngChangeTo = "" OrElse Not IO.File.Exists(lngChangeTo) Then
                lngChangeTo = ""
                ' The placeholder is added only when there is neither a stored template nor any
                ' BRIRIVO_LI_*.repx file. Its empty Tag makes preview and print use the default
                ' report.
                If rfiles.Length = 0 Then
                    Dim bbi = New BarButtonItem(Me.rcLieferschein.Manager, Me.ColString("1419"), 85)
                    bbi.Name = "bbiR_" & bbi.Caption
                    bbi.Tag = ""
                    AddHandler bbi.ItemClick, AddressOf Me.RepTemplate_Changed
                    Me.bsiRepTemplate.AddItem(bbi)
                End If
            Else
                ' A valid stored template is always the first entry, even when it lies outside the
                ' template directory.
                Dim bbi = New BarButtonItem(Me.rcLieferschein.Manager, IO.Path.GetFileNameWithoutExtension(lngChangeTo), 85)
                bbi.Name = "bbiR_" & bbi.Caption
                bbi.Tag = lngChangeTo
                AddHandler bbi.ItemClick, AddressOf Me.RepTemplate_Changed
                Me.bsiRepTemplate.AddItem(bbi)
            End If

            For Each rFile As IO.FileInfo In rfiles
                ' Skips the file already added as the stored template, compared by full path, so
                ' it is not listed twice.
                If lngChangeTo <> rFile.FullName Then
                    Dim bbi = New BarButtonItem(Me.rcLieferschein.Manager, IO.Path.GetFileNameWithoutExtension(rFile.FullName), 85)
                    bbi.Name = "bbiR_" & bbi.Caption
                    bbi.Tag = rFile.FullName
                    AddHandler bbi.ItemClick, AddressOf Me.RepTemplate_Changed
                    Me.bsiRepTemplate.AddItem(bbi)
                End If
            Next
        End If

        '' Hole pre_Defined bericht
        If lngChangeTo <> "" Then
            ' Selects the entry whose Tag equals the stored path. Because that entry was added
            ' first, the loop normally stops at index 0.
            For i = 0 To Me.bsiRepTemplate.ItemLinks.Count - 1
                If Me.bsiRepTemplate.ItemLinks(i).Item.Tag = lngChangeTo Then
                    RepTemplate_Changed(Me.bsiRepTemplate.ItemLinks(i), Nothing)
                    bolIndicated = True
                    Exit For
                End If
            Next
        End If
        ' Without a stored template, the first entry becomes the selection. For example, with no
        ' stored path and files A and B, A is selected, in the order GetFiles returned them.
        If Not bolIndicated And bsiRepTemplate.ItemLinks.Count > 0 Then
            RepTemplate_Changed(Me.bsiRepTemplate.ItemLinks(0), Nothing)
        End If
        ' The sub-menu is shown only when there are at least two templates to choose from.
        Me.bsiRepTemplate.Visibility = If(Me.bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)


        CalneRio.C_Menu.DisposeItems(Me.pmReport.ItemLinks, AddressOf Me.bbiRepPreview_ItemClick)

        Me.pmReport.ItemLinks.Clear()

        ' Removing first, and adding again only in the single-button case, keeps repeated calls
        ' from attaching the handler more than once. RemoveHandler does nothing when the handler
        ' is not attached.
        RemoveHandler Me.bbiReportPreview.ItemClick, AddressOf Me.bbiRepPreview_ItemClick
        Me.bbiReportPreview.Tag = ""
        ' One preview entry per template, with the same caption and Tag as in the sub-menu.
        For i = 0 To Me.bsiRepTemplate.ItemLinks.Count - 1
            Dim bbi = New BarButtonItem(Me.rcLieferschein.Manager, Me.bsiRepTemplate.ItemLinks(i).Caption, 85)
            bbi.Tag = Me.bsiRepTemplate.ItemLinks(i).Item.Tag
            Dim bitem As BarItem
            bitem = bbi
            AddHandler bitem.ItemClick, AddressOf Me.bbiRepPreview_ItemClick
            Me.pmReport.ItemLinks.Add(bitem)
        Next
        ' With several templates the button becomes a dropdown. Otherwise it previews directly:
        ' with one template its Tag is that path, with none it stays "" and the default report is
        ' used.
        If Me.bsiRepTemplate.ItemLinks.Count > 1 Then
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportPreview.ButtonStyle = BarButtonStyle.Default
            If Me.bsiRepTemplate.ItemLinks.Count = 1 Then
                Me.bbiReportPreview.Tag = Me.bsiRepTemplate.ItemLinks(0).Item.Tag
            End If
            AddHandler Me.bbiReportPreview.ItemClick, AddressOf Me.bbiRepPreview_ItemClick

        End If

    End Sub

    Private Sub bbiSenden_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSenden.ItemClick

        Dim strError As String = ""
        ' strError is filled by the send call and shown inside the message code on failure. Status
        ' and buttons are refreshed only on success.
        If C_BririvoLieferschein.send_JALVEVIA_Email(Me, ID_Lieferschein, False, strError) Then
            Me.RefreshStatus()
            EnableButtons(True)
        Else
            C_MssgBox.Meldung("FE-GL-62{" & strError & "}",, "", "")
        End If

    End Sub

    Private Sub bbiStorno_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiStorno.ItemClick

        ' Data, status and buttons are refreshed only when the cancellation reports success.
        If C_BririvoLieferschein.StornoLieferschein(Me, ID_Lieferschein) Then
            bolChange = True
            RefreshData()
            RefreshStatus()
            EnableButtons(True)
        End If

    End Sub

    ''' <summary>
    ''' A negative focused handle, meaning no data row, clears the viewer. A row whose BILD is
    ''' DBNull clears it as well.
    ''' </summary>
    Private Sub gvBilder_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvBilder.FocusedRowChanged
        Dim Dr As DataRow = gvBilder.GetDataRow(gvBilder.FocusedRowHandle)

        If (gvBilder.FocusedRowHandle < 0) Then
            peBilder.Tag = ""
            peBilder.EditValue = Nothing
        Else
            If Not IsDBNull(Dr("BILD")) Then
                ' Any exception from loading the picture into the viewer is shown as a message
                ' instead of propagating.
                Try
                    peBilder.Tag = Dr("BILD_NAME")
                    peBilder.EditValue = Dr("BILD")
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-AD-07{" & vbCrLf & "}{" & ex.Message & "}",, "", "")
                End Try
            Else
                peBilder.Tag = ""
                peBilder.EditValue = Nothing
            End If
        End If
        Dr = Nothing
        ' Buttons are re-evaluated because, for example, export depends on whether an image is
        ' loaded.
        EnableButtons(True)

    End Sub

    Private Sub bbiBildAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBildAdd.ItemClick
        Dim ofdLoad As New OpenFileDialog
        Dim tmpFile As String

        ofdLoad.Filter = "Foto (*.jpg;*.bmp;*.gif;*.png)|*.jpg;*.bmp;*.gif;*.png;"

        With ofdLoad
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                tmpFile = .FileName()

                ' The whole file is read into memory, and its bytes are stored in the database
                ' below.
                Dim fsReader As New IO.FileStream(tmpFile, IO.FileMode.Open, IO.FileAccess.Read)
                Dim bReader As New IO.BinaryReader(fsReader)
                Dim infoReader As New IO.FileInfo(tmpFile)
                Dim arrImage() As Byte = New Byte(infoReader.Length) {}
                arrImage = bReader.ReadBytes(infoReader.Length)
                bReader.Close()
                fsReader.Close()
                Dim C_BRIRIVO_Report As New C_JALVEVIA_TDN
                ' A new TDN object is configured and used to create the record the picture row
                ' will point to.
                C_BRIRIVO_Report.ImportSettings = New JalveviaSettingImport With {.AllowImportPicture = False}
                ' A picture needs an JALVEVIA record to attach to. That record is created first, and
                ' its new ID links the picture row.
                C_BRIRIVO_Report.InsertIntoJALVEVIA(ID_Lieferschein, JALVEVIA_Typen.LieferscheinLaden)
                ' The ID of the record just inserted by InsertIntoJALVEVIA.
                Dim ID As Integer = C_BRIRIVO_Report.ID_JALVEVIA_TABLE
                ' The file name goes in without its path, in a parameter limited to 50 characters.
                C_Data.Table("midetor_BRIRIVO_JALVEVIA_PICTURE_INS",
                    {C_Data.ParBindInt32("ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE", ID),
                     C_Data.ParBindNVarCh("PictureName", 50, infoReader.Name, True),
                     C_Data.ParBindVarBinary("Picture", arrImage)})
                ' Reloads the picture grid so the new row appears.
                RefreshBilder(0)
            End If
        End With
    End Sub

    Private Sub bbiBildDel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBildDel.ItemClick
        Dim lngBildID As Integer
        If gvBilder.FocusedRowHandle >= 0 Then
            ' Prepending "0" turns the ID text into a number. For example, "15" becomes "015",
            ' which is 15, and an empty value becomes "0", which is 0.
            lngBildID = "0" & gvBilder.GetDataRow(gvBilder.FocusedRowHandle)("ID").ToString
            Dim dr As DialogResult = C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein,, "")
            If dr = vbYes Then
                Try
                    ' The same "0" prefix makes the condition ID=015, which SQL reads as 15. On
                    ' failure the method leaves before the local row is removed, so the grid does
                    ' not drop a row that still exists.
                    C_Data.ExecuteSQL("DELETE FROM  JALVEVIA_PICTURE WHERE ID=0" & lngBildID)
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}",, "", "")
                    Exit Sub
                End Try
                ' The local row is removed first, then the grid is reloaded from the database.
                gvBilder.GetFocusedDataRow.Delete()
                Application.DoEvents()
                RefreshBilder(0)
                EnableButtons(True)
            End If
        End If
    End Sub

    Private Sub bbiBildExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBildExport.ItemClick
        Dim bolImage As Boolean = False
        Dim filename As String

        ' Export needs both a bound value and a rendered image in the viewer.
        If Not peBilder.EditValue Is Nothing AndAlso Not peBilder.Image Is Nothing Then
            bolImage = True
        End If

        If bolImage = False Then
            C_MssgBox.Meldung("FE-LG-14",,, "")
            Exit Sub
        End If

        ' The suggested name follows the pattern Bild_yyyyMMdd_HHmmss.jpg.
        filename = "Bild_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".jpg"

        Try
            Dim sfdSave As New SaveFileDialog
            sfdSave.AddExtension = True
            sfdSave.DefaultExt = "jpg"
            sfdSave.ValidateNames = True
            sfdSave.FileName = filename
            sfdSave.InitialDirectory = C_SharedData.PathPrintTemp
            sfdSave.Filter = "Bild (*.jpg)|*.jpg"


            Dim strfilename As String = ""
            With sfdSave
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strfilename = .FileName()
                    ' The image is always encoded as JPEG, whatever name the user chose.
                    peBilder.Image.Save(.FileName(), System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
                .Dispose()
            End With
            ' strfilename stays "" when the dialog was cancelled, so the offer to open the file
            ' appears only after a save.
            If strfilename <> "" Then
                If C_MssgBox.Meldung("SI-G1-04", ucMssgBoxTyp.JaNein,, "") = vbYes Then
                    C_PrintXtra.OpenFile(strfilename)
                End If
            End If
        Catch ex As Exception
            C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & ex.Message,,, "")
        End Try

    End Sub

    Private Sub bbiBririvoAbgliechZuruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBririvoAbgliechZuruck.ItemClick
        ' The revert itself is done by the detail control. This form only marks itself as changed.
        ucControlsDetail.AbgliechZuruck()
        bolChange = True
    End Sub

    Private Sub bbiBririvoAbgleich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBririvoAbgleich.ItemClick
        Dim strID As String = ID_Lieferschein
        Dim tblTemp As DataTable

        ''Abgleich auch für gruppierte Lieferscheine
        tblTemp = C_Data.Table("SELECT ID FROM LIEFERSCHEIN  WHERE GUID_GROUPING IN (SELECT l.GUID_GROUPING FROM dbo.LIEFERSCHEIN l WHERE ID = " & ID_Lieferschein & ") ")
        If tblTemp.Rows.Count > 0 Then
            For i = 0 To tblTemp.Rows.Count - 1
                strID &= If(strID = "", "", ",") & tblTemp.Rows(i)("ID").ToString
            Next
        End If
        tblTemp = Nothing

        ' Counts details of these notes that have no HAB row. With a count of 0 there is nothing
        ' to reconcile, so a message is shown and nothing opens. The "0" prefix turns "7,7,9" into
        ' IN (07,7,9).
        If C_Data.Table(" SELECT COUNT(LIEFERSCHEIN_DETAIL.ID) CNT " &
                        " FROM LIEFERSCHEIN_DETAIL LEFT JOIN HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID " &
                        " WHERE HAB.ID_LIEFERSCHEIN_DETAIL IS NULL AND LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN  IN (0" & Trim(strID) & ") ").Rows(0)("CNT") = 0 Then
            C_MssgBox.Meldung("FE-LG-17",,, "")
            Exit Sub
        End If

        Dim objF As New F_BRIRIVO_Abgleich
        ' On success the note, its grid and the linked-note grid are reloaded.
        Dim bolOK As Boolean = objF.RunModal(strID)
        objF.Dispose()
        If bolOK Then
            Me.RefreshData()
            Me.RefreshGrid(0)
            Me.RefreshGrid_LinkLieferschein(0)
            bolChange = True
        End If

    End Sub

    ''' <summary>
    ''' Shorthand overload that runs the check with isVermarktung = False.
    ''' </summary>
    Private Function CustPrufung(ByVal DetailID As Integer) As Integer
        Return CustPrufung(DetailID, False)
    End Function

    ''' <summary>
    ''' Runs the custom check procedure and reads column 0 (type) and column 1 (text) of its first
    ''' row. The result is 1 to proceed or -1 to stop. INFO only informs and returns 1, FEHLER
    ''' returns -1, and SICHER asks Yes/No. An empty result, fewer than two columns or an unknown
    ''' type all return 1.
    ''' </summary>
    Private Function CustPrufung(ByVal DetailID As Integer, ByVal isVermarktung As Boolean) As Integer
        Dim intResult As Integer = 1

        Dim strSP As String = "cust_midetor_BRIRIVO_LIEFERSCHEIN_PRUF"

        Dim tblPruf As DataTable

        Dim PruefParameter() As Microsoft.Data.SqlClient.SqlParameter = {
            C_Data.ParBindInt32("pID_LIEFERSCHEIN", ID_Lieferschein),
            C_Data.ParBindInt32("pID_LIEFERSCHEIN_DETAIL", If(DetailID = 0, 0, DetailID)),
            C_Data.ParBindInt32("pIST_VERMARKTUNG", If(isVermarktung, 1, 0)),
            C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
            C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}

        tblPruf = C_Data.Table(strSP, PruefParameter)
        If tblPruf.Rows.Count > 0 AndAlso tblPruf.Columns.Count >= 2 Then
            Dim [Type] As String = tblPruf.Rows(0)(0).ToString
            ' Blank text is replaced by a note naming the procedure, so the dialog is never empty.
            Dim Text As String = If(Trim(tblPruf.Rows(0)(1).ToString) = "", "leer sp ( cust_midetor_BRIRIVO_LIEFERSCHEIN_PRUF  )", tblPruf.Rows(0)(1).ToString)
            Select Case [Type]
                Case "INFO"
                    C_MssgBox.ucMssgBox(Text, ucMssgBoxTyp.Info)
                Case "FEHLER"
                    C_MssgBox.ucMssgBox(Text)
                    intResult = -1
                Case "SICHER"
                    If C_MssgBox.ucMssgBox(Text, ucMssgBoxTyp.JaNein) = vbYes Then
                        intResult = 1
                    Else
                        intResult = -1
                    End If
                Case Else
            End Select
        End If
        Return intResult
    End Function

    Private Sub bbiCreateVorlage_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCreateVorlage.ItemClick
        Dim IdVorlage As Integer = C_BririvoLieferschein.CreateLieferscheinVorlage(ID_Lieferschein)
        ' The info message appears only when a positive template ID comes back. Otherwise the
        ' method stays silent.
        If IdVorlage > 0 Then
            C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Info, "", "")
        End If

    End Sub

    Private Sub bbiAddArtikel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddArtikel.ItemClick
        Dim ID_Artikel As String = ""
        Dim objKatalog As New F_WarenKatalog_Suchen

        ' The catalog is searched under the note's ID_ACL_ORG when it is set. Otherwise the
        ' current user's ACL is used.
        Dim AclID As Integer = C_SharedData.ID_ACL
        Dim tblTemp As DataTable = C_Data.Table("SELECT ID_ACL_ORG FROM LIEFERSCHEIN WHERE ID = " & ID_Lieferschein)
        If tblTemp.Rows.Count > 0 AndAlso Not IsDBNull(tblTemp.Rows(0)(0)) Then
            AclID = CInt(tblTemp.Rows(0)(0))
        End If
        tblTemp = Nothing

        If objKatalog.Run(True, AclID, ID_Artikel, 0) Then
            ' An empty ID becomes "0", which is 0, so nothing is added when no article was chosen.
            If "0" & ID_Artikel > 0 Then
                ucControlsLSCH.AddArtikel("0" & ID_Artikel)
            End If
        End If

    End Sub

    Private Sub gvLinkLieferschein_DoubleClick(sender As Object, e As EventArgs) Handles gvLinkLieferschein.DoubleClick
        ' Linked notes open only while the close button is enabled.
        If bbiClose.Enabled Then
            Dim Grid_View As DevExpress.XtraGrid.Views.Grid.GridView = sender
            ' The mouse position is converted into grid coordinates and hit-tested, so
            ' double-clicks outside a data row are ignored.
            Dim SelectedRow As Point = Grid_View.GridControl.PointToClient(Windows.Forms.Control.MousePosition)
            Dim hitinfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Grid_View.CalcHitInfo(SelectedRow)
            If hitinfo.InDataRow = True Then
                If hitinfo.RowHandle >= 0 Then
                    Dim intID As Integer = "0" & Grid_View.GetDataRow(hitinfo.RowHandle)("ID").ToString
                    If intID > 0 Then
                        ' The linked note opens in a new modal instance of this form with the same
                        ' read-only flag. The link grid is refreshed when that form returns True.
                        Dim objF As New F_BRIRIVO_LSCH
                        If objF.RunModal(intID, bolReadonly) Then
                            RefreshGrid_LinkLieferschein(intID)
                        End If
                        objF.Dispose()
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub ucControlsLSCH_Load(sender As Object, e As EventArgs) Handles ucControlsLSCH.Load

    End Sub

    Private Sub ucControlsDetail_Load(sender As Object, e As EventArgs) Handles ucControlsDetail.Load

    End Sub

    Private Sub bcifreigabeFurAbgleich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bcifreigabeFurAbgleich.ItemClick
        ' The checked state has already flipped by the time this runs. A negative check result
        ' flips it back and skips the database write.
        Dim idx As Integer = C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(ID_Lieferschein, "LIEFERSCHEIN", "FREIGABE_ABGLEICH")
        If idx < 0 Then
            bcifreigabeFurAbgleich.Checked = Not bcifreigabeFurAbgleich.Checked
            Exit Sub
        End If

        ' Checking stores the current user and the server time. Unchecking clears both columns.
        If bcifreigabeFurAbgleich.Checked = True Then
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET ID_USERS_FREIGABE_ABGLEICH = " & C_SharedData.ID_User & ", DATUM_FREIGABE_ABGLEICH = GETDATE() WHERE ID =0" & ID_Lieferschein)
        Else
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET ID_USERS_FREIGABE_ABGLEICH = NULL, DATUM_FREIGABE_ABGLEICH = NULL WHERE ID = 0" & ID_Lieferschein)
        End If
        bolChange = True


    End Sub

    Private Sub bciFreigaben_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciFreigaben.ItemClick
        ' Same pattern as the reconciliation approval. A negative result reverts the checkbox and
        ' writes nothing.
        Dim idx As Integer = C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(ID_Lieferschein, "LIEFERSCHEIN", "FREIGABE")
        If idx < 0 Then
            bciFreigaben.Checked = Not bciFreigaben.Checked
            Exit Sub
        End If
        If bciFreigaben.Checked = True Then
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET ID_USERS_FREIGABE = " & C_SharedData.ID_User & ", DATUM_FREIGABE = GETDATE() WHERE ID = " & ID_Lieferschein)
        Else
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET ID_USERS_FREIGABE = NULL, DATUM_FREIGABE = NULL WHERE ID = " & ID_Lieferschein)
        End If
        bolChange = True
        ' Unlike the reconciliation approval, this toggle reloads the note's data afterwards.
        RefreshData()
    End Sub
End Class
