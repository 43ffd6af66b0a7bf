' Runs the ribbon form for one ANLIEFERBESTAETIGUNG record. It opens the form modally or as an MDI
' child, switches it between view and edit state, saves the header and free-data controls, and
' offers void, release, send, print and report-preview actions. Run passes the record id to every
' child control, loads the data, sets the button state and then shows the form.
' EnableButtons(True) means view state and EnableButtons(False) means edit state, and the other
' handlers treat bbiSpeichern.Enabled as the edit-state flag. IdAnlieferBestaetig is 0 until the
' first save, and saving replaces it with the id that ucControlsALB.SaveData returns.
Imports ObneZo.C_BririvoAnlieferbestatig
Imports ObneZo.C_LogistikJALVEVIA_Comm
Partial Public Class F_BRIRIVO_Anlieferbestatig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The custom ribbon actions registered in Run call this to get the current id, converted from
    ''' Integer to text, so an unsaved record gives "0".
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return IdAnlieferBestaetig
    End Function
    ''' <summary>
    ''' Non-modal entry: Run takes no lock on this path, and pInEditMode opens the form directly in
    ''' edit state whatever the id.
    ''' </summary>
    Public Sub RunMDI(ByVal pIdAnlieferBestaetig As Integer, ByVal pReadonly As Boolean, ByVal pInEditMode As Boolean)
        Run(pIdAnlieferBestaetig, pReadonly, False, pInEditMode)
    End Sub
    ''' <summary>
    ''' Run returns only after ShowDialog closes, so this reports whether a save, void or release
    ''' happened while the dialog was open.
    ''' </summary>
    Public Function RunModal(ByVal pIdAnlieferBestaetig As Integer, ByVal pReadonly As Boolean)
        Run(pIdAnlieferBestaetig, pReadonly, True, False)
        Return bolChange
    End Function

    ''' <summary>
    ''' The order matters: the id and flags are stored first, the child controls are bound to the
    ''' id, the data is loaded, the button state is set, and the form is shown last.
    ''' </summary>
    Private Sub Run(ByVal pIdAnlieferBestaetig As Integer, ByVal pReadonly As Boolean, ByVal pRunModal As Boolean, pInEditMode As Boolean)
        If pRunModal = True Then
            If pIdAnlieferBestaetig > 0 Then
                ' If another session holds the lock, the form opens read-only instead of failing.
                ' A new record (id 0) takes no lock.
                If LanviVo.C_Lock.LockOn("ID_ANLIEFERBESTAETIGUNG", pIdAnlieferBestaetig) = False Then pReadonly = True
            End If
        End If
        bolReadonly = pReadonly
        IdAnlieferBestaetig = pIdAnlieferBestaetig
        bolModal = pRunModal

        ucLogistikStatus.Id_Kopf = IdAnlieferBestaetig
        ucLogistikStatus.TableName = SoltaRo.JalveviaType.Anlieferung.Table

        ucZert.Init(IdAnlieferBestaetig, SoltaRo.JalveviaType.Anlieferung.Table)

        MidetorLocCore.C_Loc.LoadFormStrings(Me)

        Me.ucControlsALB.Init(IdAnlieferBestaetig)
        Me.ucControlsFrei.Init(IdAnlieferBestaetig)
        ucEudrData.Init(IdAnlieferBestaetig, SoltaRo.JalveviaType.Anlieferung.Table)
        
        Dim cA As New CalneRio.C_FormAction(Me)

        cA.InitCustomActionMenu()

        ValueData()
        RefreshData()
        RefreshStatus()

        InitReportsList()

        RefreshCaption()
        ' A new record (id 0) gets EnableButtons(False) and so opens in edit state; an existing
        ' record opens in view state.
        If pInEditMode Then
            EnableButtons(False)
        Else
            EnableButtons(IdAnlieferBestaetig <> 0)
        End If
        If IdAnlieferBestaetig = 0 Then
            Me.ActiveControl = ucControlsALB.uctNummer
        Else
            rcTA.Focus()
        End If
        LanviVo.C_Position.LoadFormDX(Me, ucEudrData.Grid)
        ' Until this flag is cleared, bciFreigaben_ItemClick returns at once without writing
        ' anything.
        bolLoad = False
        cA.CustomRibbonAction("BRIRIVO_AN", AddressOf GetSelectedIDs)
        ' ShowDialog blocks until the form closes, while Show returns immediately and leaves the
        ' form open.
        If bolModal = True Then
            Me.MinimizeBox = False
            ShowDialog()
        Else
            Show()
        End If
    End Sub
    Private Sub RefreshCaption()
        Me.Text = ColString.Item("2269") & " " & ucControlsALB.uctNummer.Value
    End Sub
    ''' <summary>
    ''' pValue True is view state (edit, print and close allowed) and False is edit state (save and
    ''' cancel allowed). For example, in view state on the header tab of a writable record,
    ''' Bearbeiten, Storno and Senden are enabled; on the EUDR tab Bearbeiten is off, so Storno and
    ''' Senden are off too.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        ucControlsALB.EnableButtons(pValue)
        ucControlsFrei.EnableButtons(pValue)
        ucZert.EnableButtons(pValue)
        ' Editing is offered only on the header, free-data and certificate tabs. The header page
        ' is compared by reference and the other two by name.
        bbiBearbeiten.Enabled = pValue And Not bolReadonly And (xtcTransAuft.SelectedTabPage Is xtpKopf Or xtcTransAuft.SelectedTabPage.Name = xtpFreidaten.Name Or xtcTransAuft.SelectedTabPage.Name = xtpZert.Name)
        bciFreigaben.Enabled = pValue And Not bolReadonly

        bbiReportPreview.Enabled = pValue
        bbiDruck.Enabled = pValue

        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiStorno.Enabled = bbiBearbeiten.Enabled
        bbiSenden.Enabled = bbiBearbeiten.Enabled
        bbiCreateVorlage.Enabled = bbiBearbeiten.Enabled
        bbiClose.Enabled = pValue

        ' The EUDR actions also require a saved, non-voided record.
        bbiEUDR_New.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And IdAnlieferBestaetig <> 0
        bbiEUDR_Add.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And IdAnlieferBestaetig <> 0
        bbiEUDR_Del.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And IdAnlieferBestaetig <> 0

        ucLogistikStatus.EnableButtons(pValue)
        ucEudrData.EnableButtons(pValue)

        rpgAktionen.Visible = xtcTransAuft.SelectedTabPage.Name = xtpKopf.Name Or xtcTransAuft.SelectedTabPage.Name = xtpFreidaten.Name Or xtcTransAuft.SelectedTabPage.Name = xtpZert.Name
        rpgSpecialAktionen.Visible = xtcTransAuft.SelectedTabPage.Name = xtpKopf.Name
        rpgEUDR.Visible = xtcTransAuft.SelectedTabPage.Name = xtpEUDR.Name
        rpgDokumenten.Visible = (xtcTransAuft.SelectedTabPage.Name = xtpKopf.Name)
        bbiDocNeu.Enabled = bbiBearbeiten.Enabled
        bbiDocOpen.Enabled = pValue
        bbiDocLoschen.Enabled = bbiBearbeiten.Enabled

        ' In edit state every tab except the current one is disabled, so the user cannot leave the
        ' page being edited. In view state all tabs are enabled again.
        For cnt As Integer = 0 To xtcTransAuft.TabPages.Count - 1
            If Me.xtcTransAuft.SelectedTabPageIndex <> cnt Then xtcTransAuft.TabPages(cnt).PageEnabled = pValue
        Next

        ' If either the header or the free-data page is enabled, both are enabled, because saving
        ' validates both pages and switches between them.
        If xtpKopf.PageEnabled Then xtpFreidaten.PageEnabled = True
        If xtpFreidaten.PageEnabled Then xtpKopf.PageEnabled = True


        If pValue = True Then gcMain.Focus()
    End Sub
    ''' <summary>
    ''' The release and void check items show whether DATUM_FREIGABE and DATUM_STORNO are non-NULL
    ''' in the header row returned by ucControlsALB.
    ''' </summary>
    Private Sub RefreshData()
        Dim dr As DataRow
        dr = ucControlsALB.RefreshData
        bciFreigaben.Checked = Not IsDBNull(dr.Item("DATUM_FREIGABE"))
        bciStorniert.Checked = Not IsDBNull(dr.Item("DATUM_STORNO"))

        ' The free-data control receives the id before it refreshes, so a freshly saved record
        ' loads under its new key.
        ucControlsFrei.Id_Kopf = IdAnlieferBestaetig
        ucControlsFrei.RefreshData()
    End Sub

    Private Sub ValueData()
        Call ucControlsALB.ValueData()
    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ucControlsALB.uctNummer.Focus()
    End Sub
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Reset on every attempt so that bbiSpeichernClose closes only after a save that ran to
        ' the end.
        bolSaveOK = False
        Dim bolNewAnlieferBestaetig As Boolean
        ' Captured before SaveData replaces the id, because the status code below depends on it.
        bolNewAnlieferBestaetig = (IdAnlieferBestaetig = 0)

        ' On the certificate tab only the grid is saved. The header and free data are left
        ' untouched and the status entry is still written.
        If xtcTransAuft.SelectedTabPage.Name = xtpZert.Name Then
            If ucZert.SaveGrid() = False Then Exit Sub

        Else
            Dim sTabPageName As String
            sTabPageName = xtcTransAuft.SelectedTabPage.Name
            ' Each page is selected before its CheckData call, so a validation message appears on
            ' the visible page. The tab the user was on is selected again only after both checks
            ' pass.
            Me.xtcTransAuft.SelectedTabPage = Me.xtpKopf
            If ucControlsALB.CheckData() = False Then Exit Sub

            Me.xtcTransAuft.SelectedTabPage = Me.xtpFreidaten
            If ucControlsFrei.CheckData() = False Then Exit Sub
            For cnt As Integer = 0 To xtcTransAuft.TabPages.Count - 1
                If xtcTransAuft.TabPages(cnt).Name = sTabPageName Then Me.xtcTransAuft.SelectedTabPage = xtcTransAuft.TabPages(cnt) : Exit For
            Next

            ' SaveData returns the record id, which is new for an unsaved record. Every child
            ' control is re-keyed to it before the free data is saved.
            IdAnlieferBestaetig = ucControlsALB.SaveData()
            ucLogistikStatus.Id_Kopf = IdAnlieferBestaetig
            ucControlsFrei.Id_Kopf = IdAnlieferBestaetig
            ucEudrData.ModuleId = IdAnlieferBestaetig
            ucZert.Id_Kopf = IdAnlieferBestaetig
            ucControlsFrei.SaveData()

            '#101 Depot Prüfung
            Dim idReturn As Integer
            idReturn = CustPrufungOnSave(IdAnlieferBestaetig)

            Call RefreshData()
            ' The header and free data are already written at this point. A result below 1 keeps
            ' the form in edit state and skips the status entry.
            If idReturn < 1 Then Exit Sub
        End If

        bolChange = True
        EnableButtons(True)
        Dim iStatus As Integer
        ' The logistics status is 10 for a first save, 30 for a voided record and 20 otherwise.
        iStatus = 20
        If bolNewAnlieferBestaetig = True Then
            iStatus = 10
        Else
            If IsStorniertAnlieferung(IdAnlieferBestaetig) = True Then
                iStatus = 30
            Else
                iStatus = 20
            End If
        End If
        save_JALVEVIA_Data(Me, IdAnlieferBestaetig, iStatus)
        RefreshCaption()
        bolSaveOK = True ' für das bbiSpeichernClose

        RefreshStatus()

    End Sub
    ''' <summary>
    ''' If edit state is active, the user chooses between saving, discarding and staying on the
    ''' form.
    ''' </summary>
    Private Sub F_TransAuft_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case Me.bbiSpeichern.Enabled
            Case True
                Select Case CalneRio.C_MsgboxMeldung.Show("SI-GL-22")
                    Case MsgBoxResult.Yes
                        bbiSpeichern.PerformClick()
                        ' If Save stays enabled, the save stopped early (for example a failed
                        ' check), so closing is cancelled.
                        If bbiSpeichern.Enabled Then
                            e.Cancel = True : Exit Sub
                        End If
                    Case MsgBoxResult.No
                        ' The Integer is used as a Boolean, so any non-zero id reverts the edits.
                        ' For id 0 the cancel is skipped because bbiAbbrechen would call Close
                        ' again.
                        If IdAnlieferBestaetig Then bbiAbbrechen.PerformClick()
                    Case MsgBoxResult.Cancel
                        e.Cancel = True : Exit Sub
                End Select
            Case Else

        End Select


        Me.ucZert.Close()

        ' MDI - Formstucture
        ucEudrData.Close()

        LanviVo.C_Position.SaveFormDX(Me, ucEudrData.Grid)
        ' A record opened editable releases its lock here: Run took it for the modal path,
        ' c_mdiRun before RunMDI for the MDI path.
        If bolReadonly = False Then LanviVo.C_Lock.LockOff("ID_ANLIEFERBESTAETIGUNG", IdAnlieferBestaetig)
        ' Only an MDI child reports back to the host, passing whether anything changed and the
        ' final id.
        If bolModal = False Then
            CalbeTra.c_mdi.MDIFormClose(Me.Handle, bolChange, IdAnlieferBestaetig)
        End If
    End Sub
    ''' <summary>
    ''' Cancelling a never-saved record closes the form. For an existing record it reloads either
    ''' the certificate grid or the header and free data, depending on the current tab.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        If IdAnlieferBestaetig = 0 Then
            EnableButtons(True)
            bbiClose.PerformClick()
        Else
            EnableButtons(True)
            If xtcTransAuft.SelectedTabPage.Name = xtpZert.Name Then
                Me.ucZert.RefreshGrid()
            Else
                RefreshData()
            End If
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    Private Sub RefreshStatus()
        ucLogistikStatus.RefreshGrid()
    End Sub
    ''' <summary>
    ''' After the form is first shown, a new record triggers Bearbeiten if it is enabled.
    ''' </summary>
    Private Sub F_TransAuft_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        If IdAnlieferBestaetig = 0 Then
            If bbiBearbeiten.Enabled Then bbiBearbeiten.PerformClick()
        End If
    End Sub
    Private Sub bbiKoordinaten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKoordinaten.ItemClick
        Call ucControlsALB.ShowCoordinate()
    End Sub
    Private Sub xtcTransAuft_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcTransAuft.SelectedPageChanged
        ' The current state is passed back unchanged, so only the tab-dependent ribbon groups and
        ' buttons are recalculated.
        EnableButtons(bbiSpeichern.Enabled = False)
    End Sub
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim frm As New CalneRio.F_DetailInfo
        frm.Run(IdAnlieferBestaetig, "ANLIEFERBESTAETIGUNG")
        frm.Dispose()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        ' bolSaveOK becomes True only at the end of a complete save, so a failed validation keeps
        ' the form open.
        If bolSaveOK = True Then
            bbiClose.PerformClick()
        End If
    End Sub
    Private Sub bbiSenden_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSenden.ItemClick
        Dim strMessage As String = ""
        ' On failure the message text that send_JALVEVIA_Email filled in is shown to the user.
        If send_JALVEVIA_Email(Me, IdAnlieferBestaetig, False, strMessage) = True Then
            RefreshStatus()
            EnableButtons(True)
        Else
            LanviVo.C_MssgBox.Meldung("FE-GL-62{" & strMessage & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
        End If
    End Sub

    Private Sub bbiStorno_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStorno.ItemClick
        ' After a successful void the view state is rebuilt so the void flag disables the EUDR
        ' actions.
        If StornoAnlieferung(Me, IdAnlieferBestaetig) = True Then
            bolChange = True
            RefreshData()
            RefreshStatus()
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' The release check item writes to the database directly, outside the edit and save flow.
    ''' </summary>
    Private Sub bciFreigaben_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFreigaben.ItemClick
        If bolLoad = True Then Exit Sub


        Dim iCheckRet As Integer
        iCheckRet = CustPrufungOnBitAction(Me.IdAnlieferBestaetig, "ANLIEFERBESTAETIGUNG", "FREIGABE")
        ' A negative result from the custom check undoes the checkbox toggle the click has just
        ' made.
        If iCheckRet < 0 Then
            Me.bciFreigaben.Checked = Not Me.bciFreigaben.Checked
            Exit Sub
        End If

        If bciFreigaben.Checked Then
            ' The id is appended after a literal 0, so id 42 gives "WHERE ID =042", which SQL
            ' compares as 42.
            DorlaVex.C_Data.ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG" &
              " SET ID_USERS_FREIGABE = " & LanviVo.C_SharedData.ID_User & ", DATUM_FREIGABE = GETDATE()" &
              " WHERE ID =0" & IdAnlieferBestaetig)
        Else
            DorlaVex.C_Data.ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG" &
                " SET ID_USERS_FREIGABE = NULL, DATUM_FREIGABE = NULL" &
                " WHERE ID = 0" & IdAnlieferBestaetig)
        End If

        bolChange = True
    End Sub

    Private Sub bbiDruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDruck.ItemClick
        Dim sRepTemplateFilePath As String = ""
        ' bbiDruck.Tag holds the template path chosen through RepTemplate_Changed. If it is empty,
        ' an empty path is passed and DruckAnlieferung decides the template.
        If bbiDruck.Tag <> "" Then
            Dim fi As New System.IO.FileInfo(CStr(bbiDruck.Tag))
            If fi.Exists Then
                sRepTemplateFilePath = CStr(bbiDruck.Tag)
            Else
                LanviVo.C_MssgBox.Meldung("FE-GL-25 {" & bbiDruck.Tag & "}{" & bbiDruck.Caption & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If
        End If

        Dim sPath As String
        sPath = DruckAnlieferung(IdAnlieferBestaetig, sRepTemplateFilePath)

        ' The produced file is opened only if it exists. Errors while opening it are shown with
        ' the full exception text.
        If System.IO.File.Exists(sPath) Then
            Try
                JalviVia.C_PrintXtra.OpenFile(sPath)
            Catch ex As Exception
                LanviVo.C_MssgBox.Meldung("FE-GL-66{" & sPath & "}{" & vbCrLf & ex.ToString & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
            End Try
        End If
    End Sub

    Private Sub bbiRepPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim report As New DevExpress.XtraReports.UI.XtraReport
        Dim report_DC As New SoltaRo.C_JALVEVIA_DC
        ' A Tag that points to an existing file is used as the template, the default preview item
        ' uses an empty path, and any other item passes its Tag text through unchanged.
        If e.Item.Tag IsNot Nothing AndAlso System.IO.File.Exists(e.Item.Tag) Then
            report = report_DC.GenerateReport(IdAnlieferBestaetig, e.Item.Tag)
        ElseIf e.Item.Name = bbiReportPreview.Name Then
            'default template
            report = report_DC.GenerateReport(IdAnlieferBestaetig, "")
        Else
            report = report_DC.GenerateReport(IdAnlieferBestaetig, e.Item.Tag.ToString)
        End If
        Dim frm As New MidetorNGrep.F_R_PrintRibb
        frm.PrintReport(report)
        frm.ShowDialog()
        frm.Dispose()
        ' The report list is rebuilt after the preview dialog closes.
        InitReportsList()
    End Sub
    ''' <summary>
    ''' The selected template's caption, Tag and Name are copied into bsiRepTemplate, and its Tag
    ''' into bbiDruck.Tag so that printing uses it.
    ''' </summary>
    Private Sub RepTemplate_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If e Is Nothing Then
            ' When e is Nothing, sender must expose an Item member; it is reached late-bound.
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If
        bbiDruck.Tag = bsiRepTemplate.Tag
    End Sub

End Class
