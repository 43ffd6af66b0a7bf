' Handles the toolbar and ribbon actions of the delivery-note form: edit, new, save, delete,
' cancel, close, print, export and moving rows. It passes most work on to the embedded user
' controls: header, free fields, detail rows, certificates, signature, status and map. Saving the
' header returns the note ID, which is then copied into every child control before they save or
' refresh. After a save, the code builds a JALVEVIA status entry and runs any sub-transport
' handling. The code treats an enabled save button as a pending edit, which EnableButtons toggles.
' The fields ID_Lieferschein, bolReadonly, bolChange and bbiNeu.Tag are shared across the
' handlers.
Imports System.ComponentModel
Imports DevExpress.Export
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObneZoAi
Imports CalneRio
Imports JaldeRio
Imports MidetorNGrep
Imports LanreTo
Imports SoltaRo

Partial Public Class F_BRIRIVO_LSCH
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "private sub"

    ''' <summary>
    ''' Loads the linked delivery notes of the current ID_Lieferschein through a stored procedure.
    ''' It captions the known columns and hides every other column. pSelID is used only to focus the
    ''' matching row after the reload.
    ''' </summary>
    Private Sub RefreshGrid_LinkLieferschein(pSelID As Int32)
        ' Moves focus off any row first, so no row from the old data source stays focused while
        ' the source is replaced.
        gvLinkLieferschein.FocusInvalidRow()
        gcLinkLieferschein.DataSource = DorlaVex.C_Data.Table("midetor_BRIRIVO_LIEFERSCHEIN_LFSCH_SEL", New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("pID_LIEFERSCHEIN", ID_Lieferschein)})
        With gvLinkLieferschein
            For Each column As DevExpress.XtraGrid.Columns.GridColumn In .Columns
                ' Works as a whitelist. Each listed field gets a caption from ColStringGrid, and
                ' each number column joins its party caption with text "721". Any other returned
                ' column, ID included, falls to Case Else and is hidden, so a new column shows
                ' only after a Case is added for it.
                Select Case column.FieldName
                    Case "NUMMER"
                        .Columns(column.FieldName).Caption = ColStringGrid("2215")
                    Case "NUMMER_EXTERN"
                        .Columns(column.FieldName).Caption = ColStringGrid("2217")
                    Case "DATUM_LIEFERSCHEIN"
                        .Columns(column.FieldName).Caption = ColStringGrid("2218")
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(column.FieldName), "dd.MM.YYYY")
                    Case "ADR_KUNDE_KURZBEZEICHNUNG"
                        .Columns(column.FieldName).Caption = ColStringGrid("2198")

                    Case "ADR_KUNDE_NUMMER"
                        .Columns(column.FieldName).Caption = ColStringGrid("2198") & " " & ColStringGrid("721")

                    Case "ADR_TRANSPORTER_KURZBEZEICHNUNG"
                        .Columns(column.FieldName).Caption = ColStringGrid("2199")

                    Case "ADR_TRANSPORTER_NUMMER"
                        .Columns(column.FieldName).Caption = ColStringGrid("2199") & " " & ColStringGrid("721")

                    Case "ADR_LIEFERANT_KURZBEZEICHNUNG"
                        .Columns(column.FieldName).Caption = ColStringGrid("2201")

                    Case "ADR_LIEFERANT_NUMMER"
                        .Columns(column.FieldName).Caption = ColStringGrid("2201") & " " & ColStringGrid("721")

                    Case "ADR_LIEFERUNG_KURZBEZEICHNUNG"
                        .Columns(column.FieldName).Caption = ColStringGrid("2205")

                    Case "ADR_LIEFERUNG_NUMMER"
                        .Columns(column.FieldName).Caption = ColStringGrid("2205") & " " & ColStringGrid("721")

                    Case "REVIER"
                        .Columns(column.FieldName).Caption = ColStringGrid("2220")

                    Case "HERKUNFT"
                        .Columns(column.FieldName).Caption = ColStringGrid("2221")

                    Case "ADR_LAGERPLATZ_LAGERNAME"
                        .Columns(column.FieldName).Caption = ColStringGrid("2142")

                    Case Else
                        .Columns(column.FieldName).Visible = False
                End Select
            Next
            gvLinkLieferschein.ClearGrouping()
            ' Forces the grid to build its columns and rows now, so the ID column lookup below
            ' finds data.
            gcLinkLieferschein.ForceInitialize()
            gvLinkLieferschein.OptionsSelection.EnableAppearanceFocusedCell = False

            ' For Int32, Nothing equals 0, so a pSelID of 0 skips refocusing.
            If Not pSelID = Nothing Then
                ' Searches the hidden ID column by display text. For example, pSelID 42 looks for
                ' the text "42".
                Dim RowHandle = gvLinkLieferschein.LocateByDisplayText(Nothing, .Columns("ID"), CStr(pSelID))

                ' LocateByDisplayText returns Int32.MinValue when no row matches, and the focused
                ' row is then left as it is.
                If Not RowHandle = Int32.MinValue Then
                    gvLinkLieferschein.FocusedRowHandle = RowHandle
                End If

            End If
        End With
    End Sub

    Private Sub RefreshGrid(ByVal pSelID As Integer)
        ucControlsDetail.RefreshGrid(pSelID)
    End Sub

    Private Sub RefreshVermarktung(pIdDetail As Integer)
        ucControlsDetail.RefreshVermarktung(pIdDetail)
    End Sub
    ''' <summary>
    ''' Loads values into the header controls first and then into the detail controls.
    ''' </summary>
    Private Sub ValueData()
        ucControlsLSCH.ValueData()
        ucControlsDetail.ValueData()
    End Sub

    ''' <summary>
    ''' Enters edit mode for the page that is shown and focuses its first field. It clears the "NEW"
    ''' marker that bbiNeu sets, and read-only forms are stopped with a message.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        bbiNeu.Tag = ""
        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If

        If xtcLieferschein.SelectedTabPage Is xtpLieferschein Then
            ' A non-zero ID_Lieferschein_Orig only triggers an information message; editing still
            ' goes ahead.
            If Not ID_Lieferschein_Orig = Nothing Then
                C_MssgBox.Meldung("IN-LG-05", ucMssgBoxTyp.Information, "", "")
            End If

            If xtcKopf.SelectedTabPage Is xtpKopf Then
                EnableButtons(False)
                ucControlsLSCH.uchTA.Focus()

            ElseIf xtcKopf.SelectedTabPage Is xtpKopfFree Then
                EnableButtons(False)
                ucControlsFrei.uctFreiText1.Focus()
            ElseIf xtcKopf.SelectedTabPage Is xtpDetail Then
                ' The tab checks are already true on this branch, so only the focused row handle
                ' decides. A negative handle, meaning no row or a group row, blocks editing of
                ' details.
                If Not (xtcLieferschein.SelectedTabPage Is xtpLieferschein AndAlso xtcKopf.SelectedTabPage Is xtpDetail AndAlso ucControlsDetail.GridFocusedRowHandle >= 0) Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
                    Exit Sub
                End If
                EnableButtons(False)
                ucControlsDetail.uchDetailTransportmittel.Focus()

            End If
        ElseIf xtcLieferschein.SelectedTabPage Is xtpZert Then
            EnableButtons(False)
        ElseIf xtcLieferschein.SelectedTabPage Is xtpUnterschrift Then
            ' The signature page uses its own edit action and does not change the toolbar through
            ' EnableButtons.
            ucUnterschrift.ActionEdit()
        End If
    End Sub

    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If
        EnableButtons(False)
        ' The marker is set after EnableButtons(False), so the detail control can tell a new row
        ' from an edited one.
        bbiNeu.Tag = "NEW"
        ucControlsDetail.EditNewRow()
    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Taken before saving, because the header save below assigns ID_Lieferschein for a new
        ' note.
        Dim bolNEW As Boolean = (ID_Lieferschein = Nothing)
        Dim Status As Integer
        If xtcLieferschein.SelectedTabPage.Name = xtpLieferschein.Name Then

            If xtcKopf.SelectedTabPage Is xtpDetail Then
                Dim ID_Detail As Integer
                If ucControlsDetail.xtcDetailData.SelectedTabPage Is ucControlsDetail.xtpDetailVermarktung Then

                    ' The marketing sub-page has its own save routine, and its check is called
                    ' with True.
                    If Not Save_LieferscheinDetail_Vermarktung(ID_Detail) Then
                        Exit Sub
                    End If

                    ' A check result below 1 keeps the form in edit mode and returns before the
                    ' status entry is written.
                    If Not CustPrufung(ID_Detail, True) >= 1 Then
                        EnableButtons(False)
                        Exit Sub
                    End If
                Else
                    ' Save_LieferscheinDetail runs CheckData again before it writes.
                    If Not ucControlsDetail.CheckData() OrElse Not Save_LieferscheinDetail(ID_Detail) Then
                        Exit Sub
                    End If

                    If Not CustPrufung(ID_Detail) >= 1 Then
                        EnableButtons(False)
                        Exit Sub
                    End If
                End If

            Else
                ' Remembers the open header page. Each header page is selected before its
                ' CheckData runs, so a failed check leaves the user on the page with the invalid
                ' field.
                Dim StrPosition As String = xtcKopf.SelectedTabPage.Name
                xtcKopf.SelectedTabPage = xtpKopf

                If Not ucControlsLSCH.CheckData() Then
                    Exit Sub
                End If

                xtcKopf.SelectedTabPage = xtpKopfFree
                If Not ucControlsFrei.CheckData() Then
                    Exit Sub
                End If


                ' Restores the page the user was on, matching it by name.
                For Each page As DevExpress.XtraTab.XtraTabPage In xtcKopf.TabPages
                    If page.Name = StrPosition Then
                        xtcKopf.SelectedTabPage = page
                        Exit For
                    End If
                Next

                ' SaveData returns the note ID, which is new for a new note. Each child control
                ' receives that ID before the free fields save, so they are written under the same
                ' note.
                ID_Lieferschein = ucControlsLSCH.SaveData()
                ucControlsDetail.ID_Kopf = ID_Lieferschein
                ucControlsFrei.Id_Kopf = ID_Lieferschein
                ucLogistikStatus.Id_Kopf = ID_Lieferschein
                ucEudrData.ModuleId = ID_Lieferschein
                ucZert.Id_Kopf = ID_Lieferschein
                ucUnterschrift.Id_Kopf = ID_Lieferschein
                ucControlsFrei.SaveData()
                RefreshData()
                RefreshVermarktung(Nothing)
                ucZert.RefreshGrid()
                ucUnterschrift.RefreshData(0)
                ucControlsDetail.GridRowHandleChanged()

                RefreshStatus()
                ' Called with 0 because a header save has no detail row.
                If Not CustPrufung(0) >= 1 Then
                    EnableButtons(False)
                    Exit Sub
                End If

            End If
        ElseIf xtcLieferschein.SelectedTabPage.Name = xtpZert.Name Then
            If Not ucZert.SaveGrid() Then
                Exit Sub
            End If
        End If

        ' Records that data changed; the form passes this flag to the MDI host when it closes.
        bolChange = True
        EnableButtons(True)
        ' After the first header save without positions, the form switches to the detail page and
        ' starts a new row. It returns before the JALVEVIA entry is written, so that entry is
        ' built on a later save.
        If xtcLieferschein.SelectedTabPage Is xtpLieferschein AndAlso xtcKopf.SelectedTabPage Is xtpKopf AndAlso ucControlsDetail.GridRowCount = 0 Then
            xtcLieferschein.SelectedTabPage = xtpLieferschein
            xtcKopf.SelectedTabPage = xtpDetail
            ucControlsDetail.xtcDetailData.SelectedTabPage = ucControlsDetail.xtpDetailData
            EnableButtons(True)
            bbiNeu.PerformClick()
            Exit Sub
        End If
        ' Status rule: Neu when the note was new or has no JALVEVIA entry yet, otherwise Storno if the
        ' note is cancelled, otherwise Geaendert.
        Status = JalveviaType.Lieferschein_Geaendert
        ' The language's Or evaluates both sides, so HasJalveviaEntry is queried even for a new
        ' note.
        If bolNEW Or Not C_LogistikComm.HasJalveviaEntry(ID_Lieferschein, JalveviaType.Lieferschein) Then
            Status = JalveviaType.Lieferschein_Neu
        Else
            If C_BririvoLieferschein.IsStorniertLieferschein(ID_Lieferschein) Then
                Status = JalveviaType.Lieferschein_Storno
            Else
                Status = JalveviaType.Lieferschein_Geaendert
            End If

        End If
        ' Status is passed as the string of its enum integer value.
        C_BririvoLieferschein.save_JALVEVIA_Data(Me, ID_Lieferschein, CStr(Status), False)

        ' Returns the note's transport order only if the note is flagged IST_VORFRACHT = 1 and no
        ' transport order yet points to it through ID_TRANSPORTAUFTRAG_PRETRANSP. The "0" prefix
        ' turns ID 57 into 057, which still matches 57.
        Dim sqldt = DorlaVex.C_Data.Table(
        "SELECT L.ID_TRANSPORTAUFTRAG  " &
      " FROM LIEFERSCHEIN L  " &
      " LEFT JOIN TRANSPORTAUFTRAG T ON T.ID_TRANSPORTAUFTRAG_PRETRANSP = L.ID_TRANSPORTAUFTRAG " &
      " WHERE L.ID=0" & ID_Lieferschein & " AND ISNULL(L.IST_VORFRACHT,0) = 1 AND L.ID_TRANSPORTAUFTRAG IS NOT NULL " &
      " AND T.ID_TRANSPORTAUFTRAG_PRETRANSP IS NULL ")
        If sqldt.Rows.Count > 0 Then
            ' Prefixing "0" makes an empty or DBNull value convert to 0 instead of failing, while
            ' "12" becomes "012", which is 12.
            Dim IdTA = CInt("0" & sqldt.Rows(0)("ID_TRANSPORTAUFTRAG").ToString)
        End If

        ' Copied notes (ID_Lieferschein_Orig > 0) and notes whose transport order counts as a sub
        ' transport get the sub-transport handling.
        If ID_Lieferschein_Orig > 0 Or C_LogistikJALVEVIA_Comm.IsSubTransport(Me.ucControlsLSCH.uchTA.ValueID) Then
            C_LogistikComm.SubLieferscheintTransport(ID_Lieferschein)
        End If
        RefreshCaption()
    End Sub

    ''' <summary>
    ''' On success, this stores the detail row and returns its new ID through ID_item. It then
    ''' leaves edit mode and refreshes the marketing data and the grid, focusing that row. On failed
    ''' validation it returns False and leaves ID_item as it was.
    ''' </summary>
    Private Function Save_LieferscheinDetail(ByRef ID_item As Integer) As Boolean
        Dim bolResult As Boolean
        If ucControlsDetail.CheckData() Then
            ID_item = ucControlsDetail.SaveData()
            EnableButtons(True)
            RefreshVermarktung(ID_item)
            RefreshGrid(ID_item)
            bolResult = True
        End If
        Return bolResult
    End Function
    Private Function Save_LieferscheinDetail_Vermarktung(ByRef ID_Item As Integer) As Boolean
        Return ucControlsDetail.Save_Vermarktung(ID_Item)
    End Function
    ''' <summary>
    ''' Deletes the focused detail row. This needs a writable form, the detail page and a real row,
    ''' meaning a handle of 0 or more. bolChange is set only when DeleteData succeeds.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If
        If Not (xtcLieferschein.SelectedTabPage Is xtpLieferschein AndAlso xtcKopf.SelectedTabPage Is xtpDetail AndAlso ucControlsDetail.GridFocusedRowHandle >= 0) Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If
        If Not ucControlsDetail.DeleteData() Then
            Exit Sub
        End If
        bolChange = True
        EnableButtons(True)
    End Sub

    Private Sub F_Lieferschein_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        Dim Meldung As MsgBoxResult
        ' An enabled save button means unsaved edits. Yes tries to save and cancels the close if
        ' the button is still enabled afterwards. No discards the edits for an existing note.
        ' Cancel keeps the form open.
        If bbiSpeichern.Enabled Then
            Meldung = C_MsgboxMeldung.Show("SI-GL-22")
            Select Case Meldung
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    If Not ID_Lieferschein = Nothing Then
                        bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        ElseIf bbiBearbeiten.Enabled Then
            ' Outside edit mode, a saved note without positions cannot be closed. The user is sent
            ' to the detail page instead.
            If ID_Lieferschein > 0 AndAlso ucControlsDetail.GridRowCount = 0 Then
                C_MssgBox.Meldung("FE-LG-01", ucMssgBoxTyp.OK, "", "")
                xtcLieferschein.SelectedTabPage = xtpLieferschein
                xtcKopf.SelectedTabPage = xtpDetail
                EnableButtons(True)
                e.Cancel = True
                Exit Sub
            End If
        End If


        ucEudrData.Close()
        ucZert.Close()
        ucUnterschrift.Close()
        ' Grid layouts, including those of the child controls, are stored with the form position.
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcLinkLieferschein, ucEudrData.Grid, ucControlsDetail.gcLieferdata})
        If Not bolModal Then
            If Not bolReadonly Then
                ' The record lock is released only for writable, non-modal forms; the note ID and
                ' bolChange then go to the MDI host.
                C_Lock.LockOff("ID_LIEFERSCHEIN", ID_Lieferschein)
            End If
            c_mdi.MDIFormClose(Handle, bolChange, ID_Lieferschein)

        End If

    End Sub

    ''' <summary>
    ''' For a note never saved, cancelling closes the form; FormClosing then sees no pending edit.
    ''' Otherwise the data is reloaded from the database, and on the certificate page only its grid
    ''' is reloaded.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        If ID_Lieferschein = Nothing Then
            EnableButtons(True)
            bbiClose.PerformClick()
            Exit Sub
        End If
        EnableButtons(True)
        If xtcLieferschein.SelectedTabPage.Name = xtpZert.Name Then
            ucZert.RefreshGrid()
        Else
            RefreshData()
            RefreshGrid(Nothing)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub RefreshStatus()
        ucLogistikStatus.RefreshGrid()
    End Sub

    Private Sub F_Lieferschein_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' A new note opens directly in edit mode.
        If ID_Lieferschein = Nothing AndAlso bbiBearbeiten.Enabled Then
            bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub bbiKoordinaten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKoordinaten.ItemClick
        If ucControlsLSCH.ShowCoordinate() Then
            RefreshStatus()
        End If
    End Sub

    ''' <summary>
    ''' Clicking either tab control outside edit mode calls EnableButtons(True), so the buttons
    ''' match the page now shown.
    ''' </summary>
    Public Sub xtcAdr_Click(sender As Object, e As EventArgs) Handles xtcLieferschein.Click, xtcKopf.Click
        If Not bbiSpeichern.Enabled Then
            EnableButtons(True)
        End If

    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim frmdtl As New CalneRio.F_DetailInfo
        frmdtl.Run(ID_Lieferschein, "LIEFERSCHEIN")
        frmdtl.Dispose()
    End Sub

    Private Sub bbiAbfrachtungsmeldung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTransportAuftrag.ItemClick
        ' A transport order must be chosen before its form can open modally with the same
        ' read-only state.
        If ucControlsLSCH.uchTA.ValueID = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If

        Dim ItemBririvoTa As New F_BRIRIVO_TA
        ItemBririvoTa.RunModal(ucControlsLSCH.uchTA.ValueID, bolReadonly)
        ItemBririvoTa.Dispose()

    End Sub

    Private Sub bbiExportMap_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        ' The file name is the note number plus a timestamp down to the second, written to the
        ' Windows temp folder.
        Dim sFileName As String = ucControlsLSCH.uctTLFSNr.Value & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".jpg"
        Dim sfileStor As String = IO.Path.Combine(C_SharedData.WindowsTempPath, sFileName)
        Try
            Dim img = ucLogistikStatus.MapControl.ToImage()
            ' ToImage may return Nothing; then no file is written and the database update below is
            ' skipped.
            img?.Save(sfileStor)
        Catch ex As Exception
            C_MssgBox.Meldung("FE-GM-01{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
        End Try


        If System.IO.File.Exists(sfileStor) Then
            Dim s As System.IO.FileStream = New IO.FileStream(sfileStor, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim fiDoc As New System.IO.FileInfo(sfileStor)
            ' A VB array declaration gives the upper index, so the bound is s.Length - 1 and the
            ' buffer holds exactly s.Length bytes. For a 1000-byte file that is 1000 bytes.
            Dim bytArrDoc(CInt(s.Length) - 1) As Byte
            ' ReadExactly throws if the stream ends before s.Length bytes are read.
            s.ReadExactly(bytArrDoc, 0, CInt(s.Length))
            s.Close()
            ' Stores the file name in MAP and the image bytes in MAP_FILE of the current note.
            DorlaVex.C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET  MAP = @MAP, MAP_FILE = @DOKUMENT_FILE WHERE ID =0" & CStr(ID_Lieferschein), New Microsoft.Data.SqlClient.SqlParameter() {New Microsoft.Data.SqlClient.SqlParameter("@MAP", sFileName), DorlaVex.C_Data.ParBindVarBinary("@DOKUMENT_FILE", bytArrDoc)})
        End If


    End Sub

    Private Sub bbiNeuAbfOrt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        ' A supplier must be chosen. The address form opens for that supplier on its "Lager" tab
        ' in "NEW" mode, respecting the ADR read-only right.
        If ucControlsLSCH.uchLieferant.ValueID = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & ucControlsLSCH.uchLieferant.ValueCaption & "}", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If
        C_Adr.RunAdrFormTab(Me, CInt(CStr(0) & ucControlsLSCH.uchLieferant.ValueID), C_Rights.IsNodeReadOnly("ADR"), "Lager", 0, "NEW")

    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()

        ' The code takes an enabled edit button as the sign that the save finished. If the save
        ' stopped, the form stays open in edit mode.
        If bbiBearbeiten.Enabled Then
            bbiClose.PerformClick()
        End If


    End Sub

    ''' <summary>
    ''' One handler serves all export formats; e.Item tells the export routine which format was
    ''' clicked.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick
        LanviVo.c_grid.Export(ucControlsDetail.gcLieferdata, ucControlsDetail.gvLieferdaten, e.Item)
    End Sub

#End Region

    Private Sub bbiDown_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDown.ItemClick
        ' bolChange is set only when a row was actually moved.
        If ucControlsDetail.MoveRowDown() Then bolChange = True
    End Sub

    Private Sub bbiUp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiUp.ItemClick
        If ucControlsDetail.MoveRowUp() Then bolChange = True
    End Sub

    Private Sub bbiDruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDruck.ItemClick
        Dim strMuster As String = ""

        ' The button's Tag may hold a template path. A path whose file is missing aborts printing
        ' with a message.
        If bbiDruck.Tag <> "" Then
            Dim fiMuster As New System.IO.FileInfo(bbiDruck.Tag)
            If fiMuster.Exists Then
                strMuster = bbiDruck.Tag
            Else
                C_MssgBox.Meldung("FE-GL-25 {" & bbiDruck.Tag & "}{" & bbiDruck.Caption & "}", ucMssgBoxTyp.OK, "", "")
                Exit Sub
            End If
        End If

        ' DruckLieferschein returns a file path; the file opens only if it exists, and a failure
        ' to open shows the full exception text.
        Dim strFile As String = C_BririvoLieferschein.DruckLieferschein(ID_Lieferschein, strMuster)
        If System.IO.File.Exists(strFile) Then
            Try
                C_PrintXtra.OpenFile(strFile)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-66{" & strFile & "}{" + vbCrLf + ex.ToString + "}", ucMssgBoxTyp.OK, "", "")
            End Try
        End If
    End Sub
End Class
